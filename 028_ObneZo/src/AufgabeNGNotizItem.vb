''' <summary>
''' Holds one note and its author. Header joins UserKurz, a middle dot and Datum formatted as
''' dd.MM.yyyy HH:mm in 24-hour time.
''' </summary>
Public Class AufgabeNGNotizItem
    Public Property Id As Integer
    Public Property IdAufgabe As Integer
    Public Property Datum As DateTime
    Public Property UserId As Integer
    Public Property UserKurz As String
    Public Property Notiz As String

    Public ReadOnly Property Header As String
        Get
            Return $"{UserKurz} · {Datum:dd.MM.yyyy HH:mm}"
        End Get
    End Property

End Class
