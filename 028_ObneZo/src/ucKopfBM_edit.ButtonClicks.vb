Partial Public Class ucKopfBM_edit

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim F As New CalneRio.F_DetailInfo()
        Call F.Run(CStr(ID_BM_Kopf), "BM_KOPF")
        F.Dispose()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' The control sits in a widget document of F_BM; SC_CLOSE is posted to the document's window.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub

    Private Sub bbiWeiter_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        ' In a wizard the control is hosted by a form, which "Weiter" closes to go on.
        bolWeiter = True
        CType(Me.Parent, DevExpress.XtraEditors.XtraForm).Close()
    End Sub

End Class
