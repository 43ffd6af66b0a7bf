' Rebuilds the order form's processing grid whenever a different master-data category is picked in
' rgAbwicklung. For the chosen value it composes a SQL query listing records with a CHK flag that
' shows whether each record is linked to the current order (IdAuftragKopf). In edit mode the query
' can be prefixed by a temp-table script holding IDs from an access-control stored procedure.
' Unsaved check changes held in alChange are then laid over the loaded rows, and the grid is
' grouped by GRP with a count per group. bbiSpeichern.Enabled decides both what the query returns
' (all allowed candidates or only linked records) and whether rows can be ticked through
' checkboxes.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports DevExpress.XtraPdfViewer
Imports WfpBaseCls
Imports ObneZo.WfpNGglob
Imports LanreTo
Imports WfpNGgen
Imports DorlaVex
Imports LanviVo.C_SharedData

Partial Public Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Every change of the category rebuilds the grid's columns, selection mode, grouping, summary
    ''' and selected rows from scratch, so the handler must leave a consistent grid for any selected
    ''' value, including no selection at all.
    ''' </summary>
    Private Sub rgAbwicklung_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rgAbwicklung.SelectedIndexChanged
        ' alData collects the temp-table statements; strFilterACL stays empty unless the stored
        ' procedure returns at least one ID, and then no temp-table condition is added to the
        ' query.
        Dim alData As New ArrayList
        Dim strFilterACL As String = ""

        ' The access prefilter is built only in edit mode with the master-data toggle checked and
        ' a real selection; in every other case the queries below get no temp-table condition.
        If bbiSpeichern.Enabled AndAlso btsiStammdaten.Checked AndAlso rgAbwicklung.SelectedIndex >= 0 Then

            Dim abwaus As Object = If(rgAbwicklung.SelectedIndex = -1, "", rgAbwicklung.Properties.Items(rgAbwicklung.SelectedIndex).Value)
            ' These eleven values match the cases below whose WHERE clause splices in
            ' strFilterACL; a category whose query uses strFilterACL must be listed here, or its
            ' clause stays empty.
            If abwaus = "AUFTRAG_ADR_ARB" OrElse abwaus = "AUFTRAG_MASCHINENBUCH" OrElse abwaus = "AUFTRAG_T_KLR_PROJEKT" OrElse abwaus = "AUFTRAG_T_KLR_ERLOESGRUPPE" OrElse
                abwaus = "AUFTRAG_T_KLR_LOHNARTEN" OrElse abwaus = "AUFTRAG_T_KLR_KOSTENTRAEGER" OrElse abwaus = "AUFTRAG_T_KLR_BETRIEBSNR" OrElse abwaus = "AUFTRAG_WARENKATALOG" OrElse
                abwaus = "AUFTRAG_OBRINO_MASSNAHME" OrElse abwaus = "AUFTRAG_ADR_DIENST" OrElse abwaus = "AUFTRAG_T_QUASATOR" Then
                Dim strSPCmain = "cust_wfp_AUFTRAG_ABWICKLUNG_STAMMDATEN_ACL"
                Dim arrPars() As Microsoft.Data.SqlClient.SqlParameter = {
C_Data.ParBindInt32("pID_ACL_USER_LOGGED_IN", ID_ACL),
C_Data.ParBindInt32("pID_AUFTRAG_KOPF", IdAuftragKopf),
C_Data.ParBindInt32("pID_USER", ID_User),
C_Data.ParBindNVarCh("pAbwicklungsauswahl", 15, rgAbwicklung.Properties.Items(rgAbwicklung.SelectedIndex).Value)}
                ' Only the first column of each returned row is used, as an integer record ID.
                Dim tblACL = C_Data.Table(strSPCmain, arrPars)

                For i As Integer = 0 To tblACL.Rows.Count - 1
                    If alData.Count = 0 Then
                        ' Set once, on the first row. It keeps records that have no ACL as well as
                        ' records whose ACL ID was returned by the procedure.
                        strFilterACL = " AND (ACL.ID IS NULL OR ACL.ID IN (SELECT ID FROM #tmp_StammFilter))"
                        alData.Add("CREATE TABLE #tmp_StammFilter (ID int PRIMARY KEY)")
                    End If
                    ' The ID value is concatenated straight into the INSERT text.
                    alData.Add("INSERT INTO #tmp_StammFilter (ID) VALUES (" & tblACL.Rows(i).Item(0) & ")")
                Next
                tblACL = Nothing
            End If
        End If

        Dim strSelectMain As String = ""
        Select Case If(rgAbwicklung.SelectedIndex = -1, "", rgAbwicklung.Properties.Items(rgAbwicklung.SelectedIndex).Value)
            Case "AUFTRAG_ADR_ARB"
                ' In edit mode the assignment table is LEFT joined, so every allowed candidate
                ' appears with CHK 0 or 1, and already linked records stay visible even if they
                ' are now disallowed. In view mode an INNER join with no WHERE shows only linked
                ' records.
                strSelectMain =
                    "SELECT ISNULL(ACL.KURZ,'" & Leer & "') AS GRP, CAST((CASE WHEN AUFTRAG_ADR_ARB.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG AS KURZ,ACL.ACL AS LDNR,ADR.NUMMER AS LDNR2 " &
                    "FROM ADR LEFT JOIN ACL On ACL.ID = ADR.ID_ACL_ORG " &
                    "INNER JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID " &
                    "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS And T_KAT_ADRESS.TYP = 'ARBEI'" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_ADR_ARB ON AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_ADR_ARB.ID_ADR = ADR.ID" &
                    IIf(bbiSpeichern.Enabled, " WHERE ((ADR.UNZULASSIG = 0" & strFilterACL & ") OR AUFTRAG_ADR_ARB.ID Is NOT NULL)", "") &
                    " ORDER BY GRP,ADR.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("91") & ": {1} {2}"

            Case "AUFTRAG_MASCHINENBUCH"
                strSelectMain =
                    "SELECT ACL.KURZ AS GRP, CAST((CASE WHEN AUFTRAG_MASCHINENBUCH.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,MASCHINENBUCH.ID, MASCHINENBUCH.NUMMER,MASCHINENBUCH.NAME AS KURZ,ACL.ACL AS LDNR,MASCHINENBUCH.NUMMER AS LDNR2 " &
                    "FROM MASCHINENBUCH LEFT JOIN ACL On ACL.ID = MASCHINENBUCH.ID_ACL_ORG" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_MASCHINENBUCH ON AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH = MASCHINENBUCH.ID" &
                    IIf(bbiSpeichern.Enabled, " WHERE ((ISNULL(MASCHINENBUCH.UNZULASSIG,0) = 0" & strFilterACL & ") OR AUFTRAG_MASCHINENBUCH.ID IS NOT NULL)", "") &
                    " ORDER BY GRP,MASCHINENBUCH.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("91") & ": {1} {2}"

            Case "AUFTRAG_T_KLR_LOHNARTEN"
                ' Also excludes machine wage types (MASCHINEN = 0). When no temp-table filter is
                ' active and uchACLorg has a value, the organisation condition from
                ' C_Selection.ACL is appended instead; for example, ValueID "5" becomes CInt("05")
                ' = 5.
                strSelectMain =
                "SELECT T_KLR_GRUPPE.LANG AS GRP, CAST((CASE WHEN AUFTRAG_T_KLR_LOHNARTEN.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,T_KLR_LOHNARTEN.ID, T_KLR_LOHNARTEN.NUMMER,T_KLR_LOHNARTEN.LANG AS KURZ,T_KLR_GRUPPE.LDNR, T_KLR_LOHNARTEN.LDNR AS LDNR2 " &
                "FROM T_KLR_LOHNARTEN LEFT JOIN ACL ON ACL.ID = T_KLR_LOHNARTEN.ID_ACL LEFT JOIN T_KLR_GRUPPE On T_KLR_GRUPPE.ID = T_KLR_LOHNARTEN.ID_T_KLR_GRUPPE" &
                IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_LOHNARTEN ON AUFTRAG_T_KLR_LOHNARTEN.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_KLR_LOHNARTEN.ID_T_KLR_LOHNARTEN = T_KLR_LOHNARTEN.ID" &
                IIf(bbiSpeichern.Enabled, " WHERE ((T_KLR_LOHNARTEN.UNZULASSIG = 0 AND T_KLR_LOHNARTEN.MASCHINEN = 0" & strFilterACL & ") OR AUFTRAG_T_KLR_LOHNARTEN.ID IS NOT NULL) " &
                IIf(strFilterACL = "", If(uchACLorg.ValueID = "", "", C_Selection.ACL("T_KLR_LOHNARTEN", CInt("0" & uchACLorg.ValueID))), "") _
                , "") &
                 " ORDER BY GRP,T_KLR_LOHNARTEN.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("1533") & ": {1} {2}"

            Case "AUFTRAG_T_KLR_KOSTENTRAEGER"
                strSelectMain =
            "Select T_KLR_GRUPPE.LANG AS GRP, CAST((CASE WHEN AUFTRAG_T_KLR_KOSTENTRAEGER.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG As KURZ,T_KLR_GRUPPE.LDNR, T_KLR_KOSTENTRAEGER.LDNR AS LDNR2 " &
            "From T_KLR_KOSTENTRAEGER LEFT JOIN ACL ON ACL.ID = T_KLR_KOSTENTRAEGER.ID_ACL Left Join T_KLR_GRUPPE ON T_KLR_GRUPPE.ID = T_KLR_KOSTENTRAEGER.ID_T_KLR_GRUPPE" &
            IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID" &
            IIf(bbiSpeichern.Enabled, " WHERE ((T_KLR_KOSTENTRAEGER.UNZULASSIG = 0" & strFilterACL & ") OR AUFTRAG_T_KLR_KOSTENTRAEGER.ID Is NOT NULL)", "") &
            " ORDER BY GRP,T_KLR_KOSTENTRAEGER.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("1533") & ": {1} {2}"
            ' Not in the prefilter list. Access is limited by ISNULL instead: with IdACL 3, rows
            ' whose ID_ACL_ORG is 3 or NULL pass. Unlike most other cases, this condition sits
            ' outside the OR, so it applies to already linked rows too.
            Case "AUFTRAG_T_KLR_TAETIGKEIT"
                strSelectMain =
            "Select T_KLR_GRUPPE.LANG AS GRP, CAST((CASE WHEN AUFTRAG_T_KLR_TAETIGKEIT.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,T_KLR_TAETIGKEIT.ID, T_KLR_TAETIGKEIT.NUMMER,T_KLR_TAETIGKEIT.LANG As KURZ,T_KLR_GRUPPE.LDNR,T_KLR_TAETIGKEIT.LDNR AS LDNR2 " &
            "From T_KLR_TAETIGKEIT Left Join T_KLR_GRUPPE On T_KLR_GRUPPE.ID = T_KLR_TAETIGKEIT.ID_T_KLR_GRUPPE" &
            IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_TAETIGKEIT ON AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID" &
            IIf(bbiSpeichern.Enabled, " WHERE (T_KLR_TAETIGKEIT.UNZULASSIG = 0 OR AUFTRAG_T_KLR_TAETIGKEIT.ID Is NOT NULL) AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdACL & ") = " & IdACL, "") &
            " ORDER BY GRP,T_KLR_TAETIGKEIT.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("1533") & ": {1} {2}"
            Case "AUFTRAG_T_KLR_KOSTENART"
                strSelectMain =
        "Select T_KLR_GRUPPE.LANG AS GRP,CAST((CASE WHEN AUFTRAG_T_KLR_KOSTENART.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,T_KLR_KOSTENART.ID, T_KLR_KOSTENART.NUMMER,T_KLR_KOSTENART.LANG As KURZ,T_KLR_GRUPPE.LDNR, T_KLR_KOSTENART.LDNR AS LDNR2 " &
        "From T_KLR_KOSTENART Left Join T_KLR_GRUPPE ON T_KLR_GRUPPE.ID = T_KLR_KOSTENART.ID_T_KLR_GRUPPE" &
        IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_KOSTENART ON AUFTRAG_T_KLR_KOSTENART.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_KLR_KOSTENART.ID_T_KLR_KOSTENART = T_KLR_KOSTENART.ID" &
        IIf(bbiSpeichern.Enabled, " WHERE (T_KLR_KOSTENART.UNZULASSIG = 0 OR AUFTRAG_T_KLR_KOSTENART.ID Is NOT NULL)", "") &
        " ORDER BY GRP,T_KLR_KOSTENART.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("1533") & ": {1} {2}"
            Case "AUFTRAG_T_KLR_BETRIEBSNR"
                strSelectMain =
  "Select T_KLR_GRUPPE.LANG AS GRP,CAST((CASE WHEN AUFTRAG_T_KLR_BETRIEBSNR.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,T_KLR_BETRIEBSNR.ID,T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG As KURZ,T_KLR_GRUPPE.LDNR, T_KLR_BETRIEBSNR.LDNR AS LDNR2 " &
  "From T_KLR_BETRIEBSNR LEFT JOIN ACL ON ACL.ID = T_KLR_BETRIEBSNR.ID_ACL Left Join T_KLR_GRUPPE On T_KLR_GRUPPE.ID = T_KLR_BETRIEBSNR.ID_T_KLR_GRUPPE" &
  IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_BETRIEBSNR ON AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID" &
  IIf(bbiSpeichern.Enabled, " WHERE ((T_KLR_BETRIEBSNR.UNZULASSIG = 0" & strFilterACL & ") OR AUFTRAG_T_KLR_BETRIEBSNR.ID Is NOT NULL)", "") &
  " ORDER BY GRP,T_KLR_BETRIEBSNR.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("1533") & ": {1} {2}"
            Case "AUFTRAG_T_KLR_PROJEKT"
                strSelectMain =
                "Select ACL.KURZ As GRP,CAST((CASE WHEN AUFTRAG_T_KLR_PROJEKT.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK, T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG As KURZ,ACL.ACL AS LDNR,T_KLR_PROJEKT.LDNR AS LDNR2 " &
                "From T_KLR_PROJEKT Left Join ACL ON ACL.ID = T_KLR_PROJEKT.ID_ACL" &
                IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_PROJEKT ON AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID" &
                IIf(bbiSpeichern.Enabled, " WHERE ((T_KLR_PROJEKT.UNZULASSIG = 0" & strFilterACL & ") OR AUFTRAG_T_KLR_PROJEKT.ID Is NOT NULL)", "") &
                " ORDER BY GRP,T_KLR_PROJEKT.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("91") & ": {1} {2}"
            Case "AUFTRAG_T_KLR_ERLOESGRUPPE"
                strSelectMain =
                "Select ACL.KURZ As GRP ,CAST((CASE WHEN AUFTRAG_T_KLR_ERLOESGRUPPE.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK, T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG As KURZ,ACL.ACL AS LDNR,T_KLR_ERLOESGRUPPE.LDNR AS LDNR2 " &
                "From T_KLR_ERLOESGRUPPE Left Join ACL ON ACL.ID = T_KLR_ERLOESGRUPPE.ID_ACL" &
                IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KLR_ERLOESGRUPPE ON AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " And AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID" &
                IIf(bbiSpeichern.Enabled, " WHERE ((T_KLR_ERLOESGRUPPE.UNZULASSIG = 0" & strFilterACL & ") OR AUFTRAG_T_KLR_ERLOESGRUPPE.ID Is NOT NULL)", "") &
                " ORDER BY GRP,T_KLR_ERLOESGRUPPE.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("91") & ": {1} {2}"
            ' Applies both the temp-table filter and the C_Selection.ACL condition for IdACL
            ' inside the same parenthesis. The text column comes out as LANG, not KURZ, so later
            ' code must address it by position.
            Case "AUFTRAG_WARENKATALOG"
                strSelectMain =
                    "SELECT T_WAREN_GR.LANG AS GRP, CAST((CASE WHEN AUFTRAG_WARENKATALOG.ID Is NULL THEN 0 ELSE 1 END) AS bit) AS CHK, " &
                        "WARENKATALOG.ID, WARENKATALOG.NUMMER, WARENKATALOG.LANG,T_WAREN_GR.LANG AS LDNR, WARENKATALOG.NUMMER AS LDNR2 " &
                        "FROM WARENKATALOG " &
                        "Left Join ACL ON ACL.ID = WARENKATALOG.ID_ACL " &
                        "LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_WARENKATALOG ON AUFTRAG_WARENKATALOG.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " And AUFTRAG_WARENKATALOG.ID_WARENKATALOG = WARENKATALOG.ID" &
                    IIf(bbiSpeichern.Enabled, " WHERE ((WARENKATALOG.UNZULASSIG = 0" & strFilterACL & C_Selection.ACL("WARENKATALOG", IdACL) & ") OR AUFTRAG_WARENKATALOG.ID IS NOT NULL)", "") &
                    " ORDER BY GRP,WARENKATALOG.NUMMER"

                gvAbwicklungData.GroupFormat = ColString("681") & ": {1} {2}"
            Case "AUFTRAG_OBRINO_MASSNAHME"
                ' For these records, "allowed" means a set DATUM_FREIGABE rather than UNZULASSIG =
                ' 0. The text is cut to 75 characters of BEMERKUNG.
                strSelectMain =
                    "SELECT T_OBRINO_MASSNAHMEN.LANG AS GRP, CAST((CASE WHEN AUFTRAG_OBRINO_MASSNAHME.ID Is NULL THEN 0 ELSE 1 END) AS bit) AS CHK, " &
                        "OBRINO_KOPF.ID, OBRINO_KOPF.NAME NUMMER, LEFT( OBRINO_KOPF.BEMERKUNG,75) LANG,T_OBRINO_MASSNAHMEN.LANG AS LDNR, OBRINO_KOPF.NAME AS LDNR2 " &
                        "FROM OBRINO_KOPF Left Join ACL ON ACL.ID = OBRINO_KOPF.ID_ACL_ORG " &
                        "LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " And AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID" &
                    IIf(bbiSpeichern.Enabled, " WHERE ((OBRINO_KOPF.DATUM_FREIGABE IS NOT NULL " & strFilterACL & C_Selection.ACL("OBRINO_KOPF", IdACL) & ") OR AUFTRAG_OBRINO_MASSNAHME.ID IS NOT NULL)", "") &
                    " ORDER BY GRP,OBRINO_KOPF.NAME"

                gvAbwicklungData.GroupFormat = ColString("681") & ": {1} {2}"
            Case "AUFTRAG_T_KAT_PREISE"
                ' GRP is NULL for every row, so all records fall into one group, and the group
                ' caption carries no prefix.
                strSelectMain =
                    "Select NULL As GRP ,CAST((CASE WHEN AUFTRAG_T_KAT_PREISE.ID Is NULL THEN 0 ELSE 1 END) AS bit) AS CHK, " &
                        "T_KAT_PREISE.ID,T_KAT_PREISE.KURZ,T_KAT_PREISE.LANG,NULL AS LDNR,T_KAT_PREISE.KURZ AS LDNR2 " &
                        "FROM T_KAT_PREISE" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_KAT_PREISE On AUFTRAG_T_KAT_PREISE.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " And AUFTRAG_T_KAT_PREISE.ID_T_KAT_PREISE = T_KAT_PREISE.ID" &
                    IIf(bbiSpeichern.Enabled, " WHERE (T_KAT_PREISE.UNZULASSIG = 0 OR AUFTRAG_T_KAT_PREISE.ID Is NOT NULL)", "") &
                    " ORDER BY GRP,T_KAT_PREISE.KURZ"

                gvAbwicklungData.GroupFormat = "{1} {2}"
            Case "AUFTRAG_ADR_DIENST"
                ' GRP is a comma-joined list of the address's category names: FOR XML PATH builds
                ' ", A, B" and STUFF removes the first two characters, giving "A, B". Only
                ' addresses with at least one category outside the four excluded types qualify.
                ' This WHERE is always present, so the edit-mode condition is appended with AND.
                strSelectMain =
                    "Select STUFF(( Select ', '+T_KAT_ADRESS.LANG From T_KAT_ADRESS INNER Join ADR_KAT on ADR_KAT.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID And T_KAT_ADRESS.TYP Not IN ('ANSPP','ARBEI','WBFBG','ORGEI') Where ADR_KAT.ID_ADR = ADR.ID ORDER BY T_KAT_ADRESS.LANG For Xml PATH('') ),1,2,'') AS GRP, CAST((Case When AUFTRAG_ADR_DIENST.ID Is NULL Then 0 Else 1 End) As bit) As CHK,ADR.ID,ADR.NUMMER, ADR.KURZBEZEICHNUNG AS KURZ," &
                    "STUFF(( Select ', '+T_KAT_ADRESS.LANG From T_KAT_ADRESS INNER Join ADR_KAT on ADR_KAT.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID And T_KAT_ADRESS.TYP Not IN ('ANSPP','ARBEI','WBFBG','ORGEI') Where ADR_KAT.ID_ADR = ADR.ID ORDER BY T_KAT_ADRESS.LANG For Xml PATH('') ),1,2,'') AS LDNR,ADR.NUMMER AS LDNR2 " &
                    "FROM ADR LEFT JOIN ACL On ACL.ID = ADR.ID_ACL_ORG" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_ADR_DIENST ON AUFTRAG_ADR_DIENST.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_ADR_DIENST.ID_ADR = ADR.ID" &
                    " WHERE ADR.ID In (" &
                    " Select ADR.ID" &
                    " From ADR " &
                    " INNER Join ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID" &
                    " INNER Join T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS And T_KAT_ADRESS.TYP Not IN ('ANSPP','ARBEI','WBFBG','ORGEI'))" &
                    IIf(bbiSpeichern.Enabled, " AND ((ADR.UNZULASSIG = 0" & strFilterACL & ") OR AUFTRAG_ADR_DIENST.ID Is NOT NULL)", "") &
                    " ORDER BY GRP,ADR.NUMMER"

                gvAbwicklungData.GroupFormat = "{1} {2}"
            Case "AUFTRAG_T_QUASATOR"
                ' The organisation condition applies only when uchACLorg is neither empty nor "0".
                ' Mid(…, 6) drops the first five characters of the C_Selection.ACL result, and "
                ' AND " is placed in front of the rest.
                strSelectMain =
                    "Select ACL.KURZ As GRP,CAST((CASE WHEN AUFTRAG_T_QUASATOR.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK, " &
                        "T_QUASATOR.ID, T_QUASATOR.WO_KURZ KURZ,T_QUASATOR.WO_LANG As LANG,ACL.ACL AS LDNR,T_QUASATOR.WO_KURZ AS LDNR2 " &
                        "FROM T_QUASATOR " &
                    "LEFT JOIN ACL ON ACL.ID = T_QUASATOR.ID_ACL" &
                    IIf(bbiSpeichern.Enabled, " LEFT", " INNER") & " JOIN AUFTRAG_T_QUASATOR ON AUFTRAG_T_QUASATOR.ID_AUFTRAG_KOPF = " & IdAuftragKopf & " AND AUFTRAG_T_QUASATOR.ID_T_QUASATOR = T_QUASATOR.ID" &
                    IIf(bbiSpeichern.Enabled, " WHERE ((T_QUASATOR.UNZULASSIG = 0 And ( T_QUASATOR.ID_ADR_WB = 0" & IdAdrWB() & " OR T_QUASATOR.ID_ADR_WB IS NULL  ) " & strFilterACL & If(uchACLorg.ValueID <> "" And uchACLorg.ValueID <> "0", " AND " & Mid(C_Selection.ACL("T_QUASATOR", uchACLorg.ValueID), 6), "") & ") OR AUFTRAG_T_QUASATOR.ID Is NOT NULL)", "") &
                    " ORDER BY GRP,T_QUASATOR.WO_KURZ"

                gvAbwicklungData.GroupFormat = ColString("91") & ": {1} {2}"
            Case Else
                ' WHERE 1=2 yields an empty table that still has GRP, CHK, ID, LDNR and LDNR2, so
                ' the column setup below does not fail when no category is selected.
                strSelectMain = "SELECT ACL.KURZ AS GRP, CAST((CASE WHEN AUFTRAG_ADR_ARB.ID IS NULL THEN 0 ELSE 1 END) AS bit) AS CHK,ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG AS KURZ,NULL AS LDNR,NULL AS LDNR2 " &
                    "FROM ADR INNER JOIN ACL On ACL.ID = ISNULL(ADR.ID_ACL_ORG,ACL.ID) " &
                    "INNER JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID " &
                    "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS  " &
                    "INNER JOIN AUFTRAG_ADR_ARB ON AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = 0 " &
                    "WHERE 1=2"
        End Select

        ValvaLia.WaitFormDialog.ShowForm(ParentForm, "Bitte warten ...", "Dateninitialisierung...")
        bolLoad = True

        ' Clearing the columns lets the new DataSource create columns from the field names of the
        ' new query.
        gvAbwicklungData.Columns.Clear()
        Dim bolHasCheckBoxes As Boolean = True

        If If(rgAbwicklung.SelectedIndex = -1, "", rgAbwicklung.Properties.Items(rgAbwicklung.SelectedIndex).Value) = "AUFTRAG_T_KLR_KOSTENART" Then
            bolHasCheckBoxes = False
        End If

        ' Checkbox selection, including the checkbox in group rows, exists only in edit mode for
        ' categories that have checkboxes; otherwise plain row selection is used.
        If bbiSpeichern.Enabled AndAlso bolHasCheckBoxes Then
            gvAbwicklungData.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DevExpress.Utils.DefaultBoolean.True
            gvAbwicklungData.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        Else
            gvAbwicklungData.OptionsSelection.ShowCheckBoxSelectorInGroupRow = DevExpress.Utils.DefaultBoolean.False
            gvAbwicklungData.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
        End If

        ' CREATE, the INSERTs, the SELECT and the DROP go out as one CRLF-joined batch, so the
        ' session-scoped temp table exists while the SELECT runs and is removed afterwards.
        If strFilterACL <> "" Then
            alData.Add(strSelectMain)
            alData.Add("DROP TABLE #tmp_StammFilter")
            strSelectMain = Join(alData.ToArray, vbCrLf)
        End If
        Dim tblData = C_Data.Table(strSelectMain)

        ' Each alChange entry holds (0) the category value, (1) the record ID and (2) the CHK
        ' value. Entries are applied in list order, so a later entry for the same ID wins.
        ' Example: ("AUFTRAG_MASCHINENBUCH", 12, False) clears CHK for ID 12 even when the
        ' database links it.
        For i As Integer = 0 To alChange.Count - 1
            If alChange.Item(i)(0) = If(rgAbwicklung.SelectedIndex = -1, "", rgAbwicklung.Properties.Items(rgAbwicklung.SelectedIndex).Value) Then
                For l As Integer = 0 To tblData.Rows.Count - 1
                    If tblData.Rows(l)("ID").ToString = alChange.Item(i)(1).ToString Then
                        tblData.Rows(l)("CHK") = alChange.Item(i)(2)
                    End If
                Next
            End If
        Next

        gcAbwicklungData.DataSource = tblData

        ' The technical columns are hidden. Custom sort mode on GRP makes the view order groups
        ' through its custom sort logic rather than by plain value order.
        gvAbwicklungData.Columns.Item("ID").Visible = False
        gvAbwicklungData.Columns.Item("CHK").Visible = False
        gvAbwicklungData.Columns.Item("GRP").OptionsColumn.AllowEdit = False
        gvAbwicklungData.Columns.Item("GRP").Group()
        gvAbwicklungData.Columns.Item("GRP").SortMode = ColumnSortMode.Custom
        ' Columns 3 and 4 are addressed by position, because their names differ per category
        ' (NUMMER/KURZ, KURZ/LANG).
        gvAbwicklungData.Columns.Item(3).OptionsColumn.AllowEdit = False
        gvAbwicklungData.Columns.Item(4).OptionsColumn.AllowEdit = False
        gvAbwicklungData.Columns("LDNR").Visible = False
        gvAbwicklungData.Columns("LDNR2").Visible = False

        gvAbwicklungData.OptionsSelection.MultiSelect = True

        gvAbwicklungData.BestFitColumns()

        ' A count per group, shown through {2} in GroupFormat.
        Dim sumItem As GridGroupSummaryItem = New GridGroupSummaryItem With {
            .FieldName = "GRP",
            .SummaryType = DevExpress.Data.SummaryItemType.Count
            }
        gvAbwicklungData.GroupSummary.Clear()
        gvAbwicklungData.GroupSummary.Add(sumItem)
        ' Groups are expanded before the selection loop, so that the data rows are visible and
        ' counted in RowCount; rows in collapsed groups would not be reached.
        gvAbwicklungData.ExpandAllGroups()

        ' Rows with CHK true are selected so that the checkbox selector reflects the stored links
        ' plus the changes laid over them from alChange.
        If bbiSpeichern.Enabled Then
            For i As Integer = 0 To gvAbwicklungData.RowCount - 1
                If CBool(gvAbwicklungData.GetRowCellValue(gvAbwicklungData.GetRowHandle(i), gvAbwicklungData.Columns("CHK"))) Then
                    gvAbwicklungData.SelectRow(gvAbwicklungData.GetRowHandle(i))
                End If
            Next
        End If

        Me.bolLoad = False
        ValvaLia.WaitFormDialog.CloseForm()

    End Sub

End Class
