' Supplies the lookup lists and search dialogs for the selection controls of F_HAB_Anderung. Each
' ValueDataSource handler builds a SQL SELECT of ID, number or short code and long text, and hands
' it with its control to uchSQL. Each ValuePressCtrl handler opens a search form and sets
' ValuePressCtrlOK to "ID" only when that form reports success. Several lists depend on other
' controls: Erlosgruppe, Kostentrager, BetriebsNrHab and ProjektHab narrow to the chosen
' Auftrag_Kopf; Holzart, Gkl and Stkl narrow to the chosen Holzsorte; Quasator and Gemarkung
' narrow to the chosen Waldbesitzer. A change of either Waldbesitzer control rechecks Quasator and
' Gemarkung.
Imports LanviVo
Imports MidetorNGgen
Imports CalneRio
Imports DorlaVex
Imports LanviVo.C_Comm

Partial Public Class F_HAB_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        ' uchWaldbesitzerLos takes priority; uchWaldbesitzer is used only while the Los control is
        ' empty. The ACL passed on is the one chosen in uchACL, with the same Los-first pattern
        ' for the owner.
        uchSQL(uchQuasator, c_hab.GetQuasatorDatasource(If(uchWaldbesitzerLos.ValueID = "", uchWaldbesitzer.ValueID, uchWaldbesitzerLos.ValueID), uchACL.ValueID))
    End Sub

    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim Abfrage As String = ""

        ' Offers only Auftrag_Kopf rows whose DATUM_ABSCHLIESEN is still null, filtered by the
        ' fragment C_Selection.ACL returns for the chosen ACL. When uchACL is empty, the
        ' form-level ID_ACL is used. The leading "0" keeps the argument numeric-looking, e.g. "7"
        ' becomes "07".
        Abfrage = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG FROM AUFTRAG_KOPF " &
              "WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " & C_Selection.ACL("AUFTRAG_KOPF", "0" & If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) &
             " ORDER BY AUFTRAG_KOPF.NUMMER"

        uchSQL(uchAuftrag_Kopf, Abfrage)
    End Sub

    Private Sub uchErlosruppe_ValueDataSource() Handles uchErlosgruppe.ValueDataSource
        Dim Abfrage As String = ""
        ' With no Auftrag chosen, the list shows all allowed Erlosgruppen that either have no ACL
        ' or pass the ACL test. With an Auftrag chosen, it shows only those linked to that Auftrag
        ' through AUFTRAG_T_KLR_ERLOESGRUPPE.
        If uchAuftrag_Kopf.ValueID = "" Then
            Abfrage = "SELECT T_KLR_ERLOESGRUPPE.ID, T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG FROM T_KLR_ERLOESGRUPPE " &
              "WHERE T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 AND (T_KLR_ERLOESGRUPPE.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_ERLOESGRUPPE", "0" & If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)), 6) & ") ORDER BY T_KLR_ERLOESGRUPPE.LDNR"
        Else
            ' This branch runs only with a non-empty ValueID, so the "0" prefix only pads the
            ' number, e.g. "42" gives "= 042", which is 42.
            Abfrage = "SELECT T_KLR_ERLOESGRUPPE.ID,  T_KLR_ERLOESGRUPPE.NUMMER,T_KLR_ERLOESGRUPPE.LANG FROM T_KLR_ERLOESGRUPPE " &
             "INNER JOIN AUFTRAG_T_KLR_ERLOESGRUPPE On AUFTRAG_T_KLR_ERLOESGRUPPE.ID_T_KLR_ERLOESGRUPPE = T_KLR_ERLOESGRUPPE.ID " &
             "WHERE AUFTRAG_T_KLR_ERLOESGRUPPE.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " AND T_KLR_ERLOESGRUPPE.UNZULASSIG = 0 ORDER BY T_KLR_ERLOESGRUPPE.LDNR"
        End If

        uchSQL(uchErlosgruppe, Abfrage)
    End Sub

    Private Sub uchKostentrager_ValueDataSource() Handles uchKostentrager.ValueDataSource
        Dim Abfrage As String = ""
        ' Same two-way choice as for Erlosgruppe, here using the AUFTRAG_T_KLR_KOSTENTRAEGER link
        ' table.
        If uchAuftrag_Kopf.ValueID = "" Then
            Abfrage = "SELECT T_KLR_KOSTENTRAEGER.ID, T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER " &
              "WHERE T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 AND (T_KLR_KOSTENTRAEGER.ID_ACL IS NULL OR " &
              Mid(C_Selection.ACL("T_KLR_KOSTENTRAEGER", "0" & If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)), 6) & ") ORDER BY T_KLR_KOSTENTRAEGER.LDNR"
        Else
            Abfrage = "SELECT T_KLR_KOSTENTRAEGER.ID,  T_KLR_KOSTENTRAEGER.NUMMER,T_KLR_KOSTENTRAEGER.LANG FROM T_KLR_KOSTENTRAEGER " &
             "INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID " &
             "WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & uchAuftrag_Kopf.ValueID & " AND T_KLR_KOSTENTRAEGER.UNZULASSIG = 0 ORDER BY T_KLR_KOSTENTRAEGER.LDNR"
        End If

        uchSQL(uchKostentrager, Abfrage)
    End Sub

    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        ' Assigning ValueID to an Integer is an implicit string conversion. The guard keeps an
        ' empty string from being converted, which would throw, so AdrID stays 0 when no owner is
        ' chosen.
        Dim AdrID As Integer = 0
        If (uchWaldbesitzer.ValueID <> "" Or uchWaldbesitzerLos.ValueID <> "") Then
            AdrID = If(uchWaldbesitzerLos.ValueID = "", uchWaldbesitzer.ValueID, uchWaldbesitzerLos.ValueID)
        End If

        Dim F_Suchen As New F_A_T_QUASATOR

        ' The search form receives the current Quasator ID, the owner ID and the effective ACL.
        ' ValuePressCtrlOK is set only on a True result.
        If F_Suchen.RunHelp(uchQuasator.ValueID, AdrID, If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) = True Then
            uchQuasator.ValuePressCtrlOK = "ID"
        End If
        ' The search form is disposed whether or not a value was picked.
        F_Suchen.Dispose()
    End Sub

    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        Dim AdrID As Integer = 0
        If (uchWaldbesitzer.ValueID <> "" Or uchWaldbesitzerLos.ValueID <> "") Then
            AdrID = If(uchWaldbesitzerLos.ValueID = "", uchWaldbesitzer.ValueID, uchWaldbesitzerLos.ValueID)
        End If

        ' Passes the owner ID to c_hab.GetGemerkungDatasource, with 0 when neither owner control
        ' has a value.
        uchSQL(uchGemarkung, c_hab.GetGemerkungDatasource(AdrID))
    End Sub

    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Dim AdrID As Integer = 0
        If (uchWaldbesitzer.ValueID <> "" Or uchWaldbesitzerLos.ValueID <> "") Then
            AdrID = If(uchWaldbesitzerLos.ValueID = "", uchWaldbesitzer.ValueID, uchWaldbesitzerLos.ValueID)
        End If
        Dim F_Suchen As New F_A_T_GEMARKUNG

        ' Unlike the Quasator search, this call passes the literal "HAB" instead of an ACL ID.
        If F_Suchen.RunHelp(uchGemarkung.ValueID, AdrID, "HAB") = True Then
            uchGemarkung.ValuePressCtrlOK = "ID"
        End If
        F_Suchen.Dispose()
    End Sub

    Private Sub uchBetriebsNrHab_ValueDataSource() Handles uchBetriebsNrHab.ValueDataSource
        Dim Abfrage As String = ""
        ' Same Auftrag-dependent choice as above, using AUFTRAG_T_KLR_BETRIEBSNR. Here the ACL ID
        ' goes to C_Selection.ACL without the "0" prefix.
        If uchAuftrag_Kopf.ValueID = "" Then
            Abfrage = "SELECT T_KLR_BETRIEBSNR.ID, T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG FROM T_KLR_BETRIEBSNR " &
              "WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " &
              Mid(C_Selection.ACL("T_KLR_BETRIEBSNR", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)), 6) & ") ORDER BY T_KLR_BETRIEBSNR.LDNR"

        Else
            Abfrage = "SELECT T_KLR_BETRIEBSNR.ID,  T_KLR_BETRIEBSNR.NUMMER,T_KLR_BETRIEBSNR.LANG FROM T_KLR_BETRIEBSNR " &
             "INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID " &
             "WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID & " AND T_KLR_BETRIEBSNR.UNZULASSIG = 0 ORDER BY T_KLR_BETRIEBSNR.LDNR"

        End If


        uchSQL(uchBetriebsNrHab, Abfrage)
    End Sub

    Private Sub uchProjektHab_ValueDataSource() Handles uchProjektHab.ValueDataSource
        Dim Abfrage As String = ""

        ' Same pattern for projects, using AUFTRAG_T_KLR_PROJEKT.
        If uchAuftrag_Kopf.ValueID = "" Then
            Abfrage = "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG FROM T_KLR_PROJEKT " &
              "WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND (T_KLR_PROJEKT.ID_ACL IS NULL OR " &
              Mid(C_Selection.ACL("T_KLR_PROJEKT", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)), 6) & ") ORDER BY T_KLR_PROJEKT.LDNR"
        Else
            Abfrage = "SELECT T_KLR_PROJEKT.ID,  T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG FROM T_KLR_PROJEKT " &
             "INNER JOIN AUFTRAG_T_KLR_PROJEKT On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " &
             "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & uchAuftrag_Kopf.ValueID & " AND T_KLR_PROJEKT.UNZULASSIG = 0 ORDER BY T_KLR_PROJEKT.LDNR"

        End If


        uchSQL(uchProjektHab, Abfrage)
    End Sub

    Private Sub uchHolzsorte_ValueDataSource() Handles uchHolzsorte.ValueDataSource
        ' Lists only Holzsorten linked in TSP_ERFASSART_HS to the chosen Erfassungsart. With none
        ' chosen, the condition reads "= 0".
        Dim Abfrage As String = " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG   " &
              "FROM T_HOLZSORTE " &
              " LEFT JOIN TSP_ERFASSART_HS ON ID_T_HOLZSORTE = T_HOLZSORTE.ID" &
              " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 And ID_T_ERFASSUNGSART = 0" & uchErfassungsart.ValueID &
              " ORDER BY T_HOLZSORTE.LDNR "
        uchSQL(uchHolzsorte, Abfrage)
    End Sub

    Private Sub uchHolzart_ValueDataSource() Handles uchHolzart.ValueDataSource
        ' Holzarten are limited to those linked to the chosen Holzsorte in TSP_HS_HA.
        Dim Abfrage As String = " SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG   " &
              "FROM T_HOLZART " &
              " LEFT JOIN TSP_HS_HA ON ID_T_HOLZART = T_HOLZART.ID" &
              " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID &
              " ORDER BY T_HOLZART.LDNR "

        uchSQL(uchHolzart, Abfrage)
    End Sub

    Private Sub uchGkl_ValueDataSource() Handles uchGkl.ValueDataSource
        Dim Abfrage As String

        ' Without a chosen Holzsorte, the query offers only GKL entries valid for every Holzsorte
        ' found among the HAB rows whose IDs sit in the temporary table #tmp_Ander. Subquery A
        ' counts, per GKL, how many of those Holzsorten link to it; B counts the distinct
        ' Holzsorten. Only GKL entries whose count equals B survive. Example: rows with Holzsorten
        ' 3 and 7 give B = 2; a GKL linked to both has count 2 and is kept, one linked only to 3
        ' has count 1 and is dropped.
        If uchHolzsorte.ValueID = "" Then
            Abfrage = "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " &
                      "FROM (SELECT TSP_HS_GKL.ID_T_GKL,count(TSP_HS_GKL.ID_T_GKL) CNT FROM TSP_HS_GKL WHERE TSP_HS_GKL.ID_T_HOLZSORTE IN " &
                                        "(SELECT HAB.ID_T_HOLZSORTE FROM #tmp_Ander INNER JOIN HAB ON HAB.ID = #tmp_Ander.ID) " &
                                        "GROUP BY TSP_HS_GKL.ID_T_GKL) A " &
                         "INNER JOIN (SELECT COUNT(DISTINCT HAB.ID_T_HOLZSORTE) CNT FROM #tmp_Ander INNER JOIN HAB ON HAB.ID = #tmp_Ander.ID) B ON A.CNT = B.CNT " &
                          "INNER JOIN T_GKL ON T_GKL.ID = A.ID_T_GKL AND ISNULL(T_GKL.UNZULASSIG, 0) = 0 ORDER BY T_GKL.LDNR"

        Else
            ' With a Holzsorte chosen, the list is simply the GKL entries linked to it in
            ' TSP_HS_GKL.
            Abfrage = "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " &
              "FROM T_GKL " &
              " LEFT JOIN TSP_HS_GKL ON ID_T_GKL = T_GKL.ID" &
              " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID &
              " ORDER BY T_GKL.LDNR"
        End If

        uchSQL(uchGkl, Abfrage)
    End Sub

    Private Sub uchStkl_ValueDataSource() Handles uchStkl.ValueDataSource
        ' Stkl entries are limited to those linked to the chosen Holzsorte in TSP_HS_STKL.
        Dim Abfrage As String = " SELECT T_STKL.ID, T_STKL.KURZ,T_STKL.LANG   " &
                      "FROM T_STKL " &
                       " LEFT JOIN TSP_HS_STKL ON ID_T_STKL = T_STKL.ID" &
                       " WHERE ISNULL(T_STKL.UNZULASSIG, 0) = 0 And ID_T_HOLZSORTE = 0" & uchHolzsorte.ValueID &
                       " ORDER BY T_STKL.LDNR "

        uchSQL(uchStkl, Abfrage)
    End Sub

    Private Sub uchRelTable1Polter_ValueDataSource() Handles uchRelTable1Polter.ValueDataSource
        ' The three Polter relation pickers differ only in POS (1, 2 or 3) in EINST_REL_POS for
        ' MODUL 'POLTER'. STANDART is returned as _STANDART, with null turned into 0.
        uchSQL(uchRelTable1Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG" &
                  " , ISNULL(T_RELTABLE.STANDART,0) _STANDART" &
                  " FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                  " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 1) " & C_Selection.ACL("T_RELTABLE", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) &
                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable2Polter_ValueDataSource() Handles uchRelTable2Polter.ValueDataSource
        uchSQL(uchRelTable2Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG" &
                  " , ISNULL(T_RELTABLE.STANDART,0) _STANDART" &
                  " FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                  " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 2) " & C_Selection.ACL("T_RELTABLE", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) &
                  " ORDER BY T_RELTABLE.LDNR")
    End Sub
    Private Sub uchRelTable3Polter_ValueDataSource() Handles uchRelTable3Polter.ValueDataSource
        uchSQL(uchRelTable3Polter, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG" &
                  ", ISNULL(T_RELTABLE.STANDART,0) _STANDART" &
                  " FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0" &
                  " AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'POLTER' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", If(uchACL.ValueID = "", ID_ACL, uchACL.ValueID)) &
                  " ORDER BY T_RELTABLE.LDNR")
    End Sub


    Private Sub uchWaldbesitzer_ValueDataSource() Handles uchWaldbesitzer.ValueDataSource
        Dim sFrom As String = ""
        Dim sWhere As String = ""
        ' sFrom and sWhere start empty and are read after this call, which supplies the FROM
        ' clause and filter for "ADR_WALDB_HELP". WHERE is added only when the filter is
        ' non-empty. Here the form-level ID_ACL is used, not uchACL.
        C_Selection.MainFromWhere("ADR_WALDB_HELP", sFrom, sWhere, ID_ACL)

        C_Comm.uchSQL(uchWaldbesitzer, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sFrom & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchWaldbesitzer_ValuePressCtrl() Handles uchWaldbesitzer.ValuePressCtrl
        Dim F_Suchen As New F_Adresse_Suchen

        ' The address search uses the same "ADR_WALDB_HELP" selection and form-level ID_ACL as the
        ' list above.
        If F_Suchen.Run(uchWaldbesitzer.ValueID, "ADR_WALDB_HELP", ID_ACL) = True Then
            uchWaldbesitzer.ValuePressCtrlOK = "ID"
        End If
        F_Suchen.Dispose()
    End Sub

    Private Sub uchWaldbesitzer_ValueChanged() Handles uchWaldbesitzer.ValueChanged
        ' COUNT always returns exactly one row, so Rows(0)(0) exists. It counts Quasator entries
        ' whose owner differs from the new one, taken from all HAB rows under the same HAB_KOPF as
        ' any record in #tmp_Ander. A non-zero count only shows message IN-HE-07; the change
        ' itself is not undone.
        If uchWaldbesitzer.ValueID <> "" Then
            'wenn holen neuer waldbesitzer ungleich alten
            If C_Data.Table("SELECT COUNT(T_QUASATOR.ID) FROM HAB_KOPF " &
                            " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                            " INNER JOIN HAB on HAB.ID_HAB_KOPF = HAB_KOPF.ID " &
                            " INNER JOIN T_QUASATOR on T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                            " WHERE HAB_KOPF.ID IN (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander))" &
                            " And T_QUASATOR.ID_ADR_WB <> " & uchWaldbesitzer.ValueID).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("IN-HE-07", vbInformation, "", "")
            End If

        End If
        uchQuasator.ValueCheck()
        uchGemarkung.ValueCheck()
    End Sub

    Private Sub uchWaldbesitzerLos_ValueDataSource() Handles uchWaldbesitzerLos.ValueDataSource
        Dim sFrom As String = ""
        Dim sWhere As String = ""
        C_Selection.MainFromWhere("ADR_WALDB_HELP", sFrom, sWhere, ID_ACL)

        C_Comm.uchSQL(uchWaldbesitzerLos, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & sFrom & IIf(sWhere = "", "", " WHERE " & sWhere))
    End Sub

    Private Sub uchWaldbesitzerLos_ValuePressCtrl() Handles uchWaldbesitzerLos.ValuePressCtrl
        Dim F_Suchen As New F_Adresse_Suchen

        If F_Suchen.Run(uchWaldbesitzerLos.ValueID, "ADR_WALDB_HELP", ID_ACL) = True Then
            uchWaldbesitzerLos.ValuePressCtrlOK = "ID"
        End If
        F_Suchen.Dispose()
    End Sub

    Private Sub uchWaldbesitzerLos_ValueChanged() Handles uchWaldbesitzerLos.ValueChanged
        ' Same check as for uchWaldbesitzer, but grouped by HAB.ID_LOS_KOPF through HAB_LOS_KOPF,
        ' with no HAB_KOPF_DEF join.
        If uchWaldbesitzerLos.ValueID <> "" Then
            'wenn holen neuer waldbesitzer ungleich alten
            If C_Data.Table("Select COUNT(T_QUASATOR.ID) FROM HAB_LOS_KOPF" &
                            " INNER JOIN HAB On HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
                            " INNER JOIN T_QUASATOR On T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                            " WHERE HAB_LOS_KOPF.ID IN (SELECT DISTINCT ID_LOS_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander))" &
                            " And T_QUASATOR.ID_ADR_WB <> " & uchWaldbesitzerLos.ValueID).Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("IN-HE-07", vbInformation, "", "")
            End If
        End If
        uchQuasator.ValueCheck()
        uchGemarkung.ValueCheck()
    End Sub

    Private Sub F_HAB_Anderung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Hands the form to C_Position.SaveFormDX each time it closes.
        C_Position.SaveFormDX(Me)
    End Sub

End Class
