' Fills the tlAK tree list with the delivery-note lines and time entries that can be billed on
' invoice IdRechKopf, and marks the ones already on that invoice. RefreshTree builds one UNION ALL
' query from the filter controls, loads it through DorlaVex.C_Data.Table and walks the rows sorted
' by TYP, WK and DATUM. Each change of TYP opens a top node, and each change of WK opens an
' article node beneath it. Every row then becomes a detail node under the current article node.
' During the walk, line totals and quantities are summed into the open group nodes. After binding,
' each node's check box is set from its CHK value.
Imports System.ComponentModel

Partial Public Class F_Rech_Waren_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' An empty Value or ValueID on a filter control means no restriction. A non-zero
    ''' IdAauftragKopf pins every branch to that one order and overrides uchAuftrag_Kopf. IdRechKopf
    ''' decides which rows count as already billed here.
    ''' </summary>
    Private Sub RefreshTree()
        ' TYP 1 branch for valid delivery-note lines. DATUM takes the invoice date, then the
        ' booking date, then the voucher date, whichever is first non-null. The unit price is the
        ' stored net price for IST_NETTO articles. Otherwise it is the gross price divided by (100
        ' + VAT percent)/100 and rounded to two places, with a missing VAT rate counted as 0. The
        ' price category is the lowest one linked to the order, or 1 if none is linked. RECH_WAREN
        ' joins only to this invoice, so lines billed on another invoice drop out, and CHK is 1
        ' for lines already on this one.
        Dim SQLS As String = "Select 1 as TYP,WARENKATALOG.LANG AS WK,ISNULL(ISNULL(BELEGE_KOPF.DATUM_RECHNUNG, BELEGE_KOPF.DATUM_BUCHUNG), BELEGE_KOPF.DATUM) as DATUM, BELEGE_KOPF.NUMMER AS DETAIL, BELEGE.MENGE, T_ME.LANG ME, CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE ROUND(WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0)+100)/100),2) END PREIS_EINH_VERKAUF_NETTO,BELEGE.ID_WARENKATALOG,BELEGE.ID AS ID_TYP,(CASE WHEN RECH_WAREN.ID IS NULL THEN 0 ELSE 1 END) AS CHK,T_KLR_KOSTENTRAEGER.LANG As KOSTENTRAEGER,T_KLR_TAETIGKEIT.LANG as TAETIGKEIT,AUFTRAG_KOPF.NUMMER AUFTRAG,ISNULL(BELEGE.BEMERKUNG,BELEGE_KOPF.BEMERKUNG) BEMERKUNG " +
                      "From BELEGE_KOPF INNER JOIN BELEGE on BELEGE_KOPF.ID  = BELEGE.ID_BELEGE_KOPF AND BELEGE.UNZULASSIG = 0 AND BELEGE_KOPF.UNZULASSIG = 0 INNER JOIN WARENKATALOG  on WARENKATALOG.ID = BELEGE.ID_WARENKATALOG LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST INNER JOIN AUFTRAG_KOPF on AUFTRAG_KOPF.id = BELEGE.ID_AUFTRAG_KOPF LEFT JOIN (SELECT ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) AS ID_T_KAT_PREISE FROM AUFTRAG_T_KAT_PREISE GROUP BY ID_AUFTRAG_KOPF) AKP ON AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" +
                      " LEFT JOIN T_WAREN_GR on T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR LEFT JOIN T_ME on T_ME.ID = WARENKATALOG.ID_T_ME LEFT JOIN WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE , 1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & " AND " & "RECH_WAREN.ID = BELEGE.ID_RECH_WAREN LEFT JOIN T_KLR_KOSTENTRAEGER On T_KLR_KOSTENTRAEGER.ID = BELEGE.ID_T_KLR_KOSTENTRAEGER LEFT JOIN T_KLR_TAETIGKEIT on T_KLR_TAETIGKEIT.ID = BELEGE.ID_T_KLR_TAETIGKEIT where (BELEGE.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" & IIf(IdAauftragKopf = 0, MidetorNGgen.C_Selection.ACL("BELEGE_KOPF", LanviVo.C_SharedData.ID_ACL), "")
        ' Uses the same ISNULL chain as the DATUM column, so the date range filters on exactly the
        ' date that is shown and sorted.
        SQLS &= IIf(ucdVon.Value = "", "", " And ISNULL(ISNULL(BELEGE_KOPF.DATUM_RECHNUNG, BELEGE_KOPF.DATUM_BUCHUNG), BELEGE_KOPF.DATUM) >= " & CalbeTra.c_format.TransDate_toSQL(ucdVon.Value))

        SQLS &= IIf(ucdBis.Value = "", "", " And ISNULL(ISNULL(BELEGE_KOPF.DATUM_RECHNUNG, BELEGE_KOPF.DATUM_BUCHUNG), BELEGE_KOPF.DATUM) <= " & CalbeTra.c_format.TransDate_toSQL(ucdBis.Value))

        ' The order filter comes from IdAauftragKopf if it is set, otherwise from the order
        ' control if one is chosen. Project, Betriebsnr and customer each add a condition only
        ' when filled. The ACL clause was added above only when no fixed order is given.
        SQLS &= IIf(IdAauftragKopf = 0, IIf(uchAuftrag_Kopf.ValueID = "", "", " And BELEGE.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID), " And BELEGE.ID_AUFTRAG_KOPF = " & IdAauftragKopf) & IIf(uchProjekt.ValueID = "", "", " And BELEGE.ID_T_KLR_PROJEKT = " & uchProjekt.ValueID) & IIf(uchBetriebsNr.ValueID = "", "", " And BELEGE.ID_T_KLR_BETRIEBSNR = " & uchBetriebsNr.ValueID) & IIf(uchKunde.ValueID = "", "", " And BELEGE_KOPF.ID_ADR_ZAHLUNG = " & uchKunde.ValueID)

        ' Time entries are only added when no customer is chosen, because the customer filter
        ' applies to delivery-note heads only. All four following branches are TYP 2 and return
        ' the same columns in the same order as the first SELECT, which UNION ALL requires. Each
        ' branch keeps only entries not marked NICHT_VERRECHNEN. Without an order selection, each
        ' branch is limited to orders with no DATUM_ABSCHLIESEN, under the ACL.
        If uchKunde.ValueID = "" Then
            ' DB Arbeitszeiten
            SQLS &= " UNION ALL Select 2 as TYP,WARENKATALOG.LANG AS WK,ZEIT_ERFASSUNG.DATUM_BUCHUNG as DATUM,ADR.KURZBEZEICHNUNG AS DETAIL, " &
                "ZEIT_ERFASSUNG.MENGE,T_ME.LANG AS ME,CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE ROUND(WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0)+100)/100),2) END PREIS_EINH_VERKAUF_NETTO,MAIN.ID_WARENKATALOG,ZEIT_ERFASSUNG.ID AS ID_TYP,(CASE WHEN RECH_WAREN.ID IS NULL THEN 0 ELSE 1 END) AS CHK," &
                "T_KLR_KOSTENTRAEGER.LANG as KOSTENTRAEGER,T_KLR_TAETIGKEIT.LANG as TAETIGKEIT,AUFTRAG_KOPF.NUMMER AUFTRAG,ZEIT_ERFASSUNG.BEMERKUNG " &
                "FROM (Select ZEIT_ERFASSUNG.ID,AALL.ID_WARENKATALOG,ROW_NUMBER() OVER(PARTITION BY ZEIT_ERFASSUNG.ID ORDER BY AALL.DATUM_VON ASC) As RN From ZEIT_ERFASSUNG LEFT JOIN ADR_ARB_LOHN_LOHNGRUPPE AALL " &
                "On ZEIT_ERFASSUNG.DATUM_BUCHUNG BETWEEN AALL.DATUM_VON And AALL.DATUM_BIS And AALL.ID_ADR = ISNULL(ZEIT_ERFASSUNG.ID_ADR_ARB, 0) INNER JOIN ADR on ADR.ID = ZEIT_ERFASSUNG.ID_ADR_ARB " &
                "INNER JOIN T_KLR_LOHNARTEN LA On LA.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN And ISNULL(LA.ARBEITSZEITKONTO, 0) = 1 LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf &
                " AND RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN where ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF IN (" & IIf(IdAauftragKopf = 0, IIf(uchAuftrag_Kopf.ValueID = "", "SELECT AUFTRAG_KOPF.ID FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN Is NULL " & MidetorNGgen.C_Selection.ACL("AUFTRAG_KOPF", LanviVo.C_SharedData.ID_ACL), uchAuftrag_Kopf.ValueID), IdAauftragKopf) & ")" & " And (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" & IIf(uchProjekt.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT = " & uchProjekt.ValueID) & IIf(uchBetriebsNr.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR = " & uchBetriebsNr.ValueID)
            ' For working time, these date conditions are still inside the MAIN subquery, so they
            ' must be appended before the next statement closes it with ") MAIN". MAIN pairs each
            ' entry with the wage-group periods of its worker that cover the booking date.
            ' ROW_NUMBER ordered by DATUM_VON, together with RN = 1, keeps only the earliest
            ' period, so overlapping periods do not duplicate an entry. An entry with no matching
            ' period gets a null article and is dropped by the inner join to WARENKATALOG.
            SQLS &= IIf(ucdVon.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG >= " & CalbeTra.c_format.TransDate_toSQL(ucdVon.Value))

            ' After MAIN is closed, the outer query joins the entry again for its display columns
            ' and applies the NICHT_VERRECHNEN and billing-status conditions.
            SQLS &= IIf(ucdBis.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG <= " & CalbeTra.c_format.TransDate_toSQL(ucdBis.Value)) & ") MAIN" &
                " INNER JOIN ZEIT_ERFASSUNG ON ZEIT_ERFASSUNG.ID = MAIN.ID AND MAIN.RN = 1" &
                " INNER JOIN ADR on ADR.ID = ZEIT_ERFASSUNG.ID_ADR_ARB" &
                " INNER JOIN WARENKATALOG on WARENKATALOG.ID = MAIN.ID_WARENKATALOG" &
                " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST" &
                " INNER JOIN AUFTRAG_KOPF on AUFTRAG_KOPF.id = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                " LEFT JOIN (" &
                "SELECT ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) AS ID_T_KAT_PREISE" &
                " FROM AUFTRAG_T_KAT_PREISE" &
                " GROUP BY ID_AUFTRAG_KOPF) AKP ON AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                " LEFT JOIN T_WAREN_GR on T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                " LEFT JOIN T_ME on T_ME.ID = WARENKATALOG.ID_T_ME" &
                " LEFT JOIN WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE , 1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & " AND RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN" &
                " LEFT JOIN T_KLR_KOSTENTRAEGER On T_KLR_KOSTENTRAEGER.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER" &
                " LEFT JOIN T_KLR_TAETIGKEIT on T_KLR_TAETIGKEIT.ID = ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT" &
                " where (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL) AND ZEIT_ERFASSUNG.NICHT_VERRECHNEN = 0"

            ' SLA
            SQLS &= " UNION ALL Select 2 as TYP,WARENKATALOG.LANG AS WK,ZEIT_ERFASSUNG.DATUM_BUCHUNG as DATUM,ADR.KURZBEZEICHNUNG AS DETAIL, " &
                "ZEIT_ERFASSUNG.MENGE,T_ME.LANG AS ME,CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE ROUND(WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0)+100)/100),2) END PREIS_EINH_VERKAUF_NETTO,WARENKATALOG.ID as ID_WARENKATALOG,ZEIT_ERFASSUNG.ID AS ID_TYP,(CASE WHEN RECH_WAREN.ID IS NULL THEN 0 ELSE 1 END) AS CHK," &
                "T_KLR_KOSTENTRAEGER.LANG As KOSTENTRAEGER," &
                "T_KLR_TAETIGKEIT.LANG as TAETIGKEIT," &
                "AUFTRAG_KOPF.NUMMER AUFTRAG," &
                "ZEIT_ERFASSUNG.BEMERKUNG" &
                " FROM ZEIT_ERFASSUNG INNER JOIN T_KLR_LOHNARTEN LA On LA.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN And ISNULL(LA.ARBEITSZEITKONTO, 0) = 0 AND ISNULL(LA.SLA, 0) = 1" &
                " INNER JOIN ADR on ADR.ID = ZEIT_ERFASSUNG.ID_ADR_ARB" &
                " INNER JOIN WARENKATALOG on WARENKATALOG.ID = LA.ID_WARENKATALOG" &
                " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST" &
                " INNER JOIN AUFTRAG_KOPF on AUFTRAG_KOPF.id = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                " LEFT JOIN (" &
                "SELECT ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) AS ID_T_KAT_PREISE" &
                " FROM AUFTRAG_T_KAT_PREISE" &
                " GROUP BY ID_AUFTRAG_KOPF) AKP ON AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                " LEFT JOIN T_WAREN_GR on T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                " LEFT JOIN T_ME on T_ME.ID = WARENKATALOG.ID_T_ME" &
                " LEFT JOIN WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE , 1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & " AND RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN" &
                " LEFT JOIN T_KLR_KOSTENTRAEGER On T_KLR_KOSTENTRAEGER.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER" &
                " LEFT JOIN T_KLR_TAETIGKEIT on T_KLR_TAETIGKEIT.ID = ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT" &
                " where (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL) AND ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF IN (" & IIf(IdAauftragKopf = 0, IIf(uchAuftrag_Kopf.ValueID = "", "SELECT AUFTRAG_KOPF.ID FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN Is NULL " & MidetorNGgen.C_Selection.ACL("AUFTRAG_KOPF", LanviVo.C_SharedData.ID_ACL), uchAuftrag_Kopf.ValueID), IdAauftragKopf) & ")" &
                " AND ZEIT_ERFASSUNG.NICHT_VERRECHNEN = 0 " &
                " And (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" & IIf(uchProjekt.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT = " & uchProjekt.ValueID) & IIf(uchBetriebsNr.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR = " & uchBetriebsNr.ValueID)
            ' The SLA branch takes entries whose wage type has no working-time account flag but
            ' has the SLA flag. It prices them with the wage type's own article and shows the
            ' worker's short name as DETAIL. These date bounds belong to that branch's outer
            ' WHERE.
            SQLS &= IIf(ucdVon.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG >= " & CalbeTra.c_format.TransDate_toSQL(ucdVon.Value))

            SQLS &= IIf(ucdBis.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG <= " & CalbeTra.c_format.TransDate_toSQL(ucdBis.Value))

            ' Maschinenbuch
            SQLS &= " UNION ALL " &
                "Select 2 as TYP,WARENKATALOG.LANG AS WK,ZEIT_ERFASSUNG.DATUM_BUCHUNG as DATUM,MASCHINENBUCH.NAME AS DETAIL, " &
                "ZEIT_ERFASSUNG.MENGE,T_ME.LANG AS ME," &
                "CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE ROUND(WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0)+100)/100),2) END PREIS_EINH_VERKAUF_NETTO," &
                "WARENKATALOG.ID as ID_WARENKATALOG,ZEIT_ERFASSUNG.ID AS ID_TYP,(CASE WHEN RECH_WAREN.ID IS NULL THEN 0 ELSE 1 END) AS CHK," &
                "T_KLR_KOSTENTRAEGER.LANG As KOSTENTRAEGER," &
                "T_KLR_TAETIGKEIT.LANG as TAETIGKEIT," &
                "AUFTRAG_KOPF.NUMMER AUFTRAG," &
                "ZEIT_ERFASSUNG.BEMERKUNG" &
                " FROM ZEIT_ERFASSUNG" &
                " INNER JOIN T_KLR_LOHNARTEN LA On LA.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN And ISNULL(LA.ARBEITSZEITKONTO, 0) = 0 AND ISNULL(LA.SLA, 0) = 0 AND ISNULL(LA.MASCHINEN, 0) = 1" &
                " INNER JOIN MASCHINENBUCH  on MASCHINENBUCH.ID = ISNULL(ZEIT_ERFASSUNG.ID_MASCHINENBUCH,0)" &
                " INNER JOIN WARENKATALOG on WARENKATALOG.ID = MASCHINENBUCH.ID_WARENKATALOG" &
                " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST" &
                " INNER JOIN AUFTRAG_KOPF on AUFTRAG_KOPF.id = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                " LEFT JOIN (" &
                "SELECT ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) AS ID_T_KAT_PREISE" &
                " FROM AUFTRAG_T_KAT_PREISE" &
                " GROUP BY ID_AUFTRAG_KOPF) AKP ON AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                " LEFT JOIN T_WAREN_GR on T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                " LEFT JOIN T_ME on T_ME.ID = WARENKATALOG.ID_T_ME" &
                " LEFT JOIN WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE , 1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & " AND RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN" &
                " LEFT JOIN T_KLR_KOSTENTRAEGER On T_KLR_KOSTENTRAEGER.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER" &
                " LEFT JOIN T_KLR_TAETIGKEIT on T_KLR_TAETIGKEIT.ID = ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT" &
                " where (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" &
                " AND ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF IN (" & IIf(IdAauftragKopf = 0, IIf(uchAuftrag_Kopf.ValueID = "", "SELECT AUFTRAG_KOPF.ID FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN Is NULL " & MidetorNGgen.C_Selection.ACL("AUFTRAG_KOPF", LanviVo.C_SharedData.ID_ACL), uchAuftrag_Kopf.ValueID), IdAauftragKopf) & ")" &
                " AND ZEIT_ERFASSUNG.NICHT_VERRECHNEN = 0 " &
                " And (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" & IIf(uchProjekt.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT = " & uchProjekt.ValueID) & IIf(uchBetriebsNr.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR = " & uchBetriebsNr.ValueID)
            ' The machine branch takes wage types that are neither working-time nor SLA but carry
            ' the machine flag. The article and the DETAIL text come from the linked machine-book
            ' entry.
            SQLS &= IIf(ucdVon.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG >= " & CalbeTra.c_format.TransDate_toSQL(ucdVon.Value))

            SQLS &= IIf(ucdBis.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG <= " & CalbeTra.c_format.TransDate_toSQL(ucdBis.Value))

            ' Spesen
            SQLS &= " UNION ALL " &
                "Select 2 as TYP,WARENKATALOG.LANG AS WK,ZEIT_ERFASSUNG.DATUM_BUCHUNG as DATUM,WARENKATALOG.LANG AS DETAIL, " &
                "ZEIT_ERFASSUNG.MENGE,T_ME.LANG AS ME," &
                "CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO ELSE ROUND(WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO/((ISNULL(T_MWST.PROZENT,0)+100)/100),2) END PREIS_EINH_VERKAUF_NETTO," &
                "WARENKATALOG.ID as ID_WARENKATALOG,ZEIT_ERFASSUNG.ID AS ID_TYP,(CASE WHEN RECH_WAREN.ID IS NULL THEN 0 ELSE 1 END) AS CHK," &
                "T_KLR_KOSTENTRAEGER.LANG As KOSTENTRAEGER," &
                "T_KLR_TAETIGKEIT.LANG as TAETIGKEIT," &
                "AUFTRAG_KOPF.NUMMER AUFTRAG," &
                "ZEIT_ERFASSUNG.BEMERKUNG" &
                " FROM ZEIT_ERFASSUNG" &
                " INNER JOIN WARENKATALOG on WARENKATALOG.ID = ZEIT_ERFASSUNG.ID_WARENKATALOG" &
                " LEFT JOIN T_MWST ON T_MWST.ID = WARENKATALOG.ID_T_MWST" &
                " INNER JOIN AUFTRAG_KOPF on AUFTRAG_KOPF.id = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF" &
                " LEFT JOIN (" &
                "SELECT ID_AUFTRAG_KOPF, MIN(ID_T_KAT_PREISE) AS ID_T_KAT_PREISE" &
                " FROM AUFTRAG_T_KAT_PREISE" &
                " GROUP BY ID_AUFTRAG_KOPF) AKP ON AKP.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" &
                " LEFT JOIN T_WAREN_GR on T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR" &
                " LEFT JOIN T_ME on T_ME.ID = WARENKATALOG.ID_T_ME" &
                " LEFT JOIN WARENKATALOG_PREISE On WARENKATALOG_PREISE.ID_WARENKATALOG = WARENKATALOG.ID And ISNULL(AKP.ID_T_KAT_PREISE , 1) = WARENKATALOG_PREISE.ID_T_KAT_PREISE" &
                " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID_RECH_KOPF = " & IdRechKopf & " AND RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN" &
                " LEFT JOIN T_KLR_KOSTENTRAEGER On T_KLR_KOSTENTRAEGER.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER" &
                " LEFT JOIN T_KLR_TAETIGKEIT on T_KLR_TAETIGKEIT.ID = ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT" &
                " where (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" &
                " AND ZEIT_ERFASSUNG.NICHT_VERRECHNEN = 0 " &
                " AND ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF IN (" & IIf(IdAauftragKopf = 0, IIf(uchAuftrag_Kopf.ValueID = "", "SELECT AUFTRAG_KOPF.ID FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN Is NULL " & MidetorNGgen.C_Selection.ACL("AUFTRAG_KOPF", LanviVo.C_SharedData.ID_ACL), uchAuftrag_Kopf.ValueID), IdAauftragKopf) & ")" &
                " And (ZEIT_ERFASSUNG.ID_RECH_WAREN Is NULL OR RECH_WAREN.ID IS NOT NULL)" & IIf(uchProjekt.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT = " & uchProjekt.ValueID) & IIf(uchBetriebsNr.ValueID = "", "", " And ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR = " & uchBetriebsNr.ValueID)
            ' The expense branch has no wage-type condition. It takes the article straight from
            ' the time entry and repeats the article name as DETAIL.
            SQLS &= IIf(ucdVon.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG >= " & CalbeTra.c_format.TransDate_toSQL(ucdVon.Value))

            SQLS &= IIf(ucdBis.Value = "", "", " And ZEIT_ERFASSUNG.DATUM_BUCHUNG <= " & CalbeTra.c_format.TransDate_toSQL(ucdBis.Value))

        End If

        ' The ORDER BY sorts the whole union. The grouping loop below depends on this sort,
        ' because it detects group breaks only by comparing each row with the previous one.
        SQLS &= " ORDER BY TYP,WK,DATUM"

        ' The tree list nests the flat list itself. Each Record receives its own key and its
        ' parent key as the first two constructor arguments, and root nodes use parent 0.
        tlAK.KeyFieldName = "ID"
        tlAK.ParentFieldName = "PARENTID"

        ' RSID grows by one for every node of any level, so keys stay unique within one refresh.
        ' RSIDWaren holds the key of the current TYP node and RSIDTyp the key of the current
        ' article node.
        Dim myList As New BindingList(Of Record)
        Dim RSID As Integer = 0
        Dim RSIDWaren As Integer = 0
        Dim RSIDTyp As Integer = 0
        Dim RSIDDetail As Integer = 0
        ' INode1 and INode2 are list positions of the current TYP node and article node, used to
        ' write the running sums into them.
        Dim INode1 As Integer
        Dim INode2 As Integer
        ' Preis holds the line total of the current row, or Nothing when quantity or unit price is
        ' missing.
        Dim Preis As Decimal?
        Dim Dat As DataTable = DorlaVex.C_Data.Table(SQLS)
        For ii = 0 To Dat.Rows.Count - 1
            Dim RowD As DataRow = Dat.Rows(ii)
            ' Column 0 is TYP. For example, for rows with TYP 1, 1, 2, top nodes are created at
            ' rows 0 and 2 only. The top-node captions are read from ColString.
            If ii = 0 OrElse Dat.Rows(ii - 1).Item(0).ToString <> Dat.Rows(ii).Item(0).ToString Then
                RSID += 1
                RSIDWaren = RSID
                Dim Typ = Dat.Rows(ii).Item("TYP")

                If Typ = 1 Then
                    myList.Add(New Record(RSIDWaren, 0, ColString.Item("1679")))
                ElseIf Typ = 2 Then
                    myList.Add(New Record(RSIDWaren, 0, ColString.Item("1651")))
                End If
                '
                ' Summe Spalte
                '
                INode1 = myList.Count - 1
            End If
            ' Column 1 is WK. A new article node starts whenever TYP or WK changes, so the same
            ' article name under both types gives two separate nodes.
            If ii = 0 OrElse Dat.Rows(ii - 1).Item(0).ToString <> Dat.Rows(ii).Item(0).ToString OrElse Dat.Rows(ii - 1).Item(1).ToString <> Dat.Rows(ii).Item(1).ToString Then
                RSID += 1
                RSIDTyp = RSID
                Dim Typ = Dat.Rows(ii).Item("TYP")

                If Typ = 1 Then
                    myList.Add(New Record(RSIDTyp, RSIDWaren, RowD.Item("WK").ToString))
                ElseIf Typ = 2 Then
                    myList.Add(New Record(RSIDTyp, RSIDWaren, RowD.Item("WK").ToString))
                End If
                '
                ' Summe Spalte
                '
                INode2 = myList.Count - 1
            End If


            ' Each data row gets the next key and hangs under the current article node.
            RSID += 1
            RSIDDetail = RSID

            Preis = Nothing
            If Not IsDBNull(RowD.Item("MENGE")) AndAlso Not IsDBNull(RowD.Item("PREIS_EINH_VERKAUF_NETTO")) Then
                ' Quantity times unit price, formatted to two decimals and assigned back to the
                ' Decimal? variable. For example, 2.5 × 40 gives 100.00.
                Preis = CalbeTra.c_format.to_string(RowD.Item("MENGE") * RowD.Item("PREIS_EINH_VERKAUF_NETTO"), "0.00")
            End If

            ' For TYP 1, the first text column shows the voucher number and the third shows the
            ' article. For TYP 2, the first shows month/year and the third shows the worker,
            ' machine or article from DETAIL.
            Select Case Dat.Rows(ii).Item("TYP")
                Case 1
                    myList.Add(New Record(RSIDDetail, RSIDTyp, RowD.Item("DETAIL").ToString, IIf(IsDBNull(RowD.Item("DATUM")), Nothing, RowD.Item("DATUM")), RowD.Item("WK").ToString,
                                          IIf(IsDBNull(RowD.Item("MENGE")), Nothing, RowD.Item("MENGE")), RowD.Item("ME").ToString,
                                          IIf(IsDBNull(RowD.Item("PREIS_EINH_VERKAUF_NETTO")), Nothing, RowD.Item("PREIS_EINH_VERKAUF_NETTO")), Preis, CInt(RowD.Item("TYP")), CInt(RowD.Item("ID_TYP")), CInt("0" & RowD.Item("ID_WARENKATALOG").ToString), (RowD.Item("CHK") = 1), RowD.Item("KOSTENTRAEGER").ToString, RowD.Item("TAETIGKEIT").ToString, RowD.Item("AUFTRAG").ToString, RowD.Item("BEMERKUNG").ToString))

                Case 2
                    Dim Date1 = ""
                    If Not IsDBNull(RowD.Item("DATUM")) Then
                        Dim MyDate As Date = RowD.Item("DATUM")
                        ' Adding 100 pads the month to two digits: month 3 becomes 103, and the
                        ' last two characters give "03", followed by "/" and the year.
                        Dim MyMonth As Integer = MyDate.Month + 100
                        Date1 = Strings.Right(MyMonth.ToString, 2) & "/" & MyDate.Year
                    End If
                    ' CInt("0" & id) turns a null article id into 0 and leaves real ids unchanged,
                    ' for example "012" becomes 12.
                    myList.Add(New Record(RSIDDetail, RSIDTyp, Date1, IIf(IsDBNull(RowD.Item("DATUM")), Nothing, RowD.Item("DATUM")), RowD.Item("DETAIL").ToString,
                                        IIf(IsDBNull(RowD.Item("MENGE")), Nothing, RowD.Item("MENGE")), RowD.Item("ME").ToString,
                                        IIf(IsDBNull(RowD.Item("PREIS_EINH_VERKAUF_NETTO")), Nothing, RowD.Item("PREIS_EINH_VERKAUF_NETTO")), Preis, CInt(RowD.Item("TYP")), CInt(RowD.Item("ID_TYP")), CInt("0" & RowD.Item("ID_WARENKATALOG").ToString), (RowD.Item("CHK") = 1), RowD.Item("KOSTENTRAEGER").ToString, RowD.Item("TAETIGKEIT").ToString, RowD.Item("AUFTRAG").ToString, RowD.Item("BEMERKUNG").ToString))
            End Select
            '
            ' Summe Spalte
            '
            If Preis IsNot Nothing Then
                ' A group with no sum yet starts from 0. Both the TYP node and the article node
                ' receive the line total.
                myList(INode1).PREIS = IIf(IsNothing(myList(INode1).PREIS), 0, myList(INode1).PREIS) + Preis
                myList(INode2).PREIS = IIf(IsNothing(myList(INode2).PREIS), 0, myList(INode2).PREIS) + Preis
            End If
            ' Quantity is summed only on the article node, since only rows of one article share a
            ' unit. EINHEIT is taken from the latest row.
            If Not IsDBNull(RowD.Item("MENGE")) Then
                myList(INode2).MENGE = IIf(IsNothing(myList(INode2).MENGE), 0, myList(INode2).MENGE) + RowD.Item("MENGE")
                myList(INode2).EINHEIT = RowD.Item("ME").ToString
            End If
            ' One row that is not on this invoice clears CHK on both its TYP node and its article
            ' node. A parent can therefore only stay checked if no row beneath it is unchecked.
            If RowD.Item("CHK") = 0 Then
                myList(INode1).CHK = False
                myList(INode2).CHK = False
            End If
        Next
        Dat = Nothing
        ' Binding creates the tree nodes from myList through the key fields set above.
        tlAK.DataSource = myList
        ' Check boxes are set only after binding, because the nodes exist only then. Each node
        ' takes the CHK value of its record.
        For ii = 0 To tlAK.GetNodeList.Count - 1
            tlAK.GetNodeList.Item(ii).Checked = tlAK.GetNodeList.Item(ii).GetValue("CHK")
        Next
        tlAK.ExpandAll()
        ' Column widths are fitted only when there are rows to measure.
        If myList.Count > 0 Then
            tlAK.BestFitColumns()
        End If
    End Sub
End Class
