' Gives the form's lookup controls their SQL row sources and pairs each address role with a list
' query and a search dialog. ValueData passes a fixed query to each control through C_Comm.uchSQL,
' then calls ValueDataRelated last. Each address lookup has two handlers. The ValueDataSource
' handler builds its list from the FROM and WHERE parts that C_Selection.MainFromWhere returns for
' a role key and the form's ACL id. The ValuePressCtrl handler opens F_Adresse_Suchen with that
' same key and ACL id, and sets ValuePressCtrlOK to "ID" only when the dialog returns True.
Imports DevExpress.XtraGrid
Imports ObraBex
Imports LanviVo
Imports CalneRio
Imports MidetorNGgen
Imports WfpNGgen

Partial Public Class F_BRIRIVO_TA_Anderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Every query set here selects an ID column first, followed by display columns such as KURZ
    ''' and LANG or number and name.
    ''' </summary>
    Private Sub ValueData()
        ' The ACL lookup takes its query from the shared C_Uni builder instead of inline SQL.
        C_Comm.uchSQL(uchACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
        ' lsTmp holds each of the two long queries below before it is passed to its control.
        Dim lsTmp = ""

        ' ISNULL(UNZULASSIG, 0) = 0 treats a NULL flag as allowed, so only rows explicitly flagged
        ' non-zero are hidden; rows are ordered by LDNR.
        C_Comm.uchSQL(uchHolzsorte, " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
                                    " FROM T_HOLZSORTE " &
                                    " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0 ORDER BY T_HOLZSORTE.LDNR ")


        'Ist nur Holzme zulässig
        C_Comm.uchSQL(uchME, "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG" &
                         " FROM T_ME " &
                         " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1" &
                         " ORDER BY T_ME.LDNR ")
        ' The remaining-quantity unit list uses the same filter as uchME, so both offer exactly
        ' the units with HOLZ = 1; a change to one query should be made to both.
        C_Comm.uchSQL(uchRestMengeEinheit, "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG" &
                         " FROM T_ME " &
                         " WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND T_ME.HOLZ=1" &
                         " ORDER BY T_ME.LDNR ")

        ' This filter compares UNZULASSIG = 0 without ISNULL, so a transport means whose flag is
        ' NULL is left out, unlike in the wood sort and unit lists.
        C_Comm.uchSQL(uchTransportmittel, "SELECT T_TRANSPORTMITTEL.ID,T_TRANSPORTMITTEL.KURZ,T_TRANSPORTMITTEL.LANG" &
                                      " FROM T_TRANSPORTMITTEL" &
                                      " WHERE T_TRANSPORTMITTEL.UNZULASSIG=0" &
                                      " ORDER BY T_TRANSPORTMITTEL.LDNR")

        ' Lists ready notices that are not templates, not cancelled, released, and still have open
        ' quantity. Open quantity is the released quantity, or the total when that is NULL, minus
        ' the summed MENGE of non-cancelled transport orders. Example: released NULL, total 100,
        ' orders 60 gives 40 and the row is shown; orders summing 100 give 0 and it is hidden.
        ' Cancelling an order drops it from the sum and can bring the notice back. Column headings
        ' come from Me.ColString keys in brackets.
        lsTmp = "SELECT BEREITSMELDUNG.ID  " &
        ", BEREITSMELDUNG.NUMMER  " &
        "," & vbTab & " BEREITSMELDUNG.NUMMER_EXTERN " &
        "[" & Me.ColString("2228") & "] " &
        ", " &
        " BEREITSMELDUNG.DATUM_VON  " &
        "[" & Me.ColString("2229") & "] " &
        ",BEREITSMELDUNG.DATUM_BIS " &
        "[" & Me.ColString("2230") & "] " &
        ", " &
        " VERTRAG_KOPF.NUMMER " &
        "[" & Me.ColString("2194") & "]  " &
        "," &
        " BEREITSMELDUNG.MENGE_FREIG_ABFRACHT " &
        "[" & Me.ColString("2234") & "] " &
        ",BEREITSMELDUNG.MENGE_GESAMT [" & Me.ColString("2233") & "] " &
        ",BEREITSMELDUNG.MENGE_TAG [" & Me.ColString("2235") & "] " &
        ", " &
        " T_ME.KURZ  " &
        "[" & Me.ColString("511") & "]  " &
        " FROM BEREITSMELDUNG " &
        " LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG " &
        " WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL " &
        " GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID " &
        " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF " &
        " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART " &
        " LEFT JOIN ADR ADR_KUNDE ON ADR_KUNDE.ID = BEREITSMELDUNG.ID_ADR_KUNDE " &
        " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = BEREITSMELDUNG.ID_ADR_EINKAUFER " &
        " LEFT JOIN ADR ADR_LIEFERANT ON ADR_LIEFERANT.ID = BEREITSMELDUNG.ID_ADR_LIEFERANT " &
        " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = BEREITSMELDUNG.ID_ADR_LAGERPLATZ " &
        " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID = BEREITSMELDUNG.ID_ADR_SUBLIEFERANT " &
        " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKKOORDINATOR " &
        " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKANSPRECHPARTNER " &
        " LEFT JOIN ADR ADR_TRANSPORTER ON ADR_TRANSPORTER.ID = BEREITSMELDUNG.ID_ADR_TRANSPORTER " &
        " LEFT JOIN ADR ADR_LIEFERUNG ON ADR_LIEFERUNG.ID = BEREITSMELDUNG.ID_ADR_LIEFERUNG " &
        " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = BEREITSMELDUNG.ID_T_TRANSPORTMITTEL " &
        " LEFT JOIN T_ME ON T_ME.ID = BEREITSMELDUNG.ID_T_ME " &
        " LEFT JOIN T_HOLZART ON T_HOLZART.ID = BEREITSMELDUNG.ID_T_HOLZART " &
        " LEFT JOIN T_GKL ON T_GKL.ID = BEREITSMELDUNG.ID_T_GKL " &
        " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = BEREITSMELDUNG.ID_T_HOLZSORTE " &
        " WHERE BEREITSMELDUNG.IST_VORLAGE =0 AND ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0) >0" &
        " AND BEREITSMELDUNG.DATUM_STORNO IS NULL AND BEREITSMELDUNG.DATUM_FREIGABE IS NOT NULL"

        ' The ready-notice lookup is given the query just built in lsTmp.
        C_Comm.uchSQL(uchBereitsmeldungNr, lsTmp)

        ' The LEFT JOIN keeps storage places that have no matching address, with empty number and
        ' name columns; headings are fixed text here rather than ColString values.
        C_Comm.uchSQL(uchAbfOrt, "SELECT ADR_LAGERPLATZ.ID, ADR_LAGERPLATZ.LAGERNAME AS 'Abfrachtungs Ort',ADR.NUMMER AS 'Adresse Nummer',ADR.KURZBEZEICHNUNG 'Adresse Name' " &
                         " FROM ADR_LAGERPLATZ" &
                         " LEFT JOIN ADR ON ADR.ID = ADR_LAGERPLATZ.ID_ADR" &
                         " WHERE ADR_LAGERPLATZ.UNZULASSIG = 0")


        ' The INNER JOIN drops config heads with no matching MODELS row. DESC on GLOBAL_MODEL and
        ' then STANDART puts flagged models first, and the name orders ties; the model name is
        ' aliased LANG like the other lookups' text column.
        lsTmp = "SELECT JALVEVIA_APP_KONFIG_KOPF.ID, MODELS.NAME [LANG] " &
            " FROM JALVEVIA_APP_KONFIG_KOPF " &
            " INNER JOIN MODELS " &
            " ON MODELS.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS " &
            " ORDER BY MODELS.GLOBAL_MODEL DESC,MODELS.STANDART DESC, MODELS.NAME  "


        C_Comm.uchSQL(uchJALVEVIAKonfig, lsTmp)

        ' Runs only after every lookup above has its row source.
        ValueDataRelated()

    End Sub

    ''' <summary>
    ''' Each address role uses its own selection key. Buyer is ADR_JALVEVIA_2, customer 1, supplier 3,
    ''' sub-supplier 4, logistics coordinator 9, logistics contact 10, carrier 6, delivery address
    ''' 12, driver 7, pickup address 8 and freight payer 11. The key in a ValueDataSource handler
    ''' must match the one passed to F_Adresse_Suchen in the paired ValuePressCtrl handler, or the
    ''' list and the search dialog offer different addresses.
    ''' </summary>
    Private Sub uchEinkaufer_ValueDataSource() Handles uchEinkaufer.ValueDataSource
        ' Both strings start empty and are read back after MainFromWhere, which supplies the FROM
        ' source and the filter for the role key and ACL id.
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_2_HELP", lsFrom, lsWhere, Me.GetAclID())
        ' An empty lsWhere adds no WHERE clause, so the query is just the selected columns FROM
        ' lsFrom; the FROM part must expose an ADR alias for ADR.ID, NUMMER and KURZBEZEICHNUNG to
        ' resolve.
        C_Comm.uchSQL(uchEinkaufer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    ''' <summary>
    ''' The dialog starts from the control's current ValueID. A True result sets ValuePressCtrlOK to
    ''' "ID", while a False result leaves it unset; the dialog is disposed once Run returns in
    ''' either case.
    ''' </summary>
    Private Sub uchEinkaufer_ValuePressCtrl() Handles uchEinkaufer.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchEinkaufer.ValueID, "ADR_JALVEVIA_2_HELP", Me.GetAclID()) Then
            uchEinkaufer.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Same pattern as the buyer lookup, with the customer key used in both handlers.
    ''' </summary>
    Private Sub uchKunde_ValueDataSource() Handles uchKunde.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_1_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchKunde, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchKunde_ValuePressCtrl() Handles uchKunde.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchKunde.ValueID, "ADR_JALVEVIA_1_HELP", Me.GetAclID()) Then
            uchKunde.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Supplier list and dialog share one key; changing it in only one handler makes them disagree.
    ''' </summary>
    Private Sub uchLieferant_ValueDataSource() Handles uchLieferant.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_3_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchLieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchLieferant_ValuePressCtrl() Handles uchLieferant.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchLieferant.ValueID, "ADR_JALVEVIA_3_HELP", Me.GetAclID()) Then
            uchLieferant.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Sub-supplier lookup, built the same way as the other address roles.
    ''' </summary>
    Private Sub uchSublieferant_ValueDataSource() Handles uchSublieferant.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_4_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchSublieferant, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchSublieferant_ValuePressCtrl() Handles uchSublieferant.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchSublieferant.ValueID, "ADR_JALVEVIA_4_HELP", Me.GetAclID()) Then
            uchSublieferant.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' The logistics coordinator filter also depends on the ACL id from GetAclID, so different ACL
    ''' contexts can see different lists.
    ''' </summary>
    Private Sub uchLogistikoordinator_ValueDataSource() Handles uchLogistikoordinator.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_9_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchLogistikoordinator, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchLogistikoordinator_ValuePressCtrl() Handles uchLogistikoordinator.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchLogistikoordinator.ValueID, "ADR_JALVEVIA_9_HELP", Me.GetAclID()) Then
            uchLogistikoordinator.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' The method name is spelled differently from the control, but the Handles clause binds it to
    ''' uchLogistikansprechpartner, so the name has no effect on wiring.
    ''' </summary>
    Private Sub uchLogistikansprechpartnerr_ValueDataSource() Handles uchLogistikansprechpartner.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_10_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchLogistikansprechpartner, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    ''' <summary>
    ''' Dialog counterpart of the logistics contact list, using the same key.
    ''' </summary>
    Private Sub uchLogistikansprechpartner_ValuePressCtrl() Handles uchLogistikansprechpartner.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchLogistikansprechpartner.ValueID, "ADR_JALVEVIA_10_HELP", Me.GetAclID()) Then
            uchLogistikansprechpartner.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Carrier lookup, same two-step list and dialog pattern.
    ''' </summary>
    Private Sub uchTransporteur_ValueDataSource() Handles uchTransporteur.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_6_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchTransporteur, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchTransporteur_ValuePressCtrl() Handles uchTransporteur.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchTransporteur.ValueID, "ADR_JALVEVIA_6_HELP", Me.GetAclID()) Then
            uchTransporteur.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Delivery address list; its dialog handler below must pass the same key.
    ''' </summary>
    Private Sub uchLieferadresse_ValueDataSource() Handles uchLieferadresse.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_12_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchLieferadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchLieferadresse_ValuePressCtrl() Handles uchLieferadresse.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchLieferadresse.ValueID, "ADR_JALVEVIA_12_HELP", Me.GetAclID()) Then
            uchLieferadresse.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Driver lookup, using the same three columns as every address list here.
    ''' </summary>
    Private Sub uchFahrer_ValueDataSource() Handles uchFahrer.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_7_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchFahrer, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchFahrer_ValuePressCtrl() Handles uchFahrer.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchFahrer.ValueID, "ADR_JALVEVIA_7_HELP", Me.GetAclID()) Then
            uchFahrer.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Pickup address list, filtered through MainFromWhere like the others.
    ''' </summary>
    Private Sub uchAbholadresse_ValueDataSource() Handles uchAbholadresse.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_8_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchAbholadresse, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    Private Sub uchAbholadresse_ValuePressCtrl() Handles uchAbholadresse.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchAbholadresse.ValueID, "ADR_JALVEVIA_8_HELP", Me.GetAclID()) Then
            uchAbholadresse.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
    ''' <summary>
    ''' Freight payer list; an empty filter from MainFromWhere returns every row the FROM part
    ''' yields.
    ''' </summary>
    Private Sub uchFrachtZahler_ValueDataSource() Handles uchFrachtZahler.ValueDataSource
        Dim lsFrom As String = ""
        Dim lsWhere As String = ""

        C_Selection.MainFromWhere("ADR_JALVEVIA_11_HELP", lsFrom, lsWhere, Me.GetAclID())
        C_Comm.uchSQL(uchFrachtZahler, "Select ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & lsFrom & IIf(lsWhere = "", "", " WHERE " & lsWhere))
    End Sub
    ''' <summary>
    ''' Freight payer dialog; only a True result marks the ID column as the accepted value.
    ''' </summary>
    Private Sub uchFrachtZahler_ValuePressCtrl() Handles uchFrachtZahler.ValuePressCtrl
        Dim F As New F_Adresse_Suchen
        If F.Run(uchFrachtZahler.ValueID, "ADR_JALVEVIA_11_HELP", Me.GetAclID()) Then
            uchFrachtZahler.ValuePressCtrlOK = "ID"
        End If
        F.Dispose()
    End Sub
End Class
