' Handles the catalog search grid's events: clearing filters, exporting and printing, saving user
' state, highlighting full-text hits and keeping a row focused. FocusRowID is the shared step that
' turns one or more comma-separated IDs into selected and focused grid rows. The Shown handler
' feeds it the ID passed in through frmParameters, and RowCountChanged feeds it the first row's ID
' after each data change. On closing, the selected group IDs and the grid layout are stored for
' the current user.
Imports System.Configuration.ConfigurationManager
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Newtonsoft.Json
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports ObraBex
Imports LanreTo.ClassesFct.Elements
Imports LanreTo.ClassesGen.direct
Imports LanreTo.ClassesMap.GmapNet

Partial Public Class F_WarenKatalog_Suchen
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Unchecks every group entry, then clears the active filter, the column filters and the
    ''' find-panel text inside one BeginUpdate/EndUpdate pair so the grid refreshes once; the
    ''' Finally makes EndUpdate run even if clearing throws, otherwise the view would stay locked.
    ''' </summary>
    Private Sub ClerGridFilter()
        Dim i As Integer

        For i = 0 To (clbcWarenGr.ItemCount - 1)
            clbcWarenGr.SetItemChecked(i, False)
        Next

        With gvWaren
            .BeginUpdate()
            Try
                .ActiveFilter.Clear()
                .ClearColumnsFilter()
                .FindFilterText = ""
                .RefreshData()
            Finally
                .EndUpdate()
            End Try
        End With

    End Sub

    ''' <summary>
    ''' One handler serves every export button and passes the clicked item, along with the grid and
    ''' its view, on to c_grid.Export.
    ''' </summary>
    Private Sub Export_Click(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick, bbiexportToHTML.ItemClick, bbiExportToText.ItemClick
        c_grid.Export(gcWaren, gvWaren, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcWaren, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As System.Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

    Private Sub F_Waren_Suchen_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        c_LetzteWerte.setTextUser("Waren_GR", viewModel.GetSelectedWarenGrIds(), C_SharedData.ID_User)
        C_Position.SaveFormDX(Me, gcWaren)
    End Sub


    Private Sub F_Waren_Suchen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If gvWaren.DataRowCount > 0 Then
            gvWaren.Focus()
            FocusRowID(frmParameters.IdWarenkatalog)
            gcWaren.Focus()
            gvWaren.Focus()
            C_Focus.SetFocus(Me, gvWaren)
        End If
    End Sub

    Private Sub gvWaren_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvWaren.RowStyle
        ' Negative handles belong to group or special rows, which carry no item object, so only
        ' data rows get styled.
        If e.RowHandle >= 0 Then
            Dim item As WarenKatalogItemSuchen = CType(gvWaren.GetRow(e.RowHandle), WarenKatalogItemSuchen)
            If item IsNot Nothing AndAlso item.FullTextSearch Then
                e.Appearance.BackColor = System.Drawing.Color.Salmon
                e.Appearance.BackColor2 = Color.SeaShell
            Else
                e.Appearance.BackColor = System.Drawing.Color.Empty
            End If
        End If
    End Sub

    Private Sub gvAdresse_RowCountChanged(sender As System.Object, e As EventArgs) Handles gvWaren.RowCountChanged
        ' Drops the old selection and focus first, so after every reload or filter change the
        ' first data row ends up focused and selected.
        gvWaren.ClearSelection()
        gvWaren.FocusInvalidRow()
        If gvWaren.DataRowCount > 0 Then
            Dim item As WarenKatalogItemSuchen = CType(gvWaren.GetRow(0), WarenKatalogItemSuchen)
            FocusRowID(item.ID)
        End If
    End Sub

    Private Sub FocusRowID(ByVal pSelId As String)
        Dim arrId() As String

        If pSelId = "" Then Exit Sub

        ' Unselects from the last index down, since each UnselectRow shrinks the selected list and
        ' a forward loop would skip entries.
        For i As Integer = gvWaren.SelectedRowsCount - 1 To 0 Step -1
            gvWaren.UnselectRow(gvWaren.GetSelectedRows(i))
        Next

        ' Each listed ID found in the ID column is selected and focused in turn, so with "12,15"
        ' both rows are selected and focus ends on 15. Only a single ID also scrolls its row to
        ' the top, and IDs that are not found (Integer.MinValue) are skipped.
        arrId = Split(pSelId, ",")
        For i As Integer = 0 To UBound(arrId)
            Dim rowHandle As Integer = gvWaren.LocateByDisplayText(0, gvWaren.Columns("ID"), arrId(i))
            If rowHandle <> Integer.MinValue Then
                gvWaren.FocusedRowHandle = rowHandle
                gvWaren.SelectRow(rowHandle)
                If UBound(arrId) = 0 Then
                    gvWaren.TopRowIndex = rowHandle
                    gvWaren.FocusedRowHandle = rowHandle
                End If
            End If
        Next
    End Sub
End Class
