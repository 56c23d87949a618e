Partial Friend Class PurchaseWizard
    ''' <summary>
    ''' Holds the address loaded into Browser when the form loads; the constructor stores it as
    ''' given, while the Query setter passes it through AsString first.
    ''' </summary>
    Private _query As String = String.Empty
    Private _post As String = String.Empty
    Private _result As String = String.Empty
 
    ''' <summary>
    ''' Query and Post must be set before the form is shown, because Wizard_Load reads them once at
    ''' load time.
    ''' </summary>
    Public Sub New(Optional ByVal query As String = "", Optional ByVal post As String = Nothing)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        _query = query
        _post = post
    End Sub

    Public WriteOnly Property Query() As String
        Set(ByVal value As String)
            _query = AsString(value)
        End Set
    End Property

    Public WriteOnly Property Post() As String
        Set(ByVal value As String)
            _post = AsString(value)
        End Set
    End Property

    Public ReadOnly Property Result() As String
        Get
            Return _result
        End Get
    End Property

    Private Sub Wizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Result is cleared on every load so that a value from an earlier run is not returned when
        ' the new page has no data span.
        _result = String.Empty
        Me.Text = "Connecting ..."
        ' With no post body the page is requested by GET; otherwise the body is UTF-8 encoded and
        ' sent as a form POST, and the header string ends with a newline so it forms one complete
        ' header line for Navigate.
        If IsBlank(_post) Then
            Browser.Navigate(_query)
        Else
            Browser.Navigate(_query, Nothing, System.Text.Encoding.UTF8.GetBytes(_post), "Content-Type: application/x-www-form-urlencoded" & Environment.NewLine)
        End If

    End Sub
    Private Sub Wizard_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Browser.Navigating
        ' The status strip stays visible from the start of each navigation until DocumentCompleted
        ' hides it.
        StatusStrip.Visible = True
    End Sub
    Private Sub Wizard_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Browser.DocumentTitleChanged
        Me.Text = Browser.DocumentTitle
    End Sub
    Private Sub Wizard_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Browser.DocumentCompleted
        StatusStrip.Visible = False
        ' Spans are scanned in document order and the first one whose ews attribute is "data"
        ' supplies Result; if none matches, Result keeps its current value.
        For Each span As Windows.Forms.HtmlElement In Browser.Document.GetElementsByTagName("span")
            Select Case AsString(span.GetAttribute("ews"))
                Case "data"
                    _result = AsString(span.InnerText)
                    Exit Sub
            End Select
        Next
    End Sub
End Class
