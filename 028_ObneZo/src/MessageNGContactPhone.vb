Public Class MessageNGContactPhone
    ''' <summary>
    ''' Art der Telefonnummer (z.B. Handy, geschäftlich, privat, etc.)
    ''' </summary>
    Public Property Label As String

    ''' <summary>
    ''' Telefonnummer (nur Wählbare Zeichen Ziffern, +-()/ etc.)
    ''' </summary>
    Public Property Number As String

    ''' <summary>
    ''' Gibt die Nummer in der internationalen Wählweise zurück(als URI für den Link zum Wählen) (z.B. "tel:+49301234567"
    ''' </summary>
    Public ReadOnly Property TelUri As String
        Get
            ' Null becomes empty, giving "tel:". Trimming first lets " +49 (30) 123" keep its
            ' plus: "tel:+4930123". A plus anywhere else is dropped.
            Dim trimmed As String = If(Number, "").Trim()
            ' Bereinige die Nummer von allem, was keine Ziffer ist
            Dim clean As String = New String(trimmed.Where(Function(c) Char.IsDigit(c)).ToArray())
            ' Füge einfach ein + vorne an, falls vorhanden
            Return "tel:" & If(trimmed.StartsWith("+"), "+", "") & clean
        End Get
    End Property


End Class
