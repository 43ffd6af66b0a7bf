' Shared helpers that give lookup controls their row source and expand placeholder tokens in
' command or SQL text. The uchSQL overloads keep the last SQL string on the control and reload its
' table only when that string changes. The DataTable overload builds such a string from the rows,
' so the same change check works for data that comes from no query. SpecialStrUpd replaces each
' token with session values from C_SharedData and with the caller's IDs and flags, one token at a
' time through ReplaceParamValues.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars

Imports CalbeTra.c_format
Imports ObraBex
Imports DorlaVex

Public Class C_Comm
    ''' <summary>Message box kind that 028's order form passes to C_MssgBox.Meldung.</summary>
    Public Enum EnumMssgBoxTyp
        IC_MSSGBOX_CRITICAL = ucMssgBoxTyp.Fehler
    End Enum


    Public Shared Sub uchSQL(ByVal uc As MidetorHelpEdit, ByVal strSQL As String)

        ' The stored SQL works as a cache key: when the statement is identical, C_Data.Table is
        ' skipped, so the database is only queried when the text changes.
        If uc.ValueDataTableSQL <> strSQL Then
            uc.ValueDataTableSQL = strSQL
            uc.ValueDataTable = C_Data.Table(strSQL)
        End If

    End Sub

    Public Shared Sub uchSQL(ByVal uc As ucHelp, ByVal strSQL As String)

        ' Same guard as the MidetorHelpEdit overload, using the ucHelp property names.
        If uc.valueDataTableSQL <> strSQL Then
            uc.valueDataTableSQL = strSQL
            uc.valueDataTable = C_Data.Table(strSQL)
        End If

    End Sub

    Public Shared Sub uchSQL(ByVal uc As ucHelp, ByVal dtSource As DataTable)

        ' Each row becomes one SELECT of quoted literals, so the joined text is a signature of the
        ' table's content; here it is only compared and stored, never executed.
        Dim lstSQL As New List(Of String)
        For i As Integer = 0 To dtSource.Rows.Count - 1
            Dim strSQL As String = ""
            For j As Integer = 0 To dtSource.Columns.Count - 1
                ' Single quotes are doubled and DBNull becomes NULL; e.g. a row Name=it's, ID=5
                ' gives 'it''s' [Name] ,'5' [ID] after the SELECT prefix.
                strSQL += If(strSQL = "", "", ",") & If(IsDBNull(dtSource.Rows(i)(j)), "NULL", "'" & Replace(CStr(dtSource.Rows(i)(j)), "'", "''") & "'") & String.Format(" [{0}] ", dtSource.Columns(j).ColumnName)
            Next
            lstSQL.Add("SELECT  " & strSQL)
        Next
        Dim strSourceSQL As String = String.Join(" UNION ALL ", lstSQL.ToArray)

        If uc.valueDataTableSQL <> strSourceSQL Then
            uc.valueDataTableSQL = strSourceSQL
            ' The passed table is assigned as is rather than loaded through C_Data.Table.
            uc.valueDataTable = dtSource
        End If

    End Sub


    Public Shared Function SpecialStrUpd(ByVal Value As String) As String

        ' The short forms pass zero, False and empty for the tokens they lack, so those tokens are
        ' still replaced, with these defaults.
        Return SpecialStrUpd(0, Value, False, CStr(0), False, False, "", 0)

    End Function

    Public Shared Function SpecialStrUpd(ByVal ID_Addon As Integer, ByVal Value As String, ByVal ID As String) As String

        Return SpecialStrUpd(ID_Addon, Value, False, ID, False, False, "", 0)

    End Function

    Public Shared Function SpecialStrUpd(ByVal ID_Addon As Integer, ByVal Value As String, ByVal bolReadOnly As Boolean, ByVal ID_Record As String,
                                         ByVal bolNew As Boolean, ByVal bolDelete As Boolean, ByVal strNode As String,
                                         ByVal ID_Parent As Integer) As String

        If Value = "" Then
            Return ""
        End If

        ' Replacements run in this order on the growing result, so a substituted value that itself
        ' contains a later token, such as an ID_Record holding &ini, is expanded again.
        Value = ReplaceParamValues(Value, "&al", CStr(C_SharedData.ID_ACL))                    ' ACL
        Value = ReplaceParamValues(Value, "@ID_ACL", CStr(C_SharedData.ID_ACL))                ' ACL
        Value = ReplaceParamValues(Value, "&user", CStr(C_SharedData.ID_User))                 ' User
        Value = ReplaceParamValues(Value, "@ID_USERS", CStr(C_SharedData.ID_User))             ' User
        Value = ReplaceParamValues(Value, "&idaddon", CStr(ID_Addon))             ' ID-Addon
        Value = ReplaceParamValues(Value, "@ID_ADDON", CStr(ID_Addon))            ' ID-Addon
        Value = ReplaceParamValues(Value, "&idparent", CStr(ID_Parent))           ' ID-Parent
        Value = ReplaceParamValues(Value, "@ID_PARENT", CStr(ID_Parent))          ' ID-Parent
        ' ReplaceParamValues needs a non-word character after the match, so &id does not hit
        ' &idaddon or &idparent, and @ID does not hit @IDs.
        Value = ReplaceParamValues(Value, "&id", ID_Record)                 ' Objekt-ID/First selected ID(string)
        Value = ReplaceParamValues(Value, "@IDs", ID_Record)                ' Objekt-ID/First selected ID(string)
        Value = ReplaceParamValues(Value, "@IDS", ID_Record)                ' Objekt-ID/First selected ID(string)
        Value = ReplaceParamValues(Value, "@ID", ID_Record)                 ' Objekt-ID/First selected ID(string)
        ' Paths and the connection string are inserted enclosed in double quotes.
        Value = ReplaceParamValues(Value, "&ini", """" & C_SharedData.IniFilePath & """") ' Path of INI-File
        Value = ReplaceParamValues(Value, "&conn", """" & C_ConnStr.ConnStrObneZo("Special") & """") ' ConnStr für Special-User
        Value = ReplaceParamValues(Value, "&apppath", """" & Application.StartupPath & """")
        ' Flags become 1 or 0.
        Value = ReplaceParamValues(Value, "&readonly", CStr(If(bolReadOnly, 1, 0)))
        Value = ReplaceParamValues(Value, "&is_delete", CStr(If(bolDelete = True, 1, 0)))
        Value = ReplaceParamValues(Value, "&is_new", CStr(If(bolNew = True, 1, 0)))
        Value = ReplaceParamValues(Value, "&TabName", strNode)
        Value = ReplaceParamValues(Value, "@TabName", strNode)

        Return Value

    End Function

    ''' <summary>
    ''' Matches paramName case-insensitively, but only where no letter, digit or underscore touches
    ''' either side; e.g. &amp;user is replaced in "&amp;user,1" but not in "&amp;user2" or
    ''' "x&amp;user".
    ''' </summary>
    Private Shared Function ReplaceParamValues(ByVal value As String, ByVal paramName As String, ByVal replacement As String) As String

        ' Pattern: paramName not preceded or followed by word characters
        Dim pattern As String = "(?<![\w])" & Regex.Escape(paramName) & "(?![\w])"

        ' A MatchEvaluator returns the replacement verbatim, so $ signs in IDs or paths are not
        ' read as group references.
        Return Regex.Replace(value, pattern, Function(m) replacement, RegexOptions.IgnoreCase)

    End Function


End Class
