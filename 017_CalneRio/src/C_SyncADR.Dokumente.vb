' Imports one address's documents from an XML export into ADR_DOKUMENTE. For each matching
' ADR_DOKUMENTE element, the row is found by GUID, left out if IsDeletedRecord reports it, and
' otherwise inserted or updated when the incoming change date is newer. A second, parameterized
' update then writes the sender's user IDs, GUID, dates, import time and the file bytes from the
' DATA_BINARY section. strSQL always holds the last statement built, and LogImpExp records the
' table, the current GUID and any error.
Imports System.Xml.Linq
Imports DorlaVex
Imports WfpGcCore
Imports LanviVo
Imports WfpLocCore
Imports DevExpress.XtraEditors.ViewInfo
Imports System.Drawing
Imports DevExpress.XtraPdfViewer
Imports System.Windows.Forms
Imports DevExpress.Pdf
Imports System.Reflection.Emit
Imports DevExpress.XtraPdfViewer.Dialogs
Imports System.Linq
Imports CylaRa
Imports Microsoft.Data.SqlClient


Partial Public Class C_SyncADR




#Region "Tabellen"
    Public Function SyncTableADR_Dokumente(ByVal ObneZo_ADR As XDocument, strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim blnSuccessful As Boolean = False
        'ADRESSES_ADR_Dokumente
        LogImpExp.Table = "ADR_DOKUMENTE"
        strSQL = "SELECT ID FROM ADR WHERE GUID ='" + Replace(strADR_GUID, "'", "''") + "'"
        ' The address must already exist in ADR; an unknown GUID makes Rows(0) throw.
        Dim IdADR As Integer = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0)

        ' Only elements whose GUID equals the address GUID are taken. The query is deferred, so
        ' every Count and indexed access walks the document again.
        Dim ADR_DokumenteCollection As IEnumerable(Of XElement) = From ADR_DokumenteRec In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_DOKUMENTE")
                                                                  Where (ADR_DokumenteRec.Element("GUID").Value = strADR_GUID)
                                                                  Select ADR_DokumenteRec


        ' This early exit returns True without setting LogImpExp.IsSuccessful.
        If ADR_DokumenteCollection.Count = 0 Then
            blnSuccessful = True
            GoTo sichererAusstieg
        End If


        'Summe der Dokumente eines Adresse (Einsprache, Verfügungen usw. )

        For i As Integer = 0 To ADR_DokumenteCollection.Count - 1 '0 Based Datenset

            ' GuidRec is set before any check so a logged failure names this document.
            LogImpExp.GuidRec = ADR_DokumenteCollection(i).Element("GUID").Value.ToString
            Dim ADR_ID As Integer = 0

            strSQL = "SELECT ADR_DOKUMENTE.ID FROM ADR_DOKUMENTE WHERE ADR_DOKUMENTE.GUID ='" + Replace(ADR_DokumenteCollection(i).Element("GUID").Value.ToString, "'", "''") + "'"
            If DorlaVex.C_Data.Table(strSQL).Rows.Count > 0 Then 'Record existiert
                ADR_ID = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0)
            Else
                ' Only GUIDs not yet in the table reach here; documents that IsDeletedRecord
                ' reports are skipped, not re-created.
                Dim blnDeleted As Boolean = IsDeletedRecord("ADR_DOKUMENTE", ADR_DokumenteCollection(i).Element("GUID").Value.ToString, ADR_DokumenteCollection(i).Element("DATUM_ANDERUNG").Value.ToString)
                If blnDeleted = True Then Continue For 'Datensatz nicht anlegen, wurde gelöscht
            End If

            ' Converting the text to Date uses the current culture, so an empty or unparsable
            ' DATUM_ANDERUNG throws here.
            Dim Datum_Aenderung As Date = ADR_DokumenteCollection(i).Element("DATUM_ANDERUNG").Value

            ' An empty DOKUMENT aborts the whole import with False, and documents handled earlier
            ' in the loop stay written.
            If ADR_DokumenteCollection(i).Element("DOKUMENT").Value = "" Then
                LogImpExp.Fehler = "DOKUMENT ist " & IIf(ADR_DokumenteCollection(i).Element("DOKUMENT").Value = "", "Leer", ADR_DokumenteCollection(i).Element("DOKUMENT").Value)
                strMsg = WfpLocCore.C_Loc.MeldungText("FE-GL-23{DOKUMENT: " & IIf(ADR_DokumenteCollection(i).Element("DOKUMENT").Value = "", "Leer", ADR_DokumenteCollection(i).Element("DOKUMENT").Value) & "}")
                blnSuccessful = False
                GoTo sichererAusstieg
            End If


            If ADR_ID = 0 Then 'Record soll angelegt werden
                ' The GETDATE() values and current-user IDs are placeholders that the shared
                ' update below overwrites; SCOPE_IDENTITY in the same batch returns the new ID.
                strSQL = "INSERT INTO ADR_DOKUMENTE  (ID_ADR," _
                      & "ID_USERS, ID_USERS_ANDERUNG," _
                      & "DATUM, DATUM_ANDERUNG," _
                      & "DOKUMENT,BEMERKUNG) " _
                      & " VALUES ( " & IdADR & "," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & "," _
                      & " GETDATE() , GETDATE() ," _
                      & IIf(ADR_DokumenteCollection(i).Element("DOKUMENT").Value = "", "NULL", "'" & Replace(ADR_DokumenteCollection(i).Element("DOKUMENT").Value, "'", "''") & "'") & "," _
                      & IIf(ADR_DokumenteCollection(i).Element("BEMERKUNG").Value = "", "NULL", "'" & Replace(ADR_DokumenteCollection(i).Element("BEMERKUNG").Value, "'", "''") & "'") & ")" _
                      & "   SELECT SCOPE_IDENTITY() "
                ADR_ID = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0) 'Identittätzwert zurückgeben und als ADR_ID merken
            Else

                ' The leading 0 keeps the number intact, so ID 42 becomes "ID =042".
                strSQL = "SELECT DATUM_ANDERUNG FROM ADR_DOKUMENTE WHERE ID =0" & ADR_ID
                Dim DATUM_ANDERUNG_OBNEZO_DB As Date = DorlaVex.C_Data.Table(strSQL).Rows(0).Item("DATUM_ANDERUNG")
                ' An equal or older incoming date leaves the row untouched, including its file and
                ' LAST_ADR_IMP, and still counts as success.
                If Datum_Aenderung <= DATUM_ANDERUNG_OBNEZO_DB Then
                    blnSuccessful = True
                    Continue For 'Datum DB ist neuer als Datum Import
                End If

                strSQL = "UPDATE ADR_DOKUMENTE SET  ID_ADR = " & IdADR _
                    & ", ID_USERS_ANDERUNG =" & LanviVo.C_SharedData.ID_User _
                    & ", DOKUMENT =" & IIf(ADR_DokumenteCollection(i).Element("DOKUMENT").Value = "", "NULL", "'" & Replace(ADR_DokumenteCollection(i).Element("DOKUMENT").Value, "'", "''") & "'") & "," _
                    & " BEMERKUNG =" & IIf(ADR_DokumenteCollection(i).Element("BEMERKUNG").Value = "", "NULL", "'" & Replace(ADR_DokumenteCollection(i).Element("BEMERKUNG").Value, "'", "''") & "'") _
                    & " WHERE ID =0" & ADR_ID

                DorlaVex.C_Data.ExecuteSQL(strSQL)
            End If



            'gemeinsam für Insert und Update
            strSQL = "UPDATE ADR_DOKUMENTE " _
                  & " SET " _
                  & " ID_USERS_ANDERUNG = @idUsersAnderung," _
                  & " ID_USERS = @idUsers," _
                  & " GUID =" & IIf(ADR_DokumenteCollection(i).Element("GUID").Value = "", "NULL", "'" & Replace(ADR_DokumenteCollection(i).Element("GUID").Value, "'", "''") & "'") & "," _
                  & " DATUM =" & IIf(ADR_DokumenteCollection(i).Element("DATUM").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_DokumenteCollection(i).Element("DATUM").Value, "'", "''") & "', 104)") & " , " _
                  & " DATUM_ANDERUNG =" & IIf(ADR_DokumenteCollection(i).Element("DATUM_ANDERUNG").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ADR_DokumenteCollection(i).Element("DATUM_ANDERUNG").Value, "'", "''") & "', 104)") & " , " _
                  & " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) ," _
                  & " DOKUMENT_FILE = @docFile " _
                  & " WHERE ID =0" & ADR_ID
            'Doku Binary
            Dim ADR_Dok_BinaryCollection = From piece In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_DOKUMENTE_BINARY")
                                           Where piece.Element("ID_ADR_DOKUMENTE").Value = ADR_DokumenteCollection(i).Element("ID").Value.ToString
                                           Select piece

            ' The binary is matched by the element's ID, not its GUID. With no match,
            ' FromBase64String("") gives an empty byte array, so DOKUMENT_FILE is set to empty
            ' rather than left as it was.
            Dim docFile As String = ""
            If ADR_Dok_BinaryCollection.Any Then
                ' The Value of an element sequence is the first element's value, so only the first
                ' matching binary is used.
                docFile = ADR_Dok_BinaryCollection.Elements("DOKUMENT_FILE").Value
            End If


            ' This runs after both insert and update. Style 104 in the statement reads dates as
            ' dd.mm.yyyy, and UserIdValue turns empty user IDs into the current user.
            DorlaVex.C_Data.ExecuteSQL(strSQL, New SqlParameter() {DorlaVex.C_Data.ParBindVarBinary("@docFile", Convert.FromBase64String(docFile)),
                                                                     New SqlParameter("@idUsersAnderung", UserIdValue(ADR_DokumenteCollection(i).Element("ID_USERS_ANDERUNG").Value)),
                                                                     New SqlParameter("@idUsers", UserIdValue(ADR_DokumenteCollection(i).Element("ID_USERS").Value))})
        Next

        ' Reached only when no document failed a check, including when every document was skipped.
        blnSuccessful = True
        LogImpExp.IsSuccessful = True
' The failure path jumps here with False; the empty-input path jumps here with True.
sichererAusstieg:
        Return blnSuccessful
    End Function

    ''' <summary>
    ''' Returns Object so that both the shared user ID and the parsed integer can feed a
    ''' SqlParameter. " 17 " is trimmed and parsed with the invariant culture to 17, and non-numeric
    ''' text throws.
    ''' </summary>
    Private Shared Function UserIdValue(ByVal strValue As String) As Object
        If strValue = "" Then Return LanviVo.C_SharedData.ID_User
        Return Integer.Parse(strValue.Trim, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region


End Class
