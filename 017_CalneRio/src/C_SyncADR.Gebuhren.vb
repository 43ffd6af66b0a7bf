' Imports the fee entries (ADR_GEBUHREN) of one address from an XML export into the
' ADR_GEBUHREN_FBG table. The method first resolves the local address ID from its GUID. For each
' XML entry of that address, it looks up the local row by GUID, skips entries that IsDeletedRecord
' reports as deleted, and then inserts or updates depending on the change dates. A final update
' copies the source audit columns and import time. strSQL and LogImpExp are passed by reference,
' so the caller sees the last statement and the table and GUID being processed when something
' fails.
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation
Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports WfpNGgen.AutoOrderService
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports WfpFileCore
Imports LanreTo
Imports System.Xml.Linq
Imports Microsoft.Office.Interop
Imports DevExpress.XtraEditors
Imports ObraBex
Imports DevExpress.XtraReports.UI
Imports GalleZa
Imports ObneZoServices
Imports SoltaRo


Partial Public Class C_SyncADR



    Public Function SyncTableADR_Gebuhren(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim CurrADR_GUID As String = strADR_GUID
        Dim Result As Boolean = False

        strSQL = "SELECT ID FROM ADR WHERE GUID ='" & Replace(CurrADR_GUID, "'", "''") & "'"

        ' Rows(0) throws if no ADR row carries this GUID, so the address itself must already be
        ' imported.
        Dim ADR_ID As Integer = CInt(C_Data.Table(strSQL).Rows(0)(0))

        Dim qADR_GEBUHREN_FBG = From docADR_GEBUHREN_FBG In ObneZo_ADR.<ADRESSES>.<DATA>.<ADR>.<ADR_GEBUHREN> Where docADR_GEBUHREN_FBG.<ID_ADR>.Value = CurrADR_GUID

        ' An address with no fee entries counts as success and leaves LogImpExp untouched.
        If Not qADR_GEBUHREN_FBG.Any Then
            Return True
        End If

        For i As Integer = 0 To qADR_GEBUHREN_FBG.Count - 1

            Dim ID_ADR_GEBUHREN_FBG As Integer = 0

            LogImpExp.Table = "ADR_GEBUHREN_FBG"
            ' The log is set before any step that can fail, so an error report names the entry
            ' being processed.
            LogImpExp.GuidRec = qADR_GEBUHREN_FBG(i).<GUID>.Value.ToString

            strSQL = "SELECT ADR_GEBUHREN_FBG.ID FROM ADR_GEBUHREN_FBG WHERE ADR_GEBUHREN_FBG.GUID ='" & Replace(qADR_GEBUHREN_FBG(i).<GUID>.Value.ToString, "'", "''") & "'"

            If C_Data.Table(strSQL).Rows.Count > 0 Then
                ID_ADR_GEBUHREN_FBG = CInt(C_Data.Table(strSQL).Rows(0)(0))

            Else

                ' A GUID that is missing locally may belong to a row deleted on this side; given
                ' the source change date, IsDeletedRecord decides whether the entry should be
                ' skipped rather than recreated.
                If IsDeletedRecord("ADR_GEBUHREN_FBG", qADR_GEBUHREN_FBG(i).<GUID>.Value.ToString, qADR_GEBUHREN_FBG(i).<DATUM_ANDERUNG>.Value.ToString) = True Then
                    Continue For
                End If
            End If

            ' CDate throws on a missing or unparsable change date, which aborts the whole sync.
            Dim datewfp_ADR_GEBUHREN_FBG As Date = CDate(qADR_GEBUHREN_FBG(i).<DATUM_ANDERUNG>.Value.ToString)

            ' An empty name stops the import with message FE-GL-23, and entries already written
            ' stay in the database. Because the name is empty here, both IIf calls yield "Leer".
            If qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString = "" Then
                LogImpExp.Fehler = "Gebührenbezeichnung ist: " & IIf(qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString = "", "Leer", qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString)
                strMsg = C_Loc.MeldungText("FE-GL-23{Gebührenbezeichnung: " & IIf(qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString = "", "Leer", qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString) & "}")
                Return False
            End If


            If ID_ADR_GEBUHREN_FBG = 0 Then
                ' WERT has commas turned into dots, so "12,50" is sent as '12.50'. SELECT
                ' SCOPE_IDENTITY() in the same batch returns the new row's ID, and the GETDATE()
                ' values are overwritten by the final update.
                strSQL = "INSERT INTO ADR_GEBUHREN_FBG  (ID_ADR,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG,NAME,WERT,KENNZEICHEN) " &
                   " VALUES ( " & ADR_ID & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & ", GETDATE() , GETDATE() ," &
                   IIf(qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString = "", "NULL", "'" & Replace(qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString, "'", "''") & "'") & "," &
                   IIf(qADR_GEBUHREN_FBG(i).<WERT>.Value.ToString = "", "NULL",
                       "'" & Replace(Replace(qADR_GEBUHREN_FBG(i).<WERT>.Value.ToString, ",", "."), "'", "''") & "'") & "," &
                   IIf(qADR_GEBUHREN_FBG(i).<KENNZEICHEN>.Value.ToString = "", "NULL", "'" & Replace(qADR_GEBUHREN_FBG(i).<KENNZEICHEN>.Value.ToString, "'", "''") & "'") & ")   SELECT SCOPE_IDENTITY() "

                ID_ADR_GEBUHREN_FBG = CInt(C_Data.Table(strSQL).Rows(0)(0))
            Else
                ' Concatenation gives e.g. "ID =017" for ID 17, which SQL still reads as the
                ' number 17.
                strSQL = "SELECT DATUM_ANDERUNG FROM ADR_GEBUHREN_FBG WHERE ID =0" & ID_ADR_GEBUHREN_FBG
                Dim dateADR_GEBUHREN_FBG As Date = CDate(C_Data.Table(strSQL).Rows(0)("DATUM_ANDERUNG"))
                ' A local row changed at the same time as the source, or later, is kept unchanged,
                ' and the final audit update is skipped too. For example, a source date of 01.03
                ' against a local date of 05.03 leads to a skip.
                If datewfp_ADR_GEBUHREN_FBG <= dateADR_GEBUHREN_FBG Then
                    Result = True
                    Continue For
                Else
                    strSQL = "UPDATE ADR_GEBUHREN_FBG SET " &
                        " ID_ADR = " & ADR_ID &
                        ", ID_USERS_ANDERUNG =" & C_SharedData.ID_User &
                        ", NAME =" & IIf(qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString = "", "NULL", "'" & Replace(qADR_GEBUHREN_FBG(i).<NAME>.Value.ToString, "'", "''") & "'") &
                        ", WERT =" & IIf(qADR_GEBUHREN_FBG(i).<WERT>.Value.ToString = "", "NULL",
                                          "'" & Replace(Replace(qADR_GEBUHREN_FBG(i).<WERT>.Value.ToString, ",", "."), "'", "''") & "'") &
                        ", KENNZEICHEN = " & IIf(qADR_GEBUHREN_FBG(i).<KENNZEICHEN>.Value.ToString = "", "NULL", "'" & Replace(qADR_GEBUHREN_FBG(i).<KENNZEICHEN>.Value.ToString, "'", "''") & "'") &
                        " WHERE ID =0" & ID_ADR_GEBUHREN_FBG

                    C_Data.ExecuteSQL(strSQL)
                End If
            End If

            ' Runs after both insert and update. It takes the user IDs from the XML, falling back
            ' to the current user, and copies GUID, DATUM and DATUM_ANDERUNG using style 104
            ' (dd.mm.yyyy). The local change date then matches the source, so re-importing
            ' unchanged data is skipped by the date comparison.
            strSQL = "UPDATE ADR_GEBUHREN_FBG  SET " &
             " ID_USERS_ANDERUNG =" & IIf(qADR_GEBUHREN_FBG(i).<ID_USERS_ANDERUNG>.Value.ToString = "", C_SharedData.ID_User, "'" & Replace(qADR_GEBUHREN_FBG(i).<ID_USERS_ANDERUNG>.Value.ToString, "'", "''") & "'") & "," &
                         " ID_USERS =" & IIf(qADR_GEBUHREN_FBG(i).<ID_USERS>.Value.ToString = "", C_SharedData.ID_User, "'" & Replace(qADR_GEBUHREN_FBG(i).<ID_USERS>.Value.ToString, "'", "''") & "'") & "," &
                    " GUID =" & IIf(qADR_GEBUHREN_FBG(i).<GUID>.Value.ToString = "", "NULL", "'" & Replace(qADR_GEBUHREN_FBG(i).<GUID>.Value.ToString, "'", "''") & "'") & "," &
                    " DATUM =" & IIf(qADR_GEBUHREN_FBG(i).<DATUM>.Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(qADR_GEBUHREN_FBG(i).<DATUM>.Value.ToString, "'", "''") & "', 104)") & " , " &
                    " DATUM_ANDERUNG =" & IIf(qADR_GEBUHREN_FBG(i).<DATUM_ANDERUNG>.Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(qADR_GEBUHREN_FBG(i).<DATUM_ANDERUNG>.Value.ToString, "'", "''") & "', 104)") & " , " &
                    " LAST_ADR_IMP = " & " CONVERT(datetime, '" & GetTimeImport & "', 104) " &
                    " WHERE ID =0" & ID_ADR_GEBUHREN_FBG

            C_Data.ExecuteSQL(strSQL)

        Next

        ' Reached once every entry has been skipped or written.
        Result = True
        LogImpExp.IsSuccessful = True

        Return Result
    End Function

End Class
