' Saves whichever tab of the store form is open: on the booking tab only the store's description,
' on the inventory tab a full stock count with its correction bookings. The inventory save runs in
' a fixed order: date and negative-stock checks, the header write, linking earlier unassigned
' bookings to a new header, computing each article's expected quantity, then writing count lines
' and correction bookings per grid row. SaveLAGERBUCHUNG writes each correction as a pair, one
' booking in the counted store and the opposite booking in the IdT_LagerInventur store. Existing
' count lines and correction bookings are loaded into tables whose rows are claimed by setting
' their ID to 0, and whatever is still unclaimed at the end is deleted.
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports ValvaLia
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports ObraBex
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient

Partial Public Class F_Lager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Fields"

#End Region

    ''' <summary>
    ''' Branches on the name of the selected tab page; any other tab skips both branches and only
    ''' runs the closing steps at the end.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        Dim vSElection As String = xtc.SelectedTabPage.Name

        If vSElection = xtpBuchung.Name Then
            ' When the required-field check on the header grid returns False, the handler returns
            ' before anything is written.
            If C_Layout.RequiredCheckDX("", gcKopf) = False Then
                Exit Sub
            End If
            C_Layout.ExecuteFormatSQL("T_LAGER", "ID", IdT_Lager, {{"BESCHREIBUNG", ucrBemerkung}})

        ElseIf vSElection = xtpInventur.Name Then

            ' Commits the cell still being edited, so the check below and the later reads of
            ' gvInventur see the typed value.
            gvInventur.CloseEditor()
            If C_Layout.RequiredCheckDX("", grInventur) = False Then
                Exit Sub
            End If

            Dim IdLAGINV As Integer = 0

            ' IdLAGINV stays 0 for a new inventory or when no header row is focused; the date
            ' check below uses that 0 to tell a new inventory from an edited one.
            If Not bbiNeu.Tag = "NEW" Then
                If gvInventurKopf.FocusedRowHandle < 0 Then

                Else
                    ' Prefixing "0" turns an empty cell into 0 instead of a failed conversion; "0"
                    ' & "17" gives "017", which converts to 17.
                    IdLAGINV = "0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString
                End If
            End If

            'Kontrolle:von Lageravangen muss vom ersten Tag des jeweiligs letzten WF InventurTermin stets mehr oder gleicz Lagerabgängen sein.
            'ist das nicht der Fall - landet der Lagerstand im Minus
            Dim DT_TEh As DataTable = C_Data.Table("SELECT ID,CASE WHEN DATUM < " & C_Format.TransDateTime_toSQL(ucdInventur.Value & " " & teInventur.Text) & _
                " THEN 1 ELSE 0 END DAT   FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager & " ORDER BY ID DESC")
            ' The query returns each header of this store newest ID first, with DAT 1 when its
            ' DATUM lies before the entered date and time; zero rows skip the check. A new
            ' inventory must come after the newest header. An edited one is taken to be row 0, so
            ' only the header before it (row 1) must be earlier, and with a single header an edit
            ' is not checked. Failing shows FE-GL-36 and aborts.
            If DT_TEh.Rows.Count Then
                If IdLAGINV = 0 Then
                    If DT_TEh.Rows(0)("DAT").ToString = "0" Then
                        C_MssgBox.Meldung("FE-GL-36")
                        ucdInventur.Focus()
                        Exit Sub

                    End If
                ElseIf DT_TEh.Rows.Count >= 2 Then
                    If DT_TEh.Rows(1)("DAT").ToString = "0" Then
                        C_MssgBox.Meldung("FE-GL-36")
                        ucdInventur.Focus()
                        Exit Sub
                    End If
                End If
            End If
            DT_TEh = Nothing


            ' Per article, the signed sum of bookings not yet linked to any inventory header
            ' (receipts plus, issues minus), keeping only negative sums. For a new inventory only
            ' bookings at or after the entered time count, since those before it are linked to
            ' this header further down; for an edit all unlinked bookings count.
            Dim DTDAT As DataTable = C_Data.Table("SELECT ISNULL(ID_T_WARENKATALOG_ZUGANG,ID_T_WARENKATALOG_ABGANG) ID_WK, SUM(ISNULL(MENGE_ZUGANG,-1*MENGE_ABGANG)) MENGE " & _
                "FROM LAGERBUCHUNG WHERE LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL AND ID_T_LAGER = " & IdT_Lager & _
                IIf(bbiNeu.Tag = "NEW", " AND LAGERBUCHUNG.DATUM_BUCHUNG >= " & C_Format.TransDateTime_toSQL(ucdInventur.Value & " " & teInventur.Text), "") & _
                " GROUP BY ISNULL(ID_T_WARENKATALOG_ZUGANG,ID_T_WARENKATALOG_ABGANG) HAVING SUM(ISNULL(MENGE_ZUGANG,-1*MENGE_ABGANG)) < 0")

            ' Adds the counted quantity of the first grid row for that article that has one.
            ' Example: later issues summing to -8 with a count of 5 leave -3, which the next loop
            ' rejects. A row with an empty quantity adds nothing, so the sum stays negative.
            For v As Integer = 0 To DTDAT.Rows.Count - 1
                For NR As Integer = 0 To gvInventur.RowCount - 1
                    If gvInventur.GetRowCellValue(NR, "ID_T_WARENKATALOG").ToString = DTDAT.Rows(v)("ID_WK").ToString Then
                        If gvInventur.GetRowCellValue(NR, "MENGE").ToString <> "" Then
                            DTDAT.Rows(v)("MENGE") = DTDAT.Rows(v)("MENGE") + gvInventur.GetRowCellValue(NR, "MENGE")
                            Exit For
                        End If
                    End If
                Next
            Next

            ' Any article still below zero aborts the save before the header or any booking is
            ' written.
            For v As Integer = 0 To DTDAT.Rows.Count - 1
                If DTDAT.Rows(v)("MENGE") < 0 Then
                    C_MssgBox.ucMssgBox("Inventur nicht zulässig - sorgt für negativen Lagerstand!")
                    Exit Sub
                End If
            Next
            DTDAT = Nothing


            C_Layout.ExecuteFormatSQL("LAGERINVENTUR_KOPF", "ID", IdLAGINV, {{"ID_T_LAGER", IdT_Lager},
                                                                             {"DATUM", ucdInventur},
                                                                             {"BESCHREIBUNG", ucrInventurBeschreibung}})

            ' Overwrites DATUM with the date and the time text combined, since the header write
            ' above passes only the date editor.
            C_Data.ExecuteSQL("UPDATE LAGERINVENTUR_KOPF SET DATUM = " & C_Format.TransDateTime_toSQL(ucdInventur.Value & " " & teInventur.Text) & " WHERE ID = " & IdLAGINV)
            '------------------------------------------

            If bbiNeu.Tag = "NEW" Then
                ' For a new inventory, every unlinked booking of this store before the inventory
                ' time is linked to the header in one statement; OUTPUT collects the changed IDs
                ' so each can be passed to cust_wfp_LAGERBUCHUNG_UPD with the current user and
                ' ACL. Its < bound is the complement of the >= bound in the negative-stock check,
                ' so each unlinked booking falls on exactly one side.
                Dim DTLagBuch As DataTable = C_Data.Table("declare @ID_NEW table (ID int)" & vbCrLf &
                                                              "UPDATE LAGERBUCHUNG SET ID_LAGERINVENTUR_KOPF = " & IdLAGINV & _
                                                              " OUTPUT INSERTED.ID into @ID_NEW" & _
                                                              " WHERE ID_LAGERINVENTUR_KOPF IS NULL AND ID_T_LAGER = " & IdT_Lager & _
                                                              " AND LAGERBUCHUNG.DATUM_BUCHUNG < " & C_Format.TransDateTime_toSQL(ucdInventur.Value & " " & teInventur.Text) & vbCrLf &
                                                              " SELECT ID FROM @ID_NEW ")
                For d As Integer = 0 To DTLagBuch.Rows.Count - 1
                    C_Data.ExecuteSQL("cust_wfp_LAGERBUCHUNG_UPD",
                                  C_Data.ParBindInt32("pID_LAGERBUCHUNG", DTLagBuch.Rows(d)("ID")),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
                Next
                DTLagBuch = Nothing

            End If
            'Ermittlung der Differenzen zum Stand der Letzen Inventur
            Dim DTSaldo As DataTable = C_Data.Table("SELECT SUM(MAIN.MENGE) MENGE,MAIN.ID_T_WARENKATALOG,SUM(MAIN.PREIS) PREIS FROM (" & _
                                                        "SELECT " & _
                                                        "CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END ID_T_WARENKATALOG," & _
                                                        "(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG END) MENGE," & _
                                                        "ROUND(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG END,2) PREIS " & _
                                                        "FROM LAGERBUCHUNG WHERE LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF = " & IdLAGINV & _
                                                        " UNION ALL " & _
                                                        "SELECT ID_T_WARENKATALOG,MENGE,MENGE*PREIS_EINH FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID <> " & IdLAGINV & " AND ID_T_LAGER = " & IdT_Lager & ")" & _
                                                        ") MAIN GROUP BY MAIN.ID_T_WARENKATALOG HAVING ISNULL(SUM(MAIN.MENGE),0) <> 0")

            'Suchen nach Buchungen von Warenkatalog in Inventur, die im Saldo nicht vorkommen. Die Buchungen hätten bereits berücksichtigt werden müssen, dafür gibt es aber keine Ersatzbuchungen, also Hinzufügen !!PREISAnteilig
            Dim DTInvBu As DataTable = C_Data.Table("SELECT ID,ID_T_WARENKATALOG,MENGE,PREIS_EINH FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF = " & IdLAGINV)
            ' DTLagBu lists the correction bookings already written for this header, from both
            ' stores. It and DTInvBu act as claim lists: the loops below set a reused row's ID to
            ' 0, and rows still non-zero at the end are deleted. DTSaldo, computed above, sums
            ' this header's bookings and the count lines of the store's other header with the
            ' highest ID; since it does not filter by store, each correction pair (a receipt in
            ' one store, an equal issue in the other) nets to zero. Articles whose total is zero
            ' are dropped.
            Dim DTLagBu As DataTable = C_Data.Table("SELECT ID,ID_T_WARENKATALOG_ZUGANG,ID_T_WARENKATALOG_ABGANG FROM LAGERBUCHUNG WHERE IST_INVENTUR = 1 AND ID_LAGERINVENTUR_KOPF = " & IdLAGINV)
            Dim Preis As Decimal = 0

            For DS_pos As Integer = 0 To gvInventur.RowCount - 1

                If Not gvInventur.GetRowCellValue(DS_pos, "ID_T_WARENKATALOG").ToString = "" Then ''wenn kein INV_T vorhanden wird die Buchung +-0 ausgelassen

                    Dim DT_IV_Row As DataRow = gvInventur.GetDataRow(DS_pos)
                    Dim ID_W_KAT As Integer = DT_IV_Row("ID_T_WARENKATALOG").ToString
                    Dim M1 As Decimal = 0 'Inventur (letzte Inv)
                    Dim M2 As Decimal = 0 'Inventur (aktueller Stand)
                    Dim IDInvBu As Integer = 0
                    Dim InvBuUnveraendert As Boolean = False

                    ' An empty counted quantity leaves M2 at 0, so the article is treated as
                    ' counted at zero.
                    If DT_IV_Row("MENGE").ToString <> "" Then M2 = DT_IV_Row("MENGE")

                    ' M1 takes the expected quantity, or stays 0 when the article has no non-zero
                    ' total. Marking the row keeps the remaining-saldo loop further down from
                    ' booking the article a second time.
                    For n As Integer = 0 To DTSaldo.Rows.Count - 1
                        'die übereinstimmende Bu von Saldo wird mit O markiert, der Rest bleibt wie er ist
                        If DTSaldo.Rows(n)("ID_T_WARENKATALOG") = ID_W_KAT Then

                            M1 = DTSaldo.Rows(n)("MENGE")
                            DTSaldo.Rows(n)("ID_T_WARENKATALOG") = 0
                            Exit For
                        End If
                    Next

                    ' Claims this article's existing count line by zeroing its ID in DTInvBu, so
                    ' the delete loop keeps it. A stored quantity different from M2 leaves
                    ' InvBuUnveraendert False, so the line is rewritten below.
                    For i As Integer = 0 To DTInvBu.Rows.Count - 1
                        If DTInvBu.Rows(i)("ID_T_WARENKATALOG") = ID_W_KAT Then

                            IDInvBu = DTInvBu.Rows(i)("ID")

                            DTInvBu.Rows(i)("ID") = 0
                            If Not M2 = DTInvBu.Rows(i)("MENGE") Then
                                Exit For
                            End If


                            ' For an unchanged count, M1 is set to M2 so SaveLAGERBUCHUNG below
                            ' only claims the article's existing correction bookings and writes
                            ' nothing, keeping them from the delete loop.
                            M1 = M2
                            InvBuUnveraendert = True


                            Exit For
                        End If
                    Next

                    ' An empty unit price in the grid row is treated as 0.
                    If DT_IV_Row("PREIS_EINH").ToString = "" Then
                        Preis = 0
                    Else
                        Preis = DT_IV_Row("PREIS_EINH")
                    End If


                    ' Writes the count line when it is new or when its counted quantity was
                    ' changed. A price of 0 is stored as NULL.
                    If IDInvBu = 0 OrElse Not InvBuUnveraendert Then

                        ' For a new line the header and creating user are passed; for an existing
                        ' one the change date is passed instead, with GETDATE() given as text.
                        C_Layout.ExecuteFormatSQL("LAGERINVENTURBUCHUNG", "ID", IDInvBu, {{IIf(IDInvBu = 0, "ID_LAGERINVENTUR_KOPF", ""), IdLAGINV},
                                                                                                                {IIf(IDInvBu = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                                                                                                {IIf(IDInvBu = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                                                                                                {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                                                                {"MENGE", M2},
                                                                                                                {"ID_T_WARENKATALOG", ID_W_KAT},
                                                                                                                {"PREIS_EINH", IIf(Preis = 0, DBNull.Value, Preis)}})


                        ' Copies the header's DATUM, which holds the combined date and time, onto
                        ' the count line.
                        C_Data.ExecuteSQL("UPDATE LAGERINVENTURBUCHUNG SET DATUM = (SELECT DATUM FROM LAGERINVENTUR_KOPF WHERE ID = " & IdLAGINV & ") WHERE ID = " & IDInvBu)

                        C_Data.ExecuteSQL("cust_wfp_LAGERINVENTURBUCHUNG_UPD",
                                              C_Data.ParBindInt32("pID_LAGERINVENTURBUCHUNG", IDInvBu),
                                              C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                              C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))

                    End If


                    ' The counted quantity is passed first. Counted 12 against expected 10 gives a
                    ' receipt of 2 here and an issue of 2 from the inventory-difference store.
                    ' When a changed count now equals the expected quantity, the old correction
                    ' bookings are left unclaimed so they are deleted below.
                    If InvBuUnveraendert OrElse Not M2 = M1 Then
                        SaveLAGERBUCHUNG(DTLagBu, M2, M1, ID_W_KAT, IdLAGINV, Preis)
                    End If

                End If
            Next

            ''zuerst nachschauen, ob im WK noch vorhanden
            For i As Integer = 0 To DTSaldo.Rows.Count - 1
                ' A saldo row still non-zero belongs to an article with expected stock but no grid
                ' row, and is booked as counted at 0. M1 = 0 is passed first, so an expected 4
                ' gives an issue of 4 from this store and a receipt of 4 in IdT_LagerInventur.
                If Not DTSaldo.Rows(i)("ID_T_WARENKATALOG") = 0 Then
                    Dim ID_W_KAT As Integer = DTSaldo.Rows(i)("ID_T_WARENKATALOG")
                    Dim M1 As Decimal = 0 'Inventur (letzte Inv)
                    Dim M2 As Decimal = DTSaldo.Rows(i)("MENGE") 'Inventur (aktueller Stand)


                    If DTSaldo.Rows(i)("PREIS").ToString = "" Then
                        Preis = 0
                    Else
                        ' The unit price is the summed value divided by the quantity, which the
                        ' HAVING clause keeps non-zero: 25.00 over 4 gives 6.25, formatted with
                        ' six decimals and converted back to Decimal. A NULL summed value gives
                        ' price 0.
                        Preis = C_Format.to_string(DTSaldo.Rows(i)("PREIS") / M2, "0.000000")
                    End If

                    SaveLAGERBUCHUNG(DTLagBu, M1, M2, ID_W_KAT, IdLAGINV, Preis)

                End If
            Next

            ' Count lines no grid row claimed are deleted, their LAGERINVENTURBUCHUNG_ZERT rows
            ' first, before the line they reference.
            For i As Integer = 0 To DTInvBu.Rows.Count - 1
                If Not DTInvBu.Rows(i)("ID") = 0 Then
                    C_Data.ExecuteSQL("DELETE FROM LAGERINVENTURBUCHUNG_ZERT WHERE ID_LAGERINVENTURBUCHUNG = " & DTInvBu.Rows(i)("ID"))
                    C_Data.ExecuteSQL("DELETE FROM LAGERINVENTURBUCHUNG WHERE ID = " & DTInvBu.Rows(i)("ID"))
                End If
            Next
            ' Correction bookings that no SaveLAGERBUCHUNG call claimed are deleted the same way,
            ' LAGERBUCHUNG_ZERT rows first.
            For t As Integer = 0 To DTLagBu.Rows.Count - 1
                If Not DTLagBu.Rows(t)("ID") = 0 Then
                    C_Data.ExecuteSQL("DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG = " & DTLagBu.Rows(t)("ID"))
                    C_Data.ExecuteSQL("DELETE FROM LAGERBUCHUNG WHERE ID = " & DTLagBu.Rows(t)("ID"))
                End If
            Next

            EnableButtons(True)
            ' Reloads the inventory grids for this header, then the store grid.
            RefreshGridInventur(IdLAGINV)
            RefreshGridLager()

        End If
        bolChange = True
        EnableButtons(True)
        C_Focus.SetFocus(Me, bbiBearbeiten)
    End Sub

    ''' <summary>
    ''' Speichern geänderter Werte in Tabelle LAGERBUCHUNG
    ''' </summary>
    ''' <param name="pDtLAGByRef">Die zu überarbeitende Tabelle als Ref</param>
    ''' <param name="pM1">Wert ungeänderrt</param>
    ''' <param name="pM2">Wert geändert</param>
    ''' <param name="pIdWarenKatalog">ID aus dem Warenktalog</param>
    ''' <param name="pIdLagerInventurKopf">ID des Inventurkopses</param>
    ''' <remarks></remarks>
    Private Sub SaveLAGERBUCHUNG(ByRef pDtLAGByRef As DataTable, pM1 As Decimal, pM2 As Decimal, ByVal pIdWarenKatalog As Integer, ByVal pIdLagerInventurKopf As Integer, ByVal pPreisEinh As Decimal)
        ' Claims every still-unclaimed booking in pDtLAGByRef whose receipt or issue article is
        ' this article, keeping the last receipt ID in IDZug and the last issue ID in IDAbg and
        ' setting each claimed row's ID to 0 so the caller's delete loop skips it. Claiming
        ' happens even when both quantities are equal and nothing is written. Article IDs are
        ' compared as text because the unused column of each booking is NULL.
        Dim IDZug As Integer = 0
        Dim IDAbg As Integer = 0

        For i As Integer = 0 To pDtLAGByRef.Rows.Count - 1
            If Not pDtLAGByRef.Rows(i)("ID") = 0 Then
                Dim WK As String = pIdWarenKatalog.ToString
                If WK = pDtLAGByRef.Rows(i)("ID_T_WARENKATALOG_ZUGANG").ToString Then
                    IDZug = pDtLAGByRef.Rows(i)("ID")
                    pDtLAGByRef.Rows(i)("ID") = 0
                ElseIf WK = pDtLAGByRef.Rows(i)("ID_T_WARENKATALOG_ABGANG").ToString Then
                    IDAbg = pDtLAGByRef.Rows(i)("ID")
                    pDtLAGByRef.Rows(i)("ID") = 0
                End If
            End If
        Next

        ' The first argument is the counted quantity. Example: counted 7, expected 10 gives pM1 -
        ' pM2 = -3, so this store gets an issue of 3 reusing IDAbg, and IdT_LagerInventur gets a
        ' receipt of 3 reusing IDZug.
        If Not pM1 = pM2 Then

            ' A receipt reuses the claimed receipt booking and an issue the claimed issue booking;
            ' since ID_T_LAGER is written again, a reused booking moves to the other store when
            ' the sign of the difference has changed since the last save.
            Dim IDNew As Integer = IIf(pM1 - pM2 > 0, IDZug, IDAbg)

            ' Per booking only one of each quantity, article and price column pair is filled and
            ' the other gets NULL. ID_USERS, IST_INVENTUR and the header are passed only for a new
            ' booking, DATUM_ANDERUNG only for an existing one.
            C_Layout.ExecuteFormatSQL("LAGERBUCHUNG", "ID", IDNew, {{"ID_T_LAGER", IdT_Lager},
                                                                              {"MENGE_ZUGANG", IIf(pM1 - pM2 > 0, pM1 - pM2, DBNull.Value)},
                                                                              {"MENGE_ABGANG", IIf(pM2 - pM1 > 0, pM2 - pM1, DBNull.Value)},
                                                                              {"ID_T_WARENKATALOG_ZUGANG", IIf(pM1 - pM2 > 0, pIdWarenKatalog, DBNull.Value)},
                                                                              {"ID_T_WARENKATALOG_ABGANG", IIf(pM2 - pM1 > 0, pIdWarenKatalog, DBNull.Value)},
                                                                              {"PREIS_EINH_ZUGANG", IIf(pM1 - pM2 > 0, pPreisEinh, DBNull.Value)},
                                                                              {"PREIS_EINH_ABGANG", IIf(pM2 - pM1 > 0, pPreisEinh, DBNull.Value)},
                                                                              {IIf(IDNew = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                                                              {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                              {IIf(IDNew = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                                                              {IIf(IDNew = 0, "IST_INVENTUR", ""), CInt("1")},
                                                                              {IIf(IDNew = 0, "ID_LAGERINVENTUR_KOPF", ""), pIdLagerInventurKopf}})

            ' Each written booking is passed to cust_wfp_LAGERBUCHUNG_UPD with the current user
            ' and ACL.
            C_Data.ExecuteSQL("cust_wfp_LAGERBUCHUNG_UPD",
                                  C_Data.ParBindInt32("pID_LAGERBUCHUNG", IDNew),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
            'EIGENVER-UNGSBUCHUNG
            IDNew = IIf(pM2 - pM1 > 0, IDZug, IDAbg)
            ' The mirror booking in IdT_LagerInventur has the opposite direction, the same
            ' quantity and the same unit price, so the pair nets to zero in the header's saldo
            ' query.
            C_Layout.ExecuteFormatSQL("LAGERBUCHUNG", "ID", IDNew, {{"ID_T_LAGER", IdT_LagerInventur},
                                                                              {"MENGE_ZUGANG", IIf(pM2 - pM1 > 0, pM2 - pM1, DBNull.Value)},
                                                                              {"MENGE_ABGANG", IIf(pM1 - pM2 > 0, pM1 - pM2, DBNull.Value)},
                                                                              {"ID_T_WARENKATALOG_ZUGANG", IIf(pM2 - pM1 > 0, pIdWarenKatalog, DBNull.Value)},
                                                                              {"ID_T_WARENKATALOG_ABGANG", IIf(pM1 - pM2 > 0, pIdWarenKatalog, DBNull.Value)},
                                                                              {"PREIS_EINH_ZUGANG", IIf(pM2 - pM1 > 0, pPreisEinh, DBNull.Value)},
                                                                              {"PREIS_EINH_ABGANG", IIf(pM1 - pM2 > 0, pPreisEinh, DBNull.Value)},
                                                                              {IIf(IDNew = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                                                              {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                                                              {IIf(IDNew = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                                                              {IIf(IDNew = 0, "IST_INVENTUR", ""), CInt("1")},
                                                                              {IIf(IDNew = 0, "ID_LAGERINVENTUR_KOPF", ""), pIdLagerInventurKopf}})


            C_Data.ExecuteSQL("cust_wfp_LAGERBUCHUNG_UPD",
                                  C_Data.ParBindInt32("pID_LAGERBUCHUNG", IDNew),
                                  C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                  C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
        End If
    End Sub
End Class
