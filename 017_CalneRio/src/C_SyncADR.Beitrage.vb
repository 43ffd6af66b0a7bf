' Imports contribution records (ADR_BEITRAEGE) for one address from an XML export into the
' database. Each contribution is inserted or updated by its GUID, and its contribution type is
' resolved from T_BEITRAGTYP by number. Before any write, the method checks that the type exists,
' that FIXBEITRAG is present and that the address has only one contribution per type. After the
' insert or update, a second UPDATE copies the exported audit fields and GUID onto the row and
' stamps the import time. The two private helpers turn exported numbers into SQL literals for
' these statements.
Imports System
Imports System.Globalization
Imports System.Windows.Forms


Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.Utils
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraTreeList

Imports MidetorCommFrmCore = JalviVia.C_CommFrm

Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports System.Xml.Linq
Imports ObneZoServices
Imports System.Security.Cryptography
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Text.Encoding
Imports System.ServiceModel
Imports Newtonsoft.Json.Linq
Imports MidetorLocCore = WfpLocCore.C_Loc
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors.ListBoxControl.ListBoxNativeControl
Imports DevExpress.XtraRichEdit.Layout.Engine

Partial Public Class C_SyncADR

    ''' <summary>
    ''' Returns False on the first record that fails validation, with strMsg and LogImpExp.Fehler
    ''' set. Rows written for earlier records in the loop stay written. strSQL always holds the last
    ''' statement built, so the caller can see which one was running when a step failed.
    ''' </summary>
    Public Function SyncTableADR_Beitrage(ByVal ObneZo_ADR As XDocument, ByVal strADR_GUID As String, ByRef strMsg As String, ByRef strSQL As String, ByRef LogImpExp As C_LogImpExp) As Boolean
        SyncTableADR_Beitrage = False

        LogImpExp.Table = "ADR_BEITRAEGE"

        ' The address must already exist in ADR, because Rows(0) is read without a row-count
        ' check.
        strSQL = "SELECT ID FROM ADR WHERE GUID ='" & Replace(strADR_GUID, "'", "''") & "'"
        Dim ID_ADR As Integer = DorlaVex.C_Data.Table(strSQL).Rows(0)(0)

        ' Selects the ADR_BEITRAEGE children of every exported ADR element whose GUID equals
        ' strADR_GUID.
        Dim records = From row In ObneZo_ADR.Elements("ADRESSES").Elements("DATA").Elements("ADR").Elements("ADR_BEITRAEGE")
                      Where row.Parent.Elements("GUID").Value = strADR_GUID

        ' An address with no contributions counts as synced. LogImpExp.IsSuccessful is left
        ' unchanged on this path.
        If records.Any = False Then Return True

        For i As Integer = 0 To records.Count - 1
            LogImpExp.GuidRec = records(i).Elements("GUID").Value.ToString
            Dim ID_T_Beitragtyp = 0
            Dim ID_ADR_BEITRAEGE = 0

            strSQL = "SELECT ADR_BEITRAEGE.ID FROM ADR_BEITRAEGE WHERE ADR_BEITRAEGE.GUID ='" & Replace(records(i).Elements("GUID").Value.ToString, "'", "''") & "'"
            ' A known GUID leads to the update branch. An unknown GUID is skipped when
            ' IsDeletedRecord reports it as deleted, and otherwise falls through to an insert.
            If DorlaVex.C_Data.Table(strSQL).Rows.Count > 0 Then
                ID_ADR_BEITRAEGE = DorlaVex.C_Data.Table(strSQL).Rows(0)(0)
            ElseIf IsDeletedRecord("ADR_BEITRAEGE", records(i).Elements("GUID").Value.ToString, records(i).Elements("DATUM_ANDERUNG").Value.ToString) = True Then
                Continue For
            End If

            ' The string is converted to Date with the current culture and is compared with the
            ' stored value on the update branch.
            Dim DATUM_ANDERUNG As Date = records(i).Elements("DATUM_ANDERUNG").Value.ToString

            ' Only types not flagged UNZULASSIG can be assigned. A missing or disallowed number
            ' stops the whole sync.
            strSQL = "SELECT  T_BEITRAGTYP.ID  FROM T_BEITRAGTYP WHERE T_BEITRAGTYP.UNZULASSIG = 0  " & " AND T_BEITRAGTYP.NUMMER = '" & Replace(records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString, "'", "''") & "' "
            If DorlaVex.C_Data.Table(strSQL).Rows.Count > 0 Then
                ID_T_Beitragtyp = DorlaVex.C_Data.Table(strSQL).Rows(0)(0)
            Else
                LogImpExp.Fehler = "T_BEITRAGTYP.NUMMER ist nicht gefunden, T_BEITRAGTYP.NUMMER : " & IIf(records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString = "", "Leer", records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString)
                strMsg = MidetorLocCore.MeldungText("FE-GL-23{Beiträg typ: " & IIf(records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString = "", "Leer", records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString) & "}")
                Return False
            End If

            ' FIXBEITRAG is the only amount that must be present. FLACHE, WEITERE and
            ' FLACHENBEIRTRAG may be empty and are then written as NULL.
            If records(i).Elements("FIXBEITRAG").Value.ToString = "" Then
                LogImpExp.Fehler = "FIXBEITRAG ist  " & IIf(records(i).Elements("FIXBEITRAG").Value.ToString = "", "Leer", records(i).Elements("FIXBEITRAG").Value.ToString)
                strMsg = MidetorLocCore.MeldungText("FE-GL-23{FixBeiträge: " & IIf(records(i).Elements("FIXBEITRAG").Value.ToString = "", "Leer", records(i).Elements("FIXBEITRAG").Value.ToString) & "}")
                Return False
            End If

            If ID_ADR_BEITRAEGE = 0 Then
                ' The leading 0 before each ID keeps the literal numeric, so for ID 5 the query
                ' reads "=05", which SQL evaluates as 5.
                strSQL = "SELECT COUNT(ADR_BEITRAEGE.ID) AS POCET " &
                         " FROM ADR_BEITRAEGE " &
                         " WHERE  ADR_BEITRAEGE.ID_T_BEITRAGTYP =0" & ID_T_Beitragtyp &
                         " AND ADR_BEITRAEGE.ID_ADR =0" & ID_ADR
                ' One address may hold each contribution type only once, so a new row is rejected
                ' if the pair already exists.
                If DorlaVex.C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                    LogImpExp.Fehler = "Beitragstyp muss einzigartig sein: " & records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString
                    strMsg = MidetorLocCore.MeldungText("FE-GL-23{Beitragstyp muss einzigartig sein: " & records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString & "}")
                    Return False
                End If

                ' The batch ends with SELECT SCOPE_IDENTITY(), so the same call both inserts the
                ' row and returns its new ID. The GETDATE() values for DATUM and DATUM_ANDERUNG
                ' are replaced by the exported dates in the final UPDATE below.
                strSQL = "INSERT INTO ADR_BEITRAEGE " &
                                                 " (ID_ADR,ID_USERS, ID_USERS_ANDERUNG,DATUM, DATUM_ANDERUNG,FIXBEITRAG,FLACHE,WEITERE,ANGEFANGENE,FLACHENBEIRTRAG,ID_T_BEITRAGTYP) " &
                                                 " VALUES ( " & ID_ADR & "," &
                                                 LanviVo.C_SharedData.ID_User & "," &
                                                  LanviVo.C_SharedData.ID_User & ", GETDATE() , GETDATE() ," &
                                                 SqlDecimalLiteral(records(i).Elements("FIXBEITRAG").Value.ToString) & "," &
                                                 SqlDecimalLiteral(records(i).Elements("FLACHE").Value.ToString) & "," &
                                                 SqlDecimalLiteral(records(i).Elements("WEITERE").Value.ToString) & "," &
                                                IIf(records(i).Elements("ANGEFANGENE").Value.ToString, 1, 0) & "," &
                                                SqlDecimalLiteral(records(i).Elements("FLACHENBEIRTRAG").Value.ToString) & "," &
                                                 IIf(ID_T_Beitragtyp = 0, "NULL", ID_T_Beitragtyp) & ")  " &
                                                 " SELECT SCOPE_IDENTITY()"
                ID_ADR_BEITRAEGE = DorlaVex.C_Data.Table(strSQL).Rows(0)(0)

            Else
                ' The export wins only when it is strictly newer than the database row. A record
                ' with an equal or older DATUM_ANDERUNG is skipped entirely, including the final
                ' UPDATE.
                strSQL = "SELECT DATUM_ANDERUNG FROM ADR_BEITRAEGE WHERE ID =0" & ID_ADR_BEITRAEGE
                Dim DATUM_ANDERUNG_DB As Date = DorlaVex.C_Data.Table(strSQL).Rows(0)("DATUM_ANDERUNG")
                If DATUM_ANDERUNG <= DATUM_ANDERUNG_DB Then
                    SyncTableADR_Beitrage = True
                    Continue For
                End If

                ' This is the same uniqueness rule as on insert, but it excludes the row being
                ' updated so that the row does not conflict with itself.
                strSQL = "SELECT COUNT(ADR_BEITRAEGE.ID) AS POCET " &
                         " FROM ADR_BEITRAEGE " &
                         " WHERE  ADR_BEITRAEGE.ID_T_BEITRAGTYP =0" & ID_T_Beitragtyp &
                         " AND ADR_BEITRAEGE.ID_ADR =0" & ID_ADR &
                         " AND ADR_BEITRAEGE.ID <> 0" & ID_ADR_BEITRAEGE
                If DorlaVex.C_Data.Table(strSQL).Rows(0)(0) > 0 Then
                    LogImpExp.Fehler = "Beitragstyp muss einzigartig sein: " & records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString
                    strMsg = MidetorLocCore.MeldungText("FE-GL-23{Beitragstyp muss einzigartig sein: " & records(i).Elements("BEITRAG_TYPNUMMER").Value.ToString & "}")
                    Return False
                End If
                strSQL = "UPDATE ADR_BEITRAEGE" &
                         " SET  ID_ADR = " & ID_ADR &
                         ", ID_USERS_ANDERUNG =" & LanviVo.C_SharedData.ID_User &
                         ", FIXBEITRAG =" & SqlDecimalLiteral(records(i).Elements("FIXBEITRAG").Value.ToString) & "," &
                         " FLACHE =" & SqlDecimalLiteral(records(i).Elements("FLACHE").Value.ToString) & "," &
                         " WEITERE =" & SqlDecimalLiteral(records(i).Elements("WEITERE").Value.ToString) & "," &
                         " ANGEFANGENE =" & IIf(records(i).Elements("ANGEFANGENE").Value.ToString, 1, 0) & "," &
                         " FLACHENBEIRTRAG =" & SqlDecimalLiteral(records(i).Elements("FLACHENBEIRTRAG").Value.ToString) & "," &
                         " ID_T_BEITRAGTYP =" & IIf(ID_T_Beitragtyp = 0, "NULL", ID_T_Beitragtyp) &
                         " WHERE ID =0" & ID_ADR_BEITRAEGE
                DorlaVex.C_Data.ExecuteSQL(strSQL)
            End If

            ' This runs after both the insert and the update. Empty user IDs fall back to the
            ' current user. DATUM and DATUM_ANDERUNG are parsed with SQL Server style 104
            ' (dd.mm.yyyy). Because the stored DATUM_ANDERUNG then equals the exported one,
            ' re-importing the same file skips this record at the date comparison above.
            strSQL = "UPDATE ADR_BEITRAEGE " &
                             " SET  ID_USERS_ANDERUNG =" & IIf(records(i).Elements("ID_USERS_ANDERUNG").Value.ToString = "", LanviVo.C_SharedData.ID_User, SqlIntegerLiteral(records(i).Elements("ID_USERS_ANDERUNG").Value.ToString)) & "," &
                             " ID_USERS =" & IIf(records(i).Elements("ID_USERS").Value.ToString = "", LanviVo.C_SharedData.ID_User, SqlIntegerLiteral(records(i).Elements("ID_USERS").Value.ToString)) & "," &
                             " GUID =" & IIf(records(i).Elements("GUID").Value.ToString = "", "NULL", "'" & Replace(records(i).Elements("GUID").Value.ToString, "'", "''") & "'") & "," &
                             " DATUM =" & IIf(records(i).Elements("DATUM").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(records(i).Elements("DATUM").Value.ToString, "'", "''") & "', 104)") & " , " &
                             " DATUM_ANDERUNG =" & IIf(records(i).Elements("DATUM_ANDERUNG").Value.ToString = "", "NULL", " CONVERT(datetime, '" & Replace(records(i).Elements("DATUM_ANDERUNG").Value.ToString, "'", "''") & "', 104)") & " , " &
                             " LAST_ADR_IMP =  CONVERT(datetime, '" & GetTimeImport & "', 104) " &
                             " WHERE ID =0" & ID_ADR_BEITRAEGE
            DorlaVex.C_Data.ExecuteSQL(strSQL)


        Next
        ' This is reached only when every record was either skipped or written.
        SyncTableADR_Beitrage = True
        LogImpExp.IsSuccessful = True
    End Function

    ''' <summary>
    ''' Produces an invariant-culture decimal literal, or NULL for empty input. Commas become dots
    ''' before parsing, so "1234,50" yields "1234.50". Input with a thousands separator, such as
    ''' "1.234,50", becomes "1.234.50" and throws a FormatException.
    ''' </summary>
    Private Shared Function SqlDecimalLiteral(ByVal strValue As String) As String
        If String.IsNullOrEmpty(strValue) Then Return "NULL"
        Return Decimal.Parse(Replace(strValue, ",", "."), NumberStyles.Float, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Checks that the text is a whole number and normalises it, so " 42" gives "42". Empty or
    ''' Nothing input is returned as it is rather than as NULL. The caller above only passes
    ''' non-empty values.
    ''' </summary>
    Private Shared Function SqlIntegerLiteral(ByVal strValue As String) As String
        If String.IsNullOrEmpty(strValue) Then Return strValue
        Return Long.Parse(strValue, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
