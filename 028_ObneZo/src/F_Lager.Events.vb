' Event handlers for the ribbon form F_Lager. Each ribbon button branches on the selected tab page
' (xtpBuchung, xtpInventur, xtpKalkulation), and the xtpKalkulation branches do nothing. On the
' Inventur tab, the header grid gvInventurKopf drives the detail grid gvInventur through
' refreshInventur. Key -1 builds proposed stock lines from LAGERBUCHUNG, and a real header key
' loads that header's saved lines. The handlers share the form state IdT_Lager, IdT_LagerInventur,
' bolReadOnly, bolChange and bbiNeu.Tag. Editing mode is tied to button state, because
' EnableButtons also decides whether the header grid may change rows.
Imports CalbeTra
Imports ObraBex
Imports JalviVia
Imports DorlaVex
Imports LanviVo
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars

Partial Public Class F_Lager
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Cancelling resets the buttons and reloads the active tab from the database, so unsaved grid
    ''' edits are dropped.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                RefreshGridLager()
            Case xtpInventur.Name
                Dim LagerInventurKopf As Integer = 0
                If gvInventurKopf.FocusedRowHandle >= 0 Then
                    ' Prefixing "0" turns an empty ID into 0 instead of failing: "" becomes "0"
                    ' and gives 0, while "17" becomes "017" and gives 17.
                    LagerInventurKopf = CInt("0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString)
                End If
                RefreshGridInventur(LagerInventurKopf)
                ' With no header focused, the detail grid is reloaded for key 0 so it does not
                ' keep showing the previous header's lines.
                If LagerInventurKopf = 0 Then
                    refreshInventur(0)
                End If
        End Select

        EnableButtons(True)
    End Sub


    Private Sub F_Lager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The layouts of all three grids are saved before the lock is released.
        C_Position.SaveFormDX(Me, {gcZugang, gcAbgang, gcInventurKopf})

        ' LockOff runs only when the form is editable, so read-only mode never calls it.
        If Not bolReadOnly Then
            C_Lock.LockOff("ID_T_LAGER", IdT_Lager)
        End If
    End Sub


    ''' <summary>
    ''' For column-header menus only, descending sort and the customization form entries are hidden,
    ''' and every other item is made visible.
    ''' </summary>
    Private Sub gvTSP_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvZugang.PopupMenuShowing, gvAbgang.PopupMenuShowing, gvInventurKopf.PopupMenuShowing, gvInventur.PopupMenuShowing
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then
            Dim view As DevExpress.XtraGrid.Menu.GridViewColumnMenu = CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
            For i As Integer = 0 To view.Items.Count - 1
                Select Case view.Items(i).Tag
                    Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortDescending, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnShowCustomizationForm
                        view.Items(i).Visible = False
                    Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnGroup, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnUnGroup, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnGroupBox, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnShowGroupedColumns
                        view.Items(i).Visible = True
                    Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnBestFit, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnBestFitAllColumns, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnColumnCustomization, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnHide
                        view.Items(i).Visible = True
                    Case Else
                        view.Items(i).Visible = True
                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Switching tabs resets button state, which also leaves edit mode for the tab just left.
    ''' </summary>
    Private Sub xtc_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtc.SelectedPageChanged
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' On the Inventur tab, InventurLager must find exactly one matching inventory Lager and set
    ''' IdT_LagerInventur. Otherwise nothing changes and edit mode is not entered.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
            Case xtpInventur.Name
                If Not InventurLager() Then
                    Exit Sub
                End If
            Case xtpKalkulation.Name
        End Select

        ' The tag marks the form as creating a new record before the buttons are switched to edit
        ' state.
        bbiNeu.Tag = "NEW"
        EnableButtons(False)

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                ucrBemerkung.Focus()
            Case xtpInventur.Name
                ucdInventur.Value = c_format.to_string(Now.Date, "dd.MM.yyyy")
                teInventur.EditValue = Now
                ' Key -1 makes refreshInventur compute proposed quantities up to the date and time
                ' just placed in ucdInventur and teInventur.
                refreshInventur(-1)
            Case xtpKalkulation.Name
        End Select
    End Sub

    ''' <summary>
    ''' Only the newest inventory header of this Lager may be deleted. Child rows are removed before
    ''' their parents, and bookings linked to the header are either deleted or released.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
            Case xtpInventur.Name
                Dim LagerInventurKopf As Integer = 0
                If gvInventurKopf.FocusedRowHandle >= 0 Then
                    LagerInventurKopf = CInt("0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString)
                End If

                If LagerInventurKopf <> 0 Then
                    Dim table As DataTable
                    table = c_data.Table("SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager)
                    ' MAX(ID) is NULL when the Lager has no headers, which the empty-string check
                    ' skips. Example: with headers 5 and 8 and header 5 focused, MAX is 8, which
                    ' differs from 5, so FE-HE-28 is shown and nothing is deleted.
                    If table.Rows.Count > 0 AndAlso table.Rows(0).Item(0).ToString <> "" AndAlso table.Rows(0).Item(0) <> LagerInventurKopf Then
                        c_MssgBox.Meldung("FE-HE-28", ucMssgBoxTyp.Critical, "", "")
                        Exit Sub
                    End If
                    table = Nothing

                    ' Certificate rows of the header's IST_INVENTUR bookings go first, then the
                    ' bookings themselves.
                    c_data.ExecuteSQL("DELETE FROM LAGERBUCHUNG_ZERT WHERE ID_LAGERBUCHUNG IN (SELECT ID FROM LAGERBUCHUNG WHERE IST_INVENTUR = 1 AND ID_LAGERINVENTUR_KOPF = " & LagerInventurKopf & ")")
                    c_data.ExecuteSQL("DELETE FROM LAGERBUCHUNG WHERE IST_INVENTUR = 1 AND ID_LAGERINVENTUR_KOPF = " & LagerInventurKopf)
                    ' Other bookings only lose their header link. With ID_LAGERINVENTUR_KOPF NULL
                    ' again, they count once more in the -1 query of refreshInventur.
                    c_data.ExecuteSQL("UPDATE LAGERBUCHUNG SET ID_LAGERINVENTUR_KOPF = NULL WHERE ID_LAGERINVENTUR_KOPF = " & LagerInventurKopf)

                    c_data.ExecuteSQL("DELETE FROM LAGERINVENTURBUCHUNG_ZERT WHERE ID_LAGERINVENTURBUCHUNG IN (SELECT ID FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF = " & LagerInventurKopf & ")")
                    c_data.ExecuteSQL("DELETE FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF = " & LagerInventurKopf)

                    c_data.ExecuteSQL("DELETE FROM LAGERINVENTUR_KOPF WHERE ID = " & LagerInventurKopf)

                    ' The row is removed from the grid directly instead of by reloading, and the
                    ' newly focused row supplies the key to show.
                    gvInventurKopf.DeleteRow(gvInventurKopf.FocusedRowHandle)
                    If gvInventurKopf.FocusedRowHandle >= 0 Then
                        LagerInventurKopf = CInt("0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString)
                    Else
                        LagerInventurKopf = 0
                    End If
                    RefreshGridInventur(LagerInventurKopf)
                    If LagerInventurKopf = 0 Then
                        refreshInventur(0)
                    End If

                    ' LAGERBUCHUNG rows were changed or deleted, so the booking grids are reloaded
                    ' as well.
                    RefreshGridLager()

                End If

            Case xtpKalkulation.Name
        End Select
    End Sub

    Private Sub bbiOpenPDF_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenPDF.ItemClick

    End Sub

    ''' <summary>
    ''' A new booking needs at least one TSP_LAGER_ARTIKEL row for this Lager. It also needs at
    ''' least one source Lager, joined through TSP_LAGER_VERBINDUNG with ID_T_LAGER_ZU equal to this
    ''' Lager and IST_INVENTURLAGER = 0.
    ''' </summary>
    Private Sub bbiNewBuchung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNewBuchung.ItemClick

        Dim strSQLTarget = "SELECT T_LAGER.ID,T_LAGER.KURZ" _
                         & " FROM TSP_LAGER_VERBINDUNG" _
                         & " INNER JOIN T_LAGER ON T_LAGER.ID = TSP_LAGER_VERBINDUNG.ID_T_LAGER_VON AND T_LAGER.IST_INVENTURLAGER = 0" _
                         & " WHERE TSP_LAGER_VERBINDUNG.ID_T_LAGER_ZU = " & IdT_Lager

        If c_data.Table("SELECT ID FROM TSP_LAGER_ARTIKEL WHERE ID_T_LAGER = " & IdT_Lager).Rows.Count = 0 Then
            c_MssgBox.ucMssgBox("Append some artikel into lager.$", ucMssgBoxTyp.Critical, "", "")
        Else
            If c_data.Table(strSQLTarget).Rows.Count = 0 Then
                c_MssgBox.ucMssgBox("Append some other lager into lager$", ucMssgBoxTyp.Critical, "", "")
            Else
                Dim dlg As F_Lager_Kopf = F_Lager_Kopf
                Dim ID As Integer = 0
                ' ID 0 is passed to Run. Only a True result reloads the grids and sets bolChange.
                If dlg.Run(ID, IdT_Lager, bolReadOnly) Then
                    RefreshGridLager()
                    bolChange = True
                End If
                F_Lager_Kopf.Dispose()
            End If
        End If
    End Sub

    Private Sub bbiLager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        ' Opens CalneRio.F_A_T_LAGER for the current IdT_Lager with False as the first argument,
        ' and disposes it after Run returns.
        Dim xfmA_T_LAGER As New CalneRio.F_A_T_LAGER

        xfmA_T_LAGER.Run(False, IdT_Lager)
        xfmA_T_LAGER.Dispose()

    End Sub

    Private Sub gcInventurKopf_Click(sender As Object, e As EventArgs) Handles gcInventurKopf.Click

    End Sub

    ''' <summary>
    ''' Row changes in the header grid are blocked whenever bbiClose is disabled, so the focused
    ''' header cannot change while its data is being edited.
    ''' </summary>
    Private Sub gvInventurKopf_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvInventurKopf.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' A double-click acts as the Bearbeiten button only when that button is enabled.
    ''' </summary>
    Private Sub gvInventurKopf_DoubleClick(sender As Object, e As EventArgs) Handles gvInventurKopf.DoubleClick
        If bbiBearbeiten.Enabled Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub gvInventurKopf_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvInventurKopf.FocusedRowChanged
        Dim row As DataRow
        Dim LagerInventurKopf As Integer = 0
        ' Without a focused row, a detached NewRow from the bound table gives DBNull for DATUM and
        ' BESCHREIBUNG, which clears the editors, and the key stays 0.
        If gvInventurKopf.FocusedRowHandle < 0 Then
            row = CType(gcInventurKopf.DataSource, DataTable).NewRow
        Else
            row = gvInventurKopf.GetDataRow(gvInventurKopf.FocusedRowHandle)
            If gvInventurKopf.FocusedRowHandle >= 0 Then
                LagerInventurKopf = CInt("0" & gvInventurKopf.GetFocusedRowCellValue("ID").ToString)
            End If
        End If

        ucdInventur.Value = row.Item("DATUM")
        teInventur.EditValue = row.Item("DATUM")
        ucrInventurBeschreibung.Value = row.Item("BESCHREIBUNG").ToString

        refreshInventur(LagerInventurKopf)
    End Sub


    ''' <summary>
    ''' With -1, the query proposes stock per article. It adds up LAGERBUCHUNG rows not yet tied to
    ''' any header and dated before the chosen date and time, counting ZUGANG as positive and ABGANG
    ''' as negative. It then adds the lines of this Lager's highest-ID header, and articles netting
    ''' to zero are dropped.
    ''' </summary>
    Private Sub refreshInventur(pIdLagerInventurKopf As Integer)

        Dim strSQL As String

        ' Example: ZUGANG 10 at 2.00 (20.00), ABGANG 4 at 2.00 (-8.00) and a last inventory of 5
        ' at 3.00 (15.00) give MENGE 11 and PREIS 27.00. PREIS_EINH is then 27/11, rounded to
        ' 2.454545. The NULL ID_LAGERINVENTURBUCHUNG marks each line as not yet saved.
        If pIdLagerInventurKopf = -1 Then
            strSQL = "SELECT Q.MENGE,T_ME.KURZ ME,Q.ID_T_WARENKATALOG, ROUND(Q.PREIS/Q.MENGE,6) PREIS_EINH,CAST(NULL as int) ID_LAGERINVENTURBUCHUNG" _
                   & " FROM (SELECT SUM(MAIN.MENGE) MENGE,MAIN.ID_T_WARENKATALOG, SUM(MAIN.PREIS) PREIS" _
                   & " FROM (SELECT CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END ID_T_WARENKATALOG" _
                   & ",(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG END) MENGE" _
                   & ",ROUND(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG*LAGERBUCHUNG.PREIS_EINH_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG END,2) PREIS" _
                   & " FROM LAGERBUCHUNG" _
                   & " WHERE LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL" _
                   & " AND LAGERBUCHUNG.ID_T_LAGER = " & IdT_Lager & " AND " _
                   & IIf(ucdInventur.Value = "", "1=2", "LAGERBUCHUNG.DATUM_BUCHUNG < " & c_format.TransDateTime_toSQL(ucdInventur.Value & " " & teInventur.Text)) _
                   & " UNION ALL" _
                   & " SELECT ID_T_WARENKATALOG,MENGE,ROUND(MENGE*PREIS_EINH,2) PREIS FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager & ")) MAIN" _
                   & " GROUP BY MAIN.ID_T_WARENKATALOG" _
                   & " HAVING ISNULL(SUM(MAIN.MENGE),0) <> 0" _
                   & ") Q" _
                   & " LEFT JOIN T_LAGER ON T_LAGER.ID = " & IdT_Lager _
                   & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME"
        Else
            ' Any other key loads that header's saved lines. MENGE_ZERT is MENGE times the summed
            ' certificate PROZENT, clamped to 0..100, divided by 100. Example: MENGE 50 with
            ' certificates of 30 and 20 gives 25, and certificates totalling 130 are clamped to
            ' 100, which gives 50.
            strSQL = "SELECT LAGERINVENTURBUCHUNG.MENGE,T_ME.KURZ ME,LAGERINVENTURBUCHUNG.ID_T_WARENKATALOG,LAGERINVENTURBUCHUNG.PREIS_EINH,LAGERINVENTURBUCHUNG.ID ID_LAGERINVENTURBUCHUNG" _
                   & ",LAGERINVENTURBUCHUNG.MENGE*CASE WHEN Z.PROZENT IS NULL THEN 0 WHEN Z.PROZENT>100 THEN 100 ELSE Z.PROZENT END/100 MENGE_ZERT" _
                   & " FROM LAGERINVENTUR_KOPF" _
                   & " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERINVENTUR_KOPF.ID_T_LAGER" _
                   & " INNER JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                   & " INNER JOIN LAGERINVENTURBUCHUNG ON LAGERINVENTURBUCHUNG.ID_LAGERINVENTUR_KOPF = LAGERINVENTUR_KOPF.ID" _
                   & " LEFT JOIN (SELECT LAGERINVENTURBUCHUNG_ZERT.ID_LAGERINVENTURBUCHUNG,SUM(LAGERINVENTURBUCHUNG_ZERT.PROZENT) PROZENT" _
                   & " FROM LAGERINVENTURBUCHUNG_ZERT" _
                   & " GROUP BY LAGERINVENTURBUCHUNG_ZERT.ID_LAGERINVENTURBUCHUNG) Z ON Z.ID_LAGERINVENTURBUCHUNG = LAGERINVENTURBUCHUNG.ID" _
                   & " WHERE LAGERINVENTUR_KOPF.ID = " & pIdLagerInventurKopf
        End If

        gcInventur.DataSource = c_data.Table(strSQL)

        ' Only the five named columns are shown, and any other column, such as
        ' ID_LAGERINVENTURBUCHUNG, is hidden and kept out of the customization form. MENGE uses a
        ' format that permits negatives. The article lookup lists only articles linked to this
        ' Lager through TSP_LAGER_ARTIKEL.
        With gvInventur
            Dim intI As Integer
            For intI = 0 To .Columns.Count - 1
                Select Case .Columns(intI).FieldName
                    Case "MENGE"
                        .Columns(intI).Caption = ColString.Item("4001")
                        .Columns(intI).ColumnEdit = C_GridDX.FormatColNum("-#,###,##0.000")
                    Case "ME"
                        .Columns(intI).Caption = ColString.Item("4002")
                        C_GridDX.ColumnReadOnly(.Columns(intI))
                    Case "ID_T_WARENKATALOG"
                        .Columns(intI).Caption = ColString.Item("4003")
                        .Columns(intI).ColumnEdit = C_GridDX.FormatLookUpGridEdit(c_data.Table("SELECT WARENKATALOG.ID,WARENKATALOG.KURZ FROM TSP_LAGER_ARTIKEL " _
                                                                                              & " INNER JOIN WARENKATALOG ON WARENKATALOG.ID = TSP_LAGER_ARTIKEL.ID_WARENKATALOG" _
                                                                                              & " WHERE TSP_LAGER_ARTIKEL.ID_T_LAGER = " & IdT_Lager), "KURZ")
                        C_GridDX.ColumnReadOnly(.Columns(intI))
                    Case "PREIS_EINH"
                        .Columns(intI).Caption = ColString.Item("3995")
                        .Columns(intI).ColumnEdit = C_GridDX.FormatColNum("#,##0.00000")
                    Case "MENGE_ZERT"
                        .Columns(intI).Caption = ColString.Item("4567")
                        .Columns(intI).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                    Case Else
                        .Columns(intI).Visible = False
                        .Columns(intI).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Looks for the single usable inventory Lager (IST_INVENTURLAGER = 1, UNZULASSIG = 0) with the
    ''' same ID_T_ME as this Lager. The LEFT JOIN returns one row with an empty ID when there is
    ''' none, and one row per candidate when there are several. The function returns True only for
    ''' exactly one match that differs from IdT_Lager, and IdT_LagerInventur is 0 after any failure.
    ''' </summary>
    Private Function InventurLager() As Boolean
        InventurLager = False

        IdT_LagerInventur = 0
        Dim table As DataTable
        Dim strSQL = "SELECT T_LAGER.ID_T_ME,L.ID" _
                   & " FROM T_LAGER" _
                   & " LEFT JOIN T_LAGER L ON L.ID_T_ME = T_LAGER.ID_T_ME AND L.IST_INVENTURLAGER = 1 AND L.UNZULASSIG = 0" _
                   & " WHERE T_LAGER.ID = " & IdT_Lager
        table = c_data.Table(strSQL)
        If table.Rows(0).Item("ID").ToString = "" Then
            c_MssgBox.ucMssgBox("Dev message: Create T_LAGER : IST_INVENTURLAGER = 1 AND ID_T_ME = " & table.Rows(0).Item("ID_T_ME").ToString, ucMssgBoxTyp.Critical, "", "")
        Else
            If table.Rows.Count = 1 Then
                IdT_LagerInventur = CInt(table.Rows(0).Item("ID"))
                ' The current Lager may not serve as its own inventory Lager.
                If IdT_LagerInventur = IdT_Lager Then
                    c_MssgBox.ucMssgBox("Dev message: Lager can't be normal and inventur!", ucMssgBoxTyp.Critical, "", "")
                    IdT_LagerInventur = 0
                Else
                    InventurLager = True
                End If
            Else
                c_MssgBox.ucMssgBox("Dev message: Only one row in T_LAGER : IST_INVENTURLAGER = 1 AND ID_T_ME = " & table.Rows(0).Item("ID_T_ME").ToString & " can exists.", ucMssgBoxTyp.Critical, "", "")
            End If
        End If
        table = Nothing
    End Function

    ''' <summary>
    ''' On the Buchung tab, two previews open one after the other, first gcZugang and then gcAbgang.
    ''' </summary>
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                C_PrintXtra.DruckPreview(gcZugang, Text, 1)
                C_PrintXtra.DruckPreview(gcAbgang, Text, 1)
            Case xtpInventur.Name
                C_PrintXtra.DruckPreview(gcInventur, Text, 1)
            Case xtpKalkulation.Name
        End Select

    End Sub

    ''' <summary>
    ''' A single handler serves every export button: e.Item passes the clicked item to
    ''' c_grid.Export, and the Buchung tab exports both grids in turn.
    ''' </summary>
    Private Sub bbiExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick

        Select Case xtc.SelectedTabPage.Name
            Case xtpBuchung.Name
                c_grid.Export(gcZugang, gvZugang, e.Item)
                c_grid.Export(gcAbgang, gvAbgang, e.Item)
            Case xtpInventur.Name
                c_grid.Export(gcInventur, gvInventur, e.Item)
            Case xtpKalkulation.Name
        End Select

    End Sub

End Class
