' Lets the user drag an entry from the text-block list into the rich text editor and drop it at a
' chosen spot, and wires a few grid and module events. While a drag from the list runs, the
' form-level flag customDragDropTarget is True, and only then do DragOver and DragDrop act.
' DragOver moves the caret under the mouse and paints a marker there, and DragDrop inserts the
' dragged string at that caret. Dragging only starts while the list has entries and the save
' button is enabled.
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit.API.Native
Imports CalbeTra
Imports MidetorNGgen
Imports JalviVia

Partial Public Class F_A_T_ZUSTEXTE
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub lbc_MouseDown(sender As Object, e As MouseEventArgs) Handles lbcTextbausteine.MouseDown
        If lbcTextbausteine.Items.Count <> 0 And bbiSpeichern.Enabled = True Then
            ' DoDragDrop blocks until the drop ends, so the flag is True for exactly this drag and
            ' is reset afterwards.
            customDragDropTarget = True
            Dim objListbox As DevExpress.XtraEditors.ListBoxControl = sender
            Dim index As Integer = objListbox.IndexFromPoint(New Point(e.X, e.Y))

            Dim text As String

            ' IndexFromPoint returns -1 when the click misses every item, so an empty string is
            ' dragged and the selection is cleared.
            If index <> -1 Then
                text = CType(lbcTextbausteine.Items(index), String)
                lbcTextbausteine.SelectedIndex = index
            Else
                text = ""
                lbcTextbausteine.SelectedIndex = -1
            End If
            DoDragDrop(text, DragDropEffects.Move)

            customDragDropTarget = False
        End If
    End Sub
    Private Sub lbc_MouseMove(sender As Object, e As MouseEventArgs) Handles lbcTextbausteine.MouseMove
        ' This needs richEditGraphics, which only DragOver creates, so a drag from here can only
        ' start after an earlier drag has passed over the editor.
        If e.Button = MouseButtons.Left AndAlso Not richEditGraphics Is Nothing AndAlso lbcTextbausteine.Items.Count <> 0 AndAlso bbiSpeichern.Enabled = True Then
            customDragDropTarget = True
            lbcTextbausteine.DoDragDrop(If(CType(lbcTextbausteine.SelectedItem, String), ""), DragDropEffects.Move)
            customDragDropTarget = False
        End If
    End Sub
    Private Sub recRich_DragDrop(sender As Object, e As DragEventArgs) Handles recRich.DragDrop
        If customDragDropTarget Then
            ' Text is inserted at the caret that DragOver last set, not at the drop point in the
            ' event args.
            Dim text As String = CStr(e.Data.GetData(DataFormats.StringFormat))
            recRich.Document.InsertText(recRich.Document.CaretPosition, text)
        End If
    End Sub

    Private Sub recRich_DragEnter(sender As Object, e As DragEventArgs) Handles recRich.DragEnter
        ' Any string data gets the Move effect, but DragDrop inserts nothing unless the flag is
        ' set.
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub
    Private Sub recRich_DragOver(sender As Object, e As DragEventArgs) Handles recRich.DragOver
        If customDragDropTarget Then
            Dim pos As Point = recRich.PointToClient(Control.MousePosition)
            ' GetPositionFromPoint works in document units, so the pixel point is converted first,
            ' and the bounds are converted back to pixels for drawing.
            pos = Units.PixelsToDocuments(pos, recRich.DpiX, recRich.DpiY)
            Dim textRunPos As DocumentPosition = recRich.GetPositionFromPoint(pos)
            If Not textRunPos Is Nothing Then
                Dim caretRect As Rectangle = recRich.GetBoundsFromPosition(textRunPos)
                caretRect = Units.DocumentsToPixels(caretRect, recRich.DpiX, recRich.DpiY)
                recRich.Document.CaretPosition = textRunPos
                If richEditGraphics Is Nothing Then richEditGraphics = recRich.CreateGraphics()
                caretRect.Width = 2
                ' Refresh repaints the editor, which clears the previous marker before the new
                ' 2-pixel blue bar is drawn.
                recRich.Refresh()
                richEditGraphics.FillRectangle(Brushes.Blue, caretRect)
                recRich.ScrollToCaret()
            End If
        End If
    End Sub

    Private Sub gvZusText_DoubleClick(sender As Object, e As EventArgs) Handles gvZusText.DoubleClick

        If (bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always) Then
            Dim point As Point
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView

            gv = sender
            point = gv.GridControl.PointToClient(Control.MousePosition)

            ' The hit test keeps double-clicks on headers or empty space from opening the editor.
            Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gv.CalcHitInfo(point)
            If hi.InRow Then
                bbiBearbeiten.PerformClick()
            End If

        End If

    End Sub

    Private Sub gvZusText_RowCountChanged(sender As Object, e As EventArgs) Handles gvZusText.RowCountChanged
        Dim obj As Object

        ' Only when the focused handle maps to a data row is the focus handler rerun, with Nothing
        ' as its event args.
        obj = sender.GetDataRow(sender.FocusedRowHandle)
        If IsNothing(obj) = False Then
            gvZusText_FocusedRowChanged(gvZusText, Nothing)
        End If

    End Sub

    Private Sub uchModule_ValueChanged() Handles uchModule.ValueChanged
        Lock_AdrKategorie()
        FillTextBausteine()
    End Sub
End Class
