' Wires grid and checkbox events on a ribbon form: a double-click on a grid row acts as a click on
' the edit button, and the checkbox handlers keep dependent flags consistent.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Partial Public Class F_A_T_ABSCHLAG_TYP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Properties"

#End Region

#Region "DoubleClick on Row"

    Private Sub gvAbschlagTyp_DoubleClick(sender As System.Object, e As System.EventArgs) Handles gvAbschlagTyp.DoubleClick
        ' Act only when the edit button is enabled and shown, so a double-click honours its state.
        If Me.bbiBearbeiten.Enabled And Me.bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim grid As GridView = DirectCast(sender, GridView)
            ' DoubleClick anywhere on the Row
            Dim grid_point As Point = grid.GridControl.PointToClient(System.Windows.Forms.Control.MousePosition)
            ' Hit-test the cursor so double-clicks on headers or empty space are ignored.
            Dim info As GridHitInfo = grid.CalcHitInfo(grid_point)
            If (info.InRow) Then
                Me.bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

#End Region

#Region "SteuerRegion"

    Private Sub uccIstWert_ValueChanged() Handles uccIstWert.ValueChanged
        If Not uccIstWert.ValueChecked Then
            ' uccIstMwst may only stay checked while uccIstWert is checked; both handlers revert
            ' any other combination.
            uccIstMwst.ValueChecked = False
        End If
    End Sub
    Private Sub uccIstMwst_ValueChanged() Handles uccIstMwst.ValueChanged
        If uccIstMwst.ValueChecked And Not uccIstWert.ValueChecked Then
            uccIstMwst.ValueChecked = False
        End If
    End Sub

    Private Sub gvAbschlagTyp_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvAbschlagTyp.RowCountChanged
        ' When the row count changes and the focused row holds data, re-run the focused-row
        ' handler as if focus had moved.
        If sender.GetDataRow(sender.FocusedRowHandle) IsNot Nothing Then
            gvAbschlagTyp_FocusedRowChanged(Me.gvAbschlagTyp, Nothing)
        End If
    End Sub

    Private Sub UcCheckbox1_ValueChanged() Handles uccIST_CUST_SP.ValueChanged
        ' Checking uccIST_CUST_SP clears three flags and empties uchMengeAus.
        If uccIST_CUST_SP.ValueChecked Then
            uccIstWert.ValueChecked = False
            uccIstWertInProzent.ValueChecked = False
            uccIstBezugszeile.ValueChecked = False
            uchMengeAus.Value = ""
        End If
    End Sub

#End Region

End Class
