' When the row count of gvHolzsorte changes and a data row has focus, its focused-row handling
' runs again.
Imports DevExpress.XtraEditors

Partial Public Class F_A_T_HOLZSORTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Kopzeile im gvHolzsorte"

    Private Sub gvHolzsorte_RowCountChanged(sender As Object, e As EventArgs) Handles gvHolzsorte.RowCountChanged
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
        Else
            ' Passes Nothing as event args, so that handler must not read e.
            gvHolzsorte_FocusedRowChanged(Me.gvHolzsorte, Nothing)
        End If
    End Sub

#End Region

End Class
