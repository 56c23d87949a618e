''' <summary>
''' A form that guides manual activation one panel at a time: an options page leads to a web page,
''' an offline page or a key-entry page, and the web and offline pages both lead on to key entry.
''' The Page property hides the old panel, shows the new one and keeps one step of back history in
''' _back. The installation ID is computed once from the serial number, publisher ID and activation
''' ID. It is then shown on the offline page, appended to the web link and written into saved
''' instructions. The key-entry page joins ten text boxes into a key, validates it, stores it on
''' success and closes, with Result exposing the outcome.
''' </summary>
Friend Class ActivateWizard

#Region "Private Members"
    Private _publisherID As String = String.Empty
    Private _activationID As String = String.Empty
    Private _serialNumber As String = String.Empty
    ''' <summary>
    ''' UserCancelled remains if the wizard closes without an activation attempt. After a failed
    ''' attempt it holds the non-positive value ValidateActivation returned.
    ''' </summary>
    Private _result As Integer = Api.ResultCode.UserCancelled
    Private _installationID As String = String.Empty

    ''' <summary>
    ''' These initializers run before InitializeComponent in the constructor, so they capture
    ''' whatever OptionsPage holds at that moment; the Page setter treats a Nothing _page as the
    ''' first switch.
    ''' </summary>
    Private _page As Panel = OptionsPage
    Private _back As Panel = OptionsPage
#End Region

#Region "Construction"
    Public Sub New(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String)
        _publisherID = publisherID
        _activationID = activationID
        _serialNumber = serialNumber

        Me.InitializeComponent()

        ' Reading InstallationID here computes and caches the ID, so later reads by the link, the
        ' offline page and the saved copy reuse the same value.
        NoWebPage_InstallationID.Text = Me.InstallationID
    End Sub
#End Region

#Region "Public Properties"
    Public ReadOnly Property Result() As Integer
        Get
            Return _result
        End Get
    End Property
#End Region

#Region "Private Properties"
    Private ReadOnly Property InstallationID() As String
        Get
            ' A blank result from GetInstallationID is not cached, so every later read calls it
            ' again.
            If General.IsBlank(_installationID) Then
                _installationID = Validation.GetInstallationID(_serialNumber, _publisherID, _activationID)
            End If

            Return _installationID
        End Get
    End Property

    Private ReadOnly Property ActivationKey() As String
        Get
            ' Fields A–E are joined with dashes, then a space, then F–J. For fields holding "1" to
            ' "10" this gives "1-2-3-4-5 6-7-8-9-10". Empty fields still yield their dashes.
            Return String.Format("{0}-{1}-{2}-{3}-{4} {5}-{6}-{7}-{8}-{9}", ActivatePage_FieldA.Text, ActivatePage_FieldB.Text, ActivatePage_FieldC.Text, ActivatePage_FieldD.Text, ActivatePage_FieldE.Text, ActivatePage_FieldF.Text, ActivatePage_FieldG.Text, ActivatePage_FieldH.Text, ActivatePage_FieldI.Text, ActivatePage_FieldJ.Text)
        End Get
    End Property

    Private Property Page() As Panel
        Get
            Return _page
        End Get

        Set(ByVal value As Panel)
            ' On the first switch all four panels are hidden and OptionsPage stands in as the page
            ' being left, so _back becomes OptionsPage.
            If _page Is Nothing Then
                OptionsPage.Hide()
                WebPage.Hide()
                NoWebPage.Hide()
                ActivatePage.Hide()

                _page = OptionsPage
            Else
                _page.Hide()
            End If

            ' _back is the page just left. For Options → NoWeb → Activate it holds NoWeb, which
            ' Back then returns to.
            _back = _page
            _page = value
            _page.Show()
        End Set
    End Property
#End Region

#Region "Private Methods"
    Private Sub OptionsPage_Link_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles OptionsPage_Link.LinkClicked
        System.Diagnostics.Process.Start(OptionsPage_Link.Text)
    End Sub

    Private Sub WebPage_Link_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles WebPage_Link.LinkClicked
        ' The cached installation ID is passed to the link's target as the iid query parameter.
        System.Diagnostics.Process.Start(String.Format("{0}?iid={1}", WebPage_Link.Text, Me.InstallationID))
    End Sub

    Private Sub OptionsPage_NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsPage_NextButton.Click
        ' If no option is checked, the click does nothing and the page stays.
        If OptionsPage_WebOption.Checked Then
            Me.Page = WebPage
        ElseIf OptionsPage_NoWebOption.Checked Then
            Me.Page = NoWebPage
        ElseIf OptionsPage_ActivateOption.Checked Then
            Me.Page = ActivatePage
        End If
    End Sub

    Private Sub ActivatePage_Field_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ActivatePage_FieldJ.KeyDown, ActivatePage_FieldI.KeyDown, ActivatePage_FieldH.KeyDown, ActivatePage_FieldG.KeyDown, ActivatePage_FieldF.KeyDown, ActivatePage_FieldE.KeyDown, ActivatePage_FieldD.KeyDown, ActivatePage_FieldC.KeyDown, ActivatePage_FieldB.KeyDown, ActivatePage_FieldA.KeyDown
        If (e.KeyCode = Keys.V) AndAlso ((e.Modifiers And Keys.Control) <> 0) Then
            ' Spaces become dashes, so a pasted key in ActivationKey's form splits into ten parts.
            ' Surrounding whitespace is trimmed first, but inner double spaces or extra dashes add
            ' empty parts and break the count of ten.
            Dim parts() As String = Clipboard.GetText.Trim.Replace(" "c, "-"c).Split("-"c)

            If parts.Length = 10 Then
                ActivatePage_FieldA.Text = parts(0)
                ActivatePage_FieldB.Text = parts(1)
                ActivatePage_FieldC.Text = parts(2)
                ActivatePage_FieldD.Text = parts(3)
                ActivatePage_FieldE.Text = parts(4)
                ActivatePage_FieldF.Text = parts(5)
                ActivatePage_FieldG.Text = parts(6)
                ActivatePage_FieldH.Text = parts(7)
                ActivatePage_FieldI.Text = parts(8)
                ActivatePage_FieldJ.Text = parts(9)

                ' Only a ten-part paste is consumed. Otherwise the key press goes through and the
                ' text box does its normal paste of the whole clipboard.
                e.SuppressKeyPress = True
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsPage_CancelButton.Click, WebPage_CancelButton.Click, NoWebPage_CancelButton.Click, ActivatePage_CancelButton.Click
        Me.Close()
    End Sub

    Private Sub BackButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebPage_BackButton.Click, NoWebPage_BackButton.Click, ActivatePage_BackButton.Click
        ' Setting Page makes _back the page being left, so the next line resets it. A second Back
        ' then goes to the options page instead of bouncing between two pages.
        Me.Page = _back
        _back = OptionsPage
    End Sub

    Private Sub NextButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebPage_NextButton.Click, NoWebPage_NextButton.Click
        ' The web and offline pages both continue to key entry, and Back from there returns to
        ' whichever of them was shown.
        Me.Page = ActivatePage
    End Sub

    Private Sub NoWebPage_SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoWebPage_SaveButton.Click
        Me.Save(Me.NoWebPageCopy)
    End Sub

    Private Sub ActivatePage_SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivatePage_SaveButton.Click
        Me.Save(Me.ActivatePageCopy)
    End Sub

    Private Sub ActivatePage_ActivateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActivatePage_ActivateButton.Click
        Dim key As String = Me.ActivationKey

        ' _result keeps this raw value when validation fails, and Result reports it if the form is
        ' then closed.
        _result = Validation.ValidateActivation(_serialNumber, _publisherID, _activationID, key)

        ' Only a positive result counts as valid; the key is stored and Result is then reported as
        ' Success.
        If _result > 0 Then
            ' The key is stored under the same publisher, activation and serial triple that
            ' produced the installation ID.
            Storage.StoredActivationKey(_publisherID, _activationID, _serialNumber) = key

            _result = Api.ResultCode.Success

            Me.Close()
        Else
            ' A Static local keeps its value between calls, so the message text is built on the
            ' first failure and reused afterwards.
            Static message As String = String.Empty

            If General.IsBlank(message) Then
                Dim sb As New System.Text.StringBuilder

                sb.AppendLine("The activation key entered is not valid.")
                sb.AppendLine()
                sb.AppendLine("Please verify that you entered your Activation Key correctly and completely.")

                message = sb.ToString
            End If

            System.Windows.Forms.MessageBox.Show(message, "Error")
        End If
    End Sub

    Private Sub Save(ByVal content As String)
        ' Each save proposes the same file name and a text filter. RestoreDirectory puts the
        ' process's working directory back after the dialog closes.
        SaveFileDialog.FileName = "ManualActivation.txt"
        SaveFileDialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        SaveFileDialog.RestoreDirectory = True

        If SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Using s As System.IO.Stream = SaveFileDialog.OpenFile
                ' Nothing is written if OpenFile returns no stream. Disposing the writer flushes
                ' the content before the stream is closed.
                If s IsNot Nothing Then
                    Using writer As New System.IO.StreamWriter(s)
                        writer.Write(content)
                    End Using
                End If
            End Using
        End If
    End Sub

    Private ReadOnly Property NoWebPageCopy() As String
        Get
            Dim sb As New System.Text.StringBuilder

            ' The saved text starts with today's date, followed by each label on the offline page
            ' separated by blank lines. It ends with the link and then the installation ID.
            sb.AppendLine(Date.Today.ToLongDateString)
            sb.AppendLine()
            sb.AppendLine(NoWebPage_Title.Text)
            sb.AppendLine()
            sb.AppendLine(NoWebPage_Text1.Text)
            sb.AppendLine()
            sb.AppendLine(NoWebPage_Text2.Text)
            sb.AppendLine()
            sb.AppendLine(NoWebPage_Text3.Text)
            sb.AppendLine()
            sb.AppendLine(NoWebPage_Text4.Text & " " & NoWebPage_Link.Text)
            sb.AppendLine()
            sb.AppendLine(NoWebPage_Text5.Text & " " & Me.InstallationID)

            Return sb.ToString
        End Get
    End Property

    Private ReadOnly Property ActivatePageCopy() As String
        Get
            Dim sb As New System.Text.StringBuilder

            sb.AppendLine(Date.Today.ToLongDateString)
            sb.AppendLine()
            sb.AppendLine(ActivatePage_Title.Text)
            sb.AppendLine()
            sb.AppendLine(ActivatePage_Text1.Text)
            sb.AppendLine()
            sb.AppendLine(ActivatePage_Text2.Text)
            sb.AppendLine()
            sb.AppendLine(ActivatePage_Text3.Text)
            sb.AppendLine()
            ' The saved copy ends with the key as currently typed, whether or not it has been
            ' validated.
            sb.AppendLine(ActivatePage_Text4.Text & " " & Me.ActivationKey)

            Return sb.ToString
        End Get
    End Property
#End Region

End Class
