' Grid-editor validation that checks a range on the focused row. Editing BASISWERT_VON is rejected
' when a stored BASISWERT_BIS is smaller than it, and editing BASISWERT_BIS is rejected when a
' stored BASISWERT_VON is larger. A null edit value or an empty opposite bound skips the check.
Partial Public Class ucAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub valid_MengeAll(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If sender.editvalue IsNot Nothing Then
            Select Case sender.parent.mainView.focusedcolumn.FieldName
                Case "BASISWERT_VON"
                    e.Cancel = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_BIS").ToString() <> "" AndAlso gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_BIS") < sender.value
                Case "BASISWERT_BIS"
                    e.Cancel = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_VON").ToString() <> "" AndAlso gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "BASISWERT_VON") > sender.value
            End Select
        End If
    End Sub
End Class
