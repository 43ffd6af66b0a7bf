' Handles the form's closing and the events of its grids. On closing, an enabled bbiSpeichern
' counts as unsaved changes, and the user may save, discard or stay. After that, the temp tables
' named with IdHabKopf are dropped, the record lock is released, the grid layouts are stored and
' the parent window is reactivated. The four definition views share one cell-drawing handler, one
' menu handler and one editor gate. Each of these maps the view to a level tag (LISTE, LOS,
' POLTER, EINZEL) and compares it with the row's UPD_RECH_* columns. Customer and contract cell
' help runs through c_hab, and a double-click is routed through the KeyUp handler.
Imports DevExpress.XtraGrid.Views.Base
Imports CalneRio
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports LanreTo

Partial Public Class F_HAB_Rech_Data
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The close is cancelled in two cases: the user picks Cancel, or a save is attempted and does
    ''' not complete. Only when the close goes ahead are the temp tables dropped, the lock released
    ''' and the layout saved.
    ''' </summary>
    Private Sub F_HAB_RECH_DATA_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    ' A successful save is expected to disable bbiSpeichern, so if it stays
                    ' enabled after the click, the save did not finish and the form stays open.
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Return
                    End If
                Case MsgBoxResult.No
                    ' bbiAbbrechen is clicked only when IdHabKopf converts to True under Visual
                    ' Basic's implicit Boolean conversion.
                    If IdHabKopf Then
                        bbiAbbrechen.PerformClick()
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Return

            End Select
        End If
        'TempTable Polterliste BIS 
        C_Data.ExecuteSQL("DROP TABLE #HAB_WAREN" & IdHabKopf & "")
        'TempTable Polterwert BIS 
        C_Data.ExecuteSQL("DROP TABLE #HWRD" & IdHabKopf & "")
        ' The lock entry keyed by IdHabKopf is released only when the form is editable. A
        ' read-only form leaves the lock table untouched.
        If Not bolReadOnly Then
            C_Lock.LockOff("ID_HAB_KOPF_RECH_DATA", IdHabKopf)
        End If
        ' Stores the layout of these four grids for this form. The other definition views are not
        ' part of the saved layout.
        C_Position.SaveFormDX(Me, {gcLosdaten, gcPolterdaten, gcHabdaten, gcDef_Stamm})
        ' Passing the window handle and IdHabKopf lets the MDI bookkeeping remove this exact
        ' window entry.
        c_mdi.MDIFormClose(Handle, False, IdHabKopf)
        ' ---------------------
        ' Fenster-Focus rücksetzen
        ' ---------------------
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            ' Open forms are matched by the type name string "F_HAB", so renaming that form class
            ' would stop the focus from returning. Among the matches, only the form whose handle
            ' equals parentFormHandle is activated.
            If Application.OpenForms.Item(i).GetType().Name = "F_HAB" Then
                If CType(Application.OpenForms.Item(i), Form).Handle = parentFormHandle Then CType(Application.OpenForms.Item(i), Form).Activate()
            End If
        Next
    End Sub

    Private Sub gvHabdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvHabdaten.BeforeLeaveRow
        ' The focused row in gvHabdaten can change only while bbiClose is enabled. When it is
        ' disabled, the user stays on the current row.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvHabdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvHabdaten.FocusedRowChanged
        ' Each row change reloads the STAMM definition data so that it matches the newly focused
        ' row.
        RefreshDef("STAMM")
    End Sub
    Private Sub riceKunde_DoubleClick(sender As Object, e As EventArgs) Handles riceKunde.DoubleClick
        ' A double-click sends a ControlKey KeyUp, so both gestures reach the same customer help
        ' in c_hab.
        riceKunde_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))
    End Sub

    Private Sub riceKunde_KeyUp(sender As Object, e As KeyEventArgs) Handles riceKunde.KeyUp
        ' The "HAB" context and IdAcl are passed with the editor and key, and c_hab decides
        ' whether and how to show the customer help.
        c_hab.RechData_GridKundeHelp("HAB", IdAcl, sender, e)
    End Sub
    Private Sub gvDef_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvDef_Stamm.CustomDrawCell, gvDef_Liste.CustomDrawCell, gvDef_Los.CustomDrawCell, gvDef_Polter.CustomDrawCell
        ' Negative row handles, such as group or new-item rows, carry no data row and are drawn
        ' unchanged.
        If e.RowHandle < 0 Then Return
        Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo = e.Cell
        ' A row whose ID_VERTRAG_KOPF_KV is "-1" is greyed cell by cell, and the column checks
        ' below are skipped for it.
        If sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_KV").ToString = "-1" Then
            info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
            Return
        End If
        ' The tag for this view is compared with the row's UPD_RECH_* value. For example, in
        ' gvDef_Los a row with UPD_RECH_PREIS = "LISTE" gets strUpd = "LOS", so its price cells
        ' are greyed there.
        Dim strUpd As String = ""
        Select Case sender.name
            Case gvDef_Liste.Name : strUpd = "LISTE"
            Case gvDef_Los.Name : strUpd = "LOS"
            Case gvDef_Polter.Name : strUpd = "POLTER"
            Case gvDef_Stamm.Name : strUpd = "EINZEL"
        End Select

        ' Only rows with an empty RECH_KOPFNUMMER are styled. For a matching row, the companion
        ' column ending in "_" holds a message, which appears as an information marker unless it
        ' is "" or equals Leer.
        Select Case e.Column.FieldName

            ' Unlike the other columns, the address message is shown only while ADR_ID is empty.
            Case "ADR_NUMMER"
                If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString = "" Then
                    If sender.GetRowCellValue(e.RowHandle, "UPD_RECH_KUNDE").ToString <> strUpd Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "ADR_ID").ToString = "" Then
                            If sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString = "" Then
                            Else
                                If sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString = Leer Then
                                Else
                                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information, sender.GetRowCellValue(e.RowHandle, "ID_ADR_").ToString)
                                End If
                            End If
                        End If
                    End If
                End If
            Case "PREIS_EINH"
                If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString = "" Then
                    ' `Or` evaluates both sides. The cell is greyed either when the level differs
                    ' or when the PREISE_EDIT setting is False.
                    If sender.GetRowCellValue(e.RowHandle, "UPD_RECH_PREIS").ToString <> strUpd Or C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") = False Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "PREIS_EINH").ToString <> "" Then
                            If sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString = "" Then
                            Else
                                If sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString = Leer Then
                                Else
                                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information, sender.GetRowCellValue(e.RowHandle, "PREIS_EINH_").ToString)
                                End If
                            End If
                        End If
                    End If
                End If
            ' The unit column follows the same rules as the price: UPD_RECH_PREIS decides the
            ' level, PREISE_EDIT gates editing, and the marker needs a non-empty T_ME_ID.
            Case "T_ME_ID"
                If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString = "" Then
                    If sender.GetRowCellValue(e.RowHandle, "UPD_RECH_PREIS").ToString <> strUpd Or C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") = False Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "T_ME_ID").ToString <> "" Then
                            If sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString = "" Then
                            Else
                                If sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString = Leer Then
                                Else
                                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information, sender.GetRowCellValue(e.RowHandle, "T_ME_ID_").ToString)
                                End If
                            End If
                        End If
                    End If
                End If
            ' The contract number is tied to the customer level UPD_RECH_KUNDE, not to a
            ' contract-specific column.
            Case "VERTRAG_KOPF_NUMMER"
                If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString = "" Then
                    If sender.GetRowCellValue(e.RowHandle, "UPD_RECH_KUNDE").ToString <> strUpd Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "VERTRAG_KOPF_ID").ToString <> "" Then
                            If sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString = "" Then
                            Else
                                If sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString = Leer Then
                                Else
                                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information, sender.GetRowCellValue(e.RowHandle, "ID_VERTRAG_KOPF_").ToString)
                                End If
                            End If
                        End If
                    End If
                End If
            ' VAT uses its own level column, UPD_RECH_MWST, but the same PREISE_EDIT gate as the
            ' prices.
            Case "T_MWST_ID"
                If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString = "" Then
                    If sender.GetRowCellValue(e.RowHandle, "UPD_RECH_MWST").ToString <> strUpd Or C_AppSettings.GetAppSettings(Of Boolean)("PREISE_EDIT") = False Then
                        info.Appearance.BackColor = currentSkin.Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "T_MWST_ID").ToString <> "" Then
                            If sender.GetRowCellValue(e.RowHandle, "ID_T_MWST_").ToString = "" Then
                            Else
                                If sender.GetRowCellValue(e.RowHandle, "ID_T_MWST_").ToString = Leer Then
                                Else
                                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information, sender.GetRowCellValue(e.RowHandle, "ID_T_MWST_").ToString)
                                End If
                            End If
                        End If
                    End If
                End If
            ' The invoice number column is never greyed. Its message marker shows only while the
            ' row has no invoice number.
            Case "RECH_KOPFNUMMER"
                If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER").ToString = "" Then
                    If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER_").ToString = "" Then
                    Else
                        If sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER_").ToString = Leer Then
                        Else
                            C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Information, sender.GetRowCellValue(e.RowHandle, "RECH_KOPFNUMMER_").ToString)
                        End If
                    End If
                End If
        End Select

    End Sub
    Private Sub riceVertrag_DoubleClick(sender As Object, e As EventArgs) Handles riceVertrag.DoubleClick
        ' The double-click reuses the KeyUp path with ControlKey, as the customer cell does.
        riceVertrag_KeyUp(sender, New KeyEventArgs(Keys.ControlKey))

    End Sub
    Private Sub riceVertrag_KeyUp(sender As Object, e As KeyEventArgs) Handles riceVertrag.KeyUp
        ' Unlike the customer help, this call passes the form itself instead of a "HAB" context
        ' string.
        c_hab.RechData_GridVertragHelp(Me, IdAcl, sender, e)

    End Sub
    Private Sub gvRech_Def_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvDef_Stamm.PopupMenuShowing, gvDef_Liste.PopupMenuShowing, gvDef_Los.PopupMenuShowing, gvDef_Polter.PopupMenuShowing
        ' Every entry of the grid context menu is hidden for the four definition views.
        C_GridDX.AllMenuInVisible(e)
    End Sub

    ''' <summary>
    ''' The view-to-tag mapping repeats the one in gvDef_CustomDrawCell. If one changes and the
    ''' other does not, cells may look editable but refuse to open, or the reverse.
    ''' </summary>
    Private Sub gvRech_Def_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvDef_Stamm.ShowingEditor, gvDef_Liste.ShowingEditor, gvDef_Los.ShowingEditor, gvDef_Polter.ShowingEditor
        Dim strUpd As String = ""
        Select Case sender.name
            Case gvDef_Liste.Name : strUpd = "LISTE"
            Case gvDef_Los.Name : strUpd = "LOS"
            Case gvDef_Polter.Name : strUpd = "POLTER"
            Case gvDef_Stamm.Name : strUpd = "EINZEL"
        End Select
        ' The editor opens only when c_hab.RechData_GridShowEditor returns True for this tag and
        ' view.
        e.Cancel = Not c_hab.RechData_GridShowEditor(strUpd, sender)
    End Sub

End Class
