' Request data with a product, an app key, Firma name, street, PLZ and Ort, and a free-text
' Bemerkung.
Namespace Models.WebApi.Lizenz
Public Class LizenzProduktRequest
    Public Property Produkt As String
    Public Property AppKey As String
    Public Property FirmaName As String
    Public Property FirmaStrasse As String
    Public Property FirmaPLZ As String
    Public Property FirmaOrt As String
    Public Property Bemerkung As String
End Class
End Namespace
