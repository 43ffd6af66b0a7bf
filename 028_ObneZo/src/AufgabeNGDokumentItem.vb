''' <summary>
''' Carries one document record with its date and name, tied to a parent record through IdAufgabe.
''' </summary>
Public Class AufgabeNGDokumentItem
    Public Property Id As Integer
    Public Property IdAufgabe As Integer
    Public Property Datum As DateTime
    Public Property Name As String
End Class
