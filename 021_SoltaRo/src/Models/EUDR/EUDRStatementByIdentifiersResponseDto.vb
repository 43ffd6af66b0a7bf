' Wraps the single supplier statement returned for a lookup by identifiers.
Namespace Models.EUDR

    Public Class EUDRStatementByIdentifiersResponseDto
        Public Property statement As SoltaRo.Models.EUDR.WCF.SupplierStatementDto
    End Class

End Namespace
