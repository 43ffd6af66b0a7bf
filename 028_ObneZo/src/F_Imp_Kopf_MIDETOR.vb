' Part of a ribbon form that appends ID/KURZ rows to a table and clears the main grid's focused
' FIXTEXT cell unless its lookup picks Fixtext.
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo.C_Comm
Imports JalviVia.C_GridDX
Imports MidetorLocCore.C_Loc

Partial Public Class F_Imp_Kopf_WFP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' The table must already have ID and KURZ columns, and the new row goes at the end.
    ''' </summary>
    Private Sub addRow(ByRef pDtByRef As DataTable, pKurz As String, pId As String)

        Dim dr As DataRow = pDtByRef.NewRow

        dr.Item("ID") = pId
        dr.Item("KURZ") = pKurz
        pDtByRef.Rows.Add(dr)

    End Sub

    Private Sub GridColumn1_EditValueChanged(sender As Object, e As EventArgs)

        ' An empty choice or any value other than Fixtext sets FIXTEXT to DBNull, so the text
        ' survives only while Fixtext is selected.
        If CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue Is Nothing Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("FIXTEXT"), DBNull.Value)
        ElseIf CType(sender, DevExpress.XtraEditors.LookUpEdit).EditValue.ToString <> "Fixtext" Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, gvMain.Columns("FIXTEXT"), DBNull.Value)
        End If

    End Sub

End Class
