''' <summary>
''' Carries one activity entry with its date, optional type, user short name and action text.
''' </summary>
Public Class AufgabeNGAktivitatItem
    Public Property Id As Integer
    Public Property Datum As DateTime
    Public Property Typ As AufgabeNGAktivitatTyp?
    Public Property UserKurz As String
    Public Property Action As String
End Class
