' Ribbon command handlers of the OBRINO measure form: document deletion, grid export and print
' preview, map and layer toggles, drawing tools, release and lock flags, the report menu, the grid
' of executing addresses and cadastral district edits. Nearly every handler calls
' getMainSelectedPage() and acts on the active tab. The measure tab calls ucFlache directly. The
' work-order and enforcement tabs get a text action key through ArbeitsAuftrag_ActionFlache or
' Vollzug_ActionFlache. Map toggles first push the new visibility to both sub-pages and then
' refresh only the visible page.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports CalneRio
Imports CylaRa
#Const doTakeDevLanguage = False

Partial Public Class F_OBRINO_Massnahme
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ' In read-only mode the form shows a warning and returns before any page is checked, so no
        ' document on any tab can be deleted.
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "")
            Exit Sub
        End If
        Select Case getMainSelectedPage()
            Case xtpMainVollzug.Name
                ' Vollzug_Init(False) can return Nothing, and then nothing is deleted on the
                ' enforcement tab.
                Dim ctrl As ucOBRINO_Vollzug = Vollzug_Init(False)
                If ctrl IsNot Nothing Then
                    ctrl.ucDokumente.DocLoschen()
                End If
            Case xtpMainArbeitsauftrag.Name
                ' This assumes the first control on the page is a ucOBRINO_Arbeitsauftrag. The cast
                ' throws otherwise.
                CType(xtpMainArbeitsauftrag.Controls(0), ucOBRINO_Arbeitsauftrag).ucDokumente.DocLoschen()
            ' Any tab not matched above, including the measure tab, deletes from the form's own
            ' document control.
            Case Else
                ucDokumente.DocLoschen()
        End Select

    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        Dim grid As New GridControl
        ' Each grid export button shares this handler, and e.Item tells c_grid.Export which format
        ' to write. The grid is picked by the same tab rules used for print preview.
        Select Case getMainSelectedPage()
            Case xtpMainArbeitsauftrag.Name
                grid = ArbeitsAuftrag_Grid()
            Case xtpMainVollzug.Name
                grid = Vollzug_Grid()
            Case xtpMainAuftrag.Name
                grid = Auftrag_Grid()
            Case Else
                grid = ucFlache.gcFlache
        End Select
        ' The Nothing check skips the export when a grid helper returns no grid.
        If grid IsNot Nothing Then
            c_grid.Export(grid, DirectCast(grid.MainView, GridView), e.Item)
        End If
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Dim grid As New GridControl
        Select Case getMainSelectedPage()
            Case xtpMainArbeitsauftrag.Name
                grid = ArbeitsAuftrag_Grid()
            Case xtpMainVollzug.Name
                grid = Vollzug_Grid()
            Case xtpMainAuftrag.Name
                grid = Auftrag_Grid()
            Case Else
                grid = ucFlache.gcFlache
        End Select
        If grid IsNot Nothing Then
            ' The preview title is the form caption, six spaces, then the caption of the area tab.
            C_PrintXtra.DruckPreview(grid, Me.Text & "      " & xtpFlache.Text, 1)
        End If
    End Sub

#Region " Map Handling "
    Private Sub btsShowMap_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowMap.CheckedChanged
        ' EnableButtons gets the current enabled state of bbiClose, so the edit mode stays as it
        ' is while the map-dependent buttons are re-evaluated.
        EnableButtons(bbiClose.Enabled)
        ucFlache.ShowMap = tgsShowMap.Checked
        ' Both sub-pages get GMAP_SHOW whatever tab is active, so their map state matches the
        ' toggle before they are shown. Only the active page is refreshed below.
        ArbeitsAuftrag_ActionFlache("GMAP_SHOW")
        Vollzug_ActionFlache("GMAP_SHOW")
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.RefreshGmap_OBRINO()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache("GMAP_REFRESH")
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache("GMAP_REFRESH")
        End Select
    End Sub

    Private Sub tgsShowWO_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowWO.CheckedChanged
        ' Same pattern as the map toggle, with the _WO action keys for the extra map layer.
        ucFlache.ShowWO = tgsShowWO.Checked
        ArbeitsAuftrag_ActionFlache("GMAP_SHOW_WO")
        Vollzug_ActionFlache("GMAP_SHOW_WO")
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.RefreshGmap_Quasator(True)
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache("GMAP_REFRESH_WO")
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache("GMAP_REFRESH_WO")
        End Select
    End Sub
    Private Sub tgsShowGem_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles tgsShowGem.CheckedChanged
        ' Same pattern as the map toggle, with the _GEM action keys for the district layer.
        ucFlache.ShowGEM = tgsShowGem.Checked
        ArbeitsAuftrag_ActionFlache("GMAP_SHOW_GEM")
        Vollzug_ActionFlache("GMAP_SHOW_GEM")
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.RefreshGmap_Gemarkung(True)
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache("GMAP_REFRESH_GEM")
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache("GMAP_REFRESH_GEM")
        End Select
    End Sub

    Private Sub bbiAddText_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddText.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.Geo_AddText()
            Case xtpMainArbeitsauftrag.Name
                ' On the sub-pages the button's Name is the action key, so renaming a button
                ' changes the command the sub-page receives. The same holds for each drawing and
                ' image handler below.
                ArbeitsAuftrag_ActionFlache(bbiAddText.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddText.Name)
        End Select
    End Sub
    Private Sub bbiAddPOI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPOI.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.Geo_AddPoint()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiAddPOI.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddPOI.Name)
        End Select
    End Sub

    Private Sub bbiAddPicture_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPicture.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.Geo_AddBild()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiAddPicture.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddPicture.Name)
        End Select
    End Sub
    Private Sub bbiAddSymbol_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddSymbol.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.Geo_AddSymbol()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiAddSymbol.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddSymbol.Name)
        End Select
    End Sub
    Private Sub bbiAddLine_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddLine.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.Geo_AddLine()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiAddLine.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddLine.Name)
        End Select
    End Sub
    Private Sub bbiAddPolygon_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddPolygon.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.Geo_AddPolygon()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiAddPolygon.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddPolygon.Name)
        End Select
    End Sub
    Private Sub bbiMapImageSave_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMapImageSave.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.MapImage_Save()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiMapImageSave.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiMapImageSave.Name)
        End Select
        ' RefreshMapImage runs after the save on every tab, including tabs where no branch above
        ' matched.
        RefreshMapImage()
    End Sub
    Private Sub bbiMapImage_ItemClick_1(sender As Object, e As ItemClickEventArgs) Handles bbiMapImage.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.MapImage_Show()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiMapImage.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiMapImage.Name)
        End Select
    End Sub
#End Region

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frm As New F_DetailInfo
        ' The head record id and its table name are passed to the detail dialog. The dialog is
        ' disposed once Run returns.
        frm.Run(CStr(IdOBRINO_Kopf), "OBRINO_KOPF")
        frm.Dispose()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' The save runs through the save button's own click logic. The form closes only if
        ' bbiBearbeiten is enabled after that, otherwise it stays open.
        bbiSpeichern.PerformClick()
        If bbiBearbeiten.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub btsFreigabe_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tgsFreigabe.ItemClick
        ' o holds the checked state as read at click time. If the custom check rejects the change,
        ' the toggle is set to the opposite of o.
        Dim o As Boolean = tgsFreigabe.Checked
        If Not C_OBRINO.CustPrufungBeforeFreigabeGespert(IdOBRINO_Kopf, "FREIGABE") Then
            tgsFreigabe.Checked = Not o
            Exit Sub
        End If
        ' Checked sets the release date to the server time and the release user to the current
        ' user. Unchecked sets both to NULL. For head id 42 the filter text becomes ID=042, which
        ' the database reads as 42.
        C_Data.ExecuteSQL(String.Format(
            "UPDATE OBRINO_KOPF SET DATUM_FREIGABE = {0}, ID_USERS_FREIGABE = {1} WHERE ID=0" & IdOBRINO_Kopf,
            If(tgsFreigabe.Checked, "GETDATE()", "NULL"),
            If(tgsFreigabe.Checked, C_SharedData.ID_User, "NULL")))
        ' The head is reloaded and the buttons re-enabled so the form shows the stored release
        ' state.
        RefreshKopf()
        EnableButtons(True)
    End Sub
    Private Sub btsGesppert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles tgsGesppert.ItemClick
        ' Mirrors the release toggle, but for the lock columns and the GESPERRT check.
        Dim o As Boolean = tgsGesppert.Checked
        If Not C_OBRINO.CustPrufungBeforeFreigabeGespert(IdOBRINO_Kopf, "GESPERRT") Then
            tgsGesppert.Checked = Not o
            Exit Sub
        End If
        ' Checked stores the server time and the current user as lock date and lock user.
        ' Unchecked clears both to NULL.
        C_Data.ExecuteSQL(String.Format(
            "UPDATE OBRINO_KOPF SET DATUM_GESPERRT = {0}, ID_USERS_GESPERRT = {1} WHERE ID=0" & IdOBRINO_Kopf,
            If(tgsGesppert.Checked, "GETDATE()", "NULL"),
            If(tgsGesppert.Checked, C_SharedData.ID_User, "NULL")))
        RefreshKopf()
        EnableButtons(True)
    End Sub

#Region " Validation "
    ''' <summary>
    ''' Counts head rows with the same name in the selected ACL. When the record already has an id,
    ''' its own row is left out of the count.
    ''' </summary>
    Private Function UniqueName() As Boolean
        Dim rtc As Boolean = False
        ' An empty name skips the query and gives False.
        If uctName.Value <> "" Then
            Dim sql As String = "SELECT COUNT(OBRINO_KOPF.NAME) AS CNT " &
                " FROM OBRINO_KOPF " &
                " WHERE OBRINO_KOPF.NAME ='" & uctName.Value.Replace("'", "''") & "' AND ID_ACL = 0" & uchAclOrg.ValueID &
                If(IdOBRINO_Kopf = 0, "", " AND OBRINO_KOPF.ID <> " & IdOBRINO_Kopf)
            ' CNT is converted to Boolean, so a count of 0 gives False and any other count gives
            ' True. For example, two other rows with the name give CNT 2, which gives True.
            rtc = C_Data.Table(sql).Rows(0).Item("CNT")
        End If
        Return rtc
    End Function


#End Region

#Region " Report "
    Private Sub InitReportsList()
        ' Old menu items are disposed together with their click handler before the menu is
        ' rebuilt, so repeated calls do not leave stale items or handlers.
        CalneRio.C_Menu.DisposeItems(pmReportPreview.ItemLinks, AddressOf bbiRepPreview_ItemClick)

        pmReportPreview.ItemLinks.Clear()
        ' The template type is OBRINO by default and changes to AA, AS or VV for the work-order,
        ' tender or enforcement tab.
        Dim auftragTyp As String = "OBRINO"
        Select Case getMainSelectedPage()
            Case xtpMainArbeitsauftrag.Name
                auftragTyp = "AA"
            Case xtpMainAusschreibung.Name
                auftragTyp = "AS"
            Case xtpMainVollzug.Name
                auftragTyp = "VV"
        End Select

        Dim lst As List(Of MyList) = C_OBRINO.getReportTemplateList(auftragTyp)
        pmReportPreview.ItemLinks.Clear()
        ' The handler is removed from the main button first. Each rebuild adds it back at most
        ' once, so the handler cannot stack up over repeated calls.
        RemoveHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        bbiReportPreview.Tag = ""
        For i = 0 To lst.Count - 1
            Dim bi As New BarButtonItem(rcOBRINO.Manager, lst(i).Name, 85)
            ' Each menu item carries its template in Tag, and bbiRepPreview_ItemClick reads it
            ' from there.
            bi.Tag = lst(i).Tag
            AddHandler bi.ItemClick, AddressOf bbiRepPreview_ItemClick
            pmReportPreview.ItemLinks.Add(bi)
        Next
        ' With more than one template the main button becomes a drop-down. With one template the
        ' button holds that template's Tag and runs it directly. With none, the Tag stays empty
        ' but the handler is still attached.
        If lst.Count > 1 Then
            bbiReportPreview.ButtonStyle = BarButtonStyle.DropDown
        Else
            bbiReportPreview.ButtonStyle = BarButtonStyle.Default
            If lst.Count = 1 Then
                bbiReportPreview.Tag = lst(0).Tag
            End If
            AddHandler bbiReportPreview.ItemClick, AddressOf bbiRepPreview_ItemClick
        End If
    End Sub


#End Region

#Region " gvAusfuhrende "
    ''' <summary>
    ''' Only the ID_ADR_AUSFUEHRENDE column is checked. If the view has no such column, the row
    ''' counts as valid.
    ''' </summary>
    Private Function ValidRow_Ausfuhrende(rowIndex As Integer) As Boolean
        Dim rtc As Boolean = True

        For i As Integer = 0 To gvAusfuhrendeData.Columns.Count - 1
            Select Case gvAusfuhrendeData.Columns(i).FieldName
                Case "ID_ADR_AUSFUEHRENDE"
                    ' A cell that is Nothing or empty marks the column with the text from
                    ' ColString "2698" and fails the row.
                    If gvAusfuhrendeData.GetRowCellValue(rowIndex, gvAusfuhrendeData.Columns(i).FieldName) Is Nothing OrElse
                            gvAusfuhrendeData.GetRowCellValue(rowIndex, gvAusfuhrendeData.Columns(i).FieldName).ToString = "" Then
                        gvAusfuhrendeData.SetColumnError(gvAusfuhrendeData.Columns(i), ColString.Item("2698"))
                        rtc = False
                        Exit For
                    End If
            End Select
        Next

        Return rtc
    End Function

    Private Sub gv_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvAusfuhrendeData.PopupMenuShowing
        ' Only column header menus are changed. Of these, only the grouping, best-fit, auto-filter
        ' and filter commands are shown, and only while bbiSpeichern is disabled. Every other item
        ' is always hidden.
        If e.MenuType = GridMenuType.Column Then
            Dim menu As GridViewColumnMenu = e.Menu
            For i As Integer = 0 To menu.Items.Count - 1
                Select Case menu.Items(i).Tag
                    Case GridStringId.MenuColumnGroupBox, GridStringId.MenuColumnBestFit, GridStringId.MenuColumnBestFitAllColumns, GridStringId.MenuColumnAutoFilterRowShow, GridStringId.MenuColumnFilterEditor, GridStringId.MenuColumnClearFilter
                        menu.Items(i).Visible = Not bbiSpeichern.Enabled
                    Case Else
                        menu.Items(i).Visible = False
                End Select
            Next
        End If
    End Sub

    Private Sub gv_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) Handles gvAusfuhrendeData.InvalidRowException
        ' NoAction drops the grid's default error dialog. The row stays invalid and shows only the
        ' column error set during validation.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub gvAusfuhrendeData_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles gvAusfuhrendeData.ValidateRow
        e.Valid = ValidRow_Ausfuhrende(e.RowHandle)
    End Sub

    Private Sub gcAusfuhrendeData_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcAusfuhrendeData.ProcessGridKey
        ' Pressing Ctrl on the address column opens the address search, but only while the view
        ' can be edited.
        If (e.KeyCode = Keys.ControlKey) AndAlso e.Control AndAlso gvAusfuhrendeData.Editable AndAlso
            gvAusfuhrendeData.FocusedColumn.FieldName = "ID_ADR_AUSFUEHRENDE" Then
            Dim ID As String = ""
            ' A negative handle, such as the new-item row, starts the search with an empty id.
            If gvAusfuhrendeData.FocusedRowHandle >= 0 Then
                ID = gvAusfuhrendeData.GetDataRow(gvAusfuhrendeData.FocusedRowHandle)("ID_ADR_AUSFUEHRENDE").ToString
            End If
            ' The selected organisation's ACL limits the search, with the user's shared ACL used
            ' when none is selected. ID is read again after Run returns.
            If (New F_Adresse_Suchen).Run(ID, "ADR_AUSFUHRENDE_HELP", If(uchAclOrg.ValueID = "", C_SharedData.ID_ACL, uchAclOrg.ValueID)) Then
                ' Prefixing "0" turns an empty id into 0, so nothing is written. An id of "17"
                ' becomes "017" and then 17, which is stored in the cell.
                If CInt("0" & ID) > 0 Then
                    gvAusfuhrendeData.SetRowCellValue(gvAusfuhrendeData.FocusedRowHandle, gvAusfuhrendeData.FocusedColumn, CInt(ID))
                    gvAusfuhrendeData.RefreshRow(gvAusfuhrendeData.FocusedRowHandle)
                End If
            End If
        End If
    End Sub

#End Region

#Region " Gemarkung "
    Private Sub bbiAddWOGem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAddWOGem.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ' After a district is added on the measure tab, the plan data is reloaded so it
                ' shows the change.
                ucFlache.WOGem_Add()
                OBRINO_Plan_RefreshData()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiAddWOGem.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiAddWOGem.Name)
        End Select
    End Sub

    Private Sub bbiDelWOGem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDelWOGem.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ' After a district is removed on the measure tab, the plan data is reloaded so it
                ' shows the change.
                ucFlache.WOGem_Del()
                OBRINO_Plan_RefreshData()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiDelWOGem.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiDelWOGem.Name)
        End Select
    End Sub

    ''' <summary>
    ''' The print is routed by tab in the same way as the drawing tools.
    ''' </summary>
    Private Sub bbiDruckQuasator_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDruckQuasator.ItemClick
        Select Case getMainSelectedPage()
            Case xtpMainMassnahme.Name
                ucFlache.DruckQuasator()
            Case xtpMainArbeitsauftrag.Name
                ArbeitsAuftrag_ActionFlache(bbiDruckQuasator.Name)
            Case xtpMainVollzug.Name
                Vollzug_ActionFlache(bbiDruckQuasator.Name)
        End Select
    End Sub
#End Region


End Class
