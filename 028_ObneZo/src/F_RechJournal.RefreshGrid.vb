' Loads the invoice journal grid for the node selected in the tree list, as a master table of
' invoice headers with a detail table of their payments. RefreshGrid first saves the layout of the
' previous grid setup, then builds SQL from the node's address category and payment type plus the
' ribbon check items, and loads both tables into one DataSet. It then captions and shows or hides
' columns and restores focus to a given header or payment row. Last, it picks a layout key from
' the current mode and loads the layout saved under it. The form-level LastGC and bolLoad values
' are read and changed along the way.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex.C_Data
Imports ObneZo.business_logic
Imports ObneZo.C_CommToolFunc
Imports WfpNGgen.c_selection
Imports CF = CalbeTra.c_format

Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Refresh Grids"

    ''' <summary>
    ''' pMainID is the RECH_KOPF.ID whose row should get focus afterwards, and 0 skips focusing.
    ''' pDetailID is the RECH_ZAHLUNG.ID to focus inside that row's detail view, and it is only used
    ''' when greater than 0.
    ''' </summary>
    Private Sub RefreshGrid(pMainID As Integer, pDetailID As Integer)

        ' Saves the layout under the key of the previous configuration before the columns are
        ' rebuilt. LastGC is only reassigned near the end, so this order keeps each mode's layout
        ' under its own key. On the first call LastGC is empty and nothing is saved.
        If LastGC <> "" Then C_Position.SaveFormDX(LastGC, {gcJournal})

        ' intRowHandle keeps its default 0 until the focus step, where it is the start row for the
        ' search. strDatumFix is the chosen collection date turned into an SQL date expression,
        ' and it is concatenated straight into every query below.
        Dim intRowHandle As Integer,
            strSQL As String,
            strDatumFix As String = CF.TransDate_toSQL(CF.to_string(ucdEinzugsdatum.ValueDate, "dd.MM.yyyy"))

        ' Stays True only when the selected category is flagged as outgoing invoices. It switches
        ' off the outgoing-invoice view and the related columns and buttons.
        Dim nurAusgangsrechnung = True

        ' A category string starting with "A" carries a comma list of IDs after the letter, so
        ' "A3,5" gives "IN (3,5)". Any other string is used as it stands. Only released invoices
        ' (DATUM_FREIGABE set) of the node's payment type pass, and the ACL clause for the current
        ' user is appended.
        Dim strKatAdr As String = GetNodeKatAdr,
            strSQLWhere As String = " WHERE RECH_KOPF.ID_T_KAT_ADRESS IN (" &
                         IIf(Mid(strKatAdr, 1, 1) = "A", Mid(strKatAdr, 2), strKatAdr) & ")" &
                        " AND RECH_KOPF.ID_T_ZAHLART = " & GetNodeZahlArt() &
                        " AND RECH_KOPF.DATUM_FREIGABE IS NOT NULL" &
                        WfpNGgen.C_Selection.ACL("RECH_KOPF", C_SharedData.ID_ACL)

        Dim strAusfuehrungsdatum As String = ""


        ' In "A" mode the grid gets the extra columns AUSRECH and BELEGKREIS, and
        ' nurAusgangsrechnung is forced to False.
        If Mid(strKatAdr, 1, 1) = "A" Then

            nurAusgangsrechnung = False
            ' This is a correlated subquery on the outer RECH_KOPF row. It lists every outgoing
            ' invoice that shares at least one ID_HAB with the current invoice through
            ' RECH_HOLZ_HAB. GROUP BY removes duplicates from several shared ID_HAB values, and
            ' FOR XML PATH('') joins the entries as ", NUMMER (dd.mm.yyyy KURZBEZEICHNUNG)".
            ' STUFF(...,1,2,'') then removes the leading ", ". The trailing comma lets it sit in
            ' the SELECT list before WBFBG.
            strAusfuehrungsdatum = "STUFF((SELECT ', '+A.NUMMER+' ('+CONVERT(VARCHAR, A.DATUM_RECH ,104) +' '+ ADR_A.KURZBEZEICHNUNG+')'" &
                                   " FROM RECH_KOPF A" &
                                   " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = A.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1" &
                                   " INNER JOIN RECH_HOLZ_HAB B ON B.ID_RECH_KOPF = A.ID" &
                                   " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID AND RECH_HOLZ_HAB.ID_HAB = B.ID_HAB" &
                                   " INNER JOIN ADR ADR_A ON ADR_A.ID = A.ID_ADR_KU" &
                                   " GROUP BY A.NUMMER,A.DATUM_RECH,ADR_A.KURZBEZEICHNUNG" &
                                   " ORDER BY A.NUMMER" &
                                   " FOR XML PATH('')),1,2,'') AS AUSRECH,"
        Else
            ' Reads the outgoing-invoice flag of the selected categories. If nothing matches,
            ' nurAusgangsrechnung stays True.
            Dim dt As DataTable = Table("SELECT IST_AUSGANGSRECHNUNG FROM T_KAT_ADRESS WHERE ID IN (" & strKatAdr & ")")
            If dt.Rows.Count > 0 Then
                ' When the list holds several categories, only the first returned row decides the
                ' mode.
                nurAusgangsrechnung = CBool(dt.Rows(0)(0))
            End If
            dt = Nothing
        End If

        Dim strBruttopreis As String,
            strJoinSkontro As String
        ' There are two ways to compute the open amount. The branch below uses the payment status
        ' of a linked outgoing invoice, and the Else branch uses this invoice's own discount
        ' deadlines.
        If btsiAusRechnung.Checked AndAlso Not nurAusgangsrechnung Then

            ' Charges the price level that the linked outgoing invoice was settled at, minus what
            ' was already paid on this invoice (S.BETRAG). With status SKONTO1,
            ' BRUTTOPREIS_SKONTO1 of 97 and 40 already paid, the result is 57. For TEIL, OFFEN or
            ' no linked invoice, it falls back to the first non-null of SKONTO2, SKONTO1 and
            ' BRUTTOPREIS.
            strBruttopreis = "ISNULL(CASE WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'SKONTO2' THEN RECH_KOPF.BRUTTOPREIS_SKONTO2" &
                             " WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'SKONTO1' THEN RECH_KOPF.BRUTTOPREIS_SKONTO1" &
                             " WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'BRUTTO' THEN RECH_KOPF.BRUTTOPREIS" &
                             " Else ISNULL(RECH_KOPF.BRUTTOPREIS_SKONTO2, ISNULL(RECH_KOPF.BRUTTOPREIS_SKONTO1, ISNULL(RECH_KOPF.BRUTTOPREIS, 0))) END,0)-ISNULL(S.BETRAG,0)"

            ' Takes the oldest outgoing invoice by DATUM_RECH that shares an ID_HAB with this
            ' invoice and compares its total payments with its price levels. For example, with
            ' BRUTTOPREIS 100, SKONTO2 98, SKONTO1 97 and 97 paid, the status is SKONTO1. A
            ' payment above 0 but under every level gives TEIL, and no payment gives OFFEN. Join S
            ' sums this invoice's own payments and records its last payment date.
            strJoinSkontro = " OUTER APPLY (SELECT TOP 1 RK_AR.NUMMER, Z.BETRAG AS ZAHLBETRAG, ADR_AR.KURZBEZEICHNUNG as KAEUFER, CASE WHEN ISNULL(Z.BETRAG,0) >= RK_AR.BRUTTOPREIS" &
                                    "         THEN 'BRUTTO'" &
                                    " WHEN ISNULL(Z.BETRAG,0) >= RK_AR.BRUTTOPREIS_SKONTO2 THEN 'SKONTO2'" &
                                    " WHEN ISNULL(Z.BETRAG,0) >= RK_AR.BRUTTOPREIS_SKONTO1 THEN 'SKONTO1'" &
                                    " ELSE (CASE WHEN  ISNULL(Z.BETRAG,0) > 0 THEN 'TEIL' ELSE 'OFFEN' END) END as ZAHLSTATUS " &
                                    " FROM RECH_KOPF RK_AR" &
                                    " INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RK_AR.ID_T_KAT_ADRESS AND T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1" &
                                    " INNER JOIN RECH_HOLZ_HAB RHH ON RHH.ID_RECH_KOPF = RK_AR.ID" &
                                    " INNER JOIN RECH_HOLZ_HAB ON RHH.ID_HAB = RECH_HOLZ_HAB.ID_HAB And RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                    " INNER JOIN ADR ADR_AR on ADR_AR.ID = RK_AR.ID_ADR_KU" &
                                    " LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG" &
                                    " FROM RECH_ZAHLUNG" &
                                    " GROUP BY ID_RECH_KOPF) Z ON Z.ID_RECH_KOPF = RK_AR.ID" &
                                    " ORDER BY RK_AR.DATUM_RECH) as AUSGANGSRECHNUNG" &
                                    " LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG" &
                                    " FROM RECH_ZAHLUNG" &
                                    " GROUP BY ID_RECH_KOPF) S ON S.ID_RECH_KOPF = RECH_KOPF.ID"

            'Hat AusRechnung
            If btsiBelege.Checked Then
                ' With Belege checked, the grid shows settled documents: active invoices with
                ' nothing left open, or cancelled invoices without payments.
                strSQLWhere &= " AND ((RECH_KOPF.DATUM_STORNO IS NULL AND " & strBruttopreis & " <= 0) OR (RECH_KOPF.DATUM_STORNO IS NOT NULL AND ISNULL(S.BETRAG, 0) = 0))"
            Else
                ' The opposite filter keeps active invoices with an amount still open, and
                ' cancelled invoices that still carry payments.
                strSQLWhere &= " AND ((RECH_KOPF.DATUM_STORNO IS NULL AND " & strBruttopreis & " > 0) OR (RECH_KOPF.DATUM_STORNO IS NOT NULL AND ISNULL(S.BETRAG, 0) <> 0))"
            End If

            ' BETRAG_BANKEINZUG differs from OFFENER_BETRAG here. It has no fallback price, so for
            ' TEIL or OFFEN status it is 0 minus payments. AUSDATUM is the fixed date when
            ' bsiAusfuhrungsdatum is checked. Otherwise it is the deadline that belongs to the
            ' cheapest price still valid at strDatumFix, taken from D. It falls back to
            ' strDatumFix when the net deadline has passed or the chosen date is null.
            strSQL = "SELECT cast (0 as bit) AS AUSWAHL" &
                                ", RECH_KOPF.ID AS ID_RECH_KOPF" &
                                ", RECH_KOPF.NUMMER," & IIf(strAusfuehrungsdatum = "", "", " T_KAT_ADRESS.BEZEICHNUNG_RECH BELEGKREIS,") &
                                " RECH_KOPF.FREMB_BELEG_NR," &
                                " RECH_KOPF.DATUM_RECH," &
                                " ADR.KURZBEZEICHNUNG,ADR.NUMMER ADRNUMMER,ADR.FIBU_DEBITORKONTO,ADR.FIBU_KREDITORKONTO," &
                                strAusfuehrungsdatum &
                                "ADR_WBFBG.KURZBEZEICHNUNG + ' (' + ADR_WBFBG.NUMMER + ')' As WBFBG," &
                                " T_GESCHAEFTSFALL.LANG AS T_GESCHAEFTSFALLLANG," &
                                " AUSGANGSRECHNUNG.NUMMER AS AUSGANGSRECHNUNGNUMMER, AUSGANGSRECHNUNG.KAEUFER as AUSGANGSRECHNUNGKAEUFER, AUSGANGSRECHNUNG.ZAHLSTATUS AUSGANGSRECHNUNGZAHLSTATUS," &
                                " RECH_KOPF.BRUTTOPREIS_SKONTO1," &
                                " RECH_KOPF.DATUM_SKONTO1," &
                                " RECH_KOPF.VERWENDUNGSZWECK," &
                                " RECH_KOPF.BRUTTOPREIS_SKONTO2," &
                                " RECH_KOPF.DATUM_SKONTO2," &
                                " RECH_KOPF.BRUTTOPREIS," &
                                " RECH_KOPF.DATUM_NETTO," &
                                " cast (NULL as DATETIME) AS DATUM_ERST_ZAHL ," &
                                " ISNULL(S.BETRAG,0) AS BERAITS_BEZAHLT," &
                                strBruttopreis & " AS OFFENER_BETRAG," &
                        "ISNULL(CASE" &
                        " WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'SKONTO2' THEN RECH_KOPF.BRUTTOPREIS_SKONTO2" &
                        " WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'SKONTO1' THEN RECH_KOPF.BRUTTOPREIS_SKONTO1" &
                        " WHEN AUSGANGSRECHNUNG.ZAHLSTATUS = 'BRUTTO' THEN RECH_KOPF.BRUTTOPREIS" &
                        " Else 0 END,0)-ISNULL(S.BETRAG,0) AS BETRAG_BANKEINZUG," &
                                IIf(bsiAusfuhrungsdatum.Checked, strDatumFix, "ISNULL(CASE WHEN D.S3 IS NULL THEN " & strDatumFix &
                                                                " WHEN D.S1 IS     NULL AND D.S2 IS     NULL THEN RECH_KOPF.DATUM_NETTO" &
                                                                " WHEN D.S1 IS NOT NULL AND D.S2 IS     NULL THEN CASE WHEN D.S1 < D.S3 THEN RECH_KOPF.DATUM_SKONTO1 ELSE RECH_KOPF.DATUM_NETTO END" &
                                                                " WHEN D.S1 IS     NULL AND D.S2 IS NOT NULL THEN CASE WHEN D.S2 < D.S3 THEN RECH_KOPF.DATUM_SKONTO2 ELSE RECH_KOPF.DATUM_NETTO END" &
                                                                " WHEN D.S1 IS NOT NULL AND D.S2 IS NOT NULL THEN CASE WHEN D.S1 <= D.S2 AND D.S1 <= D.S3 THEN RECH_KOPF.DATUM_SKONTO1" &
                                                                                                                " WHEN D.S2 <= D.S1 AND D.S2 <= D.S3 THEN RECH_KOPF.DATUM_SKONTO2 ELSE RECH_KOPF.DATUM_NETTO END" &
                                                                " END," & strDatumFix & ")") & " AS AUSDATUM," &
                                "S.MAXDATUM_ZAHL," &
                                "RECH_KOPF.DATUM_STORNO," &
                                "RECH_KOPF.BEMERKUNG_INTERN" &
                        " FROM RECH_KOPF" &
                        " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                        " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                        " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID" &
                        " LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = ADR_WB.ID_ADR_WBFBG" &
                        " LEFT JOIN T_GESCHAEFTSFALL on T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL" &
                        " LEFT JOIN (SELECT RECH_KOPF.ID" &
                        ",(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= " & strDatumFix &
                            " THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1" &
                        ",(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= " & strDatumFix &
                            " THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2" &
                        ",(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL" &
                             " OR RECH_KOPF.DATUM_NETTO   >= " & strDatumFix &
                            " THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3" &
                        " FROM RECH_KOPF" &
                        ") D ON D.ID = RECH_KOPF.ID" &
                        strJoinSkontro & strSQLWhere
        Else

            ' Picks the cheapest price still valid on the reference date from join S. S3 null
            ' means the net deadline has passed, so the full price applies. With BRUTTOPREIS 100,
            ' SKONTO1 97 (expired), SKONTO2 98 (valid) and 30 paid: S1 is null, S2 is 98 and S3 is
            ' 100, so 98 < 100 gives 98 - 30 = 68.
            strBruttopreis = "ISNULL(CASE WHEN S.S3 IS NULL THEN RECH_KOPF.BRUTTOPREIS" &
                                         " WHEN S.S1 IS     NULL AND S.S2 IS     NULL THEN RECH_KOPF.BRUTTOPREIS" &
                                         " WHEN S.S1 IS NOT NULL AND S.S2 IS     NULL THEN CASE WHEN S.S1 < S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE RECH_KOPF.BRUTTOPREIS END" &
                                         " WHEN S.S1 IS     NULL AND S.S2 IS NOT NULL THEN CASE WHEN S.S2 < S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE RECH_KOPF.BRUTTOPREIS END" &
                                         " WHEN S.S1 IS NOT NULL AND S.S2 IS NOT NULL THEN CASE WHEN S.S1 <= S.S2 AND S.S1 <= S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO1" &
                                                                                                          " WHEN S.S2 <= S.S1 AND S.S2 <= S.S3 THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE RECH_KOPF.BRUTTOPREIS END" &
                                    " END,0)-ISNULL(S.BETRAG,0)"

            ' Belege filters the same way as in the branch above, now using the deadline-based
            ' open amount.
            If btsiBelege.Checked Then
                strSQLWhere &= " AND ((RECH_KOPF.DATUM_STORNO IS NULL AND " & strBruttopreis & " <= 0) OR (RECH_KOPF.DATUM_STORNO IS NOT NULL AND ISNULL(S.BETRAG, 0) = 0))"
            Else
                strSQLWhere &= " AND ((RECH_KOPF.DATUM_STORNO IS NULL AND " & strBruttopreis & " > 0) OR (RECH_KOPF.DATUM_STORNO IS NOT NULL AND ISNULL(S.BETRAG, 0) <> 0))"
            End If

            ' Unlike D, the deadlines are measured against the date of the last payment. Only
            ' invoices without payments use strDatumFix. A discount paid in time therefore stays
            ' valid even after its date has passed. Subquery B also supplies the payment sum and
            ' the last payment date that the SELECT uses.
            strJoinSkontro = " LEFT JOIN (SELECT RECH_KOPF.ID" &
                                        ",(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= ISNULL(B.MAXDATUM_ZAHL," & strDatumFix & ") THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1" &
                                        ",(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= ISNULL(B.MAXDATUM_ZAHL," & strDatumFix & ") THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2" &
                                        ",(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL OR RECH_KOPF.DATUM_NETTO >= ISNULL(B.MAXDATUM_ZAHL," & strDatumFix & ") THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3" &
                                        ",B.MAXDATUM_ZAHL,B.BETRAG" &
                                        " FROM RECH_KOPF" &
                                        " LEFT JOIN (SELECT ID_RECH_KOPF,MAX(DATUM_ZAHL) AS MAXDATUM_ZAHL,SUM(BETRAG) AS BETRAG" &
                                            " FROM RECH_ZAHLUNG" &
                                            " GROUP BY ID_RECH_KOPF) B ON B.ID_RECH_KOPF = RECH_KOPF.ID" &
                                    ") S ON S.ID = RECH_KOPF.ID"

            ' The outgoing-invoice columns are selected as NULL so that both branches return the
            ' same column set for the grid. The bank collection amount equals the open amount
            ' here.
            strSQL = "SELECT cast (0 as bit) AS AUSWAHL" &
                                ", RECH_KOPF.ID AS ID_RECH_KOPF" &
                                ", RECH_KOPF.NUMMER," & IIf(strAusfuehrungsdatum = "", "", " T_KAT_ADRESS.BEZEICHNUNG_RECH BELEGKREIS,") &
                                " RECH_KOPF.FREMB_BELEG_NR," &
                                " RECH_KOPF.DATUM_RECH," &
                                " ADR.KURZBEZEICHNUNG,ADR.NUMMER ADRNUMMER,ADR.FIBU_DEBITORKONTO,ADR.FIBU_KREDITORKONTO," &
                                strAusfuehrungsdatum &
                                "ADR_WBFBG.KURZBEZEICHNUNG + ' (' + ADR_WBFBG.NUMMER + ')' As WBFBG," &
                                "T_GESCHAEFTSFALL.LANG AS T_GESCHAEFTSFALLLANG," &
                                " NULL AS AUSGANGSRECHNUNGNUMMER, NULL as AUSGANGSRECHNUNGKAEUFER, NULL AUSGANGSRECHNUNGZAHLSTATUS," &
                                " RECH_KOPF.BRUTTOPREIS_SKONTO1," &
                                " RECH_KOPF.DATUM_SKONTO1," &
                                " RECH_KOPF.VERWENDUNGSZWECK," &
                                " RECH_KOPF.BRUTTOPREIS_SKONTO2," &
                                " RECH_KOPF.DATUM_SKONTO2," &
                                " RECH_KOPF.BRUTTOPREIS," &
                                " RECH_KOPF.DATUM_NETTO," &
                                " cast (NULL as DATETIME) AS DATUM_ERST_ZAHL ," &
                                " ISNULL(S.BETRAG,0) AS BERAITS_BEZAHLT," &
                                strBruttopreis & " AS OFFENER_BETRAG," &
                                strBruttopreis & " AS BETRAG_BANKEINZUG," &
                                IIf(bsiAusfuhrungsdatum.Checked, strDatumFix, "ISNULL(CASE WHEN D.S3 IS NULL THEN " & strDatumFix &
                                        " WHEN D.S1 IS     NULL AND D.S2 IS     NULL THEN RECH_KOPF.DATUM_NETTO" &
                                        " WHEN D.S1 IS NOT NULL AND D.S2 IS     NULL THEN CASE WHEN D.S1 < D.S3 THEN RECH_KOPF.DATUM_SKONTO1 ELSE RECH_KOPF.DATUM_NETTO END" &
                                        " WHEN D.S1 IS     NULL AND D.S2 IS NOT NULL THEN CASE WHEN D.S2 < D.S3 THEN RECH_KOPF.DATUM_SKONTO2 ELSE RECH_KOPF.DATUM_NETTO END" &
                                        " WHEN D.S1 IS NOT NULL AND D.S2 IS NOT NULL THEN CASE WHEN D.S1 <= D.S2 AND D.S1 <= D.S3 THEN RECH_KOPF.DATUM_SKONTO1" &
                                                                                        " WHEN D.S2 <= D.S1 AND D.S2 <= D.S3 THEN RECH_KOPF.DATUM_SKONTO2 ELSE RECH_KOPF.DATUM_NETTO END" &
                                        " END," & strDatumFix & ")") & " AS AUSDATUM," &
                                "S.MAXDATUM_ZAHL," &
                                "RECH_KOPF.DATUM_STORNO," &
                                "RECH_KOPF.BEMERKUNG_INTERN" &
                        " FROM RECH_KOPF" &
                        " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS" &
                        " LEFT JOIN ADR ON ADR.ID = RECH_KOPF.ID_ADR_KU" &
                        " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID" &
                        " LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = ADR_WB.ID_ADR_WBFBG" &
                        " LEFT JOIN T_GESCHAEFTSFALL on T_GESCHAEFTSFALL.ID = RECH_KOPF.ID_T_GESCHAEFTSFALL" &
                        " LEFT JOIN (SELECT RECH_KOPF.ID" &
                        ",(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= " & strDatumFix &
                            " THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1" &
                        ",(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= " & strDatumFix &
                            " THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2" &
                        ",(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL" &
                             " OR RECH_KOPF.DATUM_NETTO   >= " & strDatumFix &
                             " THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3" &
                        " FROM RECH_KOPF" &
                        ") D ON D.ID = RECH_KOPF.ID" &
                        strJoinSkontro & strSQLWhere
        End If

        'kontextsensitiv
        If tlRechJournal.FocusedNode.Level <> 2 Then
            ' Keeps the column schema but returns no rows when the node is not on level 2.
            ' strSQLWhere gets the same clause so the payment query below stays empty too. Both
            ' strings end in the WHERE clause, so the clause can be appended.
            strSQL &= " AND 1=2"
            strSQLWhere &= " AND 1=2"
        End If

        Dim dsJournal As DataSet
        Dim dtBewegungen As DataTable
        ' The master table must be named "M", because the DataSet relation below looks it up by
        ' that name.
        dtBewegungen = Table(strSQL)
        dtBewegungen.TableName = "M"

        ' Reuses the same joins and WHERE as the header query, so exactly the payments of the
        ' listed invoices are loaded. D is rebuilt here because strSQLWhere may refer to it
        ' through strBruttopreis in neither branch but strJoinSkontro and the filter refer to S
        ' and RECH_HOLZ_HAB.
        strSQL = "SELECT RECH_ZAHLUNG.ID, RECH_ZAHLUNG.ID_RECH_KOPF, T_ZAHLART.LANG AS T_ZAHLART_LANG, RECH_ZAHLUNG.DATUM_ZAHL, RECH_ZAHLUNG.BEMERKUNG" &
                             ", RECH_ZAHLUNG.BETRAG" &
                             ", RECH_ZAHLUNG.IBAN_FROM" &
                             ", RECH_ZAHLUNG.IBAN_TO" &
                             ", RECH_ZAHLUNG.IST_KORREKTURBUCHUNG" &
                             " FROM RECH_ZAHLUNG" &
                             " LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_ZAHLUNG.ID_T_ZAHLART" &
                             " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_ZAHLUNG.ID_RECH_KOPF" &
                             " LEFT JOIN (SELECT RECH_KOPF.ID,(CASE WHEN RECH_KOPF.DATUM_SKONTO1 >= " & strDatumFix & " THEN RECH_KOPF.BRUTTOPREIS_SKONTO1 ELSE NULL END) AS S1" &
                             ",(CASE WHEN RECH_KOPF.DATUM_SKONTO2 >= " & strDatumFix & " THEN RECH_KOPF.BRUTTOPREIS_SKONTO2 ELSE NULL END) AS S2" &
                             ",(CASE WHEN RECH_KOPF.DATUM_NETTO IS NULL OR RECH_KOPF.DATUM_NETTO   >= " & strDatumFix & " THEN RECH_KOPF.BRUTTOPREIS         ELSE NULL END) AS S3" &
                             " FROM RECH_KOPF) D ON D.ID = RECH_KOPF.ID" &
                               strJoinSkontro & strSQLWhere
        ' This detail table is named "D" for the relation.
        Dim dtDetail As DataTable = Table(strSQL)
        dtDetail.TableName = "D"
        Dim dvRow As DataRow
        ' Fills DATUM_ERST_ZAHL for each header with the date of its earliest payment, found in
        ' the detail table already loaded, with no extra query per row.
        For i = 0 To dtBewegungen.Rows.Count - 1
            Dim ID_RECH_KOPF As Integer = dtBewegungen.Rows(i)("ID_RECH_KOPF")
            ' Filters the loaded payments to this header and sorts them by payment date.
            ' FirstOrDefault returns Nothing when the invoice has no payments, and the column then
            ' stays NULL.
            dvRow = dtDetail.AsEnumerable.Where(Function(r) r.Field(Of Integer)("ID_RECH_KOPF") = ID_RECH_KOPF).
                OrderBy(Function(r) r.Field(Of Date?)("DATUM_ZAHL")).FirstOrDefault
            If dvRow IsNot Nothing Then
                dtBewegungen.AsEnumerable(i)("DATUM_ERST_ZAHL") = dvRow("DATUM_ZAHL")
            End If
        Next
        dsJournal = New DataSet
        dsJournal.Tables.Add(dtBewegungen)
        dsJournal.Tables.Add(dtDetail)
        ' Relates each header to its payments on ID_RECH_KOPF. The grid uses this relation to
        ' offer an expandable payment view under each master row.
        dsJournal.Relations.Add(ColString("1494"), dsJournal.Tables("M").Columns("ID_RECH_KOPF"), dsJournal.Tables("D").Columns("ID_RECH_KOPF"))

        ' Clears the old columns first, because the column set changes between modes (BELEGKREIS
        ' and AUSRECH exist only in "A" mode).
        gvJournal.Columns.Clear()

        ' The bound table belongs to dsJournal, so its child relation to "D" is available for the
        ' detail rows.
        gcJournal.DataSource = dtBewegungen

        '18.12.2020 Wenn SEPA Faelligkeitsliste aufgerufen wird, dann Spalte einblenden
        Dim einzugsdatumEinblenden As Boolean
        ' The collection columns count only for a level-2 node whose Tag has "SEPA" as its second
        ' "_"-separated part.
        einzugsdatumEinblenden = tlRechJournal.FocusedNode.Level = 2 AndAlso CBool(tlRechJournal.FocusedNode.Tag.split("_")(1) = "SEPA")

        'es wird ein klick im treelist nachgebildet
        Dim boolLoadAlt As Boolean = bolLoad
        ' bolLoad is held True while the check items below are changed in code.
        bolLoad = True
        ' "A" mode turns off and locks both options, so these filters cannot be combined with the
        ' category-list mode.
        If Mid(strKatAdr, 1, 1) = "A" Then
            btsiAusRechnung.Checked = False
            btsiAuszahlungFBG.Checked = False
            btsiAusRechnung.Enabled = False
            btsiAuszahlungFBG.Enabled = False
        ElseIf einzugsdatumEinblenden AndAlso Not nurAusgangsrechnung Then
            btsiAuszahlungFBG.Enabled = True
        Else
            btsiAuszahlungFBG.Enabled = False
            If btsiAuszahlungFBG.Checked Then btsiAuszahlungFBG.Checked = False

        End If
        ' Restores the previous bolLoad value rather than False, so a caller that was already
        ' loading stays in that state.
        bolLoad = boolLoadAlt

        ' Sets the caption, editability and visibility of each generated column by its field name.
        With gvJournal
            For j = 0 To .Columns.Count - 1
                Select Case .Columns(j).FieldName
                    ' AUSWAHL is the only editable column. It cannot be moved, sorted, grouped or
                    ' hidden.
                    Case "AUSWAHL"
                        .Columns(j).OptionsColumn.AllowMove = False
                        .Columns(j).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
                        .Columns(j).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(j).OptionsColumn.AllowShowHide = False
                        .Columns(j).OptionsColumn.AllowEdit = True
                        ' The Boolean column type is taken from a one-cell query result and passed
                        ' to the checkbox editor factory.
                        .Columns(j).ColumnEdit = C_GridDX.FormatColChc(Table("Select CAST(0 As bit)").Columns(0).DataType)
                        .Columns(j).Caption = ColString("1477")
                    Case "NUMMER"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1478")
                    Case "BELEGKREIS"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("3841") 'Belegkreis
                    Case "FREMB_BELEG_NR"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("705") 'Fremdbelegnr    
                    Case "DATUM_RECH"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1479")
                    Case "KURZBEZEICHNUNG"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1480")
                    Case "ADRNUMMER"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1000")
                    Case "FIBU_DEBITORKONTO"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("115")
                    Case "FIBU_KREDITORKONTO"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("116")
                    Case "AUSRECH"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("3842") 'Ausgangsrechnung
                    Case "WBFBG"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("2776")

                        ' The forester-association column is shown only outside outgoing-invoice
                        ' mode, and only when one of the two options is on. AllowMove follows
                        ' visibility, so hidden columns cannot be dragged in.
                        If Not nurAusgangsrechnung AndAlso (btsiAuszahlungFBG.Checked OrElse btsiAusRechnung.Checked) Then
                            .Columns(j).Visible = True
                        Else
                            .Columns(j).Visible = False
                        End If
                        .Columns(j).OptionsColumn.AllowMove = .Columns(j).Visible

                    Case "T_GESCHAEFTSFALLLANG"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1082")
                    Case "AUSGANGSRECHNUNGNUMMER"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("2753")
                        ' The three outgoing-invoice columns hold values only in the AusRechnung
                        ' branch, and otherwise the query returns NULL for them.
                        .Columns(j).Visible = btsiAusRechnung.Checked AndAlso Not nurAusgangsrechnung
                        .Columns(j).OptionsColumn.AllowMove = .Columns(j).Visible

                    Case "AUSGANGSRECHNUNGKAEUFER"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("2754")
                        .Columns(j).Visible = btsiAusRechnung.Checked AndAlso Not nurAusgangsrechnung
                        .Columns(j).OptionsColumn.AllowMove = .Columns(j).Visible
                    Case "AUSGANGSRECHNUNGZAHLSTATUS"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("2755")
                        .Columns(j).Visible = btsiAusRechnung.Checked AndAlso Not nurAusgangsrechnung
                        .Columns(j).OptionsColumn.AllowMove = .Columns(j).Visible
                    Case "BRUTTOPREIS_SKONTO1"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1481")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "DATUM_SKONTO1"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1482")
                    Case "VERWENDUNGSZWECK"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("2935")
                    Case "BRUTTOPREIS_SKONTO2"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1483")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "DATUM_SKONTO2"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1484")
                    Case "BRUTTOPREIS"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1485")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "DATUM_NETTO"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1486")
                    Case "DATUM_ERST_ZAHL"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("2633")
                        Call C_GridDX.gvColumnFormat(.Columns(j), "dd.mm.yyyy")
                    Case "BERAITS_BEZAHLT"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1487")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "OFFENER_BETRAG"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1488")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "BETRAG_BANKEINZUG"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1489")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColNum("0.00")

                        ' Collection amount and date are shown only in the SEPA view for open
                        ' items, not in the Belege view.
                        .Columns(j).Visible = einzugsdatumEinblenden AndAlso Not btsiBelege.Checked
                        .Columns(j).OptionsColumn.AllowMove = einzugsdatumEinblenden AndAlso Not btsiBelege.Checked

                    Case "AUSDATUM"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("1878")
                        .Columns(j).ColumnEdit = C_GridDX.FormatColDate()

                        .Columns(j).Visible = einzugsdatumEinblenden AndAlso Not btsiBelege.Checked
                        .Columns(j).OptionsColumn.AllowMove = einzugsdatumEinblenden AndAlso Not btsiBelege.Checked

                    Case "DATUM_STORNO"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("864")
                        Call C_GridDX.gvColumnFormat(.Columns(j), "dd.mm.yyyy")
                    Case "BEMERKUNG_INTERN"
                        .Columns(j).OptionsColumn.AllowEdit = False
                        .Columns(j).Caption = ColString("707") 'bemerkung intern
                    Case "ID_RECH_KOPF"
                        .Columns(j).Caption = ColString("4486")
                    Case "MAXDATUM_ZAHL"

                        .Columns.Item(j).Caption = ColString("4157")
                    Case Else
                        ' Any field not listed above is hidden. This covers the selected columns
                        ' not handled above, such as VERWENDUNGSZWECK handled but future ones not.
                        .Columns(j).Visible = False
                End Select
            Next
        End With

        'Zwischensumme löschen
        gvJournal.ClearGrouping()

        ' Forces initialization so that the detail views exist in ViewCollection before the loop
        ' below changes them.
        gcJournal.ForceInitialize()

        'erhöht die Performance (verhindert zusätzliche leere Selektion)
        gvJournal.OptionsSelection.EnableAppearanceFocusedCell = False

        'Einstellen der Eigenschaften für alle Detailviews
        For j = 0 To gcJournal.ViewCollection.Count - 1
            ' The views here are made read-only and lose grouping and the group panel.
            Dim tGV = CType(gcJournal.ViewCollection.Item(j), GridView)
            tGV.OptionsBehavior.Editable = False
            tGV.OptionsView.ShowGroupPanel = False
            tGV.OptionsCustomization.AllowGroup = False
        Next

        'ermittelte PositionID fokussieren
        If pMainID <> 0 Then
            ' Searches from row handle 0 for the header with this ID in column ID_RECH_KOPF.
            ' Integer.MinValue means no match, and focus is left unchanged.
            intRowHandle = gvJournal.LocateByDisplayText(intRowHandle, gvJournal.Columns("ID_RECH_KOPF"), pMainID)
            If intRowHandle <> Integer.MinValue Then
                gvJournal.FocusedRowHandle = intRowHandle
                ' bolLoad is True only while the master row expands.
                If pDetailID > 0 Then
                    bolLoad = True
                    gvJournal.ExpandMasterRow(intRowHandle)
                    bolLoad = False
                    'Detailposition wird fokussiert 
                    gvJournal.GetDetailView(intRowHandle, 0).Focus()
                    ' focusedGv is read right after the detail view gets focus, so this lookup
                    ' depends on focusedGv referring to that detail view at this point. The
                    ' payment is found by its ID column.
                    intRowHandle = focusedGv.LocateByDisplayText(0, focusedGv.Columns("ID"), pDetailID)
                    If intRowHandle <> Integer.MinValue Then
                        focusedGv.FocusedRowHandle = intRowHandle
                    End If
                Else
                    gvJournal.ExpandMasterRow(intRowHandle)
                End If

            End If
        End If

        ' Re-enables the form buttons once the grid is loaded.
        EnableButtons(True)

        'Damit nachher auch die richtige Konfiguration gespeichert wird

        'Einzugsdatum anzeigen wurde angehakt
        Dim bolEinzug As Boolean = einzugsdatumEinblenden AndAlso Not btsiBelege.Checked

        'Checkbox FBG Auszahlung und AusRechnung wurde angekreuzt
        Dim bolFBG As Boolean = (btsiAuszahlungFBG.Checked Or btsiAusRechnung.Checked) AndAlso Not nurAusgangsrechnung

        ' Picks the layout key from the mode. "A" mode gives RJ99, and otherwise the two flags
        ' give RJ1 (neither), RJ2 (collection only), RJ33 (FBG/AusRechnung only) and RJ44 (both).
        ' The next refresh saves under this same key.
        If Mid(strKatAdr, 1, 1) = "A" Then
            LastGC = "RJ99"
        ElseIf Not bolEinzug AndAlso Not bolFBG Then
            LastGC = "RJ1"
        ElseIf bolEinzug AndAlso Not bolFBG Then
            LastGC = "RJ2"
        ElseIf Not bolEinzug AndAlso bolFBG Then
            LastGC = "RJ33"
        ElseIf bolEinzug Then
            If bolFBG Then
                LastGC = "RJ44"
            End If
        End If

        ' Applies the saved layout for the new key to the rebuilt grid.
        C_Position.LoadFormDX(LastGC, {gcJournal})
    End Sub

#End Region


End Class
