' Holds a list of identifier strings for a statement info request.
Namespace Models.EUDR
    Public Class EUDRStatementInfoRequestDto

        Public Property idetifier As List(Of String)

    End Class
End Namespace
