' Written for the build: 020_ObneZoReports' report designer extension (C_MainTest.vb) names the table adapter of the
' address report's contact persons, which no piece of the typed dataset dsAdr02 defines. It holds the adapter over
' the procedure wfp_REP_ADR_ANSPRECH_SEL.
Imports Microsoft.Data.SqlClient

Namespace dsAdr02TableAdapters
    Public Class wfp_REP_ADR_ANSPRECH_SELTableAdapter
        Inherits System.ComponentModel.Component
        Public Property SQLAdapter As New SqlDataAdapter(New SqlCommand("wfp_REP_ADR_ANSPRECH_SEL", New SqlConnection(DorlaVex.C_ConnStr.ConnStrObneZo("Rep"))) With {.CommandType = CommandType.StoredProcedure})
    End Class
End Namespace
