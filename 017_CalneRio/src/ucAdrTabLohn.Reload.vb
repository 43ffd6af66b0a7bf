' Handles the toolbar of an address-tab control: Close either raises OnButtonCloseClick or closes
' the hosting form. Alert and Info open dialogs for the current IdAdr. SetItem reloads by
' re-enabling the buttons and calling RefreshData with 0.
Partial Public Class ucAdrTabLohn
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiClose.ItemClick
        ' The hidden backing field is Nothing until a handler subscribes, so an unhandled Close
        ' falls back to closing the parent form.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            If ParentForm IsNot Nothing Then ParentForm.Close()
        End If
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiAlert.ItemClick
        Dim frmAlert As New F_Alert()
        frmAlert.RunInForm("ADR", CStr(IdAdr))
        frmAlert.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, Nothing)
    End Sub

    Private Function GetIdAdrText() As String
        Return CStr(IdAdr)
    End Function

    Private Sub SetItem(value As Integer)
        ReloadData()
    End Sub

    Private Sub ReloadData()
        EnableButtons(True)
        RefreshData(0)
    End Sub
End Class
