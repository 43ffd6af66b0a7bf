' One entry with an alpha2 code, a name and a verfuegbar flag.
Namespace eVATRModels
    Public Class EuMitgliedstaat

        Public Property alpha2 As String


        Public Property name As String


        Public Property verfuegbar As Boolean

    End Class
End Namespace
