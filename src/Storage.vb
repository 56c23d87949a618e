Imports System.IO
Module Storage
    ''' <summary>
    ''' Uses activation key storage methods to retrieve a specific activation key.
    ''' </summary>
    ''' <param name="publisherID">The ID of the store in which the product was purchased.</param>
    ''' <param name="activationID">The activation being activated.</param>
    ''' <param name="serialNumber">The serial number assigned to the product.</param>
    ''' <returns>The activation key for the specified purchase.</returns>
    Public Property StoredActivationKey(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As String
        Get
            Return RegistryItem(ActivationKeyPath(publisherID, activationID), serialNumber)
        End Get
        Set(ByVal value As String)
            RegistryItem(ActivationKeyPath(publisherID, activationID), serialNumber) = value
        End Set
    End Property
    ''' <summary>
    ''' Removes a stored activation key from storage.
    ''' </summary>
    ''' <param name="publisherID">The ID of the store in which the product was purchased.</param>
    ''' <param name="activationID">The activation whose key you want to remove.</param>
    ''' <param name="serialNumber">The Serial number for the item.</param>
    Public Sub RemoveStoredActivationKey(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String)
        StoredActivationKey(publisherID, activationID, serialNumber) = Nothing
    End Sub

    ''' <summary>
    ''' Retrieves a previously stored skuID/serial combination from the registry.
    ''' </summary>
    ''' <param name="publisherID">The ID of the store in which the product was purchased.</param>
    ''' <param name="skuID">The item whose serial number you want.</param>
    ''' <returns>The stored serial number, or String.Empty if none is stored.</returns>
    Public Property StoredSerialNumber(ByVal publisherID As String, ByVal skuID As String) As String
        Get
            Return RegistryItem(SerialNumberPath(publisherID), skuID)
        End Get
        Set(ByVal value As String)
            RegistryItem(SerialNumberPath(publisherID), skuID) = value
        End Set
    End Property
    ''' <summary>
    ''' Removes a stored skuID/serial combination from the registry.
    ''' </summary>
    ''' <param name="publisherID">The ID of the store in which the product was purchased.</param>
    ''' <param name="skuID">The item whose serial you want to remove.</param>
    Public Sub RemoveStoredSerialNumber(ByVal publisherID As String, ByVal skuID As String)
        StoredSerialNumber(publisherID, skuID) = Nothing
    End Sub
    '-- Private methods for serial and key storage -------------------------------------------------------------------------------------------------------------------
    Private Function ActivationKeyPath(ByVal publisherID As String, ByVal activationID As String) As String
        'examines all activations that are built on the same base.  Allows activations whose ID contains version info to share items.
        Return String.Format("Software\\fenroTix\\Activations\\{0}\\{1}", publisherID, activationID.Split(":")(0))
    End Function
    Private Function SerialNumberPath(ByVal publisherID As String) As String
        Return String.Format("Software\\fenroTix\\Goods\\{0}", publisherID)
    End Function

    '--- Windows registry access ------------------------------------------------------------------------------------------------------------------------------------------
    Private Property RegistryItem(ByVal path As String, ByVal name As String) As String
        Get
            'first look to the CURRENT user instance
            Dim result As String = UserRegistryItem(path, name)
            'if it is not found, look in the local machine level
            If result.Length > 0 Then Return result
            Return MachineRegistryItem(path, name)
        End Get
        Set(ByVal value As String)
            'write to the user level 
            UserRegistryItem(path, name) = value
            'write to the local machine so any user will see and be able to read the store info
            On Error Resume Next
            MachineRegistryItem(path, name) = value
        End Set
    End Property
    Private Property UserRegistryItem(ByVal path As String, ByVal name As String) As String
        Get
            Dim RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(path)
            If RegKey Is Nothing Then
                UserRegistryItem = String.Empty
            Else
                UserRegistryItem = RegKey.GetValue(name, String.Empty).ToString
                RegKey.Close()
            End If
        End Get
        Set(ByVal value As String)
            Dim RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(path, True)
            If RegKey Is Nothing Then
                If value Is Nothing Then Exit Property
                RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(path)
                If RegKey Is Nothing Then Exit Property
            End If
            If value Is Nothing Then
                RegKey.DeleteValue(name, False)
            Else
                RegKey.SetValue(name, value)
            End If
            RegKey.Close()
        End Set
    End Property
    Private Property MachineRegistryItem(ByVal path As String, ByVal name As String) As String
        Get
            Dim RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(path)
            If RegKey Is Nothing Then
                MachineRegistryItem = String.Empty
            Else
                MachineRegistryItem = RegKey.GetValue(name, String.Empty).ToString
                RegKey.Close()
            End If
        End Get
        Set(ByVal value As String)
            'write to the local machine so any user will see and be able to read the store info
            On Error GoTo Close
            Dim RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(path, True)
            If RegKey Is Nothing Then
                If value Is Nothing Then Exit Property
                RegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(path)
                If RegKey Is Nothing Then Exit Property
            End If
            If value Is Nothing Then
                RegKey.DeleteValue(name)
            Else
                RegKey.SetValue(name, value)
            End If
Close:
            RegKey.Close()
        End Set
    End Property


End Module
