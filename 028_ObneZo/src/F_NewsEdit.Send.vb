' Ribbon button handlers for the news editing form: cancel, delete, save-and-send and send act on
' the row focused in gvNews and reload the grid through RefreshData with the ID to focus. They
' reset button states through EnableButtons, and a successful delete sets bolChange. Changing the
' category clears and locks the text editor and target list for one category.
Option Infer On
Option Strict Off

Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraBars
Imports LanviVo

Partial Public Class F_NewsEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents recNews As DevExpress.XtraRichEdit.RichEditControl
    Friend WithEvents gvNews As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents clbTarget As DevExpress.XtraEditors.CheckedListBoxControl
    Friend WithEvents uchKategorie As ObraBex.ucHelp


    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
        RefreshData(0)
    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim IdNewsDel As Integer = gvNews.GetDataRow(gvNews.FocusedRowHandle)("ID").ToString

        ' The grid row is removed only after DataDelete reports success, so a failed delete leaves
        ' the grid unchanged.
        If DataDelete(IdNewsDel) Then
            bolChange = True
            ' Daten löschen und Grid direkt auf neue Zeile setzen
            gvNews.GetFocusedDataRow().Delete()
            ' Lets the grid process the deletion so focus moves to a neighbouring row before it is
            ' read.
            Application.DoEvents()

            Dim row = gvNews.GetDataRow(gvNews.FocusedRowHandle)
            Dim FocusId As Integer
            ' A negative handle means no row is left, so the grid is refreshed with 0 as the ID to
            ' focus.
            If gvNews.FocusedRowHandle < 0 Then
                FocusId = 0
            Else
                FocusId = row("ID").ToString
            End If
            RefreshData(FocusId)
            EnableButtons(True)
        End If
    End Sub


    Private Sub bbiSpeichernSend_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernSend.ItemClick
        Dim idSave As Integer = DataSave()
        ' An ID of 0 from DataSave means nothing was saved, so no notification is sent.
        If idSave <> 0 Then SendNotification(idSave)
    End Sub

    Private Sub bbiSend_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSend.ItemClick
        If gvNews.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The "0" prefix turns an empty ID into 0 instead of a conversion error; "17" becomes
        ' "017", which is 17.
        Dim IdSend As Integer = "0" & gvNews.GetDataRow(gvNews.FocusedRowHandle)("ID").ToString
        SendNotification(IdSend)
    End Sub

#Region "Events"

    Private Sub OnKategorieValueChanged()
        ' An empty ValueID becomes "0" and converts to 0.
        Dim aktion As Boolean = CInt("0" & uchKategorie.ValueID) = IdTNewsKatUpdate
        If aktion Then
            recNews.Text = ""
            Dim item As Integer
            For item = 0 To clbTarget.ItemCount - 1
                clbTarget.SetItemChecked(item, False)
            Next
        End If
        ' Outside edit mode (bbiClose enabled) the editor stays read-only; in edit mode ReadOnly
        ' follows the chosen category, so it is cleared again for other categories.
        recNews.ReadOnly = bbiClose.Enabled Or aktion
        ' The target list is locked whenever the editor is locked.
        clbTarget.ReadOnly = recNews.ReadOnly Or aktion
    End Sub

    Private Sub uchKategorie_ValueChanged() Handles uchKategorie.ValueChanged
        OnKategorieValueChanged()
    End Sub
#End Region

    Private Async Sub bbiTest_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiTest.ItemClick

    End Sub
End Class
