' Flags empty cells of gvRINDE as critical errors while they are drawn, and lets two buttons add
' or delete rows in gvHabArt.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra.C_Comm
Imports JalviVia
Imports MidetorLocCore


Partial Public Class F_Imp_Zuord_MIDETOR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Gridview"

    Private Sub gvRINDE_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvRINDE.CustomDrawCell

        ' The check runs on every cell draw; a DBNull value also turns into "" and is flagged.
        If sender.getRowCellValue(e.RowHandle, e.Column.FieldName).ToString = "" Then C_GridDX.ErrorCell(e, ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))

    End Sub
    Private Sub sbAddHabArt_Click(sender As Object, e As EventArgs) Handles sbAddHabArt.Click

        gvHabArt.AddNewRow()

    End Sub


#End Region

    Private Sub sbDelHabArt_Click(sender As Object, e As EventArgs) Handles sbDelHabArt.Click

        ' Negative handles mean no data row is focused, so nothing is deleted then.
        If gvHabArt.FocusedRowHandle >= 0 Then gvHabArt.DeleteRow(gvHabArt.FocusedRowHandle)

    End Sub

End Class
