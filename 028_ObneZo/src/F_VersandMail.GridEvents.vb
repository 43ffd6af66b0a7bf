' Handles the form's ribbon and grid events: cancelling stops the background mail worker and waits
' for it to finish, and closing closes the form. Grid rows are coloured by their IS_ERROR value.
' Both cancelling and focus changes call EnableButtons.
Imports System.Windows
Imports System.Data
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports ValvaLia
Imports ObraBex
Imports ObneZo.Controls
Imports ObneZo.Comm

Partial Public Class F_VersandMail
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Members"
#End Region

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        If bgwEmail.IsBusy Then bgwEmail.CancelAsync()
        WaitCursor.Show(Me)
        ' DoEvents lets the worker's completion, posted to this UI thread, run so that IsBusy can
        ' turn false.
        While bgwEmail.IsBusy : Application.DoEvents() : End While
        WaitCursor.Close()
        EnableButtons(False)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub gvData_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvData.RowStyle
        ' Negative handles mark grid rows that have no data row behind them.
        If e.RowHandle >= 0 Then
            ' IS_ERROR -1 gives salmon, 1 gives light green, and 0 keeps the default colour.
            Dim intIsError As Integer = CInt(gvData.GetDataRow(e.RowHandle).Item("IS_ERROR").ToString)
            If intIsError < 0 Then
                e.Appearance.BackColor = Color.Salmon
                Exit Sub
            End If
            If intIsError > 0 Then
                e.Appearance.BackColor = Color.FromArgb(198, 224, 180)
            End If
        End If
    End Sub

    Private Sub gvData_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        ' Passes the cancel button's current enabled state, so a focus change alone does not
        ' change the value EnableButtons receives.
        EnableButtons(bbiAbbrechen.Enabled)
    End Sub

End Class
