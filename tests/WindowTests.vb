' Jobs that open windows: they need a display (run under xvfb-run).
Public Class WindowTests

    <Fact>
    Public Sub ActivationWizardWalksItsPagesAndRefusesAnEmptyKey()
        ' This class has no constructor, so the test clears the SN1 key itself.
        Api.RemoveLocalActivationKey(Pub, Act, "SN1")
        Dim messageTitle As String = Nothing
        ' Driving runs the wizard and performs one step per timer tick, each on the newest open
        ' window.
        Dim result As Integer = Driving(
            Function() Api.ManualActivateSerialNumber(Pub, Act, "SN1"),
            Sub(form)
                Dim wizard As ActivateWizard = CType(form, ActivateWizard)
                Assert.True(wizard.OptionsPage.Visible AndAlso Not wizard.WebPage.Visible)
                wizard.OptionsPage_NextButton.PerformClick()
                Assert.True(wizard.WebPage.Visible AndAlso Not wizard.OptionsPage.Visible)
                wizard.WebPage_BackButton.PerformClick()
                wizard.OptionsPage_ActivateOption.Checked = True
                wizard.OptionsPage_NextButton.PerformClick()
                Assert.True(wizard.ActivatePage.Visible)
                wizard.ActivatePage_BackButton.PerformClick()
                Assert.True(wizard.OptionsPage.Visible AndAlso Not wizard.ActivatePage.Visible)
                wizard.OptionsPage_NoWebOption.Checked = True
                wizard.OptionsPage_NextButton.PerformClick()
                Assert.True(wizard.NoWebPage.Visible)
                ' The no-web page must show the same installation ID that Validation computes.
                Assert.Equal(Validation.GetInstallationID("SN1", Pub, Act), wizard.NoWebPage_InstallationID.Text)
                wizard.NoWebPage_NextButton.PerformClick()
                Assert.True(wizard.ActivatePage.Visible)
                ' The key field is still empty at this point, so activating opens an error message
                ' over the wizard.
                wizard.ActivatePage_ActivateButton.PerformClick()
            End Sub,
            Sub(message)
                ' The message box is now the newest window. Its title is recorded and it is
                ' closed, which returns control to the wizard.
                messageTitle = message.Text
                message.Close()
            End Sub,
            Sub(wizard) CType(wizard, ActivateWizard).ActivatePage_CancelButton.PerformClick())
        ' Cancelling after the refused key returns InvalidActivationKey. Closing the wizard
        ' untouched, as the last assertion shows, gives UserCancelled.
        Assert.Equal("Error", messageTitle)
        Assert.Equal(Api.ResultCode.InvalidActivationKey, result)
        ' The failed attempt stored no key.
        Assert.Equal(Api.ResultCode.MissingActivationKey, Api.DateActivation(Pub, Act, "SN1"))
        Assert.Equal(Api.ResultCode.UserCancelled, Driving(Function() Api.ManualActivateSerialNumber(Pub, Act, "SN1"), Sub(wizard) wizard.Close()))
    End Sub

    <Fact>
    Public Sub UpdateIsBoughtInAWindowOfTheStoresSizeAndEndsUnpaid()
        ' Setting DialogResult answers the update question with Yes and closes that dialog. The
        ' next step then acts on the purchase window.
        UseStandIn()
        Dim browser As Drawing.Size = Nothing
        Dim result As Integer = Driving(
            Function() Api.CheckForUpdate("DEMO", "SKU1"),
            Sub(question) question.DialogResult = DialogResult.Yes,
            Sub(store)
                browser = CType(store, PurchaseWizard).Browser.Size
                store.Close()
            End Sub)
        Assert.Equal(New Drawing.Size(640, 480), browser)
        ' Closing the purchase page, which holds no order, gives -1.
        Assert.Equal(-1, result)
    End Sub
End Class
