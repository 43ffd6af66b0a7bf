' Runs the edit, save and cancel cycle of the plan grid's ribbon toolbar, and guards closing the
' form while an edit is pending. Edit mode is signalled by bbiSpeichern being enabled.
' EnableButtons(False) enables save and cancel and locks the filters and grid customization.
' Saving or cancelling calls EnableButtons(True) and reloads the data. Saving first gathers every
' row's positive ANZAHL_TA into dTransport, keyed by ID and TYP.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports CalneRio

Partial Public Class F_BRIRIVO_TA_Plan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Closing during an edit asks whether to save. The close is cancelled if the user picks
    ''' Cancel, or if saving left bbiSpeichern enabled, meaning the save did not reach
    ''' EnableButtons(True).
    ''' </summary>
    Private Sub F_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case CalneRio.C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Return
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Return
            End Select
        End If

        bgvPlan.ClearColumnsFilter()
        bgvPlan.FindFilterText = ""

        ' The grid layout is stored under the form name plus AssistentFrom, after the filters
        ' above were cleared.
        LanviVo.C_Position.SaveFormDX(Me, Name & "_" & AssistentFrom, New DevExpress.XtraGrid.GridControl() {bgcPlan})
    End Sub

#Region "Toolbar Events"
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        dTransport.Clear()

        ' Commits the open cell editor and the current row so the loop below reads the edited
        ' values.
        bgvPlan.CloseEditor()
        bgvPlan.UpdateCurrentRow()
        ' Filter entfernen !!! wg der Summe im Titel
        bgvPlan.ClearColumnsFilter()
        bgvPlan.FindFilterText = ""
        Application.DoEvents()

        ' Prüfen wert überschritten, nur für Lieferschein Plan
        If bciMonat.Checked Then
            ' The delivery plan is only saved when the monthly option is checked.
            Save_LieferPlan()
        End If

        ' The filters were cleared above, so DataRowCount covers every row, not just the visible
        ' ones.
        For rCount = 0 To bgvPlan.DataRowCount - 1
            Dim IDQuelle As Integer = bgvPlan.GetDataRow(rCount).Item("ID")
            Dim TYP As String = bgvPlan.GetDataRow(rCount).Item("TYP").ToString
            ' Prefixing "0" turns an empty or null count into 0, while "3" becomes "03", which is
            ' 3.
            Dim anz As Integer = "0" & bgvPlan.GetDataRow(rCount).Item("ANZAHL_TA")
            If anz > 0 Then
                dTransport.Add(IDQuelle & "_" & TYP, anz)
            End If
        Next

        EnableButtons(True)
        RefreshData()
        bgvPlan.ClearSorting()
        ' The descending sort puts rows with planned transports first, and row 0 is then focused.
        bgvPlan.Columns("ANZAHL_TA").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
        ' Sortierung positionieren
        If bgvPlan.DataRowCount > 0 Then
            bgvPlan.FocusedRowHandle = 0
        End If
        bolRun = True
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshData()
    End Sub
#End Region

    Private Sub EnableButtons(Value As Boolean)
        bsiTransportmittel.Enabled = Value
        bsiDatumInterval.Enabled = Value
        beiPlanDateVon.Enabled = Value
        beiPlanDateBis.Enabled = Value
        beiVertragDatumVon.Enabled = Value
        beiVertragDatumBis.Enabled = Value
        ' The month option can only be enabled outside edit mode, and only when both contract
        ' dates are set.
        bciMonat.Enabled = Value And beiVertragDatumVon.EditValue IsNot Nothing And beiVertragDatumBis.EditValue IsNot Nothing

        ' bolReadOnly keeps Edit disabled, and the assistant buttons follow Edit's resulting
        ' state.
        bbiBearbeiten.Enabled = If(bolReadOnly, False, Value)
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        EnableButtonsBririvoAssistent(bbiBearbeiten.Enabled)
        bbiClose.Enabled = Value
        ' Aufrufen, zeigen oder verbergen des Spaltenmenus
        bgvPlan.OptionsMenu.EnableColumnMenu = Value
        ' Filtern, gruppieren, sortieren, Kopfzeile im Menu
        bgvPlan.OptionsCustomization.AllowFilter = Value
        bgvPlan.OptionsCustomization.AllowGroup = Value
        bgvPlan.OptionsCustomization.AllowSort = Value
        ' Aufrufen, zeigen oder verbergen des Gruppierungsmenus
        bgvPlan.OptionsMenu.EnableGroupPanelMenu = Value
        ' Gruppierungszeile anzeigen
        bgvPlan.OptionsView.ShowGroupPanel = Value
        ' Ribbon visibility is refreshed after all enabled states are set.
        CalneRio.C_Menu.SetRibbonObjectVisibility(rc)
    End Sub
    Private Sub EnableButtonsBririvoAssistent(Value As Boolean)
        bbiTAAssistent.Enabled = Value
        bbiANAssistent.Enabled = Value
        bbiAutoAssistent.Enabled = Value
    End Sub
End Class
