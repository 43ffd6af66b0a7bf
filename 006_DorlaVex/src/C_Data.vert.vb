Imports Microsoft.Data.SqlClient

' Members the main program's invoice and offer forms call on C_Data, written from their callers.
Partial Public Class C_Data

    ''' <summary>Runs an action statement (UPDATE, INSERT, DELETE); the name the invoice mail uses for ExecuteSQL.</summary>
    Public Shared Sub SQLTextExecute(pStrSQL As String)
        ExecuteSQL(pStrSQL)
    End Sub

    ''' <summary>
    ''' The maximum length in characters of a text column, from the catalog. A column without a limit (MAX or not a
    ''' text column) or one the catalog does not know gives Integer.MaxValue, so no text is too long for it.
    ''' </summary>
    Public Shared Function GetLengthCol(pTable As String, pColumn As String) As Integer
        Dim dt As DataTable = Table("SELECT CHARACTER_MAXIMUM_LENGTH FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @TABLE AND COLUMN_NAME = @COLUMN",
                                    ParBindNVarCh("TABLE", 128, pTable), ParBindNVarCh("COLUMN", 128, pColumn))
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(0)) OrElse CInt(dt.Rows(0)(0)) <= 0 Then Return Integer.MaxValue
        Return CInt(dt.Rows(0)(0))
    End Function

    ''' <summary>The saved grid layouts (MODELS) of one form relation: ID, NAME, MODEL, STANDART, by name.</summary>
    Public Shared Function TableSelect(pRelation As String) As DataTable
        Return Table("SELECT ID, NAME, MODEL, STANDART FROM MODELS WHERE RELATION = @RELATION ORDER BY NAME",
                     ParBindNVarCh("RELATION", 70, pRelation))
    End Function

End Class
