' Marks empty cells in the gvME and gvGKL grids as critical errors while drawing, and lets the
' user add rows to gvME or delete its focused row.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports JalviVia.C_GridDX
Imports MidetorLocCore

Partial Public Class F_Imp_Zuord_Vertrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvME_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvME.CustomDrawCell
        ' Any cell whose value renders as empty text gets ErrorCell's critical marking with the
        ' localized message FE-GL-10; gvGKL runs the same check.
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub gvGKL_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvGKL.CustomDrawCell
        If sender.GetRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then
            ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
        End If
    End Sub

    Private Sub sbAddME_Click(sender As Object, e As EventArgs) Handles sbAddME.Click
        gvME.AddNewRow()
    End Sub
    Private Sub sbDelME_Click(sender As Object, e As EventArgs) Handles sbDelME.Click
        ' Negative handles, such as when no data row is focused, are skipped.
        If gvME.FocusedRowHandle >= 0 Then gvME.DeleteRow(gvME.FocusedRowHandle)
    End Sub

End Class
