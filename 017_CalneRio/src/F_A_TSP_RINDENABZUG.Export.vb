' Wires the form's ribbon and grid events. On closing, the user is asked about unsaved changes,
' and the grid layout is stored once the close goes ahead. The export and print-preview items hand
' gcRindenabzug to shared helpers, and a new uchBerechnungsart value reloads the grid. The enabled
' state of bbiSpeichern serves as the unsaved-changes flag, both before and after a save attempt.
Imports CalbeTra
Imports JalviVia
Imports LanviVo
Imports DevExpress.XtraBars.ToolbarForm
Imports DevExpress.XtraGrid.Views
Imports ObraBex
Imports DevExpress.XtraBars
Imports DevExpress.Utils.StyleUIModes
Imports MidetorNGrep

Partial Public Class F_A_TSP_RINDENABZUG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub F_A_TSP_RINDENABZUG_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled save button counts as pending changes, so the user is asked only then.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If bbiSpeichern is still enabled after the save click, the close is
                    ' cancelled and the form stays open with its edits.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        'Grid Speichern
        C_Position.SaveFormDX(Me, gcRindenabzug)

    End Sub

    ''' <summary>
    ''' One handler serves all seven export items and passes the clicked item on.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcRindenabzug, gvRindenabzug, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcRindenabzug, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvRindenabzug_DoubleClick(sender As Object, e As EventArgs)

        'Bearbeiten aufrufen (nur falls Bearbeiten-Button aktiv ist und ich auf einen Datensatz doppelgeklickt habe (=InRow-Abfrage))

        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then

            Dim gvSender As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)

            ' MousePosition is in screen coordinates, so it is converted to the grid control's
            ' client coordinates before the hit test.
            Dim gvPosition As Point = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView).GridControl.PointToClient(Control.MousePosition)
            If gvSender.CalcHitInfo(gvPosition).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    Private Sub uchBerechnungsart_ValueChanged() Handles uchBerechnungsart.ValueChanged

        ' An empty ValueID skips the reload.
        If uchBerechnungsart.ValueID <> "" Then
            Me.RefreshGrid(0)
        End If

    End Sub

End Class
