' Holds the single ddsIdentifier string returned for a statement request.
Namespace Models.EUDR

    Public Class EUDRStatementResponseDto

        Public Property ddsIdentifier As String

    End Class

End Namespace
