' Runs the grid's behavior on the address search form. When the form is shown, any passed search
' text goes into the grid's find filter, the row for frmParameters.IdAdr is focused, and Ctrl+F is
' sent to the grid. Row and cell painting mark rows flagged FullTextSearch and, when
' frmParameters.ColorSQL is set, rows flagged COLOR. Each row-count change resets the focus to the
' first row.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports ValvaLia

Partial Public Class F_Adresse_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub F_Adr_Suchen_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If SearchFilterParameter <> "" Then
            'Aufruf with parameters
            gvAdresse.FindFilterText = SearchFilterParameter
        End If

        ' Focusing by ID is only tried when the filter left data rows. Otherwise the find-panel
        ' step below still runs.
        If gvAdresse.DataRowCount > 0 Then
            gvAdresse.Focus()
            FocusRowID(CStr(frmParameters.IdAdr))
            gcAdresse.Focus()
            gvAdresse.Focus()
            C_Focus.SetFocus(Me, gvAdresse)
        End If

        If gvAdresse.GridControl.FindForm IsNot Nothing Then
            gvAdresse.Focus()
            gvAdresse.GridControl.FindForm.Activate()
            ' The grid must be the active control before SendKeys, so that the Ctrl+F keystroke
            ' reaches it and not another control.
            gvAdresse.GridControl.FindForm.ActiveControl = gvAdresse.GridControl
            SendKeys.Send("^f")
        End If
    End Sub

    Private Sub gvAdresse_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvAdresse.RowStyle
        ' Negative handles are group or special rows and have no AddressItemSuchen behind them, so
        ' they keep the default look.
        If e.RowHandle >= 0 Then
            Dim entity As AddressItemSuchen = CType(gvAdresse.GetRow(e.RowHandle), AddressItemSuchen)
            If entity IsNot Nothing AndAlso entity.FullTextSearch = True Then
                e.Appearance.BackColor = Color.Salmon
                e.Appearance.BackColor2 = Color.SeaShell
            Else
                ' Resetting to Empty is needed because appearances can carry over to the next row
                ' painted.
                e.Appearance.BackColor = System.Drawing.Color.Empty
            End If
        End If
    End Sub

    Private Sub gvAdresse_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvAdresse.CustomDrawCell
        ' This per-cell green applies only when a ColorSQL is configured and is painted over the
        ' row style above.
        If frmParameters.ColorSQL <> "" Then
            If e.RowHandle >= 0 Then
                Dim entity As AddressItemSuchen = CType(gvAdresse.GetRow(e.RowHandle), AddressItemSuchen)
                If entity IsNot Nothing AndAlso entity.COLOR = True Then
                    CType(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).Appearance.BackColor = Color.LightGreen
                End If
            End If
        End If
    End Sub

    Private Sub gvAdresse_RowCountChanged(sender As Object, e As EventArgs) Handles gvAdresse.RowCountChanged
        ' The old selection and focus could point to a row that the new filter removed, so both
        ' are cleared first. Row handle 0 is then the first visible data row.
        gvAdresse.ClearSelection()
        gvAdresse.FocusInvalidRow()
        If gvAdresse.DataRowCount > 0 Then
            FocusRowID(CStr(CType(gvAdresse.GetRow(0), AddressItemSuchen).ID))
        End If
    End Sub

    Private Sub bbiGridFilterClear_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGridFilterClear.ItemClick
        gvAdresse.ClearColumnsFilter()
        ' Both column filters and find text must be cleared to show every row.
        gvAdresse.FindFilterText = ""
    End Sub

    ' The ribbon collapses after the full-text search (InitializeBindings).
    Private Sub frmCollapseRibbon()
        rcAdrSuche.Minimized = True
    End Sub
End Class
