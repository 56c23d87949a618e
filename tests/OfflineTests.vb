' Jobs that need no store: storage, the checks of serials and stored keys, and the XML reader.
Public Class OfflineTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with no key stored for SN1
    ''' or SN2. Removing a key that is absent still succeeds.
    ''' </summary>
    Public Sub New()
        Api.RemoveLocalActivationKey(Pub, Act, "SN1")
        Api.RemoveLocalActivationKey(Pub, Act, "SN2")
    End Sub

    <Fact>
    Public Sub StoredSerialIsReadBackAndKeyRemoved()
        ' WebStore.PurchasedSerial must read back the same stored value under the same publisher
        ' and SKU.
        Extras.StoredSerialNumber(Pub, "SKU1") = "SN-STORED"
        Assert.Equal("SN-STORED", Extras.StoredSerialNumber(Pub, "SKU1"))
        Assert.Equal("SN-STORED", New WebStore().PurchasedSerial(Pub, "SKU1"))

        Storage.StoredActivationKey(Pub, Act, "SN1") = "A-B-C-D-E F-G-H-I-J"
        Assert.True(Api.RemoveLocalActivationKey(Pub, Act, "SN1"))
        Assert.Equal(Api.ResultCode.MissingActivationKey, Api.DateActivation(Pub, Act, "SN1"))
    End Sub

    <Fact>
    Public Sub RemovingAKeyThatIsNotStoredDoesNotThrow()
        Storage.StoredActivationKey(Pub, Act, "SN1") = "A-B-C-D-E F-G-H-I-J"
        ' Removing SN2, which was never stored, returns True. Removing SN1 a second time also
        ' returns True.
        Assert.True(Api.RemoveLocalActivationKey(Pub, Act, "SN2"))
        Assert.True(Api.RemoveLocalActivationKey(Pub, Act, "SN1"))
        Assert.True(Api.RemoveLocalActivationKey(Pub, Act, "SN1"))
    End Sub

    <Fact>
    Public Sub GetItemReadsNestedIndexedAndMissingTags()
        Dim xml As String = "<Order><OrderItem><SerialNumber>S0</SerialNumber></OrderItem><OrderItem><SerialNumber>S1</SerialNumber></OrderItem></Order>"
        ' The index [1] picks the second OrderItem. Without an index the first match is read, and
        ' a leading root name is accepted. An index past the end, or a missing tag, gives "".
        Assert.Equal("S1", Extras.GetItem(xml, "OrderItem[1].SerialNumber"))
        Assert.Equal("S0", Extras.GetItem(xml, "Order.OrderItem.SerialNumber"))
        Assert.Equal("", Extras.GetItem(xml, "OrderItem[2].SerialNumber"))
        Assert.Equal("", Extras.GetItem(xml, "Missing"))
    End Sub

    <Fact>
    Public Sub StoredKeysAreCheckedAgainstThisInstallation()
        Assert.Equal(Api.ResultCode.MissingActivationKey, Api.ValidateActivation(Pub, Act, "SN1"))
        Dim ours As String = Validation.GetInstallationID("SN1", Pub, Act)
        ' Each case is traced through ValidateActivation. "" splits into one half. The second case
        ' has one half, the third a four-part half, and the fourth a blank part. In the last, the
        ' first half matches, but "ZZZZ" fails the hex parse of the day.
        For Each malformed As String In {"", "A-B-C-D-E", "A-B-C-D-E F-G-H-I", "A-B-C-D-E F--H-I-J", ours & " ZZZZ-0-0-0-0"}
            Assert.Equal(Api.ResultCode.InvalidActivationKey, Validation.ValidateActivation("SN1", Pub, Act, malformed))
        Next
        ' This key belongs to SN2. Its first half differs from SN1's ID, and that check comes
        ' before the day's, so the result is MachineMismatch.
        Storage.StoredActivationKey(Pub, Act, "SN1") = Validation.GetInstallationID("SN2", Pub, Act) & " 0001-0000-0000-0000-0000"
        Assert.Equal(Api.ResultCode.MachineMismatch, Api.ValidateActivation(Pub, Act, "SN1"))
        ' Here the first half matches and day 0001 parses as 1. The result is InvalidActivationKey
        ' because the tail does not equal the check over ours & "|1".
        Storage.StoredActivationKey(Pub, Act, "SN1") = ours & " 0001-0000-0000-0000-0000"
        Assert.Equal(Api.ResultCode.InvalidActivationKey, Api.DateActivation(Pub, Act, "SN1"))
    End Sub

    <Fact>
    Public Sub InstallationIDIsStableAndPerSerial()
        Dim id As String = Validation.GetInstallationID("SN1", Pub, Act)
        ' The ID is five dash-joined groups of four hex digits.
        Assert.Matches("^(\w{4}-){4}\w{4}$", id)
        ' " sn1 " is standardized to SN1, and only the part of the activation ID before the first
        ' colon is hashed, so the ID is the same.
        Assert.Equal(id, Validation.GetInstallationID(" sn1 ", Pub, Act & ":2"))
        Assert.NotEqual(id, Validation.GetInstallationID("SN2", Pub, Act))
    End Sub

    <Fact>
    Public Sub SerialNumbersAreStandardizedAndChecked()
        Assert.Equal("AB-12", Api.StandardizeSerialNumber("  ab-12 "))
        Assert.Equal(Api.ResultCode.MissingInput, Api.ValidateSerialNumber(" ", "", "", "KEY"))
        Assert.Equal(Api.ResultCode.MissingInput, Api.ValidateSerialNumber("AB-12", "", "", ""))
        ' The last group, "12", has two characters and the check has eight, so this serial can
        ' never match.
        Assert.Equal(0, Api.ValidateSerialNumber("AB-12", "NAME", "", "KEY"))
        ' With no dash, LastIndexOf gives -1, which is below 1, so the result is 0.
        Assert.Equal(0, Api.ValidateSerialNumber("AB12", "", "", "KEY"))
    End Sub
End Class
