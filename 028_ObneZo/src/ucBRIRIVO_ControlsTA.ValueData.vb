' Fills the lookup editors of the transport-order control and reads the current order's row.
' ValueData builds one SQL query per editor and passes each, with its target control, to
' C_Comm.uchSQL. The three header-address editors share one query template, whose {0} is filled
' with a type number: 4, 10 and 1. RefreshData runs the stored procedure
' wfp_BRIRIVO_TRANSPORTAUFTRAG_SEL for ID_TransAuft, passes the resulting row to the two-argument
' RefreshData overload with True, and returns that row.
Imports LanviVo
Imports CalneRio
Imports ValvaLia
Imports DorlaVex
Imports ObraBex


Partial Public Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl


    Public Sub ValueData()
        ' The ACL organisation editor takes its query text from C_Uni.SQL_ACL_USER_ALL, called
        ' with False.
        C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))

        Dim sSQL As String

        '----------Holzsorte----------------------------
        sSQL = " Select T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG   FROM T_HOLZSORTE  " &
            "WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0  " &
            "ORDER BY T_HOLZSORTE.LDNR "
        ' Only wood types not flagged UNZULASSIG are listed, with NULL counted as 0, ordered by
        ' LDNR.
        C_Comm.uchSQL(uchHolzsorte, sSQL)

        '-----------Maßeinheit---------------------------
        sSQL = "Select T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME  " &
            "WHERE ISNULL(T_ME.UNZULASSIG,0)=0 And T_ME.HOLZ=1  " &
            "ORDER BY T_ME.LDNR "
        C_Comm.uchSQL(uchME, sSQL)

        '-----------Maßeinheit---------------------------
        sSQL = "Select T_ME.ID, T_ME.KURZ,T_ME.LANG  FROM T_ME  " &
            "WHERE ISNULL(T_ME.UNZULASSIG,0)=0 And T_ME.HOLZ=1  " &
            "ORDER BY T_ME.LDNR "
        ' The remaining-quantity unit editor gets the same query as uchME, so both list only units
        ' with HOLZ=1.
        C_Comm.uchSQL(uchRestMengeEinheit, sSQL)

        '-----------JALVEVIA Konfigs---------------------------
        sSQL = "Select JALVEVIA_APP_KONFIG_KOPF.ID, MODELS.NAME [LANG]  FROM JALVEVIA_APP_KONFIG_KOPF " &
               " INNER JOIN MODELS " &
               " On MODELS.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS " &
               " ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC, MODELS.NAME  "
        ' The inner join leaves out config heads with no matching model; global models sort first,
        ' then standard models, then by name.
        C_Comm.uchSQL(uchJALVEVIAKonfig, sSQL)

        sSQL =
        "Select ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG As KURZ  " &
        "FROM ADR WHERE ID In (  " &
        "Select ADR.ID FROM ADR  " &
        "LEFT JOIN ADR_KAT On ADR_KAT.ID_ADR = ADR.ID " &
        "LEFT JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " &
        "LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS On TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
        "WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP =9 Or  " &
        "ISNULL(ADR.IST_LOGISTIKKOORDINATOR,0) = 1 ) " &
        "ORDER BY ADR.KURZBEZEICHNUNG"
        ' An address qualifies if any of its categories maps to address type 9 or its
        ' IST_LOGISTIKKOORDINATOR flag is 1. The IN subquery lists each address once, even when
        ' several categories match.
        C_Comm.uchSQL(uchLogistikoordinator, sSQL)

        '******************** Kopfdaten *******************************
        sSQL = "Select ADR.ID, ADR.NUMMER,ADR.KURZBEZEICHNUNG  " &
            "FROM ADR WHERE ID In (  " &
            "Select ADR.ID FROM ADR  " &
            "LEFT JOIN ADR_KAT On ADR_KAT.ID_ADR = ADR.ID " &
            "LEFT JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS " &
            "LEFT JOIN TSP_T_KAT_ADRESS_JALVEVIA_ADRESS On TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_KAT_ADRESS = T_KAT_ADRESS.ID " &
            "WHERE TSP_T_KAT_ADRESS_JALVEVIA_ADRESS.ID_T_JALVEVIA_ADRESS_TYP ={0})"
        '================= Subliefreant =====================
        C_Comm.uchSQL(uchSublieferant, String.Format(sSQL, "4"))
        '----------------Supp.Ansprechpartner --------------
        C_Comm.uchSQL(uchLogistikansprechpartner, String.Format(sSQL, "10"))

        '------------ Logistikkunde -----------------
        C_Comm.uchSQL(uchKunde, String.Format(sSQL, "1"))

        '------------Transportmittel------------------------
        sSQL = "Select T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG " &
               "FROM T_TRANSPORTMITTEL " &
               "WHERE T_TRANSPORTMITTEL.UNZULASSIG=0 " &
               "ORDER BY T_TRANSPORTMITTEL.LDNR"
        ' Unlike the other lookups, UNZULASSIG is compared without ISNULL, so transport means
        ' whose flag is NULL are left out.
        C_Comm.uchSQL(uchTransportmittel, sSQL)
    End Sub

    Public Function RefreshData() As DataRow
        Dim sSQL As String

        Dim dtTrans As DataTable


        sSQL = "wfp_BRIRIVO_TRANSPORTAUFTRAG_SEL"

        ' ID_TransAuft selects the order row read by wfp_BRIRIVO_TRANSPORTAUFTRAG_SEL.
        Dim pars() As Microsoft.Data.SqlClient.SqlParameter =
            {C_Data.ParBindInt32("pID_TRANSPORTAUFTRAG", ID_TransAuft)}
        ' C_Data.Table runs the procedure with pID_TRANSPORTAUFTRAG bound as Int32.
        dtTrans = C_Data.Table(sSQL, pars)

        Dim drRefresh As DataRow
        ' If no row comes back, a blank detached row from the same table is used, so callers get a
        ' row with the expected columns rather than Nothing.
        If dtTrans.Rows.Count = 0 Then
            drRefresh = dtTrans.NewRow
        Else
            drRefresh = dtTrans.Rows(0)
        End If
        ' This clears only the local reference; drRefresh still belongs to its table.
        dtTrans = Nothing
        RefreshData(drRefresh, True)
        Return drRefresh
    End Function

End Class
