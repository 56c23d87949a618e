' Jobs that talk to the store: against its stand-in, and against answers of the test's own for
' the branches that the stand-in never takes.
Public Class OnlineTests
    ''' <summary>
    ''' The answer is shaped like a key but its first half is not this installation's ID. Once
    ''' stored, it gives MachineMismatch.
    ''' </summary>
    Private Const LongAnswer As String = "AAAA-BBBB-CCCC-DDDD-EEEE 0001-0000-0000-0000-0000"

    Public Sub New()
        Api.RemoveLocalActivationKey(Pub, Act, "SN1")
    End Sub

    <Fact>
    Public Sub SilentUpdateCheckAgainstTheStandIn()
        ' These results rest on stores.xml. Its DEMO store must offer an update from SKU1 to SKU2
        ' whose message holds "Version 2", and no update for SKU3.
        UseStandIn()
        Dim message As String = Nothing, sku As String = Nothing
        Assert.Equal(Api.ResultCode.Success, Api.SilentCheckForUpdate("DEMO", "SKU1", message, sku))
        Assert.Equal("SKU2", sku)
        Assert.Contains("Version 2", message)
        Assert.Equal(Api.ResultCode.NoUpdateAvailable, Api.SilentCheckForUpdate("DEMO", "SKU3", message, sku))
        Assert.Equal("", sku)
        Assert.Equal(Api.ResultCode.Failure, Api.SilentCheckForUpdate("NOSTORE", "SKU1", message, sku))
    End Sub

    <Fact>
    Public Sub UpdateAnswersOtherThanTrueOrFalseFail()
        ' The first answer is neither true nor false. The second claims an update but gives no
        ' message or SKU.
        For Each answer As String In {"<UpdateMessage>m</UpdateMessage><UpdateAvailable>maybe</UpdateAvailable>", "<UpdateAvailable>true</UpdateAvailable>"}
            ' Disposing the listener closes it, which ends its answering thread.
            Using StoreAnswering(answer)
                Assert.Equal(Api.ResultCode.Failure, Api.SilentCheckForUpdate("DEMO", "SKU1", Nothing, Nothing))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TheStandInRefusesActivationDeactivationAndConfirmation()
        UseStandIn()
        Assert.Equal(Api.ResultCode.RequestDenied, Api.ActivateSerialNumber(Pub, Act, "SN1"))
        Assert.Equal(Api.ResultCode.RequestDenied, Api.DeactivateSerialNumber(Pub, Act, "SN1"))
        Assert.Equal(Api.ResultCode.RequestDenied, Api.DeactivateOnlineActKey(Pub, Act, "SN1", Validation.GetMachineID()))
        Assert.Equal(Api.ResultCode.RequestDenied, Api.ConfirmSerialNumber(Pub, "SN1"))
        Assert.Equal(Api.ResultCode.MissingActivationKey, Api.DateActivation(Pub, Act, "SN1"))
    End Sub

    <Fact>
    Public Sub PurchaseFromAnUnknownStoreOpensNoWindow()
        UseStandIn()
        Assert.Equal(-1, Api.Purchase("NOSTORE", "SKU1"))
        Dim store As New WebStore("NOSTORE")
        store("_CartItem0.SkuRefNum") = "SKU1"
        Assert.Equal(-1, store.Purchase())
        Assert.Equal("", store.Result)
        ' Fields set through the indexer come first, then storeID.
        Assert.Equal("<_CartItem0.SkuRefNum>SKU1</_CartItem0.SkuRefNum><storeID>NOSTORE</storeID>", store.PrefillXml)
        store("_Shopper.Company") = "Smith & Sons <Ltd>"
        ' Values are XML-escaped in the prefill.
        Assert.Contains("<_Shopper.Company>Smith &amp; Sons &lt;Ltd&gt;</_Shopper.Company>", store.PrefillXml)
    End Sub

    <Fact>
    Public Sub ActivationStoresALongAnswerAndDropsItOnlyForAFinalRefusal()
        ' A long answer counts as Success and is stored as it stands, even though it fails
        ' validation on this machine.
        Using StoreAnswering(LongAnswer)
            Assert.Equal(Api.ResultCode.Success, Api.ActivateSerialNumber(Pub, Act, "SN1"))
        End Using
        Assert.Equal(LongAnswer, Storage.StoredActivationKey(Pub, Act, "SN1"))
        Assert.Equal(Api.ResultCode.MachineMismatch, Api.ValidateActivation(Pub, Act, "SN1"))
        ' ActivationLimitMet leaves the stored key in place.
        Using StoreAnswering(CInt(Api.ResultCode.ActivationLimitMet).ToString)
            Assert.Equal(Api.ResultCode.ActivationLimitMet, Api.ActivateSerialNumber(Pub, Act, "SN1"))
        End Using
        Assert.Equal(LongAnswer, Storage.StoredActivationKey(Pub, Act, "SN1"))
        ' InvalidOrder drops the key. A second InvalidOrder, with nothing left to drop, still
        ' returns the same code.
        Using StoreAnswering(CInt(Api.ResultCode.InvalidOrder).ToString)
            Assert.Equal(Api.ResultCode.InvalidOrder, Api.ActivateSerialNumber(Pub, Act, "SN1"))
            Assert.Equal(Api.ResultCode.InvalidOrder, Api.ActivateSerialNumber(Pub, Act, "SN1"))
        End Using
        Assert.Equal("", Storage.StoredActivationKey(Pub, Act, "SN1"))
    End Sub

    <Fact>
    Public Sub NoAnswerToAnActivationIsAFailure()
        ' An empty answer gives Failure.
        Using StoreAnswering("")
            Assert.Equal(Api.ResultCode.Failure, Api.ActivateSerialNumber(Pub, Act, "SN1"))
        End Using
    End Sub

    <Fact>
    Public Sub DeactivationDropsTheKeyOnlyWhereTheStoreIsDoneWithIt()
        Storage.StoredActivationKey(Pub, Act, "SN1") = LongAnswer
        ' DeactivationLimitMet leaves the stored key in place.
        Using StoreAnswering(CInt(Api.ResultCode.DeactivationLimitMet).ToString)
            Assert.Equal(Api.ResultCode.DeactivationLimitMet, Api.DeactivateSerialNumber(Pub, Act, "SN1"))
        End Using
        Assert.Equal(LongAnswer, Storage.StoredActivationKey(Pub, Act, "SN1"))
        ' The answer "0" gives Success and drops the key. Deactivating again, with no key left,
        ' still succeeds.
        Using StoreAnswering("0")
            Assert.Equal(Api.ResultCode.Success, Api.DeactivateSerialNumber(Pub, Act, "SN1"))
            Assert.Equal(Api.ResultCode.Success, Api.DeactivateSerialNumber(Pub, Act, "SN1"))
        End Using
        Assert.Equal("", Storage.StoredActivationKey(Pub, Act, "SN1"))
    End Sub
End Class
