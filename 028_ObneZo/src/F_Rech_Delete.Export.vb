' Connects the form's ribbon export, print-preview and export-group caption buttons to helpers
' acting on the main grid, and focuses the delete button when the form appears.
Imports LanviVo
Imports JalviVia
Imports ValvaLia

Partial Public Class F_Rech_Delete
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick,
        bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick

        ' All seven export buttons share this handler and pass the clicked item on.
        C_grid.Export(gcMain, gvMain, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcMain, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object,
                                             e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) _
        Handles rpgExport.CaptionButtonClick

        ' MousePosition is in screen coordinates, so the menu opens at the cursor.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub F_Rech_Delete_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Done on Shown, after the form is visible.
        C_Focus.SetFocus(Me, bbiLoschen)
    End Sub

End Class
