' Applies deletions from an XML address export to the local database, and provides helpers that
' quote SQL parts, check deletion logs and build geography points. SyncTableDATA_DEL reads each
' deletion entry and finds the local row by GUID. It deletes that row only when the deletion is
' newer than the row's last change. It first clears dependent rows through DeleteSubTables, then
' calls a per-table stored procedure, or runs a plain DELETE and writes a log entry. Where SQL is
' assembled as text, table names pass through SqlIdentifier and values through SqlText or
' SqlNumber.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Text.Json
Imports System.Net.Http
Imports LanreTo
Imports DorlaVex
Imports System.IO.Compression
Imports LanviVo
Imports CalbeTra
Imports WfpNGgen
Imports JaldeRio
Imports System.ComponentModel.DataAnnotations
Imports WfpLocCore

Partial Public Class C_SyncADR
#Region "Import Delete"
    ''' <summary>
    ''' Returns True when every entry was handled, including when there are none. It stops at the
    ''' first failing entry and returns False. Entries with no matching local row are skipped, and
    ''' strSQL ends up holding the last statement built.
    ''' </summary>
    Public Function SyncTableDATA_DEL(ObneZo_ADR As XDocument, ByRef strMsg As String, ByRef strSQL As String, LogImpExp As C_LogImpExp) As Boolean
        Dim blnOK As Boolean = False
        LogImpExp.Table = "ADR_DEL_LOG"
        Dim tblData_Del = From ADR_DEL_LOG In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_DEL").Elements("ADR_DEL_LOG")
        For i = 0 To tblData_Del.Count - 1
            Dim tblSql As DataTable
            Dim _tableName As String
            Dim _GUID As String
            blnOK = False
            _tableName = tblData_Del(i).Elements("TABLE_NAME").Value.ToString
            _GUID = tblData_Del(i).Elements("GUID").Value.ToString
            ' Set for each entry so that an error logged later names the record being processed.
            LogImpExp.GuidRec = _GUID
            strSQL = " SELECT ID, DATUM_ANDERUNG FROM " & SqlIdentifier(_tableName) & " WHERE GUID = '" & SqlText(_GUID) & "'"
            tblSql = C_Data.Table(strSQL)
            If tblSql.Rows.Count > 0 Then
                Dim xmlDateDelete As Date = CDate(tblData_Del(i).Elements("DATUM").Value.ToString)
                Dim sqlDateLog As Date = CDate(tblSql.Rows(0)("DATUM_ANDERUNG"))
                ' A deletion stamped 10:00 against a local change at 10:05 keeps the row, and
                ' equal stamps also keep it, so only a strictly newer deletion removes anything.
                If xmlDateDelete <= sqlDateLog Then
                    blnOK = True
                    Continue For
                Else
                    ' Cleared so an empty strSQL after the Select Case means no stored procedure
                    ' matched; otherwise the earlier SELECT text would be run as a procedure name.
                    strSQL = ""
                    Try
                        'all references first
                        DeleteSubTables(_tableName, CInt(tblSql.Rows(0)("ID").ToString))

                        ' Table names not listed here fall through to the plain DELETE branch
                        ' below.
                        Select Case _tableName
                            Case "ADR"
                                strSQL = "wfp_ADR_DEL"
                            Case "ADR_JOURNAL"
                                strSQL = "wfp_ADR_JOURNAL_DEL"
                            Case "ADR_ANSPRECH"
                                strSQL = "wfp_ADR_ANSPRECH_DEL"
                            Case "ADR_BANK"
                                strSQL = "wfp_ADR_BANK_DEL"
                            Case "ADR_BEITRAEGE"
                                strSQL = "wfp_ADR_BEITRAEGE_DEL"
                            Case "ADR_DOKUMENTE"
                                strSQL = "wfp_ADR_DOKUMENTE_DEL"
                            Case "ADR_GEBUHREN_FBG"
                                strSQL = "wfp_ADR_GEBUHREN_FBG_DEL"
                            Case "T_GEMARKUNG"
                                strSQL = "wfp_T_GEMARKUNG_DEL"
                            Case "ADR_GR"
                                strSQL = "wfp_ADR_GR_DEL"
                            Case "ADR_JOURNAL_DOKUMENTE"
                                strSQL = "wfp_ADR_JOURNAL_DOKUMENTE_DEL"
                            Case "ADR_KAT"
                                strSQL = "wfp_ADR_KAT_DEL"
                            Case "ADR_ZERT"
                                strSQL = "wfp_ADR_ZERT_DEL"
                            Case "T_QUASATOR"
                                strSQL = "wfp_T_QUASATOR_DEL"
                        End Select

                        If strSQL <> "" Then
                            C_Data.ExecuteSQL(strSQL,
                                            C_Data.ParBindInt32("ID", tblSql.Rows(0)("ID").ToString),
                                            C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                        Else
                            ' The leading 0 keeps the statement valid if the appended text is
                            ' empty. ID 42 becomes "=042", which the server reads as 42.
                            strSQL = " DELETE FROM " & SqlIdentifier(_tableName) & " WHERE ID =0" & tblSql.Rows(0)("ID").ToString
                            C_Data.ExecuteSQL(strSQL)
                            ' A deletion log row is written only in this branch; the
                            ' stored-procedure path writes nothing to the log here.
                            C_Data.ExecuteSQL("wfp_ADR_LOSCHEN_LOG_INS",
                                         C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                         C_Data.ParBindNVarCh("TABLE", 50, _tableName),
                                         C_Data.ParBindNVarCh("GUID", 50, _GUID),
                                         C_Data.ParBindDateTime("DATUM", GetTimeImport))
                        End If

                        blnOK = True

                    Catch ex As Exception
                        ' The message carries the exception text and the SQL that was running, so
                        ' the failing statement can be found from the log.
                        strMsg = C_Loc.MeldungText("FE-GL-34{" & vbCrLf & ex.Message & vbCrLf & "SQL: " & strSQL & "}")
                        LogImpExp.Fehler = strMsg
                        blnOK = False
                        ' Jumping past the loop end skips setting IsSuccessful and leaves any
                        ' remaining entries unprocessed. Dependent rows already removed by
                        ' DeleteSubTables stay removed.
                        GoTo ErrExit
                    End Try
                End If
            End If
            tblSql = Nothing
        Next
        ' Reached only after every entry has been processed without an exception.
        LogImpExp.IsSuccessful = True
        blnOK = True
ErrExit:

        Return blnOK
    End Function
    ''' <summary>
    ''' Treats a record as deleted when ADR_LOSCHEN_LOG has an entry for this table and GUID whose
    ''' date is not earlier than the given change date. With no log entry it returns False.
    ''' </summary>
    Private Function IsDeletedRecord(strTable As String, strGuid As String, strDatumAnderung As String) As Boolean
        Dim blnIsDeleted As Boolean = False
        Dim sqlData As DataTable = C_Data.Table(" SELECT DATUM  FROM ADR_LOSCHEN_LOG WHERE TABLE_NAME ='" & SqlText(strTable) & "' AND GUID ='" & SqlText(strGuid) & "'")

        If sqlData.Rows.Count = 0 Then
            blnIsDeleted = False
        Else
            ' Only the first returned row is compared; the query has no ordering.
            Dim datumDeleted As Date = sqlData.Rows(0)("DATUM")
            Dim datumDatenBank As Date = CDate(strDatumAnderung)
            ' A deletion at 10:00 versus a change at 10:00 counts as deleted, while a change at
            ' 10:01 counts as not deleted.
            If datumDeleted < datumDatenBank Then
                blnIsDeleted = False
            Else
                blnIsDeleted = True
            End If
        End If
        Return blnIsDeleted
    End Function
    ''' <summary>
    ''' Works like IsDeletedRecord but keys the log on table name, T_ID and ID_ADR. It compares
    ''' against the entry with the highest ID.
    ''' </summary>
    Private Function IsKatGrDeletedRecord(strTable As String, ID_ADR As String, strT_ID As String, strDatum As String) As Boolean
        Dim blnIsDeleted As Boolean = False
        Dim sqlData As DataTable = C_Data.Table(" SELECT DATUM FROM ADR_KAT_GR_LOSCHEN_LOG WHERE TABLE_NAME ='" & SqlText(strTable) & "' AND T_ID =0" & SqlNumber(strT_ID) & " AND ID_ADR=0" & SqlNumber(ID_ADR) & " ORDER BY ID ")

        If sqlData.Rows.Count = 0 Then
            blnIsDeleted = False
        Else
            ' Rows are ordered by ID, so the last row is the most recently inserted log entry.
            Dim datumDeleted As Date = sqlData.Rows(sqlData.Rows.Count - 1)("DATUM")
            Dim datumDatenBank As Date = CDate(strDatum)
            If datumDeleted < datumDatenBank Then
                blnIsDeleted = False
            Else
                blnIsDeleted = True
            End If
        End If
        Return blnIsDeleted
    End Function
    Private Shared Function SqlText(value As String) As String
        ' Null becomes empty, and each single quote is doubled, so "O'Neil" becomes "O''Neil"
        ' inside a quoted literal.
        Return If(value, "").Replace("'", "''")
    End Function
    Private Shared Function SqlIdentifier(value As String) As String
        ' Each dot-separated part is bracketed and any "]" is doubled, so "dbo.ADR" becomes
        ' "[dbo].[ADR]".
        Dim parts As String() = If(value, "").Split("."c)
        For p = 0 To parts.Length - 1
            parts(p) = "[" & parts(p).Replace("]", "]]") & "]"
        Next
        Return String.Join(".", parts)
    End Function
    Private Shared Function SqlNumber(value As String) As String
        ' Empty input yields empty text, which the "=0" prefix used by callers turns into 0.
        ' Otherwise Val keeps the leading numeric part, so "12abc" becomes "12".
        If String.IsNullOrEmpty(value) Then Return ""
        Return Val(value).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Builds a SQL Server geography point literal from text coordinates and writes the parsed
    ''' numbers back through the ByRef arguments. On any exception it blanks both arguments and
    ''' returns the literal NULL.
    ''' </summary>
    Private Shared Function GeoXY(ByRef latitude As String, ByRef longitude As String) As String
        Dim lat As Double
        Dim lng As Double
        Try
            Dim X = c_format.to_string(0, "0.0")

            ' The second character of the formatted zero is taken as the local decimal separator.
            ' Both inputs are rewritten to use it before the implicit conversion to Double.
            Dim TrennstelleX As String = Mid(X, 2, 1)
            Select Case TrennstelleX
                Case = ","
                    lat = latitude.Replace(".", ",")
                    lng = longitude.Replace(".", ",")

                Case = "."
                    lat = latitude.Replace(",", ".")
                    lng = longitude.Replace(",", ".")
            End Select

            Dim Koord As New GalleZa.C_CoordWGS84(CStr(lat), CStr(lng))

            ' Well-known text lists longitude before latitude, and 4326 is the WGS 84 spatial
            ' reference ID. Commas are replaced so the literal always uses a dot.
            Dim Pointstring_first As String = String.Format("geography::STGeomFromText('POINT({0} {1})',{2})",
            Koord.Longitude.ToString.Replace(",", "."),
            Koord.Latitude.ToString.Replace(",", "."),
            4326)

            latitude = lat
            longitude = lng
            Return Pointstring_first
        Catch ex As Exception
            latitude = ""
            longitude = ""
            Return "NULL"
        End Try

    End Function
    ''' <summary>
    ''' Removes rows that reference the record about to be deleted, and must run before the parent
    ''' delete.
    ''' </summary>
    Private Shared Sub DeleteSubTables(strTable As String, ID As Integer)
        Select Case strTable
            Case "ADR_JOURNAL"
                C_Data.ExecuteSQL("DELETE FROM ADR_JOURNAL_DOKUMENTE WHERE ID_ADR_JOURNAL =0" & ID)
                ' Appointment user and ACL rows are removed before SCH_APPOINTMENTS itself,
                ' because they are matched through a join on the appointments.
                C_Data.ExecuteSQL("DELETE SAA FROM SCH_APPOINTMENTS_USERS SAA INNER JOIN SCH_APPOINTMENTS SA ON SA.ID = SAA.ID_SCH_APPOINTMENTS WHERE SA.ID_ADR_JOURNAL =0" & ID)
                C_Data.ExecuteSQL("DELETE SAA FROM SCH_APPOINTMENTS_ACL SAA INNER JOIN SCH_APPOINTMENTS SA ON SA.ID = SAA.ID_SCH_APPOINTMENTS WHERE SA.ID_ADR_JOURNAL =0" & ID)
                C_Data.ExecuteSQL("DELETE FROM SCH_APPOINTMENTS WHERE ID_ADR_JOURNAL =0" & ID)
            Case "T_GEMARKUNG"
                C_Data.ExecuteSQL("DELETE FROM GIS_EXPORT WHERE ID_T_GEMARKUNG =0" & ID)
            Case "T_QUASATOR"
                C_Data.ExecuteSQL("DELETE FROM GIS_EXPORT WHERE ID_T_QUASATOR =0" & ID)
        End Select
    End Sub
#End Region
End Class
