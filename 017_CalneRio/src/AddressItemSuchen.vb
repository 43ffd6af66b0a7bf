' Extends AddressItemBase with two flags, eight TableItemBase selections and one string, holding
' values only and adding no behaviour of its own.
Imports ObraBex
Imports CalbeTra

Public Class AddressItemSuchen
    Inherits AddressItemBase
    Public Property COLOR As Boolean
    Public Property FullTextSearch As Boolean
    Public Property NATIONEN As TableItemBase
    Public Property BUNDESLAND As TableItemBase
    Public Property LANDKREIS As TableItemBase
    Public Property ACL As TableItemBase
    Public Property ACL_ORG As TableItemBase
    Public Property KONTO_DEBITOR As TableItemBase
    Public Property KONTO_KREDITOR As TableItemBase
    Public Property NATIONEN_LI As TableItemBase
    Public Property ADR_WBFBG_KURZBEZEICHNUNG As String
End Class
