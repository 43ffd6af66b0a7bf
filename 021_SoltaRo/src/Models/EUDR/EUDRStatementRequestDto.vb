' Pairs an operator type string with a due diligence statement body.
Namespace Models.EUDR
    Public Class EUDRStatementRequestDto
        Public Property operatorType As String
        Public Property statement As SoltaRo.Models.EUDR.WCF.DueDiligenceStatementBaseTypeDto
    End Class
End Namespace
