' Holds one status message as six properties; httpcode is an Integer, the rest are strings.
Namespace eVATRModels
    Public Class Statusmeldung

        Public Property status As String


        Public Property kategorie As String


        Public Property httpcode As Integer


        Public Property quelle As String


        Public Property feld As String


        Public Property meldung As String

    End Class
End Namespace
