' Ribbon handlers for the form's grid and editing buttons. Export and print preview both act on
' the grid that getGridControl returns. Leaving a grid row is tied to whether the close button is
' enabled. Save-and-close marks its own Tag, clicks save, clears the mark, and then clicks close
' only if bbiBearbeitenEnabled is true.
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Events
Imports Microsoft.Office.Interop
Imports Newtonsoft.Json
Partial Public Class F_EUDREdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Menu Shortcuts"
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick
        Dim grid As DevExpress.XtraGrid.GridControl

        grid = getGridControl()

        ' When getGridControl returns Nothing, the click does nothing.
        If grid IsNot Nothing Then
            Dim gv As GridView = CType(grid.MainView, GridView)
            LanviVo.c_grid.Export(grid, gv, e.Item)
        End If

    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(getGridControl(), Me.Text, 1)
    End Sub

#End Region

    Private Sub gv_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        ' The row change is allowed only while the close button is enabled.
        e.Allow = Me.bbiClose.Enabled
    End Sub
    Public Sub xtcAdr_Click(sender As Object, e As EventArgs)
        ' Buttons are enabled only if saving is not already possible.
        If Not Me.bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If

    End Sub

    Private Sub RefreshCaption()
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The popup opens at the mouse only while the export item's visibility is Always.
        If Me.bbiExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Me.pmExport.ShowPopup(MousePosition)
        End If
    End Sub
    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        Dim frminfo As F_DetailInfo = New F_DetailInfo()

        frminfo.Run(IdKopf, "EUDR_KOPF")

        frminfo.Dispose()
    End Sub
    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' The Tag holds "CLOSE" only while the save click runs and is reset to empty straight
        ' after.
        Me.bbiSpeichernClose.Tag = "CLOSE"
        Me.bbiSpeichern.PerformClick()
        Me.bbiSpeichernClose.Tag = ""
        ' The close click depends on the state after saving: bbiBearbeiten enabled and bolReadOnly
        ' False.
        If bbiBearbeitenEnabled Then
            Me.bbiClose.PerformClick()
        End If

    End Sub
    Private Function bbiBearbeitenEnabled() As Boolean
        Return Me.bbiBearbeiten.Enabled AndAlso Not bolReadOnly
    End Function
End Class
