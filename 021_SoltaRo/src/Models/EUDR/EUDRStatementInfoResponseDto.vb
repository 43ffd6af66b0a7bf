' Returns statement info records as a list of StatementInfoTypeDto entries.
Namespace Models.EUDR

    Public Class EUDRStatementInfoResponseDto

        Public Property statementInfo As List(Of SoltaRo.Models.EUDR.WCF.StatementInfoTypeDto)

    End Class

End Namespace
