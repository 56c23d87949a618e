' Thin pass-throughs that expose tag lookup from the Xml module and the stored serial number from
' Storage, keyed by publisher and SKU.
Imports System

Public Module Extras


    Public Function GetItem(ByVal xml As String, ByVal tagPath As String) As String
        Return Global.peldaZo.EWS.Xml.XmlReader(xml, tagPath)
    End Function

    Public Property StoredSerialNumber(ByVal publisherID As String, ByVal skuID As String) As String
        Get
            Return Storage.StoredSerialNumber(publisherID, skuID)
        End Get
        Set(ByVal Value As String)
            Storage.StoredSerialNumber(publisherID, skuID) = Value
        End Set
    End Property

End Module
