' Written for the build: the typed dataset dsLohnMitarbeiterAll and its table adapter were not in the repo. The
' table holds the rows of the procedure cust_wfp_UebersichtMitarbeiter (@dateVon, @dateBis, @idACL).
Imports Microsoft.Data.SqlClient

Public Class dsLohnMitarbeiterAll
    Inherits DataSet
    Friend Shared ReadOnly ColumnNames As String() = {"NAME", "STUNDEN", "ZULAGEN"}
    Public ReadOnly cust_wfp_UebersichtMitarbeiter As New DataTable("cust_wfp_UebersichtMitarbeiter")
    Public Sub New()
        Tables.Add(cust_wfp_UebersichtMitarbeiter)
    End Sub
End Class

Namespace dsLohnMitarbeiterAllTableAdapters
    Public Class tacust_wfp_UebersichtMitarbeiter
        Public ReadOnly Property Connection As New SqlConnection()
        Private _timeout As Integer = 30
        Public Sub SetCommandTimeout()
            _timeout = DorlaVex.C_Data.SQLCommandTimeOut
        End Sub
        Public Function Fill(table As DataTable, dateVon As Date, dateBis As Date, idACL As Integer) As Integer
            Using cmd As New SqlCommand("cust_wfp_UebersichtMitarbeiter", Connection)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = _timeout
                cmd.Parameters.AddWithValue("@dateVon", dateVon)
                cmd.Parameters.AddWithValue("@dateBis", dateBis)
                cmd.Parameters.AddWithValue("@idACL", idACL)
                table.Clear()
                Return New SqlDataAdapter(cmd).Fill(table)
            End Using
        End Function
    End Class
End Namespace
