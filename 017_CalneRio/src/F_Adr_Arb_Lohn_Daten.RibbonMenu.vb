' Ribbon, export and grid-event handlers for the wage-data form, all keyed on the name of the tab
' page selected in xtcLohnDaten. Each tab has its own grid control, grid view, Delete_ function,
' RefreshGrid routine and FocusedRowChanged handler, and each handler picks the set for the
' current tab. Delete removes the focused record through the tab's Delete_ function, drops the row
' from the bound table, then refreshes the grid with the ID of the row that gains focus. Cancel
' and the row-count handlers re-run the tab's FocusedRowChanged handler. Closing asks about
' pending changes before grid layouts are saved.
Imports DevExpress.XtraBars.Helpers
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraScheduler.iCalendar.Components
Imports Microsoft.Data.SqlClient

Imports LanviVo
Imports JalviVia
Imports ValvaLia
Imports MidetorComm_Math
Imports SoltaRo
Imports LanreTo
Imports MidetorNGgen
Imports JaldeRio
Imports MidetorNGrep
Imports ObneZoServices

Partial Public Class F_Adr_Arb_Lohn_Daten

#Region "Ribbonmenü"
    ''' <summary>
    ''' Deletes the focused record of the active tab in two passes: the first Select may refuse the
    ''' delete, and the second performs it.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim iID As Integer

        ' Only five tabs are gated: a delete there is refused with message FE-AD-25 unless the
        ' tab's uccManuelleBuchung control reports ValueChecked. Sollstundenfaktor, Lohngruppe and
        ' the three VonBisDatumFrei tabs have no gate and go straight to the second Select.
        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                If Not uccManuelleBuchungFerien.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If
            Case xtpUberzeit.Name
                If Not uccManuelleBuchungUberzeit.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If
            Case xtpDienstaltersgeschenk.Name
                If Not uccManuelleBuchungDienstal.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If
            Case xtpVonDatumFrei1.Name
                If Not uccManuelleBuchungGuthabenFrei1.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If
            Case xtpVonDatumFrei2.Name
                If Not uccManuelleBuchungGuthabenFrei2.ValueChecked Then
                    C_MssgBox.Meldung("FE-AD-25", ucMssgBoxTyp.Error, "", "")
                    Exit Sub
                End If
        End Select

        ' Every branch follows the same steps: read ID, delete in the store, delete the local row,
        ' read the new focus, refresh and re-enable buttons. A tab matching no case does nothing.
        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                ' The ID column is converted through ToString and CInt, so it must hold a value
                ' whose text parses as an integer.
                iID = CInt(gvFerienguthaben.GetDataRow(gvFerienguthaben.FocusedRowHandle).Item("ID").ToString)
                ' The local row is removed only when Delete_Ferienguthaben returns True. On False
                ' the grid and the button state stay as they were.
                If Delete_Ferienguthaben(iID) Then
                    ' Marking the bound DataRow deleted makes the view drop it, and the view then
                    ' moves focus to another row if one is left.
                    gvFerienguthaben.GetFocusedDataRow.Delete()
                    ' Pending window messages are processed before the focused row handle is read
                    ' again.
                    Application.DoEvents()
                    Dim row As DataRow = gvFerienguthaben.GetDataRow(gvFerienguthaben.FocusedRowHandle)
                    ' The handle is tested rather than the row. If the deleted row was the only
                    ' one, the handle is negative and 0 is passed to the refresh instead of an ID.
                    If gvFerienguthaben.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    ' Gets the ID of the row now focused, or 0 when none remains.
                    RefreshGridFerienguthaben(iID)
                    ' Buttons are re-enabled only after a successful delete.
                    EnableButtons(True)
                End If

            ' Same sequence as the Ferienguthaben branch, using Delete_Uberzeit and the Überzeit
            ' grid.
            Case xtpUberzeit.Name
                iID = CInt(gvUberzeit.GetDataRow(gvUberzeit.FocusedRowHandle).Item("ID").ToString)
                If Delete_Uberzeit(iID) Then
                    gvUberzeit.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvUberzeit.GetDataRow(gvUberzeit.FocusedRowHandle)
                    If gvUberzeit.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridUberzeit(iID)
                    EnableButtons(True)
                End If

            ' Same sequence, using Delete_Dienstaltersgeschenk and its grid.
            Case xtpDienstaltersgeschenk.Name
                iID = CInt(gvDienstaltersgeschenk.GetDataRow(gvDienstaltersgeschenk.FocusedRowHandle).Item("ID").ToString)
                If Delete_Dienstaltersgeschenk(iID) Then
                    gvDienstaltersgeschenk.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvDienstaltersgeschenk.GetDataRow(gvDienstaltersgeschenk.FocusedRowHandle)
                    If gvDienstaltersgeschenk.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridDienstaltersgeschenk(iID)
                    EnableButtons(True)
                End If

            ' Both VonDatumFrei tabs share Delete_VonDatumFrei. Only the grid view and the refresh
            ' routine differ between them.
            Case xtpVonDatumFrei1.Name
                iID = CInt(gvVonDatumFrei1.GetDataRow(gvVonDatumFrei1.FocusedRowHandle).Item("ID").ToString)
                If Delete_VonDatumFrei(iID) Then
                    gvVonDatumFrei1.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvVonDatumFrei1.GetDataRow(gvVonDatumFrei1.FocusedRowHandle)
                    If gvVonDatumFrei1.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridVonDatumFrei1(iID)
                    EnableButtons(True)
                End If

            ' Second VonDatumFrei tab; it calls the same delete function as the first, with its
            ' own grid and refresh.
            Case xtpVonDatumFrei2.Name
                iID = CInt(gvVonDatumFrei2.GetDataRow(gvVonDatumFrei2.FocusedRowHandle).Item("ID").ToString)
                If Delete_VonDatumFrei(iID) Then
                    gvVonDatumFrei2.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvVonDatumFrei2.GetDataRow(gvVonDatumFrei2.FocusedRowHandle)
                    If gvVonDatumFrei2.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridVonDatumFrei2(iID)
                    EnableButtons(True)
                End If

            ' This tab and Lohngruppe were not checked by the first Select, so a delete runs here
            ' without any confirmation control.
            Case xtpSollstundenfaktor.Name
                iID = CInt(gvSollstundenfaktor.GetDataRow(gvSollstundenfaktor.FocusedRowHandle).Item("ID").ToString)
                If Delete_Sollstundenfaktor(iID) Then
                    gvSollstundenfaktor.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvSollstundenfaktor.GetDataRow(gvSollstundenfaktor.FocusedRowHandle)
                    If gvSollstundenfaktor.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridSollstundenfaktor(iID)
                    EnableButtons(True)
                End If
            ' Same sequence, using Delete_Lohngruppe and its grid.
            Case xtpLohngruppe.Name
                iID = CInt(gvLohngruppe.GetDataRow(gvLohngruppe.FocusedRowHandle).Item("ID").ToString)
                If Delete_Lohngruppe(iID) Then
                    gvLohngruppe.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvLohngruppe.GetDataRow(gvLohngruppe.FocusedRowHandle)
                    If gvLohngruppe.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridLohngruppe(iID)
                    EnableButtons(True)
                End If

            ' The three VonBisDatumFrei tabs share Delete_VonBisDatumFrei. Each branch differs
            ' only in grid view and refresh routine.
            Case xtpVonBisDatumFrei1.Name
                iID = CInt(gvVonBisDatumFrei1.GetDataRow(gvVonBisDatumFrei1.FocusedRowHandle).Item("ID").ToString)
                If Delete_VonBisDatumFrei(iID) Then
                    gvVonBisDatumFrei1.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvVonBisDatumFrei1.GetDataRow(gvVonBisDatumFrei1.FocusedRowHandle)
                    If gvVonBisDatumFrei1.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridVonBisDatumFrei1(iID)
                    EnableButtons(True)
                End If

            ' Second VonBisDatumFrei tab; it uses the shared delete function with its own grid.
            Case xtpVonBisDatumFrei2.Name
                iID = CInt(gvVonBisDatumFrei2.GetDataRow(gvVonBisDatumFrei2.FocusedRowHandle).Item("ID").ToString)
                If Delete_VonBisDatumFrei(iID) Then
                    gvVonBisDatumFrei2.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvVonBisDatumFrei2.GetDataRow(gvVonBisDatumFrei2.FocusedRowHandle)
                    If gvVonBisDatumFrei2.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridVonBisDatumFrei2(iID)
                    EnableButtons(True)
                End If
            ' Third VonBisDatumFrei tab, handled the same way as the other two.
            Case xtpVonBisDatumFrei3.Name
                iID = CInt(gvVonBisDatumFrei3.GetDataRow(gvVonBisDatumFrei3.FocusedRowHandle).Item("ID").ToString)
                If Delete_VonBisDatumFrei(iID) Then
                    gvVonBisDatumFrei3.GetFocusedDataRow.Delete()
                    Application.DoEvents()
                    Dim row As DataRow = gvVonBisDatumFrei3.GetDataRow(gvVonBisDatumFrei3.FocusedRowHandle)
                    If gvVonBisDatumFrei3.FocusedRowHandle < 0 Then
                        iID = 0
                    Else
                        iID = CInt(row.Item("ID").ToString)
                    End If
                    row = Nothing
                    RefreshGridVonBisDatumFrei3(iID)
                    EnableButtons(True)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which handles any unsaved edits before the window goes away.
    ''' </summary>
    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancels the current edit. bbiNeu.Tag is emptied, and the active tab's FocusedRowChanged
    ''' handler is re-run for the focused row.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                ' The FocusedRowChanged handlers are called with Nothing for both sender and
                ' arguments, so they must work without either.
                gvFerienguthaben_FocusedRowChanged(Nothing, Nothing)
            Case xtpUberzeit.Name
                gvUberzeit_FocusedRowChanged(Nothing, Nothing)
            Case xtpDienstaltersgeschenk.Name
                gvDienstaltersgeschenk_FocusedRowChanged(Nothing, Nothing)
            Case xtpVonDatumFrei1.Name
                gvVonDatumFrei1_FocusedRowChanged(Nothing, Nothing)
            Case xtpVonDatumFrei2.Name
                gvVonDatumFrei2_FocusedRowChanged(Nothing, Nothing)
            Case xtpSollstundenfaktor.Name
                gvSollstundenfaktor_FocusedRowChanged(Nothing, Nothing)
            Case xtpLohngruppe.Name
                gvLohngruppe_FocusedRowChanged(Nothing, Nothing)
            Case xtpVonBisDatumFrei1.Name
                gvVonBisDatumFrei1_FocusedRowChanged(Nothing, Nothing)
            Case xtpVonBisDatumFrei2.Name
                gvVonBisDatumFrei2_FocusedRowChanged(Nothing, Nothing)
            Case xtpVonBisDatumFrei3.Name
                gvVonBisDatumFrei3_FocusedRowChanged(Nothing, Nothing)
        End Select
        ' Runs for every tab, including when no case matched.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Fenster wird geschlossen
    ''' </summary>
    ''' <param name="sender">Objekt in dem die Prozedur aufgerufen wird.</param>
    ''' <param name="e">Übergabe der Aktivität vom Formular; hier zum Abbrechen des Schliessens des Formulars</param>
    Private Sub F_Adr_Lohn_Daten_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled save button is treated as the sign of pending changes. Without it the form
        ' closes straight to saving the grid layouts.
        If bbiSpeichern.Enabled Then
            ' Message SI-GL-22 is answered Yes, No or Cancel, and each answer takes a separate
            ' path.
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' The save runs synchronously through the button. If the button is still
                    ' enabled afterwards, the save is taken as not completed and the close is
                    ' cancelled.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    ' No discards the edit through the cancel handler, then falls through to
                    ' saving the layouts.
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    ' Cancel keeps the form open and skips saving the layouts.
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        'Grid-Einstellungen speichern
        C_Position.SaveFormDX(Me, New GridControl() {gcFerienguthaben, gcUberzeit, gcDienstaltersgeschenk, gcVonDatumFrei1, gcVonDatumFrei2,
                             gcSollstundenfaktor, gcLohngruppe, gcVonBisDatumFrei1, gcVonBisDatumFrei2, gcVonBisDatumFrei3})
    End Sub

#End Region

#Region "Drucken / Export"
    ''' <summary>
    ''' One handler serves all seven export buttons. The current tab decides which grid is exported,
    ''' and the clicked item is passed on unchanged.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        'Voraussetzungen schaffen
        Dim gridView As GridView = Nothing
        ' Both variables stay Nothing if the selected tab matches no case, and they are passed to
        ' the export helper as they are.
        Dim gridControl As GridControl = Nothing

        'Richtiges GridView bestimmen
        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                gridControl = gcFerienguthaben
                gridView = gvFerienguthaben
            Case xtpUberzeit.Name
                gridControl = gcUberzeit
                gridView = gvUberzeit
            Case xtpDienstaltersgeschenk.Name
                gridControl = gcDienstaltersgeschenk
                gridView = gvDienstaltersgeschenk
            Case xtpVonDatumFrei1.Name
                gridControl = gcVonDatumFrei1
                gridView = gvVonDatumFrei1
            Case xtpVonDatumFrei2.Name
                gridControl = gcVonDatumFrei2
                gridView = gvVonDatumFrei2
            Case xtpSollstundenfaktor.Name
                gridControl = gcSollstundenfaktor
                gridView = gvSollstundenfaktor
            Case xtpLohngruppe.Name
                gridControl = gcLohngruppe
                gridView = gvLohngruppe
            Case xtpVonBisDatumFrei1.Name
                gridControl = gcVonBisDatumFrei1
                gridView = gvVonBisDatumFrei1
            Case xtpVonBisDatumFrei2.Name
                gridControl = gcVonBisDatumFrei2
                gridView = gvVonBisDatumFrei2
            Case xtpVonBisDatumFrei3.Name
                gridControl = gcVonBisDatumFrei3
                gridView = gvVonBisDatumFrei3
        End Select

        ' e.Item identifies which of the seven export buttons raised the event.
        C_Grid.Export(gridControl, gridView, e.Item)
    End Sub

    ''' <summary>
    ''' Opens a print preview of the active tab's grid, with the form caption passed as the title
    ''' argument.
    ''' </summary>
    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Stays Nothing when no tab matches, and is then passed to the preview call unchanged.
        Dim objGrid As GridControl = Nothing

        Select Case xtcLohnDaten.SelectedTabPage.Name
            Case xtpFerienguthaben.Name
                objGrid = gcFerienguthaben
            Case xtpUberzeit.Name
                objGrid = gcUberzeit
            Case xtpDienstaltersgeschenk.Name
                objGrid = gcDienstaltersgeschenk
            Case xtpVonDatumFrei1.Name
                objGrid = gcVonDatumFrei1
            Case xtpVonDatumFrei2.Name
                objGrid = gcVonDatumFrei2
            Case xtpSollstundenfaktor.Name
                objGrid = gcSollstundenfaktor
            Case xtpLohngruppe.Name
                objGrid = gcLohngruppe
            Case xtpVonBisDatumFrei1.Name
                objGrid = gcVonBisDatumFrei1
            Case xtpVonBisDatumFrei2.Name
                objGrid = gcVonBisDatumFrei2
            Case xtpVonBisDatumFrei3.Name
                objGrid = gcVonBisDatumFrei3
        End Select

        'Ausdruck starten
        C_PrintXtra.DruckPreview(objGrid, Me.Text, 1)

    End Sub

    ''' <summary>
    ''' The caption button of the export group opens the pmExport popup at the current screen
    ''' position of the mouse.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub
#End Region

    ''' <summary>
    ''' A double-click on any of the ten grids acts as the Edit button, but only while bbiBearbeiten
    ''' is enabled and always visible.
    ''' </summary>
    Private Sub gv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvFerienguthaben.DoubleClick, gvUberzeit.DoubleClick, gvDienstaltersgeschenk.DoubleClick, gvVonDatumFrei1.DoubleClick, gvVonDatumFrei2.DoubleClick, gvSollstundenfaktor.DoubleClick, gvLohngruppe.DoubleClick, gvVonBisDatumFrei1.DoubleClick, gvVonBisDatumFrei2.DoubleClick, gvVonBisDatumFrei3.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            ' MousePosition is in screen coordinates, so it is converted to the grid control's
            ' client area before hit-testing.
            Dim hitPoint As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim hitInfo As GridHitInfo = view.CalcHitInfo(hitPoint)
            ' Only hits inside a data row trigger editing. Double-clicks on headers, the empty
            ' area or other non-row parts are ignored.
            If hitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the row count changes and the focused handle still maps to a data row, the
    ''' FocusedRowChanged handler is re-run with the view as sender. The call on sender is
    ''' late-bound, because sender is typed Object.
    ''' </summary>
    Private Sub gvFerienguthaben_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvFerienguthaben.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvFerienguthaben_FocusedRowChanged(gvFerienguthaben, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour for the Überzeit grid: the focus handler is re-run only while a focused data
    ''' row exists.
    ''' </summary>
    Private Sub gvUberzeit_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvUberzeit.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvUberzeit_FocusedRowChanged(gvUberzeit, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour for the Dienstaltersgeschenk grid. Only these three grids have a
    ''' RowCountChanged handler in this part of the class.
    ''' </summary>
    Private Sub gvDienstaltersgeschenk_RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvDienstaltersgeschenk.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvDienstaltersgeschenk_FocusedRowChanged(gvDienstaltersgeschenk, Nothing)
        End If
    End Sub


End Class
