Module Validation
    ''' <summary>
    ''' This computer's ID, made from its name, so it is the same on every call and every run.
    ''' </summary>
    Public Function GetMachineID() As String
        Return Fields(Hash(Environment.MachineName.ToUpperInvariant), 4)
    End Function

    ''' <summary>
    ''' The one form of a serial number that the checks use: trimmed and in upper case.
    ''' </summary>
    Public Function StandardizeSerialNumber(ByVal serialNumber As String) As String
        Return AsString(serialNumber).Trim.ToUpperInvariant
    End Function

    ''' <summary>
    ''' Five dash-joined fields made from the serial, the publisher, the activation's base ID and
    ''' the machine ID: the first half of an activation key for this installation.
    ''' </summary>
    Public Function GetInstallationID(ByVal serialNumber As String, ByVal publisherID As String, ByVal activationID As String) As String
        Return Fields(Hash(String.Join("|", StandardizeSerialNumber(serialNumber), AsString(publisherID), AsString(activationID).Split(":"c)(0), GetMachineID())), 5)
    End Function

    ''' <summary>
    ''' Checks a key of the form "A-B-C-D-E F-G-H-I-J". The first half must be this installation's
    ''' ID; in the second, F is the day (as Api.Today counts, in hex) and G to J a check over the
    ''' first half and that day.
    ''' </summary>
    ''' <returns>The day where the key is valid, MachineMismatch or InvalidActivationKey.</returns>
    Public Function ValidateActivation(ByVal serialNumber As String, ByVal publisherID As String, ByVal activationID As String, ByVal activationKey As String) As Integer
        Dim halves() As String = AsString(activationKey).Trim.ToUpperInvariant.Split(" "c)
        If halves.Length <> 2 Then Return Api.ResultCode.InvalidActivationKey
        For Each half As String In halves
            Dim parts() As String = half.Split("-"c)
            If parts.Length <> 5 OrElse Array.Exists(parts, AddressOf IsBlank) Then Return Api.ResultCode.InvalidActivationKey
        Next
        If halves(0) <> GetInstallationID(serialNumber, publisherID, activationID) Then Return Api.ResultCode.MachineMismatch
        Dim day As Integer
        If Not Integer.TryParse(halves(1).Split("-"c)(0), Globalization.NumberStyles.HexNumber, Nothing, day) Then Return Api.ResultCode.InvalidActivationKey
        If halves(1).Substring(halves(1).IndexOf("-"c) + 1) <> Fields(Hash(halves(0) & "|" & day), 4) Then Return Api.ResultCode.InvalidActivationKey
        Return day
    End Function

    ''' <summary>
    ''' The serial's last dash-joined group is a check over the groups before it and the three keys;
    ''' the name-based and extra-data keys may be blank.
    ''' </summary>
    ''' <returns>MissingInput where the serial or the publisher key is blank, 0 where the serial does
    ''' not match, 1 where it does.</returns>
    Public Function ValidateSerialNumber(ByVal serialNumber As String, ByVal nameBasedKey As String, ByVal extraDataKey As String, ByVal publisherKey As String) As Integer
        serialNumber = StandardizeSerialNumber(serialNumber)
        If IsBlank(serialNumber) OrElse IsBlank(publisherKey) Then Return Api.ResultCode.MissingInput
        Dim last As Integer = serialNumber.LastIndexOf("-"c)
        If last < 1 Then Return 0
        Dim check As String = Hash(String.Join("|", serialNumber.Substring(0, last), publisherKey, AsString(nameBasedKey), AsString(extraDataKey))).Substring(0, 8)
        If serialNumber.Substring(last + 1) = check Then Return 1
        Return 0
    End Function

    '-- Private helpers ------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function Hash(ByVal text As String) As String
        Using sha As New Security.Cryptography.SHA1Managed
            Return BitConverter.ToString(sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))).Replace("-", String.Empty)
        End Using
    End Function
    Private Function Fields(ByVal hex As String, ByVal count As Integer) As String
        Dim parts(count - 1) As String
        For i As Integer = 0 To count - 1
            parts(i) = hex.Substring(i * 4, 4)
        Next
        Return String.Join("-", parts)
    End Function
End Module
