' Loads one storage location's header figures into the form's editors and fills two read-only
' grids with its receipts and issues, with one extra column pair per goods-catalog entry. The
' header comes from a single row built with C_Gen column and join helpers. A catalog query then
' builds select fragments, a per-catalog SUM template and a caption list, and all of these are
' shared by every grid query that follows. The bolInventur flag and the beiBuchungen date decide
' whether rows are grouped per inventory header or per booking header. After each grid is bound,
' its columns get captions and editors by field name, and anything left without an editor is
' hidden.
Imports DevExpress.Utils
Imports DorlaVex
Imports DevExpress.Pdf.Native
Imports ObneZo.LanreTo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraPrinting.Native
Imports WfpNGgen
Imports CalbeTra
Imports JalviVia

Partial Public Class F_Lager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    ''' <summary>
    ''' Rebuilds everything from the database on each call, so it needs IdT_Lager and bolInventur to
    ''' be set first. The per-catalog columns are rebuilt too, so a catalog entry booked since the
    ''' last call gets its columns.
    ''' </summary>
    Private Sub RefreshGridLager()
        Dim strSQL As String
        ' Holds the single header row, or an empty detached row when the storage has no match, so
        ' the binding code below always has a row to read.
        Dim dvrMain As DataRow
        'Read and display
        strSQL = "SELECT " _
            & "T_LAGER.BESCHREIBUNG," _
            & C_Gen.GetColumn("LAGER", 20, True, False) & " MENGE_ZUGANG," _
            & C_Gen.GetColumn("LAGER", 21, True, False) & " MENGE_ABGANG," _
            & C_Gen.GetColumn("LAGER", 22, True, False) & " QUALITAT," _
            & C_Gen.GetColumn("LAGER", 23, True, False) & " MENGE," _
            & C_Gen.GetColumn("LAGER", 24, True, False) & " INVENTURDATUM," _
            & C_Gen.GetColumn("LAGER", 25, True, False) & " INVENTURMENGE," _
            & C_Gen.GetColumn("LAGER", 26, False, False) & " PREIS_EINH," _
            & C_Gen.GetColumn("LAGER", 27, False, False) & " PREIS" _
            & " FROM " & C_Gen.GetFrom("LAGER", 22, C_Gen.GetFrom("LAGER", 23, C_Gen.GetFrom("LAGER", 26, C_Gen.GetFrom("LAGER", 27, ""))))
        ' IdT_Lager is placed into the SQL text as it is, so it has to be a numeric ID for the
        ' statement to parse.
        strSQL = strSQL & " WHERE T_LAGER.ID = " & Me.IdT_Lager

        ' C_DATA.Table runs the statement and returns a DataTable; only its first row is used.
        With C_DATA.Table(strSQL)
            ' With no match, NewRow gives a row whose fields are all DBNull. DBNull.ToString
            ' returns an empty string, so the editors below are cleared instead of raising an
            ' error.
            If .Rows.Count = 0 Then dvrMain = .NewRow Else dvrMain = .Rows(0)
        End With

        'bind
        Me.ucrBemerkung.Value = dvrMain("BESCHREIBUNG").ToString
        ' The column aliases read here (MENGE, MENGE_ZUGANG, …) must match the aliases in the
        ' header SELECT above. A renamed alias makes the row indexer throw.
        Me.ucnMenge.Value = dvrMain("MENGE").ToString
        Me.ucnMengeZugang.Value = dvrMain("MENGE_ZUGANG").ToString
        Me.ucnMengeAbgang.Value = dvrMain("MENGE_ABGANG").ToString
        Me.uctQualitat.Value = dvrMain("QUALITAT").ToString
        ' The date and money fields go through c_format.to_string with explicit patterns instead
        ' of ToString, so the text shape is fixed: a date as day.month.year.
        Me.ucdInvDatum.Value = c_format.to_string(dvrMain("INVENTURDATUM"), "dd.MM.yyyy")
        Me.ucnInvMenge.Value = dvrMain("INVENTURMENGE").ToString
        ' The unit price is shown with six decimals, the same precision the grids use for their
        ' PREIS_EINH column.
        Me.ucnDprEinh.Value = c_format.to_string(dvrMain("PREIS_EINH"), "0.000000")
        ' The stock value is shown with two decimals, matching the grid PREIS format and the
        ' ROUND(...,2) applied to each booking's value in the grid queries.
        Me.ucnLagerwert.Value = c_format.to_string(dvrMain("PREIS"), "0.00")

        'Grid Buchungen
        'Zugänge / Abgänge
        'Select Statement
        Dim strSelect As String = ",ACL.LANG ACL," _
                    & "USERS.KURZ USERSKURZ," _
                    & "USERS_AND.KURZ USERS_ANDKURZ," _
                    & "LAGERBUCHUNG_KOPF.DATUM," _
                    & "LAGERBUCHUNG_KOPF.DATUM_ANDERUNG," _
                    & "LAGERBUCHUNG_KOPF.BESCHREIBUNG," _
                    & "T_RELTABLE1.LANG AS T_RELTABLE1_LANG," _
                    & "T_RELTABLE2.LANG AS T_RELTABLE2_LANG," _
                    & "T_RELTABLE3.LANG AS T_RELTABLE3_LANG," _
                    & "T_RELTABLE4.LANG AS T_RELTABLE4_LANG," _
                    & "T_RELTABLE5.LANG AS T_RELTABLE5_LANG," _
                    & "ADR1.KURZBEZEICHNUNG ADR1KURZBEZEICHNUNG," _
                    & "ADR2.KURZBEZEICHNUNG ADR2KURZBEZEICHNUNG," _
                    & "ADR3.KURZBEZEICHNUNG ADR3KURZBEZEICHNUNG," _
                    & "ADR4.KURZBEZEICHNUNG ADR4KURZBEZEICHNUNG," _
                    & "ADR5.KURZBEZEICHNUNG ADR5KURZBEZEICHNUNG," _
                    & "LAGERBUCHUNG_KOPF.FREIDATUM1," _
                    & "LAGERBUCHUNG_KOPF.FREIDATUM2," _
                    & "LAGERBUCHUNG_KOPF.FREIDATUM3," _
                    & "LAGERBUCHUNG_KOPF.FREIDATUM4," _
                    & "LAGERBUCHUNG_KOPF.FREIDATUM5," _
                    & "LAGERBUCHUNG_KOPF.FREITEXT1," _
                    & "LAGERBUCHUNG_KOPF.FREITEXT2," _
                    & "LAGERBUCHUNG_KOPF.FREITEXT3," _
                    & "LAGERBUCHUNG_KOPF.FREITEXT4," _
                    & "LAGERBUCHUNG_KOPF.FREITEXT5," _
                    & "LAGERBUCHUNG_KOPF.FREINUM1," _
                    & "LAGERBUCHUNG_KOPF.FREINUM2," _
                    & "LAGERBUCHUNG_KOPF.FREINUM3," _
                    & "LAGERBUCHUNG_KOPF.FREINUM4," _
                    & "LAGERBUCHUNG_KOPF.FREINUM5," _
                    & "LAGERBUCHUNG_KOPF.FREIBIT1," _
                    & "LAGERBUCHUNG_KOPF.FREIBIT2," _
                    & "LAGERBUCHUNG_KOPF.FREIBIT3," _
                    & "LAGERBUCHUNG_KOPF.FREIBIT4," _
                    & "LAGERBUCHUNG_KOPF.FREIBIT5"
        'From
        Dim strFrom As String = " LEFT JOIN ACL ON ACL.ID = LAGERBUCHUNG_KOPF.ID_ACL" _
                    & " LEFT JOIN USERS ON USERS.ID = LAGERBUCHUNG_KOPF.ID_USERS" _
                    & " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = LAGERBUCHUNG_KOPF.ID_USERS_ANDERUNG" _
                    & " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE1" _
                    & " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE2" _
                    & " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE3" _
                    & " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE4" _
                    & " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = LAGERBUCHUNG_KOPF.ID_T_RELTABLE5" _
                    & " LEFT JOIN ADR ADR1 ON ADR1.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE1" _
                    & " LEFT JOIN ADR ADR2 ON ADR2.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE2" _
                    & " LEFT JOIN ADR ADR3 ON ADR3.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE3" _
                    & " LEFT JOIN ADR ADR4 ON ADR4.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE4" _
                    & " LEFT JOIN ADR ADR5 ON ADR5.ID = LAGERBUCHUNG_KOPF.ID_ADR_FREE5"

        ' Gathers every catalog ID used by any inventory booking or by any booking's receipt or
        ' issue side, across all storages. The INNER JOIN drops NULL IDs and IDs missing from
        ' WARENKATALOG, GROUP BY removes duplicates, and ORDER BY fixes the order in which the
        ' per-catalog columns appear.
        strSQL = "SELECT LS.ID_T_WARENKATALOG,WARENKATALOG.KURZ FROM " _
                    & "(SELECT LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG FROM LAGERINVENTURBUCHUNG " _
                    & "UNION ALL " _
                    & "SELECT LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG FROM LAGERBUCHUNG " _
                    & "UNION ALL " _
                    & "SELECT LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG FROM LAGERBUCHUNG) LS " _
                    & "INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LS.ID_T_WARENKATALOG " _
                    & "GROUP BY LS.ID_T_WARENKATALOG,WARENKATALOG.KURZ " _
                    & "ORDER BY LS.ID_T_WARENKATALOG"
        ' strPerc collects one SUM(CASE ...) fragment per catalog entry. {0} (catalog column) and
        ' {1} (quantity column) are left open, so one template can serve both receipt and
        ' inventory tables through String.Format.
        Dim strPerc As String = ""
        ' Each entry is a two-element object array of field name and display caption. The column
        ' loops after each grid binding use it to recognise the per-catalog columns.
        Dim arrayWK As New ArrayList
        ' Every fragment built in this loop is appended to strSelect or strPerc. Each grid query's
        ' MAIN subquery therefore has to include the formatted strPerc, or the MAIN.MENGE<id>
        ' references in strSelect would not resolve.
        With C_DATA.Table(strSQL)
            ' The DataTable for the With block has already been fetched, so clearing strSQL here
            ' does not affect the rows the loop walks.
            strSQL = ""
            For I = 0 To .Rows.Count - 1
                ' For catalog ID 7 this appends ",MAIN.MENGE7,CASE WHEN ISNULL(MAIN.MENGE,0)<>0
                ' THEN 100.000*MAIN.MENGE7/MAIN.MENGE ELSE NULL END PERC7". If MENGE is 40 and
                ' MENGE7 is 10, PERC7 is 25.000. A total of zero or NULL gives NULL instead of a
                ' division by zero.
                strSelect += ",MAIN.MENGE" & .Rows(I)("ID_T_WARENKATALOG") _
                    & ",CASE WHEN ISNULL(MAIN.MENGE,0)<>0 THEN 100.000*MAIN.MENGE" & .Rows(I)("ID_T_WARENKATALOG") _
                    & "/MAIN.MENGE ELSE NULL END PERC" & .Rows(I)("ID_T_WARENKATALOG")

                ' For ID 7, formatted with the receipt columns, this becomes ",SUM(CASE WHEN
                ' LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG = 7 THEN LAGERBUCHUNG.MENGE_ZUGANG ELSE
                ' NULL END) MENGE7". That is the quantity for that catalog entry inside each
                ' group, or NULL when the group has none.
                strPerc += ",SUM(CASE WHEN {0} = " & .Rows(I)("ID_T_WARENKATALOG") _
                    & " THEN {1} ELSE NULL END) MENGE" & .Rows(I)("ID_T_WARENKATALOG")

                ' The caption combines the quantity label with the entry's KURZ, so each catalog
                ' entry gets its own readable column header.
                arrayWK.Add(New Object() {"MENGE" & .Rows(I)("ID_T_WARENKATALOG"), ColString.Item("4001") & " (" & .Rows(I)("KURZ").ToString & ")"})
                ' The percentage column is registered with its own label so the Case Else branch
                ' can caption it. It gets the same three-decimal number format as the quantity
                ' column.
                arrayWK.Add(New Object() {"PERC" & .Rows(I)("ID_T_WARENKATALOG"), ColString.Item("4134") & " (" & .Rows(I)("KURZ").ToString & ")"})
            Next
        End With
        ' Builds one text per grid row listing each catalog KURZ with its share of the row's
        ' quantity. Rows A=30 and B=10 give "A (75%), B (25%)". FOR XML PATH('') joins the parts,
        ' and STUFF(...,1,2,'') removes the leading ", ". A group whose summed quantity is zero or
        ' NULL shows its name without a percentage. {0} takes a correlated query that yields WK
        ' and MENGE for the current MAIN row.
        Dim strQualitat As String = "STUFF((SELECT ', ' + Q.WK + CASE WHEN ISNULL(SUM(Q.MENGE),0)=0 THEN '' ELSE  ' (' +CAST(CAST(ROUND(100*Q.MENGE/SUM(Q.MENGE)  OVER(),0) as int) as nvarchar(3))+'%)' END" _
                    & "	FROM (SELECT QL.WK,SUM(QL.MENGE) MENGE FROM ({0}) QL GROUP BY QL.WK) Q" _
                    & "	GROUP BY Q.MENGE,Q.WK" _
                    & "	ORDER BY Q.WK FOR XML PATH('')), 1, 2, '')"

        'C) Datumsbereich über den Inventur Datum Buchungen
        Dim strInventuren As String
        ' These two subqueries restrict the non-inventory queries to inventory headers and
        ' bookings on or after the chosen date. They are also used, through the UNION ALL below,
        ' to select which inventory headers appear.
        Dim strBuchungen As String
        If Me.beiBuchungen.EditValue Is Nothing Then
            ' With no date chosen, WHERE 1=2 makes both subqueries return no IDs. The receipt,
            ' issue and inventory parts of the non-inventory queries then return no rows, but the
            ' SQL stays valid.
            strInventuren = "SELECT ID FROM LAGERINVENTUR_KOPF WHERE 1=2"
            strBuchungen = "SELECT ID FROM LAGERBUCHUNG_KOPF WHERE 1=2"
        Else
            Dim dteLeseDatum As Date
            ' The date editor can hand back either a DateTimeOffset or a value that converts to
            ' Date. The type name is checked so the late-bound .datetime member is read only in
            ' the offset case.
            If Me.beiBuchungen.EditValue.GetType.Name = "DateTimeOffset" Then
                dteLeseDatum = Me.beiBuchungen.EditValue.datetime
            Else
                dteLeseDatum = Me.beiBuchungen.EditValue
            End If
            ' The comparison is inclusive (>=), and both subqueries are limited to the current
            ' storage. TransDateTime_toSQL turns the Date into the SQL literal used here.
            strInventuren = "SELECT ID FROM LAGERINVENTUR_KOPF WHERE DATUM >= " & c_format.TransDateTime_toSQL(dteLeseDatum) _
                    & " AND ID_T_LAGER = " & Me.IdT_Lager
            ' This selects single booking IDs from LAGERBUCHUNG by DATUM_BUCHUNG, and the grid
            ' queries filter LAGERBUCHUNG.ID against it.
            strBuchungen = "SELECT ID FROM LAGERBUCHUNG WHERE DATUM_BUCHUNG  >= " & c_format.TransDateTime_toSQL(dteLeseDatum) _
                    & " AND ID_T_LAGER = " & Me.IdT_Lager
        End If


        ' In inventory mode each receipt row is one inventory header with its receipts totalled,
        ' and the date filter from beiBuchungen is not applied. Otherwise rows are booking headers
        ' filtered by date, with the inventory headers added under negated IDs. In both branches
        ' LEFT JOIN LAGERBUCHUNG_KOPF ON 1=2 matches no row wherever there is no booking header.
        ' The strSelect columns then come back NULL, but they still exist, so the grid columns and
        ' the UNION ALL column lists stay the same.
        If Me.bolInventur = True Then
            'Inventur Zugänge
            'Just select all Zugänge for this Tables
            strSQL = "SELECT MAIN.ID,MAIN.MENGE,MAIN.ME,CASE WHEN ISNULL(MAIN.MENGE,0) = 0 THEN NULL ELSE MAIN.PREIS/MAIN.MENGE END PREIS_EINH,MAIN.PREIS," _
                        & String.Format(strQualitat,
                                        "SELECT WARENKATALOG.KURZ WK,LAGERBUCHUNG.MENGE_ZUGANG MENGE FROM LAGERBUCHUNG" _
                                            & " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG" _
                                            & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL" _
                                            & " AND LAGERBUCHUNG.ID_T_LAGER = " & Me.IdT_Lager _
                                            & " AND LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF = MAIN.ID") & " QUALITAT,MAIN.LAGER,MAIN.DATUM_BUCHUNG" _
                        & strSelect _
                        & " FROM (SELECT LAGERINVENTUR_KOPF.ID,SUM(LAGERBUCHUNG.MENGE_ZUGANG) MENGE,MAX(T_ME.KURZ) ME,L.KURZ LAGER,LAGERINVENTUR_KOPF.ID_T_LAGER,SUM(ROUND(LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG,2)) PREIS" _
                        & String.Format(strPerc, "LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG", "LAGERBUCHUNG.MENGE_ZUGANG") _
                        & ",MAX(LAGERINVENTUR_KOPF.DATUM) DATUM_BUCHUNG" _
                        & " FROM LAGERBUCHUNG" _
                        & " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER" _
                        & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                        & " INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF" _
                        & " LEFT JOIN T_LAGER L ON L.ID = LAGERINVENTUR_KOPF.ID_T_LAGER" _
                        & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL" _
                        & " AND LAGERBUCHUNG.ID_T_LAGER = " & Me.IdT_Lager _
                        & " GROUP BY LAGERINVENTUR_KOPF.ID,L.KURZ,LAGERINVENTUR_KOPF.ID_T_LAGER) MAIN" _
                        & " LEFT JOIN LAGERBUCHUNG_KOPF ON 1=2" _
                        & strFrom _
                        & " ORDER BY 1"
        Else
            'Zugänge
            strSQL = "SELECT MAIN.ID_LAGERBUCHUNG_KOPF ID,MAIN.MENGE,MAIN.ME,CASE WHEN ISNULL(MAIN.MENGE,0) = 0 THEN NULL ELSE MAIN.PREIS/MAIN.MENGE END PREIS_EINH,MAIN.PREIS," _
                            & String.Format(strQualitat,
                                            "SELECT WARENKATALOG.KURZ WK,LAGERBUCHUNG.MENGE_ZUGANG MENGE FROM LAGERBUCHUNG" _
                                                & " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG" _
                                                & " LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID" _
                                                & " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON" _
                                                & " WHERE ISNULL(F.ID_T_LAGER,0) = ISNULL(MAIN.ID_T_LAGER,0)" _
                                                & " AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = MAIN.ID_LAGERBUCHUNG_KOPF" _
                                                & " AND ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0) = MAIN.ID_LAGERINVENTUR_KOPF" _
                                                & " AND LAGERBUCHUNG.ID_T_LAGER = " & Me.IdT_Lager _
                                                & " AND LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL") & " QUALITAT,ISNULL(MAIN.LAGER,'" & ColString.Item("4030").Replace("'", "''") & "') LAGER,LAGERBUCHUNG_KOPF.DATUM_BUCHUNG" _
                            & strSelect _
                            & " FROM (SELECT LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF,ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0) ID_LAGERINVENTUR_KOPF,SUM(LAGERBUCHUNG.MENGE_ZUGANG) MENGE,MAX(T_ME.KURZ) ME,L.KURZ LAGER,F.ID_T_LAGER,SUM(ROUND(LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG,2)) PREIS" _
                            & String.Format(strPerc, "LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG", "LAGERBUCHUNG.MENGE_ZUGANG") _
                            & " FROM LAGERBUCHUNG" _
                            & " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER" _
                            & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                            & " LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID" _
                            & " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON" _
                            & " LEFT JOIN T_LAGER L ON L.ID = F.ID_T_LAGER" _
                            & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL" _
                            & " AND LAGERBUCHUNG.ID IN (" & strBuchungen & ")" _
                            & " AND ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0) IN (" & strInventuren & " UNION ALL SELECT 0)" _
                            & " AND LAGERBUCHUNG.ID_T_LAGER = " & Me.IdT_Lager _
                            & " GROUP BY LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF,ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0),L.KURZ,F.ID_T_LAGER) MAIN" _
                            & " LEFT JOIN LAGERBUCHUNG_KOPF ON LAGERBUCHUNG_KOPF.ID = MAIN.ID_LAGERBUCHUNG_KOPF" _
                            & strFrom
            'Inventur Zugänge
            'Just select all Zugänge for this Tables
            strSQL = strSQL & " UNION ALL " _
                        & " Select -1*MAIN.ID_LAGERINVENTUR_KOPF ID_LAGERINVENTUR_KOPF,MAIN.MENGE,MAIN.ME,CASE WHEN ISNULL(MAIN.MENGE,0) = 0 THEN NULL ELSE MAIN.PREIS/MAIN.MENGE END PREIS_EINH,MAIN.PREIS," _
                        & String.Format(strQualitat,
                                        "(Select WARENKATALOG.KURZ WK,LAGERINVENTURBUCHUNG.MENGE FROM LAGERINVENTURBUCHUNG" _
                                            & " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG" _
                                            & " WHERE LAGERINVENTURBUCHUNG.MENGE <> 0" _
                                            & " AND LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = MAIN.ID_LAGERINVENTUR_KOPF)") & " QUALITAT,'Inventur',LAGERINVENTUR_KOPF.DATUM DATUM_BUCHUNG" _
                        & strSelect _
                        & " FROM (Select SUM(LAGERINVENTURBUCHUNG.MENGE) MENGE,MAX(T_ME.KURZ) ME,LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF,SUM(ROUND(LAGERINVENTURBUCHUNG.MENGE*LAGERINVENTURBUCHUNG.PREIS_EINH,2)) PREIS" _
                        & String.Format(strPerc, "LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG", "LAGERINVENTURBUCHUNG.MENGE") _
                        & " FROM LAGERINVENTURBUCHUNG" _
                        & " LEFT JOIN T_LAGER ON T_LAGER.ID = " & Me.IdT_Lager _
                        & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                        & " WHERE LAGERINVENTURBUCHUNG.MENGE <> 0" _
                        & " AND LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF IN (" & strInventuren & ")" _
                        & " GROUP BY LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF) MAIN" _
                        & " LEFT JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = MAIN.ID_LAGERINVENTUR_KOPF" _
                        & " LEFT JOIN LAGERBUCHUNG_KOPF ON 1=2" _
                        & strFrom _
                        & " ORDER BY 1"
        End If

        ' The loop below reads DataSource.Columns(I) through the view's column index I. It
        ' therefore relies on the view's columns being in the same order as the DataTable produced
        ' by this query.
        Me.gcZugang.DataSource = C_DATA.Table(strSQL)
        With Me.gvZugang
            ' Each column is first made read-only, and only the ID button column is made editable
            ' again. Every column gets a caption through ColString; the number, date and checkbox
            ' columns also get an editor from C_GridDX.
            For I = 0 To .Columns.Count - 1
                .Columns(I).OptionsColumn.AllowEdit = False
                ' The field names come from the first SELECT of the query, so in the UNION ALL the
                ' inventory rows' negated IDs and their 'Inventur' text also land under ID and
                ' LAGER.
                Select Case .Columns(I).FieldName
                    Case "ID"
                        .Columns(I).Caption = ColString.Item("4005")
                        ' The ID column becomes an "OPEN" button that calls OpenRowClick.
                        ' AllowEdit must be True for the button to receive clicks, and AllowMove
                        ' False keeps the column in place.
                        .Columns(I).ColumnEdit = C_GridDX.FormatButtonEdit("OPEN", Function() OpenRowClick())
                        .Columns(I).OptionsColumn.AllowEdit = True
                        .Columns(I).OptionsColumn.AllowMove = False
                    Case "ACL"
                        .Columns(I).Caption = ColString.Item("90")
                    Case "USERSKURZ"
                        .Columns(I).Caption = ColString.Item("60")
                    Case "USERS_ANDKURZ"
                        .Columns(I).Caption = ColString.Item("61")
                    Case "DATUM"
                        .Columns(I).Caption = ColString.Item("62")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "DATUM_ANDERUNG"
                        .Columns(I).Caption = ColString.Item("63")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    ' The quantity, unit price and value formats use three, six and two decimals,
                    ' the same precision as the header editors above.
                    Case "MENGE"
                        .Columns(I).Caption = ColString.Item("4001")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                    Case "ME"
                        .Columns(I).Caption = ColString.Item("4002")
                    Case "PREIS_EINH"
                        .Columns(I).Caption = ColString.Item("3995")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000000")
                    Case "PREIS"
                        .Columns(I).Caption = ColString.Item("4017")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    ' QUALITAT is the text built from strQualitat, such as "A (75%), B (25%)", so
                    ' it has no numeric editor.
                    Case "QUALITAT"
                        .Columns(I).Caption = ColString.Item("4003")
                    ' In the non-inventory query, LAGER is the source storage of a linked
                    ' transfer. When there is none, the ISNULL fallback text from ColString 4030
                    ' appears, with its quotes doubled for the SQL literal.
                    Case "LAGER"
                        .Columns(I).Caption = ColString.Item("4008")
                    Case "BESCHREIBUNG"
                        .Columns(I).Caption = ColString.Item("4011")
                    Case "DATUM_BUCHUNG"
                        .Columns(I).Caption = ColString.Item("4010")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "T_RELTABLE1_LANG"
                        .Columns(I).Caption = ColString.Item("4038")
                    Case "T_RELTABLE2_LANG"
                        .Columns(I).Caption = ColString.Item("4039")
                    Case "T_RELTABLE3_LANG"
                        .Columns(I).Caption = ColString.Item("4040")
                    Case "T_RELTABLE4_LANG"
                        .Columns(I).Caption = ColString.Item("4041")
                    Case "T_RELTABLE5_LANG"
                        .Columns(I).Caption = ColString.Item("4042")
                    Case "ADR1KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4063")
                    Case "ADR2KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4064")
                    Case "ADR3KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4065")
                    Case "ADR4KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4066")
                    Case "ADR5KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4067")
                    Case "FREIDATUM1"
                        .Columns(I).Caption = ColString.Item("4043")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM2"
                        .Columns(I).Caption = ColString.Item("4044")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM3"
                        .Columns(I).Caption = ColString.Item("4045")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM4"
                        .Columns(I).Caption = ColString.Item("4046")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM5"
                        .Columns(I).Caption = ColString.Item("4047")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREITEXT1"
                        .Columns(I).Caption = ColString.Item("4048")
                    Case "FREITEXT2"
                        .Columns(I).Caption = ColString.Item("4049")
                    Case "FREITEXT3"
                        .Columns(I).Caption = ColString.Item("4050")
                    Case "FREITEXT4"
                        .Columns(I).Caption = ColString.Item("4051")
                    Case "FREITEXT5"
                        .Columns(I).Caption = ColString.Item("4052")
                    Case "FREINUM1"
                        .Columns(I).Caption = ColString.Item("4053")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM2"
                        .Columns(I).Caption = ColString.Item("4054")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM3"
                        .Columns(I).Caption = ColString.Item("4055")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM4"
                        .Columns(I).Caption = ColString.Item("4056")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM5"
                        .Columns(I).Caption = ColString.Item("4057")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREIBIT1"
                        .Columns(I).Caption = ColString.Item("4058")
                        ' The data type is read from the bound DataTable column at the same index,
                        ' so the checkbox editor can match whatever type the FREIBIT field has.
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcZugang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT2"
                        .Columns(I).Caption = ColString.Item("4059")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcZugang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT3"
                        .Columns(I).Caption = ColString.Item("4060")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcZugang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT4"
                        .Columns(I).Caption = ColString.Item("4061")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcZugang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT5"
                        .Columns(I).Caption = ColString.Item("4062")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcZugang.DataSource.Columns(I), DataColumn).DataType)
                    ' This branch receives the per-catalog MENGE<id> and PERC<id> columns, plus
                    ' any other field without a case of its own, such as MAIN.ID_T_LAGER in the
                    ' issue queries.
                    Case Else
                        ' The loop does not stop at the first match. A field name that appeared
                        ' twice in arrayWK would take the last caption.
                        For J = 0 To arrayWK.Count - 1
                            ' arrayWK holds object arrays, so this comparison is late-bound
                            ' between the stored field name and the column's FieldName.
                            If arrayWK(J)(0) = .Columns(I).FieldName Then
                                .Columns(I).Caption = arrayWK(J)(1)
                                .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                            End If
                        Next
                        ' A column that gets no editor here is neither a known field nor a catalog
                        ' column. It is hidden and also left out of the customization form, so
                        ' users cannot show it again.
                        If IsNothing(.Columns(I).ColumnEdit) = True Then
                            ' These hidden columns still stay in the DataSource, so other code
                            ' reading the row can use them.
                            .Columns(I).Visible = False
                            .Columns(I).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next
        End With

        'Abgänge
        If Me.bolInventur = True Then
            ' Inventory mode for issues: one row per inventory header, with the storage found
            ' through T_LAGER and that header's issues totalled. MAIN.ID_T_LAGER is also selected;
            ' it has no case of its own, so the issue grid hides it.
            strSQL = "SELECT MAIN.ID,MAIN.MENGE,MAIN.ME,CASE WHEN ISNULL(MAIN.MENGE,0) = 0 THEN NULL ELSE MAIN.PREIS/MAIN.MENGE END PREIS_EINH,MAIN.PREIS," _
                        & String.Format(strQualitat,
                                        "SELECT WARENKATALOG.KURZ WK,LAGERBUCHUNG.MENGE_ABGANG MENGE FROM LAGERBUCHUNG" _
                                            & " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG" _
                                            & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG IS NOT NULL" _
                                            & " AND LAGERBUCHUNG.ID_T_LAGER = " & Me.IdT_Lager _
                                            & " AND LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF = MAIN.ID") & " QUALITAT,MAIN.LAGER,MAIN.ID_T_LAGER,MAIN.DATUM_BUCHUNG" _
                        & strSelect _
                        & " FROM (SELECT LAGERINVENTUR_KOPF.ID, SUM(LAGERBUCHUNG.MENGE_ABGANG) MENGE,MAX(T_ME.KURZ) ME,MAX(L.KURZ) LAGER,LAGERINVENTUR_KOPF.ID_T_LAGER,SUM(ROUND(LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG,2)) PREIS" _
                        & String.Format(strPerc, "LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG", "LAGERBUCHUNG.MENGE_ABGANG") _
                        & ",MAX(LAGERINVENTUR_KOPF.DATUM) DATUM_BUCHUNG" _
                        & " FROM T_LAGER" _
                        & " INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID_T_LAGER = T_LAGER.ID" _
                        & " INNER JOIN LAGERINVENTUR_KOPF ON LAGERINVENTUR_KOPF.ID = LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF" _
                        & " LEFT JOIN T_LAGER L ON L.ID = LAGERINVENTUR_KOPF.ID_T_LAGER" _
                        & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                        & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG IS NOT NULL" _
                        & " AND T_LAGER.ID = " & Me.IdT_Lager _
                        & " GROUP BY LAGERINVENTUR_KOPF.ID,LAGERINVENTUR_KOPF.ID_T_LAGER) MAIN" _
                        & " LEFT JOIN LAGERBUCHUNG_KOPF ON 1=2" _
                        & strFrom
        Else
            ' Non-inventory issues: the INNER JOIN to LAGERBUCHUNG_VON_ZU keeps only issues linked
            ' to a target booking. Rows are grouped per booking header and target storage, so one
            ' header moving goods to two storages gives two rows. Unlike the receipt query, no
            ' inventory rows are added with UNION ALL.
            strSQL = "SELECT MAIN.ID_LAGERBUCHUNG_KOPF ID,MAIN.MENGE,MAIN.ME,CASE WHEN ISNULL(MAIN.MENGE,0) = 0 THEN NULL ELSE MAIN.PREIS/MAIN.MENGE END PREIS_EINH,MAIN.PREIS," _
                            & String.Format(strQualitat,
                                            "SELECT WARENKATALOG.KURZ WK,LAGERBUCHUNG.MENGE_ABGANG MENGE FROM LAGERBUCHUNG" _
                                                & " INNER JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON = LAGERBUCHUNG.ID" _
                                                & " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU" _
                                                & " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG" _
                                                & " WHERE ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0) = MAIN.ID_LAGERINVENTUR_KOPF" _
                                                & " AND LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG IS NOT NULL" _
                                                & " AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = MAIN.ID_LAGERBUCHUNG_KOPF" _
                                                & " AND LAGERBUCHUNG.ID_T_LAGER = " & Me.IdT_Lager _
                                                & " AND F.ID_T_LAGER = MAIN.ID_T_LAGER") & " QUALITAT,MAIN.LAGER,MAIN.ID_T_LAGER,LAGERBUCHUNG_KOPF.DATUM_BUCHUNG" _
                            & strSelect _
                            & " FROM (SELECT LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF,ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0) ID_LAGERINVENTUR_KOPF, SUM(LAGERBUCHUNG.MENGE_ABGANG) MENGE,MAX(T_ME.KURZ) ME,MAX(L.KURZ) LAGER,F.ID_T_LAGER,SUM(ROUND(LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG,2)) PREIS" _
                            & String.Format(strPerc, "LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG", "LAGERBUCHUNG.MENGE_ABGANG") _
                            & " FROM T_LAGER" _
                            & " INNER JOIN LAGERBUCHUNG ON LAGERBUCHUNG.ID_T_LAGER = T_LAGER.ID" _
                            & " INNER JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON = LAGERBUCHUNG.ID" _
                            & " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU" _
                            & " LEFT JOIN T_LAGER L ON L.ID = F.ID_T_LAGER" _
                            & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                            & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG IS NOT NULL" _
                            & " AND LAGERBUCHUNG.ID IN (" & strBuchungen & ")" _
                            & " AND ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0) IN (" & strInventuren & " UNION ALL SELECT 0)" _
                            & " AND T_LAGER.ID = " & Me.IdT_Lager _
                            & " GROUP BY LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF,ISNULL(LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF,0),F.ID_T_LAGER) MAIN" _
                            & " LEFT JOIN LAGERBUCHUNG_KOPF ON LAGERBUCHUNG_KOPF.ID = MAIN.ID_LAGERBUCHUNG_KOPF" _
                            & strFrom
        End If
        ' The issue grid is configured with the same rules as the receipt grid, so a change to one
        ' column block usually has to be made in both.
        Me.gcAbgang.DataSource = C_DATA.Table(strSQL)
        ' The same per-column rules as in the receipt grid apply here, and the same arrayWK list
        ' captions the per-catalog columns. Only the ID button handler differs, as does the LAGER
        ' caption, which is a fixed text here.
        With Me.gvAbgang
            For I = 0 To .Columns.Count - 1
                .Columns(I).OptionsColumn.AllowEdit = False
                Select Case .Columns(I).FieldName
                    Case "ID"
                        .Columns(I).Caption = ColString.Item("4005")
                        ' The issue grid's ID button calls OpenRowClick2 instead of OpenRowClick.
                        ' In non-inventory mode the ID here is the booking header.
                        .Columns(I).ColumnEdit = C_GridDX.FormatButtonEdit("OPEN", Function() OpenRowClick2())
                        .Columns(I).OptionsColumn.AllowEdit = True
                        .Columns(I).OptionsColumn.AllowMove = False
                    Case "ACL"
                        .Columns(I).Caption = ColString.Item("90")
                    Case "USERSKURZ"
                        .Columns(I).Caption = ColString.Item("60")
                    Case "USERS_ANDKURZ"
                        .Columns(I).Caption = ColString.Item("61")
                    Case "DATUM"
                        .Columns(I).Caption = ColString.Item("62")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "DATUM_ANDERUNG"
                        .Columns(I).Caption = ColString.Item("63")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "MENGE"
                        .Columns(I).Caption = ColString.Item("4001")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                    Case "ME"
                        .Columns(I).Caption = ColString.Item("4002")
                    Case "PREIS_EINH"
                        .Columns(I).Caption = ColString.Item("3995")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000000")
                    Case "PREIS"
                        .Columns(I).Caption = ColString.Item("4017")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "QUALITAT"
                        .Columns(I).Caption = ColString.Item("4003")
                    Case "LAGER"
                        .Columns(I).Caption = "Lager"
                    Case "BESCHREIBUNG"
                        .Columns(I).Caption = ColString.Item("4011")
                    Case "DATUM_BUCHUNG"
                        .Columns(I).Caption = ColString.Item("4010")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "T_RELTABLE1_LANG"
                        .Columns(I).Caption = ColString.Item("4038")
                    Case "T_RELTABLE2_LANG"
                        .Columns(I).Caption = ColString.Item("4039")
                    Case "T_RELTABLE3_LANG"
                        .Columns(I).Caption = ColString.Item("4040")
                    Case "T_RELTABLE4_LANG"
                        .Columns(I).Caption = ColString.Item("4041")
                    Case "T_RELTABLE5_LANG"
                        .Columns(I).Caption = ColString.Item("4042")
                    Case "ADR1KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4063")
                    Case "ADR2KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4064")
                    Case "ADR3KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4065")
                    Case "ADR4KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4066")
                    Case "ADR5KURZBEZEICHNUNG"
                        .Columns(I).Caption = ColString.Item("4067")
                    Case "FREIDATUM1"
                        .Columns(I).Caption = ColString.Item("4043")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM2"
                        .Columns(I).Caption = ColString.Item("4044")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM3"
                        .Columns(I).Caption = ColString.Item("4045")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM4"
                        .Columns(I).Caption = ColString.Item("4046")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREIDATUM5"
                        .Columns(I).Caption = ColString.Item("4047")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColDate
                    Case "FREITEXT1"
                        .Columns(I).Caption = ColString.Item("4048")
                    Case "FREITEXT2"
                        .Columns(I).Caption = ColString.Item("4049")
                    Case "FREITEXT3"
                        .Columns(I).Caption = ColString.Item("4050")
                    Case "FREITEXT4"
                        .Columns(I).Caption = ColString.Item("4051")
                    Case "FREITEXT5"
                        .Columns(I).Caption = ColString.Item("4052")
                    Case "FREINUM1"
                        .Columns(I).Caption = ColString.Item("4053")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM2"
                        .Columns(I).Caption = ColString.Item("4054")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM3"
                        .Columns(I).Caption = ColString.Item("4055")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM4"
                        .Columns(I).Caption = ColString.Item("4056")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREINUM5"
                        .Columns(I).Caption = ColString.Item("4057")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "FREIBIT1"
                        .Columns(I).Caption = ColString.Item("4058")
                        ' Here too, the view column index must match the DataTable column index
                        ' for the checkbox editor to get the right type.
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcAbgang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT2"
                        .Columns(I).Caption = ColString.Item("4059")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcAbgang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT3"
                        .Columns(I).Caption = ColString.Item("4060")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcAbgang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT4"
                        .Columns(I).Caption = ColString.Item("4061")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcAbgang.DataSource.Columns(I), DataColumn).DataType)
                    Case "FREIBIT5"
                        .Columns(I).Caption = ColString.Item("4062")
                        .Columns(I).ColumnEdit = C_GridDX.FormatColChc(CType(Me.gcAbgang.DataSource.Columns(I), DataColumn).DataType)
                    Case Else
                        ' Here the ID_T_LAGER column has no match in arrayWK, so it falls through
                        ' to the hide check below.
                        For J = 0 To arrayWK.Count - 1
                            If arrayWK(J)(0) = .Columns(I).FieldName Then
                                .Columns(I).Caption = arrayWK(J)(1)
                                .Columns(I).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                            End If
                        Next
                        ' Any field left without an editor is hidden and kept out of the
                        ' customization form, as in the receipt grid.
                        If IsNothing(.Columns(I).ColumnEdit) = True Then
                            .Columns(I).Visible = False
                            .Columns(I).OptionsColumn.ShowInCustomizationForm = False
                        End If
                End Select
            Next
        End With

    End Sub
End Class
