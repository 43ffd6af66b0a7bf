' Provides shared helpers that fill lookup controls with data and expand placeholder tokens in
' command or SQL text. The uchSQL overloads cache by SQL text: each stores the text it loaded from
' and skips the reload when the same text comes in again. The DataTable overload builds an
' equivalent SELECT ... UNION ALL text only to serve as that cache key. SpecialStrUpd substitutes
' session values from C_SharedData, plus record identifiers and flags from its parameters, into a
' template string.
Imports CalbeTra.CommExtensions
Imports ObraBex

Imports DorlaVex
Imports MidetorLocCore

Public Class C_Comm

#Region "SQL abruf"
    ''' <summary>
    ''' Queries through C_Data.Table only when the SQL differs from the text last loaded, so
    ''' repeated calls with the same text reuse the control's existing table.
    ''' </summary>
    Public Shared Sub uchSQL(uc As MidetorHelpEdit, strSQL As String)
        ' Hole Daten von SQL
        If uc.ValueDataTableSQL <> strSQL Then
            uc.ValueDataTableSQL = strSQL
            uc.ValueDataTable = DorlaVex.C_Data.Table(strSQL)
        End If
    End Sub
    ''' <summary>
    ''' Same caching rule as the MidetorHelpEdit overload.
    ''' </summary>
    Public Shared Sub uchSQL(uc As ucHelp, strSQL As String)
        ' Hole Daten von SQL
        If uc.valueDataTableSQL <> strSQL Then
            uc.valueDataTableSQL = strSQL
            uc.valueDataTable = DorlaVex.C_Data.Table(strSQL)
        End If
    End Sub
    Public Shared Sub uchSQL(uc As ucHelp, dtSource As DataTable)
        Dim strSQL As String
        Dim lstSQL As List(Of String) = New List(Of String)
        Dim l As Integer = 0
        Dim c As Integer = 0
        Dim strRow As String = ""
        ' Each row becomes one SELECT of quoted literals aliased to the column names, with
        ' embedded quotes doubled. For example, Name O'Neil and a DBNull Age give SELECT
        ' 'O''Neil' Name,NULL Age.
        For l = 0 To dtSource.Rows.Count - 1
            strRow = ""
            For c = 0 To dtSource.Columns.Count - 1
                strRow = strRow & If(strRow = "", "", ",") & If(IsDBNull(dtSource.Rows(l).Item(c)), "NULL", "'" & Replace(dtSource.Rows(l).Item(c), "'", "''") & "'") & " " & dtSource.Columns(c).ColumnName
            Next c
            lstSQL.Add("SELECT  " & strRow)
        Next l
        strSQL = String.Join(" UNION ALL ", lstSQL.ToArray)

        ' The source table itself is stored rather than re-queried; the generated text only
        ' detects whether the content changed since the last call.
        If uc.valueDataTableSQL <> strSQL Then
            uc.valueDataTableSQL = strSQL
            uc.valueDataTable = dtSource
        End If
    End Sub
#End Region

    Public Shared Function SpecialStrUpd(Value As String) As String
        Return SpecialStrUpd(0, Value, False, 0, False, False, "", 0)
    End Function

    Public Shared Function SpecialStrUpd(ID_Addon As Integer, Value As String, ByVal ID As String) As String
        Return SpecialStrUpd(ID_Addon, Value, False, ID, False, False, "", 0)
    End Function

    Public Shared Function SpecialStrUpd(ID_Addon As Integer, Value As String, bolReadOnly As Boolean, ID_Record As String, bolNew As Boolean, bolDelete As Boolean, strNode As String, ID_Parent As Integer) As String
        If Value = "" Then
            Return ""
        End If

        Value = Replace(Value, "&al", C_SharedData.ID_ACL)
        Value = Replace(Value, "@ID_ACL", C_SharedData.ID_ACL)
        Value = Replace(Value, "&user", C_SharedData.ID_User)
        Value = Replace(Value, "@ID_USERS", C_SharedData.ID_User)
        Value = Replace(Value, "&idaddon", ID_Addon)
        Value = Replace(Value, "@ID_ADDON", ID_Addon)
        Value = Replace(Value, "&idparent", ID_Parent)
        Value = Replace(Value, "@ID_PARENT", ID_Parent)
        ' &id is replaced after &idaddon and &idparent because it is a prefix of both; moving this
        ' line earlier would corrupt those tokens.
        Value = Replace(Value, "&id", ID_Record)
        Value = Replace(Value, "@IDs", ID_Record)
        Value = Replace(Value, "@IDS", ID_Record)
        Value = Replace(Value, "&ini", Chr(34) & C_SharedData.IniFilePath & Chr(34))
        Value = Replace(Value, "&conn", Chr(34) & C_ConnStr.ConnStrObneZo("Special") & Chr(34))
        Value = Replace(Value, "&apppath", Chr(34) & Application.StartupPath & Chr(34))
        ' IIf yields 1 or 0, which Replace inserts as the text 1 or 0.
        Value = Replace(Value, "&readonly", IIf(bolReadOnly = True, 1, 0))
        Value = Replace(Value, "&is_delete", IIf(bolDelete = True, 1, 0))
        Value = Replace(Value, "&is_new", IIf(bolNew = True, 1, 0))
        Value = Replace(Value, "&TabName", strNode)
        Value = Replace(Value, "@TabName", strNode)
        Return Value

    End Function

End Class
