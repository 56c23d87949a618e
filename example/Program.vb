' A publisher's program as it calls the library: its serial number, its activation and its updates.
' Usage: Example.exe [SERIAL]
Module Program
    Private Const PublisherID As String = "PUB1"
    Private Const ActivationID As String = "ACT1"
    Private Const PublisherKey As String = "PUBKEY1"

    Sub Main(ByVal args() As String)
        ' With no argument, the default serial is trimmed and upper-cased, as the tests expect of
        ' StandardizeSerialNumber, so every later call sees the same form.
        Dim serialNumber As String = Api.StandardizeSerialNumber(If(args.Length > 0, args(0), " sn-0001-0002 "))
        Console.WriteLine("StandardizeSerialNumber: {0}", serialNumber)
        ' Only the publisher key is given here; the name-based and extra-data keys are left blank.
        Console.WriteLine("ValidateSerialNumber: {0}", Api.ValidateSerialNumber(serialNumber, "", "", PublisherKey))

        Dim result As Integer = Api.ValidateActivation(PublisherID, ActivationID, serialNumber)
        Console.WriteLine("ValidateActivation: {0}", CType(result, Api.ResultCode))
        ' Any result above zero counts as activated. Otherwise online activation is tried first,
        ' and the manual wizard only if that does not return Success.
        If result <= 0 Then
            result = Api.ActivateSerialNumber(PublisherID, ActivationID, serialNumber)
            Console.WriteLine("ActivateSerialNumber: {0}", CType(result, Api.ResultCode))
            If result <> Api.ResultCode.Success Then
                Console.WriteLine("ManualActivateSerialNumber: {0}", CType(Api.ManualActivateSerialNumber(PublisherID, ActivationID, serialNumber), Api.ResultCode))
            End If
        End If

        ' Both are passed by reference and filled by SilentCheckForUpdate. In the tests, the SKU
        ' comes back empty when no update exists.
        Dim message As String = String.Empty, updateSku As String = String.Empty
        result = Api.SilentCheckForUpdate("DEMO", "SKU1", message, updateSku)
        Console.WriteLine("SilentCheckForUpdate: {0} {1} ""{2}""", CType(result, Api.ResultCode), updateSku, message)
    End Sub
End Module
