' Decides whether gvVermData may open a cell editor, cancelling for whole rows or for four gated
' columns.
Imports System.Data.Sql
Imports System.ComponentModel
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Internal
Imports CalbeTra
Imports DevExpress.Utils.Menu
Imports JaldeRio
Imports ObneZo.F_CIM_acc_ee

Partial Public Class F_CIM
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub gvVermData_ShowingEditor(sender As Object, e As CancelEventArgs) Handles gvVermData.ShowingEditor
        Dim myView As DevExpress.XtraGrid.Views.Grid.GridView = sender
        Dim bIsOk As Boolean = True
        ' A "-1" ID_VERTRAG_KOPF_KV blocks every column, and the early return skips the column
        ' check.
        If myView.GetFocusedRowCellValue("ID_VERTRAG_KOPF_KV").ToString = "-1" Then
            bIsOk = False
            e.Cancel = Not bIsOk
            Return
        End If
        Select Case myView.FocusedColumn.FieldName
            Case "ADR_NUMMER", "PREIS_EINH", "T_ME_ID", "VERTRAG_KOPF_NUMMER"
                ' Only these four columns ask AllowEditColumns for the focused row; any other
                ' column stays editable.
                If Not AllowEditColumns(myView.FocusedColumn.FieldName, myView.FocusedRowHandle) Then
                    bIsOk = False
                End If
        End Select
        ' Setting Cancel to True stops the grid from showing the editor.
        e.Cancel = Not bIsOk
    End Sub
End Class
