' Public entry points for licensing and store operations: most build a do=... query string, send
' it through Query and read the reply either as a ResultCode or as XML tags. Activation keys
' returned by the server are kept in Storage under publisher, activation ID and serial number.
' Activation saves a key, deactivation sends it and may remove it, and DateActivation validates
' against it locally. CheckForUpdate puts a message box over SilentCheckForUpdate and passes an
' accepted update to Purchase, while ManualActivateSerialNumber runs a modal wizard.
Imports peldaZo.EWS.Validation
Imports peldaZo.EWS.Storage
Imports System

Public Module Api


    ''' <summary>
    ''' Zero is success, small negatives are general outcomes, and the -25000 range holds codes that
    ''' replies from the activation server are compared against.
    ''' </summary>
    Public Enum ResultCode As Integer
        Success = 0
        Failure = -1
        UserCancelled = -3
        NoUpdateAvailable = -4
        NoSuchActivationID = -25000
        NoSuchSerialNumber = -25001
        MissingInput = -25002
        BlacklistedSerialNumber = -25003
        InvalidOrder = -25004
        ActivationLimitMet = -25005
        MissingActivationKey = -25006
        MachineMismatch = -25007
        InvalidActivationKey = -25008
        NonUniqueSerialNumber = -25009
        NoSuchActivationKey = -25010
        DeactivationLimitMet = -25011
        RequestDenied = -25012
    End Enum

    Public Function SilentCheckForUpdate(ByVal storeID As String, ByVal skuRefNum As String, ByRef updateMessage As String, ByRef updateSkuRefNum As String, Optional ByVal language As String = Nothing) As Integer
        ' A Nothing language formats as an empty lang value, so the parameter is still sent.
        Dim response As String = Query.StoreResponse(String.Format("do=checkforupdate&store={0}&sku={1}&lang={2}", storeID, skuRefNum, language), Nothing)
        updateSkuRefNum = String.Empty

        ' If the reply carries an ErrorCode, that text is left in updateMessage for the caller and
        ' the call fails before other tags are read.
        updateMessage = Xml.XmlReader(response, "ErrorCode")
        If General.NotBlank(updateMessage) Then
            Return ResultCode.Failure
        End If

        updateMessage = Xml.XmlReader(response, "UpdateMessage")
        If General.IsBlank(updateMessage) Then
            Return ResultCode.Failure
        End If

        ' The comparison ignores case through ToLower; any other value, including an absent tag,
        ' falls through to Failure.
        If Xml.XmlReader(response, "UpdateAvailable").ToLower() = "true" Then
            updateSkuRefNum = Xml.XmlReader(response, "UpdateSkuRefNum")
            Return ResultCode.Success
        End If

        If Xml.XmlReader(response, "UpdateAvailable").ToLower() = "false" Then
            Return ResultCode.NoUpdateAvailable
        End If

        Return ResultCode.Failure
    End Function

    Public Function ActivateSerialNumber(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Integer
        Dim request As String = String.Format("do=activate&pubid={0}&actid={1}&sn={2}&smik={3}", publisherID, activationID, serialNumber, Validation.GetMachineID())
        Dim response As String = Query.StoreResponse(request, Nothing)

        ' A reply longer than six characters is taken as the activation key and stored; shorter
        ' replies are codes, e.g. "-25003" has six characters and is read as
        ' BlacklistedSerialNumber.
        If response.Length > 6 Then
            Storage.StoredActivationKey(publisherID, activationID, serialNumber) = response
            Return ResultCode.Success
        End If

        ' Failure is the fallback value passed to General.AsNumber.
        Dim result As Integer = General.AsNumber(response, ResultCode.Failure)
        Select Case result
            ' An invalid order or blacklisted serial number removes any key stored earlier for
            ' this triple; other codes leave it in place.
            Case ResultCode.InvalidOrder, ResultCode.BlacklistedSerialNumber
                Storage.RemoveStoredActivationKey(publisherID, activationID, serialNumber)
        End Select

        Return result
    End Function

    Public Function DateActivation(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Integer
        Dim activationKey As String = Storage.StoredActivationKey(publisherID, activationID, serialNumber)
        ' Validation runs locally against the stored key without a server request; an empty stored
        ' value yields MissingActivationKey.
        If activationKey.Length > 0 Then
            Return Validation.ValidateActivation(serialNumber, publisherID, activationID, activationKey)
        End If
        Return ResultCode.MissingActivationKey
    End Function

    Public Function DeactivateSerialNumber(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Integer
        ' The stored key is sent with the request, so it must still be present when deactivation
        ' runs.
        Dim request As String = String.Format("do=deactivate&pubid={0}&actid={1}&sn={2}&key={3}", publisherID, activationID, serialNumber, Storage.StoredActivationKey(publisherID, activationID, serialNumber))
        Dim result As Integer = Query.StoreResult(request)

        Select Case result
            ' The local key is dropped on success and on codes saying the server does not accept
            ' this serial number, key or order; any other result keeps it.
            Case ResultCode.Success, ResultCode.NoSuchActivationKey, ResultCode.NoSuchSerialNumber, ResultCode.NonUniqueSerialNumber, ResultCode.BlacklistedSerialNumber, ResultCode.InvalidOrder
                Storage.RemoveStoredActivationKey(publisherID, activationID, serialNumber)
        End Select

        Return result
    End Function

    Public Function ConfirmSerialNumber(ByVal publisherID As String, ByVal serialNumber As String) As Integer
        Dim request As String = String.Format("do=confirm&pubid={0}&sn={1}", publisherID, serialNumber)
        Return Query.StoreResult(request)
    End Function

    Public Function ValidateSerialNumber(ByVal serialNumber As String, ByVal nameBasedKey As String, ByVal extraDataKey As String, ByVal publisherKey As String) As Integer
        Return Validation.ValidateSerialNumber(serialNumber, nameBasedKey, extraDataKey, publisherKey)
    End Function

    Public Function StandardizeSerialNumber(ByVal serialNumber As String) As String
        Return Validation.StandardizeSerialNumber(serialNumber)
    End Function

    Public Function RemoveLocalActivationKey(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Boolean
        RemoveStoredActivationKey(publisherID, activationID, serialNumber)
        ' Always reports True; whether anything was removed is not checked.
        Return True
    End Function

    Public Function DeactivateOnlineActKey(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String, ByVal machineID As String) As Integer
        ' Same request shape as DeactivateSerialNumber, but the caller's machineID fills the key
        ' parameter and local storage is not touched.
        Dim request As String = String.Format("do=deactivate&pubid={0}&actid={1}&sn={2}&key={3}", publisherID, activationID, serialNumber, machineID)
        Return Query.StoreResult(request)
    End Function

    Public Function Purchase(ByVal storeID As String, Optional ByVal skuRefNum As String = "", Optional ByVal previewCertificate As String = "", Optional ByVal layoutCertificate As String = "", Optional ByVal trackingID As String = "", Optional ByVal affiliateID As String = "", Optional ByVal couponID As String = "", Optional ByVal activationID As String = "", Optional ByVal extraData As String = "") As Integer
        Dim store As New WebStore(storeID, previewCertificate, layoutCertificate)
        ' These store fields are set on every call, empty by default.
        store("_eSeller.TrackingID") = trackingID
        store("_eSeller.AffiliateID") = affiliateID
        store("_Shopper.CouponName") = couponID

        ' Without a SKU no cart item fields are set, and the purchase runs with only the
        ' store-level fields.
        If General.NotBlank(skuRefNum) Then
            store("_CartItem0.SkuRefNum") = skuRefNum
            store("_CartItem0.Quantity") = "1"
            store("_CartItem0.ActivationID") = activationID
            store("_CartItem0.SerialNumberExtraData") = extraData
        End If

        Return store.Purchase()
    End Function

    Public Function CheckForUpdate(ByVal storeID As String, Optional ByVal skuRefNum As String = "", Optional ByVal previewCertificate As String = "", Optional ByVal layoutCertificate As String = "", Optional ByVal trackingID As String = "", Optional ByVal affiliateID As String = "", Optional ByVal couponID As String = "", Optional ByVal activationID As String = "", Optional ByVal extraData As String = "") As Integer
        Dim result As Integer
        Dim updateMessage As String = String.Empty
        Dim updateSkuRefNum As String = String.Empty

        ' No language is passed, so lang is sent empty.
        result = SilentCheckForUpdate(storeID, skuRefNum, updateMessage, updateSkuRefNum)

        ' Only Success prompts: Yes buys the update SKU and returns Purchase's result, No returns
        ' UserCancelled. NoUpdateAvailable shows the server's message and is returned as is; every
        ' other code becomes Failure without a dialog.
        Select Case result
            Case ResultCode.Success
                Dim answer As DialogResult = MessageBox.Show(updateMessage, "Example Store", MessageBoxButtons.YesNo)

                If answer = DialogResult.Yes Then
                    result = Purchase(storeID, updateSkuRefNum, previewCertificate, layoutCertificate, trackingID, _
                    affiliateID, couponID, activationID, extraData)
                Else
                    result = ResultCode.UserCancelled
                End If
            Case ResultCode.NoUpdateAvailable
                MessageBox.Show(updateMessage, "Example Store")
            Case Else
                result = ResultCode.Failure
        End Select


        Return result
    End Function

    Public Function ManualActivateSerialNumber(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Integer
        Dim wizard As New ActivateWizard(publisherID, activationID, serialNumber)
        wizard.ShowDialog()

        ' ShowDialog blocks until the wizard closes, so Result is read only after it finishes.
        Return wizard.Result

    End Function

    Public Function ValidateActivation(ByVal publisherID As String, ByVal activationID As String, ByVal serialNumber As String) As Integer
        Dim result As Integer = DateActivation(publisherID, activationID, serialNumber)
        ' Any positive validation result collapses to 1; zero and negative codes pass through
        ' unchanged.
        If result > 0 Then
            Return 1
        End If
        Return result
    End Function

    Public Function Today() As Integer
        ' Counts whole days since a fixed epoch; DateTime.Today has no time part, so the value
        ' changes once per local midnight.
        Return DateTime.Today.Subtract(New DateTime(2000, 1, 1)).Days
    End Function

End Module
