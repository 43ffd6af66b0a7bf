' Merges the certificate entries of one address from an imported XML document into the ADR_ZERT
' table. SyncTableADR_Zert first resolves the address ID. It then walks the ADR_ZERT elements
' whose ADR_GUID matches. For each one it resolves the certificate kind, inserts or conditionally
' updates the row, and runs a second UPDATE that copies the audit fields and the logo from the
' XML. The ByRef strSQL and strMsg give the caller the last statement and any user message, while
' LogImpExp holds the current table and record GUID for logging. A missing certificate kind or
' start date stops the whole run with False.
Imports GMap.NET
Imports System.Windows.Forms
Imports System.Collections.Concurrent
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports Newtonsoft

Imports DorlaVex.C_Data
Imports MidetorLocCore.C_Loc
Imports LanviVo.C_SharedData
Imports LanviVo.C_Funktions
Imports System.Xml.Linq

Imports DevExpress.Utils.CommonDialogs.Internal
Imports DevExpress.CodeParser
Imports System.Linq
Imports System.Security
Imports DevExpress.Office.History
Imports System.CodeDom
Imports System.Data.SqlClient
Imports System.Data.Common
Imports DevExpress.XtraSpreadsheet.Model
Imports System.Net.Security
Imports System.IO.Compression
Imports System.Net.Sockets
Imports DevExpress.Office.Utils
Imports DevExpress.PivotGrid.PivotTable
Imports System.Security.Cryptography

Partial Public Class C_SyncADR

    ''' <summary>
    ''' Returns True when no entries match or every entry was processed, and False as soon as one
    ''' entry fails validation. Rows already written for earlier entries stay in place.
    ''' </summary>
    Public Function SyncTableADR_Zert(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String,
                                      ByRef LogImpExp As C_LogImpExp) As Boolean
        Dim Result As Boolean = False
        Dim ID_Adr As Integer
        Dim ID_Zert_Art As Integer

        strSQL = "SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'"
        ' The address must already exist under that GUID, because Rows(0) has no fallback for an
        ' empty result.
        ID_Adr = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0)

        Dim ObneZo_ADR_Zert As IEnumerable(Of XElement) = From xd1306 In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_ZERT") Where xd1306.Elements("ADR_GUID").Value = strADR_GUID
        Dim ID_ADR_Zert As Integer = 0

        If ObneZo_ADR_Zert.Any = False Then
            Result = True
        Else
            For n1306 = 0 To ObneZo_ADR_Zert.Count - 1
                LogImpExp.Table = "ADR_ZERT"
                ' Set for each entry before any check, so that a Fehler written below names the
                ' record being processed.
                LogImpExp.GuidRec = CStr(ObneZo_ADR_Zert.ElementAt(n1306).Elements("GUID").Value)
                ID_ADR_Zert = 0
                ID_Zert_Art = 0
                strSQL = "SELECT ADR_ZERT.ID FROM ADR_ZERT WHERE ADR_ZERT.GUID ='" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("GUID").Value, "'", "''") & "'"
                ' An existing row is found by GUID. When there is none and IsDeletedRecord reports
                ' the record as deleted, the entry is skipped instead of being created again.
                If DorlaVex.C_Data.Table(strSQL).Rows.Count > 0 Then
                    ID_ADR_Zert = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0)
                ElseIf IsDeletedRecord("ADR_ZERT", ObneZo_ADR_Zert.ElementAt(n1306).Elements("GUID").Value, ObneZo_ADR_Zert.ElementAt(n1306).Elements("DATUM_ANDERUNG").Value) Then
                    Continue For
                End If
                ' The incoming change date is converted here because the update branch compares it
                ' with the stored one.
                Dim DatumAnderung_ADR_Zert As Date = ObneZo_ADR_Zert.ElementAt(n1306).Elements("DATUM_ANDERUNG").Value

                ' Only certificate kinds not flagged UNZULASSIG match the short code, so a flagged
                ' or unknown code counts as not found.
                strSQL = "SELECT T_ZERT_ART.ID  FROM T_ZERT_ART WHERE T_ZERT_ART.UNZULASSIG=0 " &
                            "  AND T_ZERT_ART.KURZ = '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("T_ZERT_ARTKURZ").Value, "'", "''") & "' "
                If DorlaVex.C_Data.Table(strSQL).Rows.Count > 0 Then
                    ID_Zert_Art = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0)
                Else
                    LogImpExp.Fehler = "T_ZERT_ART.KURZ ist nicht gefunden. T_ZERT_ART.KURZ =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("T_ZERT_ARTKURZ").Value = "", "Leer", ObneZo_ADR_Zert.ElementAt(n1306).Elements("T_ZERT_ARTKURZ").Value)
                    strMsg = MidetorLocCore.C_Loc.MeldungText("FE-GL-23{Zertifizierungsart: " & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("T_ZERT_ARTKURZ").Value = "", "Leer", ObneZo_ADR_Zert.ElementAt(n1306).Elements("T_ZERT_ARTKURZ").Value) & "}")
                    ' Returning here skips the remaining entries and leaves IsSuccessful unset.
                    Return False
                End If

                ' A start date is required for every entry, whether new or existing.
                If ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value = "" Then
                    LogImpExp.Fehler = "T_ZERT_ART.DAT_VON ist nicht gefunden. T_ZERT_ART.DAT_VON =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value = "", "Leer", ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value)
                    strMsg = MidetorLocCore.C_Loc.MeldungText("FE-GL-23{Gültig von: " & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value = "", "Leer", ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value) & "}")
                    Return False
                End If

                If ID_ADR_Zert = 0 Then
                    strSQL = "INSERT INTO ADR_ZERT  (ID_ADR,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG, ID_T_ZERT_ART,NUMMER,DAT_VON,DAT_BIS) " &
                                " VALUES ( " & ID_Adr & "," & ID_User & "," & ID_User & ", GETDATE() , GETDATE() , " &
                                IIf(ID_Zert_Art = 0, "NULL", ID_Zert_Art) & "," &
                                IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("NUMMER").Value = "", "NULL", "'" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("NUMMER").Value, "'", "''") & "'") & "," &
                                IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value, "'", "''") & "', 104)") & "," &
                                IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_BIS").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_BIS").Value, "'", "''") & "', 104)") & ")  " &
                                " SELECT SCOPE_IDENTITY() "
                    ' The batch's trailing SELECT returns the new ID through SCOPE_IDENTITY.
                    ID_ADR_Zert = DorlaVex.C_Data.Table(strSQL).Rows(0).Item(0)
                Else
                    ' The ID is appended after a literal 0, so ID 42 gives "ID =042", which SQL
                    ' Server reads as the number 42.
                    strSQL = "SELECT DATUM_ANDERUNG FROM ADR_ZERT WHERE ID =0" & ID_ADR_Zert
                    Dim DatumAnderung_ADR_Zert_SQL As Date = DorlaVex.C_Data.Table(strSQL).Rows(0).Item("DATUM_ANDERUNG")

                    ' Only a strictly newer incoming DATUM_ANDERUNG is applied. Equal or older
                    ' entries skip this UPDATE and also the audit and logo UPDATE below.
                    If Not DatumAnderung_ADR_Zert > DatumAnderung_ADR_Zert_SQL Then Continue For

                    strSQL = "UPDATE  ADR_ZERT SET  ID_ADR = " & ID_Adr &
                                 ", ID_USERS_ANDERUNG =" & ID_User &
                                 ", ID_T_ZERT_ART = " & IIf(ID_Zert_Art = 0, "NULL", ID_Zert_Art) & "," &
                                 " NUMMER = " & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("NUMMER").Value = "", "NULL", "'" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("NUMMER").Value, "'", "''") & "'") & "," &
                                 " DAT_VON =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_VON").Value, "'", "''") & "', 104)") & "," &
                                 " DAT_BIS =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_BIS").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DAT_BIS").Value, "'", "''") & "', 104)") &
                                 " WHERE ID =0" & ID_ADR_Zert
                    DorlaVex.C_Data.ExecuteSQL(strSQL)
                End If

                ' Runs for inserted and updated rows alike. It overwrites the values the first
                ' statement set from GETDATE and ID_User with the XML's own creator, editor, GUID
                ' and dates, parsed in format 104 (dd.mm.yyyy). Empty user IDs fall back to
                ' ID_User, and non-numeric ones make Integer.Parse throw. LAST_ADR_IMP records the
                ' import time from GetTimeImport.
                strSQL = "UPDATE ADR_ZERT  SET " &
                        " ID_USERS_ANDERUNG =" & If(ObneZo_ADR_Zert.ElementAt(n1306).Elements("ID_USERS_ANDERUNG").Value = "", CStr(ID_User), Integer.Parse(ObneZo_ADR_Zert.ElementAt(n1306).Elements("ID_USERS_ANDERUNG").Value, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)) & "," &
                        " ID_USERS =" & If(ObneZo_ADR_Zert.ElementAt(n1306).Elements("ID_USERS").Value = "", CStr(ID_User), Integer.Parse(ObneZo_ADR_Zert.ElementAt(n1306).Elements("ID_USERS").Value, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)) & "," &
                        " GUID =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("GUID").Value = "", "NULL", "'" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("GUID").Value, "'", "''") & "'") & "," &
                        " DATUM =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DATUM").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DATUM").Value, "'", "''") & "', 104)") & " , " &
                        " DATUM_ANDERUNG =" & IIf(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DATUM_ANDERUNG").Value = "", "NULL", " CONVERT(datetime, '" & Replace(ObneZo_ADR_Zert.ElementAt(n1306).Elements("DATUM_ANDERUNG").Value, "'", "''") & "', 104)") & " , " &
                        " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) , " &
                        " LOGO = @logo " &
                   " WHERE ID =0" & ID_ADR_Zert

                ' The logo is looked up in DATA_BINARY by the certificate kind's GUID, not by the
                ' entry's own GUID, so entries of the same kind share one logo.
                Dim ZERT_ART_LOGO As IEnumerable(Of XElement) = From xd1364 In ObneZo_ADR.Elements("ADRESSES").Elements("DATA_BINARY").Elements("ADR_ZERT_BINARY") Where xd1364.Elements("GUID").Value = ObneZo_ADR_Zert.ElementAt(n1306).Elements("T_ZERT_ARTGUID").Value()
                Dim strT_ZERT_ART_LOGO As String = ""
                If ZERT_ART_LOGO.Any Then
                    ' When several entries match, the axis Value takes the first LOGO.
                    strT_ZERT_ART_LOGO = ZERT_ART_LOGO.Elements("LOGO").Value
                End If
                ' The logo goes in as a bound binary parameter. With no match, the empty string
                ' decodes to zero bytes, so LOGO becomes empty rather than NULL.
                DorlaVex.C_Data.ExecuteSQL(strSQL, {DorlaVex.C_Data.ParBindVarBinary("@logo", Convert.FromBase64String(strT_ZERT_ART_LOGO))})
            Next

            ' Reached only after every entry was either written or skipped.
            LogImpExp.IsSuccessful = True
            Result = True
        End If
        Return Result
    End Function

End Class
