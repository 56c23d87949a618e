Public Class WebStore
    Public pSerial As String = String.Empty
    Private _store As String = String.Empty
    Private _preview As String = String.Empty
    Private _layout As String = String.Empty
    Private _result As String = String.Empty
    Private _prefill As New List
    Public Shared _serialNbr As String = String.Empty
    '-- Store Setup Properties ------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub New( _
        Optional ByVal storeID As String = "", _
        Optional ByVal previewCertificate As String = "", _
        Optional ByVal layoutCertificate As String = "")
        _store = storeID
        _preview = previewCertificate
        _layout = layoutCertificate
    End Sub
    ''' <summary>
    ''' Initiates a purchase.
    ''' </summary>
    ''' <returns>Zero (0) if the purchase was completed successfully, negative one (-1) if the purchase failed.</returns>
    ''' <remarks>If the purchase is completed, the Result property will return the purchase data in XML format</remarks>
    Public Function Purchase() As Integer
        _result = String.Empty
        'ensure the store is valid
        Dim xml As String = StoreResponse(Me.Query("dimension"))
        Dim publisherID As String = XmlReader(xml, "PublisherID")
        If IsBlank(publisherID) Then Return Api.ResultCode.Failure
        'setup Wizard
        If _prefill.Count > 0 Then
            'add the local machine ID (not available to web script) to the prefill list
            _prefill("_Shopper.MachineID") = Validation.GetMachineID()
        End If
        Dim Wizard As New PurchaseWizard(StoreQuery(Me.Query("purchase")), _prefill.AsXml)
        Wizard.Width = AsNumber(XmlReader(xml, "Width")) + Wizard.Width - Wizard.Browser.Width
        Wizard.Height = AsNumber(XmlReader(xml, "Height")) + Wizard.Height - Wizard.Browser.Height
        'get purchase XML
        Wizard.ShowDialog()
        If IsBlank(Wizard.Result) Then Return Api.ResultCode.Failure
        'parse XML for any serial numbers and store the numbers
        _result = Wizard.Result
        Dim itemCount As Integer = AsNumber(XmlReader(_result, "OrderItems.ItemCount"))
        For i As Integer = 0 To itemCount - 1
            Dim item As String = XmlReader(_result, "OrderItem[" & i & "]")
            Dim activationKey As String = XmlReader(item, "ActivationResult")
            If NotBlank(activationKey) Then
                Storage.StoredActivationKey(publisherID, XmlReader(item, "ActivationID"), XmlReader(item, "SerialNumber")) = activationKey
            End If
            If i = 0 Then pSerial = XmlReader(item, "SerialNumber")
        Next
        If pSerial <> Nothing Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyvoZa", "Key", pSerial)
        End If
        Return Api.ResultCode.Success
    End Function
    ''' <summary>
    ''' Checks for a product update using information stored in the registry when the buyer purchased the software.
    ''' </summary>
    ''' <param name="skuRefNum">Optional - can specify an actual Sku ID to check for, but will use the ID used 
    ''' at purchase if left as blank</param>
    ''' <returns>Code that reports if an upgrade is available.</returns>
    ''' <remarks>
    ''' <list type="table">
    ''' <listheader><term>Possible return codes and their meaning:</term></listheader>
    ''' <item><term>-4:</term><description>Upgrade is not available under the present circumstances.
    ''' Optional description would be available in the string passed to the upgrade parameter.</description></item>
    ''' <item><term>-3:</term><description>User chose not to use the description passed to the upgrade parameter.</description></item>
    ''' <item><term>-1:</term><description>Purchase, silent, or automated ordering failed -- further troubleshooting
    ''' can occur using additional result information.</description></item>
    ''' <item><term>0:</term>
    ''' <description>Purchase OK.</description></item>
    ''' </list>
    ''' </remarks>

    Public Function CheckForUpdate(Optional ByVal skuRefNum As String = "") As Integer
        Dim result As Integer
        Dim description, upgrade As String
        description = String.Empty
        upgrade = String.Empty
        result = Api.SilentCheckForUpdate(Me.StoreID, skuRefNum, description, upgrade, Nothing)
        Select Case result
            Case Api.ResultCode.Success  '---- optional update available
                Select Case MessageBox.Show(description, "Question", MessageBoxButtons.YesNo)
                    Case Windows.Forms.DialogResult.Yes
                        Me("_CartItem0.SkuRefNum") = upgrade
                        Me("_CartItem0.Quantity") = "1"
                        result = Purchase()
                    Case Else
                        result = Api.ResultCode.UserCancelled
                End Select
            Case Api.ResultCode.NoUpdateAvailable '---- no update available -- eligible for upgrade pricing
                MessageBox.Show(description, "Note")
            Case Api.ResultCode.UserCancelled, Api.ResultCode.Failure '---- error happened
                result = Api.ResultCode.Failure
            Case Else
                result = Api.ResultCode.Failure
        End Select
        Return result
    End Function
    Public Property StoreID() As String
        Get
            Return _store
        End Get
        Set(ByVal value As String)
            _store = value
        End Set
    End Property
    Public Property PreviewCertificate() As String
        Get
            Return _preview
        End Get
        Set(ByVal value As String)
            _preview = value
        End Set
    End Property
    Public Property LayoutTestCertificate() As String
        Get
            Return _layout
        End Get
        Set(ByVal value As String)
            _layout = value
        End Set
    End Property
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    '-- Function to Prefill field values before initiating a purchase
    '----------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Default Public Property Prefill(ByVal name As String) As String
        Get
            Return _prefill(name)
        End Get
        Set(ByVal value As String)
            _prefill(name) = value
        End Set
    End Property

    Public ReadOnly Property Result() As String
        Get
            Return _result
        End Get
    End Property

    Private ReadOnly Property Query(ByVal action As String) As String
        Get
            Return String.Format("do={0}&store={1}&pc={2}&tc={3}", action, _store, _preview, _layout)
        End Get
    End Property

    Public ReadOnly Property PrefillXml() As String
        Get
            'clean existing _prefill
            Dim clean As New List
            For Each name As String In _prefill.Names
                clean(name) = _prefill(name)
            Next
            If IsBlank(clean("_eSeller.eSellerID")) Then clean("storeID") = _store
            If IsBlank(clean("_eSeller.PreviewCertificate")) Then clean("previewCertificate") = _preview
            If IsBlank(clean("_eSeller.TestLayoutCertificate")) Then clean("layoutCertificate") = _layout
            'always prepare to send this
            clean("_Shopper.MachineID") = String.Empty
            Return clean.AsXml
        End Get
    End Property

    Public ReadOnly Property PurchasedSerial(ByVal PBid As String, ByVal skuId As String) As String
        Get
            _serialNbr = Extras.StoredSerialNumber(PBid, skuId)
            Return _serialNbr
        End Get

    End Property
End Class
