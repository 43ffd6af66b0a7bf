' Provides shared helpers for c_hab: a caption and control-name list for input fields, Polter
' tooltip text, calls to configurable stored procedures that fill HAB_ZERT data, and routines that
' add invoice and marketing columns to a grid table. The tooltip code is driven by the
' GMAP_POLTER_TOOLTIP setting, a semicolon list of NAME=flag entries. GetPolterTooltip,
' GetTooltipFields and IsCheckedFields all parse that same string, so the tooltip text and the
' checklist states agree. The two grid routines follow one pattern. They add typed columns through
' AddColumn, run one SELECT over HAB for a HAB_KOPF id, and copy values into rows whose ID matches
' ID_HAB.
Imports System.ComponentModel
Imports CalbeTra.GridFr
Imports LanreTo
Imports DevExpress.XtraEditors.Controls
Imports WfpNGgen
Imports DevExpress.XtraPdfViewer.Commands
Imports ObneZo.GridFr
Imports WfpLocCore
Imports DorlaVex
Imports LanviVo


Partial Public Class c_hab


    ''' <summary>
    ''' Builds the input-field list as Object() pairs of {localized caption, control name}. Every
    ''' caption comes from the single LoadColString call, so each key read below must appear in the
    ''' ID string, or the Collection lookup by key fails.
    ''' </summary>
    Public Shared Function Eingabe_Feld() As ArrayList
        Dim lStrLocID As Collection
        lStrLocID = C_Loc.LoadColString(0, "1461" _
                                     & ",566,567,487,491,495,499,569,571,572,573,867,868,503,507,515,577,340,949,950,328,520" _
                                     & ",2255,2256,2257,2258" _
                                     & ",543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,2093,2096" _
                                     & ",1546,2961,2962,2963,2964,2965" _
                                     & ",4575", "")

        Dim al As New ArrayList

        al.Add(New Object() {lStrLocID("1461"), "uctErfassungsgruppe"})
        al.Add(New Object() {lStrLocID("566"), "uctLosKopf"})
        al.Add(New Object() {lStrLocID("567"), "uctPolter"})
        al.Add(New Object() {lStrLocID("487"), "uchHolzart"})
        al.Add(New Object() {lStrLocID("491"), "uchHolzsorte"})
        al.Add(New Object() {lStrLocID("495"), "uchGkl"})
        al.Add(New Object() {lStrLocID("499"), "uchStkl"})
        al.Add(New Object() {lStrLocID("569"), "ucnRindeWert"})
        al.Add(New Object() {lStrLocID("571"), "ucnLaenge"})
        al.Add(New Object() {lStrLocID("572"), "ucnDm"})
        al.Add(New Object() {lStrLocID("573"), "ucnStk"})
        al.Add(New Object() {lStrLocID("867"), "ucnTrocken"})
        al.Add(New Object() {lStrLocID("868"), "ucnZopfdurchmesser"})
        al.Add(New Object() {lStrLocID("503"), "uchKlst"})
        al.Add(New Object() {lStrLocID("507"), "uchFarbe"})
        al.Add(New Object() {lStrLocID("515"), "uchRindenkennz"})
        al.Add(New Object() {lStrLocID("577"), "uchKaufNr"})
        al.Add(New Object() {lStrLocID("340"), "uchNA"})
        al.Add(New Object() {lStrLocID("949"), "uchKalamitat"})
        al.Add(New Object() {lStrLocID("950"), "uchQuasator"})
        al.Add(New Object() {lStrLocID("328"), "uchGemarkung"})
        al.Add(New Object() {lStrLocID("4575"), "uctAbfOrtNameHAB"})
        al.Add(New Object() {lStrLocID("2257"), "ucRTFBemerkungHab"})
        ' The free fields follow in groups of five: relation tables, dates, texts and numbers from
        ' 543 to 562, then the bit fields from 2961 to 2965. List order follows the Add calls, not
        ' the ID string.
        al.Add(New Object() {lStrLocID("543"), "uchRelTable1Hab"})
        al.Add(New Object() {lStrLocID("544"), "uchRelTable2Hab"})
        al.Add(New Object() {lStrLocID("545"), "uchRelTable3Hab"})
        al.Add(New Object() {lStrLocID("546"), "uchRelTable4Hab"})
        al.Add(New Object() {lStrLocID("547"), "uchRelTable5Hab"})
        al.Add(New Object() {lStrLocID("548"), "ucdFreiDatum1Hab"})
        al.Add(New Object() {lStrLocID("549"), "ucdFreiDatum2Hab"})
        al.Add(New Object() {lStrLocID("550"), "ucdFreiDatum3Hab"})
        al.Add(New Object() {lStrLocID("551"), "ucdFreiDatum4Hab"})
        al.Add(New Object() {lStrLocID("552"), "ucdFreiDatum5Hab"})
        al.Add(New Object() {lStrLocID("553"), "uctFreiText1Hab"})
        al.Add(New Object() {lStrLocID("554"), "uctFreiText2Hab"})
        al.Add(New Object() {lStrLocID("555"), "uctFreiText3Hab"})
        al.Add(New Object() {lStrLocID("556"), "uctFreiText4Hab"})
        al.Add(New Object() {lStrLocID("557"), "uctFreiText5Hab"})
        al.Add(New Object() {lStrLocID("558"), "ucnFreiNum1Hab"})
        al.Add(New Object() {lStrLocID("559"), "ucnFreiNum2Hab"})
        al.Add(New Object() {lStrLocID("560"), "ucnFreiNum3Hab"})
        al.Add(New Object() {lStrLocID("561"), "ucnFreiNum4Hab"})
        al.Add(New Object() {lStrLocID("562"), "ucnFreiNum5Hab"})
        al.Add(New Object() {lStrLocID("2961"), "uccFreiBit1Hab"})
        al.Add(New Object() {lStrLocID("2962"), "uccFreiBit2Hab"})
        al.Add(New Object() {lStrLocID("2963"), "uccFreiBit3Hab"})
        al.Add(New Object() {lStrLocID("2964"), "uccFreiBit4Hab"})
        al.Add(New Object() {lStrLocID("2965"), "uccFreiBit5Hab"})

        Return al

    End Function

    ''' <summary>
    ''' das tooltipp für die Haltung/Karte
    ''' </summary>
    Public Shared Function GetPolterTooltip(drPolter As System.Data.DataRow, bolShortTooltip As Boolean, lTooltipFields As List(Of CheckedListBoxItem))
        ' Accumulates the result. It stays empty when no configured entry is enabled, so the
        ' tooltip can be an empty string.
        Dim FELDER_GEPRUEFT As String = ""
        Dim sConfig As String = C_AppSettings.GetAppSettings(Of String)("GMAP_POLTER_TOOLTIP")
        ' When the setting is blank, only POLTER_NR is shown, since it is the only entry with flag
        ' 1.
        If sConfig = "" Then sConfig = "POLTER_NR=1"
        Dim sConfigFeldArr() As String = Split(sConfig, ";")

        ' Entries are handled in setting order, which fixes the order of fields in the tooltip.
        ' Entries without "=" are skipped.
        For i As Integer = 0 To sConfigFeldArr.Length() - 1
            If InStr(sConfigFeldArr(i), "=") <> 0 Then
                Dim sColName As String = Left(sConfigFeldArr(i), InStr(sConfigFeldArr(i), "=") - 1)
                If drPolter.Table.Columns.Contains(sColName) Then
                    ' Example: for the setting "LOS_NR=1;POLTER_NR=1;KUBATUR=0" with LOS_NR 12 and
                    ' POLTER_NR 7, the result is "<LOS_NR caption> 12 / <POLTER_NR caption> 7".
                    ' The short form is "12 / 7", and KUBATUR is left out.
                    If IsCheckedFields(sColName, sConfig) Then FELDER_GEPRUEFT &= IIf(FELDER_GEPRUEFT = "", "", " / ") & If(bolShortTooltip, "", GetTooltipFieldCaption(sColName, lTooltipFields) & " ") & drPolter(sColName).ToString()
                Else
                    ' MENGE_EINHEIT is not a column. It is composed from the MENGE and T_ME_KURZ
                    ' columns, for example 12.5 and its unit text, which gives "12.5 <unit>". The
                    ' row must carry both columns.
                    If sColName = "MENGE_EINHEIT" Then
                        If IsCheckedFields(sColName, sConfig) Then FELDER_GEPRUEFT &= IIf(FELDER_GEPRUEFT = "", "", " / ") & If(bolShortTooltip, "", GetTooltipFieldCaption(sColName, lTooltipFields) & " ") & drPolter("MENGE").ToString() & " " & drPolter("T_ME_KURZ").ToString()
                    End If
                End If
            End If
        Next
        ' The function declares no return type, so the string is returned as Object.
        Return FELDER_GEPRUEFT
    End Function

    Public Shared Function GetTooltipFields() As List(Of CheckedListBoxItem)
        Dim lStrLocID As Collection = C_Loc.LoadColString(0, "542,567,432,563,2106,2107,3582", "")
        Dim sConfig As String = C_AppSettings.GetAppSettings(Of String)("GMAP_POLTER_TOOLTIP")
        If sConfig = "" Then sConfig = "POLTER_NR=1"

        ' Each item's Value is the setting key and its Description is the localized caption.
        ' GetTooltipFieldCaption matches on Value, and the check state reflects the current
        ' setting.
        Return New List(Of CheckedListBoxItem) From {
                       New CheckedListBoxItem("HAB_NAME", lStrLocID("432").ToString, If(IsCheckedFields("HAB_NAME", sConfig), CheckState.Checked, CheckState.Unchecked)),
                       New CheckedListBoxItem("LOS_NR", lStrLocID("542").ToString, If(IsCheckedFields("LOS_NR", sConfig), CheckState.Checked, CheckState.Unchecked)),
                       New CheckedListBoxItem("POLTER_NR", lStrLocID("563").ToString, If(IsCheckedFields("POLTER_NR", sConfig), CheckState.Checked, CheckState.Unchecked)),
                       New CheckedListBoxItem("CUST_TEXT1", lStrLocID("3582").ToString, If(IsCheckedFields("CUST_TEXT1", sConfig), CheckState.Checked, CheckState.Unchecked)),
                       New CheckedListBoxItem("MENGE_EINHEIT", lStrLocID("2107").ToString, If(IsCheckedFields("MENGE_EINHEIT", sConfig), CheckState.Checked, CheckState.Unchecked)),
                       New CheckedListBoxItem("KUBATUR", lStrLocID("2106").ToString, If(IsCheckedFields("KUBATUR", sConfig), CheckState.Checked, CheckState.Unchecked))
                       }
    End Function

    ''' <summary>
    ''' Searches the list linearly and returns the first Description whose Value equals the field
    ''' name. It falls back to the raw name, so a field missing from the list still gets a label.
    ''' </summary>
    Private Shared Function GetTooltipFieldCaption(strFieldName As String, lTooltipFields As List(Of CheckedListBoxItem)) As String
        For i As Integer = 0 To lTooltipFields.Count() - 1
            If lTooltipFields(i).Value = strFieldName Then Return lTooltipFields(i).Description
        Next

        Return strFieldName
    End Function

    ''' <summary>
    ''' Rebuilds the full field list on every call, which re-reads the localization and the setting
    ''' each time.
    ''' </summary>
    Private Shared Function GetTooltipFieldCaption(strFieldName As String) As String
        Return GetTooltipFieldCaption(strFieldName, GetTooltipFields)
    End Function

    ''' <summary>
    ''' Returns True only when the setting holds an entry for the field whose flag is exactly "1".
    ''' </summary>
    Private Shared Function IsCheckedFields(strFieldName As String, strValue As String) As Boolean
        Dim bolRet As Boolean = False
        Dim sConfigFeldArr() As String = Split(strValue, ";")

        For i As Integer = 0 To sConfigFeldArr.Length() - 1
            If InStr(sConfigFeldArr(i), "=") <> 0 Then
                Dim sColName As String = Left(sConfigFeldArr(i), InStr(sConfigFeldArr(i), "=") - 1)
                ' The name is trimmed and compared case-insensitively, so " los_nr=1" still
                ' matches LOS_NR.
                If sColName.Trim().Equals(strFieldName, StringComparison.CurrentCultureIgnoreCase) Then
                    ' The flag is the text after the first "=". For "LOS_NR=1", the length is 8
                    ' and the position is 7, so one character, "1", is taken. Values such as "1 "
                    ' or "true" give False.
                    bolRet = Right(sConfigFeldArr(i), sConfigFeldArr(i).Length - InStr(sConfigFeldArr(i), "=")) = "1"
                    ' The first matching entry decides, and later duplicates of the same name are
                    ' ignored.
                    Exit For
                End If
            End If
        Next

        ' Stays False when the field is not listed at all.
        Return bolRet
    End Function



    Public Shared Function Fill_HabZertifikate(strWhereHAB As String, pAktionName As String) As Boolean
        Dim ret As Boolean = True
        ' An empty filter runs nothing and returns True.
        If strWhereHAB <> "" Then  ' Setzt vorraus das in dieser Tabele eine ID_HAB vohanden sein muss!! 

            ' The caller's condition is inserted verbatim inside parentheses, so it may reference
            ' both HAB and HAB_KOPF columns. DISTINCT keeps each HAB ID once despite the join.
            Dim strSQL As String = "SELECT DISTINCT HAB.ID FROM HAB INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF   WHERE ( " & strWhereHAB & " )"

            Dim strIds As String = ""
            Dim dt As DataTable = C_Data.Table(strSQL)
            For i As Integer = 0 To dt.Rows.Count() - 1
                ' Joins the IDs with commas, for example "4,9,15". With no rows, an empty list is
                ' passed on.
                strIds &= (If(strIds = "", "", ",")) & dt.Rows(i)("ID").ToString
            Next
            dt = Nothing
            ' Only the HAB-level ID list is filled; the head, lot and polter lists are left empty.
            ret = c_hab.Fill_HabZertifikateEK("", "", "", strIds, pAktionName)
        End If
        Return ret
    End Function

    ''' <summary>
    ''' The Integer is converted to a String parameter. An ID of 0 becomes "0", which
    ''' Fill_HabZertifikateEK treats as no filter.
    ''' </summary>
    Public Shared Function Fill_HabZertifikateByID(pIdHab As Integer, pActionName As String) As Boolean
        '--------- erstellt die HAB_ZERT.ID
        Fill_HabZertifikateByID = c_hab.Fill_HabZertifikateEK("", "", "", pIdHab, pActionName)
    End Function

    Public Shared Function Fill_HabZertifikateEK(pIDsHabKopf As String, pIDsLos As String, pIDsPolter As String, pIDsHab As String, pActionName As String) As Boolean
        Dim ret As Boolean = True
        ' "0" counts as no filter, the same as an empty string, for each of the four ID lists.
        If pIDsHabKopf = "0" Then pIDsHabKopf = ""
        If pIDsLos = "0" Then pIDsLos = ""
        If pIDsPolter = "0" Then pIDsPolter = ""
        If pIDsHab = "0" Then pIDsHab = ""

        ' The procedure name can be overridden by an option and defaults to wfp_HAB_ZERT_EK_FILL.
        Dim strSPname As String = C_Optionen.GetText("SQLspHAB_ZERT_FILL_EK")
        If strSPname = "" Then strSPname = "wfp_HAB_ZERT_EK_FILL"

        Try
            Dim sql = strSPname
            ' Each ID list is bound as nvarchar sized to its actual length. The action name is
            ' capped at 50 and the current user ID comes from shared session data.
            Dim par() = {C_Data.ParBindNVarCh("pIDs_HAB_KOPF", pIDsHabKopf.Length(), pIDsHabKopf), C_Data.ParBindNVarCh("pIDs_LOS", pIDsLos.Length(), pIDsLos),
                        C_Data.ParBindNVarCh("pIDs_POLTER", pIDsPolter.Length(), pIDsPolter), C_Data.ParBindNVarCh("pIDs_HAB", pIDsHab.Length(), pIDsHab),
                        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindNVarCh("pAktion", 50, pActionName)}

            ' Runs the procedure. The returned table is discarded, and only success or failure is
            ' reported.
            C_Data.Table(sql, par)
        Catch ex As Exception
            ' Errors are shown to the user with code FE-G1-14 and the procedure name, and the
            ' method returns False instead of rethrowing.
            C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & "SQL Cust Stored procedure [" & strSPname & "]" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.ucMssgError)
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Mirrors Fill_HabZertifikateEK but reads option SQLspHAB_ZERT_FILL_VK and defaults to
    ''' wfp_HAB_ZERT_VK_FILL. Changes to one usually belong in both.
    ''' </summary>
    Public Shared Function Fill_HabZertifikateVK(pIDsHabKopf As String, pIDsLos As String, pIDsPolter As String, pIDsHab As String, pActionName As String) As Boolean
        Dim ret As Boolean = True
        If pIDsHabKopf = "0" Then pIDsHabKopf = ""
        If pIDsLos = "0" Then pIDsLos = ""
        If pIDsPolter = "0" Then pIDsPolter = ""
        If pIDsHab = "0" Then pIDsHab = ""

        Dim strSPname As String = C_Optionen.GetText("SQLspHAB_ZERT_FILL_VK")
        If strSPname = "" Then strSPname = "wfp_HAB_ZERT_VK_FILL"

        Try
            Dim sql = strSPname
            Dim par() = {C_Data.ParBindNVarCh("pIDs_HAB_KOPF", pIDsHabKopf.Length(), pIDsHabKopf), C_Data.ParBindNVarCh("pIDs_LOS", pIDsLos.Length(), pIDsLos),
                        C_Data.ParBindNVarCh("pIDs_POLTER", pIDsPolter.Length(), pIDsPolter), C_Data.ParBindNVarCh("pIDs_HAB", pIDsHab.Length(), pIDsHab),
                        C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User), C_Data.ParBindNVarCh("pAktion", 50, pActionName)}

            C_Data.Table(sql, par)
        Catch ex As Exception
            C_MssgBox.Meldung("FE-G1-14{" & vbNewLine & "SQL Cust Stored procedure [" & strSPname & "]" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.ucMssgError)
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Adds two columns per qualifying address category to dt_Grid, the invoice number and the
    ''' invoice date, filled from invoices linked to the HAB rows of head IdHabKopf.
    ''' </summary>
    Public Shared Sub Add_HabRechnung(IdHabKopf As Integer, ByRef dt_Grid As DataTable)
        Dim lStrLocID As Collection = C_Loc.LoadColString(2, "696,698", "")
        Dim STRGROUP As String = ""
        ' True unless the setting AUSGANGSRECHNUNG_DEAKTIVE is set, in which case outgoing-invoice
        ' categories select NULL.
        Dim bolDeaktiveAusgangsrechnung = Not C_AppSettings.GetAppSettings(Of Boolean)("AUSGANGSRECHNUNG_DEAKTIVE")
        Dim lstSQL As New ArrayList

        Dim dt As DataTable
        ' Categories are ordered by LDNR. That order sets i and therefore the numbering of the
        ' grid columns.
        dt = C_Data.Table("SELECT ID, ISNULL(BEZEICHNUNG_RECH,ISNULL(LANG,KURZ)) AS LANG,TYP , ISNULL(IST_AUSGANGSRECHNUNG,0) IST_AUSGANGSRECHNUNG  , ISNULL(IST_HDS_GRID_ANZEIGEN,0) IST_HDS_GRID_ANZEIGEN FROM T_KAT_ADRESS WHERE ISNULL(UNZULASSIG,0)=0 AND ISNULL(IST_RECHNUNG,0)=1 ORDER BY LDNR")
        For i As Integer = 0 To dt.Rows.Count() - 1
            Dim blAddGrid As Boolean = True
            Dim strFMT_nr As String
            If CBool(dt.Rows(i)("IST_HDS_GRID_ANZEIGEN")) Then
                ' An outgoing-invoice category still gets its columns and join when deactivated,
                ' but selects NULL, so the later categories keep the same column numbers.
                If dt.Rows(i)("IST_AUSGANGSRECHNUNG") = True Then blAddGrid = bolDeaktiveAusgangsrechnung
                ' The join alias comes from TYP, so TYP 3 gives RK_3.
                strFMT_nr = "RK_" & dt.Rows(i)("TYP")
                ' The subquery keeps only invoices of this category for HAB rows of this head,
                ' grouped to one row per HAB, number and date.
                Dim strAddSql = String.Format(" LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB, RECH_KOPF.NUMMER,RECH_KOPF.DATUM_RECH" _
                              & "   FROM RECH_HOLZ_HAB INNER JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = {0} LEFT JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB WHERE HAB.ID_HAB_KOPF ={2} " _
                              & " GROUP BY RECH_HOLZ_HAB.ID_HAB, RECH_KOPF.NUMMER,RECH_KOPF.DATUM_RECH) {1} ON {1}.ID_HAB = HAB.ID", dt.Rows(i)("ID"), strFMT_nr, IdHabKopf)
                ' Entry layout: index 0 is the key 1000+i*100+n (i=2 gives 1200 for the number and
                ' 1201 for the date). Index 1 is the select expression, 2 the format, 3 extra SQL,
                ' 4 the caption and 5 the join.
                lstSQL.Add(New Object() {1000 + i * 100 + 0, If(blAddGrid, strFMT_nr & ".NUMMER", "NULL"), "", "", dt.Rows(i)("LANG") & "-" & lStrLocID("696"), strAddSql})
                lstSQL.Add(New Object() {1000 + i * 100 + 1, If(blAddGrid, strFMT_nr & ".DATUM_RECH", "NULL"), "dd.MM.yyyy", "", dt.Rows(i)("LANG") & "-" & lStrLocID("698"), strAddSql})
            End If
        Next
        dt = Nothing

        ' With no qualifying categories the grid is left unchanged.
        If lstSQL.Count = 0 Then Return
        Dim strSQL_Cols = ""
        For l As Integer = 0 To lstSQL.Count() - 1
            Dim strAddSql = ""
            ' Grid columns are named by their position in lstSQL, not by TYP: the first category
            ' gives RK_0 and RK_1, the second RK_2 and RK_3. AddColumn fails on existing names, so
            ' each table can take this only once.
            Dim strFMT_Col = AddColumn(dt_Grid, "RK_" & l, lstSQL(l)(4), lstSQL(l)(2))
            strSQL_Cols &= (If(strSQL_Cols = "", "", ",")) & lstSQL(l)(1) & " " & strFMT_Col
            ' Both entries of a category share the same join text. The InStr check appends it to
            ' STRGROUP only the first time.
            If InStr(STRGROUP, lstSQL(l)(5)) = 0 Then strAddSql = lstSQL(l)(5)
            strAddSql = strAddSql & lstSQL(l)(3)
            STRGROUP &= IIf(InStr(STRGROUP, strAddSql) = 0, strAddSql, "")
        Next

        ' "= 0" & IdHabKopf turns 25 into "= 025", which the server reads as the number 25.
        Dim strSQL = " SELECT HAB.ID as ID_HAB, " & strSQL_Cols & _
                     " FROM HAB  " & _
                     "LEFT JOIN HAB_KOPF  on HAB.ID_HAB_KOPF = HAB_KOPF.ID " & _
                        STRGROUP & _
                     " WHERE HAB_KOPF.ID = 0" & IdHabKopf

        Dim dtGrid_RK As DataTable = C_Data.Table(strSQL)
        ' dt_Grid must have an ID column holding HAB IDs.
        For i As Integer = 0 To dt_Grid.Rows.Count() - 1
            Dim id As Integer = dt_Grid.Rows(i)("ID")

            ' Only the first returned row per HAB is copied, so when a HAB has several invoices of
            ' one category, only one number and date appear. Unmatched grid rows keep DBNull in
            ' the new columns.
            Dim drGrid = From t In dtGrid_RK Where t("ID_HAB") = id Select t
            Dim res As DataRow = drGrid.FirstOrDefault()

            If Not res Is Nothing Then
                ' ------ die Eindelutige zeile gefunden 
                For l As Integer = 0 To lstSQL.Count() - 1
                    dt_Grid.Rows(i)("RK_" & l) = res("RK_" & l)
                Next
            End If
        Next

    End Sub
    ''' <summary>
    ''' Follows the same flow as Add_HabRechnung with entries from C_Gen.GetSQLHabVermarktung. They
    ''' are read with the same layout (1 select, 2 format, 3 extra SQL, 4 caption, 5 join), and the
    ''' columns are named HRD_0, HRD_1 and so on.
    ''' </summary>
    Public Shared Sub Add_HabVermarktung(IdHabKopf As Integer, ByRef dt_Grid As DataTable)
        Dim lstSQL As ArrayList = C_Gen.GetSQLHabVermarktung()
        Dim strFMT_nr As String
        Dim strSQL_Cols = ""
        Dim lStrLocID As Collection = C_Loc.LoadColString(0, "728,724,723,729,726", "")

        If lstSQL.Count = 0 Then Return
        Dim STRFROM = ""
        For l As Integer = 0 To lstSQL.Count() - 1
            Dim strAddSql = ""
            strFMT_nr = "HRD_" & l
            Dim strFMT_Col = AddColumn(dt_Grid, strFMT_nr, lstSQL(l)(4), lstSQL(l)(2))
            strSQL_Cols &= (If(strSQL_Cols = "", "", ",")) & lstSQL(l)(1) & " " & strFMT_Col
            ' Identical join texts from several entries are appended to STRFROM only once.
            If InStr(STRFROM, lstSQL(l)(5)) = 0 Then strAddSql = lstSQL(l)(5)
            strAddSql = strAddSql & lstSQL(l)(3)
            STRFROM &= IIf(InStr(STRFROM, strAddSql) = 0, strAddSql, "")
        Next

        Dim strSQL = " SELECT HAB.ID as ID_HAB, " & strSQL_Cols & _
                     " FROM HAB  " & _
                     "LEFT JOIN HAB_KOPF  on HAB.ID_HAB_KOPF = HAB_KOPF.ID " & _
                        STRFROM & _
                     " WHERE HAB_KOPF.ID = 0" & IdHabKopf

        Dim dtGrid_TR As DataTable = C_Data.Table(strSQL)
        For i As Integer = 0 To dt_Grid.Rows.Count() - 1
            Dim id As Integer = dt_Grid.Rows(i)("ID")

            ' Takes the first result row for this HAB ID and copies each HRD_ column into the grid
            ' row.
            Dim drGrid = From t In dtGrid_TR Where t("ID_HAB") = id Select t
            Dim res As DataRow = drGrid.FirstOrDefault()

            If Not res Is Nothing Then
                ' ------ die Eindelutige zeile gefunden 
                For l As Integer = 0 To lstSQL.Count() - 1
                    Dim strFmt As Object = lstSQL(l)(6)
                    dt_Grid.Rows(i)("HRD_" & l) = res("HRD_" & l)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one column whose type is inferred from its display format and returns the column name,
    ''' which callers use as the SQL alias.
    ''' </summary>
    Private Shared Function AddColumn(ByRef table As DataTable, ByVal strColName As String, ByVal strCaption As String, ByVal strformat As String) As String
        ' StrFormat numb "#,##0.0000"
        ' StrFormat Date  "dd.MM.yyyy"
        Dim column As DataColumn
        column = New DataColumn()
        column.ColumnName = strColName
        column.Caption = strCaption
        ' Order matters: "#,##0.0000" also contains "0", so the Decimal test must come first.
        ' "#,##0" gives Integer, "dd.MM.yyyy" gives DateTime, and an empty format gives String.
        If strformat.Contains("0.0") Then
            column.DataType = GetType(Decimal)
        ElseIf strformat.Contains("0"c) Then
            column.DataType = GetType(Integer)
        ElseIf strformat.Contains(".yyyy") Then
            column.DataType = GetType(DateTime)
        Else
            column.DataType = GetType(String)
        End If
        ' DataColumnCollection.Add throws DuplicateNameException when a column of that name
        ' already exists.
        table.Columns.Add(column)
        Return column.ColumnName
    End Function

End Class
