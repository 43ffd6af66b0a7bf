' Lets the user insert entries from the lbcTextbausteine list into the recRich editor as fields,
' either by double-clicking an entry (appended at document end) or by dragging it (placed at the
' caret). The drag carries only the entry's ID as text, and the drop handler parses it back to an
' integer before calling AddFields. During a custom drag, DragOver moves the caret under the mouse
' and paints a marker through richEditGraphics, a graphics object shared with MouseMove.
Imports DevExpress.Office.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Commands
Imports CalbeTra

Partial Public Class F_PreviewRow
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Handels"

    Private Sub lbc_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lbcTextbausteine.MouseMove
        ' A drag starts only once richEditGraphics exists, and DragOver is where it is first
        ' created.
        If e.Button = MouseButtons.Left AndAlso richEditGraphics IsNot Nothing AndAlso lbcTextbausteine.SelectedIndex >= 0 Then
            Dim aDragItem As MyList = lbcTextbausteine.Items(lbcTextbausteine.SelectedIndex)
            lbcTextbausteine.DoDragDrop(CStr(aDragItem.ID), DragDropEffects.Copy)
        End If
    End Sub

    Private Sub LbcTextbausteine_DoubleClick(sender As Object, e As EventArgs) Handles lbcTextbausteine.DoubleClick
        ' Nothing is inserted when the list is empty or the bbiSpeichern button is disabled.
        If (lbcTextbausteine.Items.Count = 0) Or (bbiSpeichern.Enabled = False) Then
            Return
        End If

        Dim aControl As ListBoxControl
        aControl = sender

        If lbcTextbausteine.SelectedIndex >= 0 Then
            Dim aAdresse As MyList = lbcTextbausteine.Items(lbcTextbausteine.SelectedIndex)

            'Feld anlegen und einfügen
            AddFields(aAdresse.ID, If(cbAddCaption.Checked, 0, 1), recRich.Document.Range.End)
            ' Switches the editor to show field results, so the new field appears as its value
            ' rather than its code.
            recRich.CreateCommand(RichEditCommandId.ShowAllFieldResults).Execute()

        End If
    End Sub

    ''' <summary>
    ''' DragDrop einer Commongrid-Zeile
    ''' </summary>
    Private Sub recRich_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles recRich.DragDrop

        If Me.customDragDropTarget Then
            ' Prefixing "0" turns empty data into 0 instead of an error. For example, "12" becomes
            ' "012", which is 12. Non-numeric data is ignored.
            Dim droppedId As Integer
            If Not Integer.TryParse("0" & CStr(e.Data.GetData(DataFormats.StringFormat)), droppedId) Then Return
            Dim labelText As String = CStr(droppedId)

            ' No position is passed here, unlike the double-click path, which passes the document
            ' end.
            AddFields(labelText, If(cbAddCaption.Checked, 0, 1))
            recRich.CreateCommand(RichEditCommandId.ShowAllFieldResults).Execute()
        End If

    End Sub

    Private Sub recRich_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles recRich.DragEnter
        ' Other data formats leave the effect at its default, so the editor refuses the drop.
        If e.Data.GetDataPresent(DataFormats.StringFormat) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub recRich_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles recRich.DragOver
        If Me.customDragDropTarget = True Then
            Dim docPt As Point
            Dim p As Drawing.Point
            p = recRich.PointToClient(Control.MousePosition)
            docPt = Units.PixelsToDocuments(p, recRich.DpiX, recRich.DpiY)
            Dim pos As DocumentPosition = recRich.GetPositionFromPoint(docPt)
            If pos Is Nothing Then Return
            ' Converts the layout bounds at the hovered position back to screen pixels for
            ' drawing.
            Dim caretBounds As Rectangle = Units.DocumentsToPixels(recRich.GetBoundsFromPosition(pos), recRich.DpiX, recRich.DpiY)
            recRich.Document.CaretPosition = pos

            If richEditGraphics Is Nothing Then
                richEditGraphics = recRich.CreateGraphics()
            End If
            ' Narrows the rectangle to a 2-pixel bar at the full line height, drawn as a caret
            ' marker.
            caretBounds.Width = 2
            ' Repaints first so the previous marker is erased; the new bar is then drawn on top.
            recRich.Refresh()

            richEditGraphics.FillRectangle(Drawing.Brushes.Blue, caretBounds)

            recRich.ScrollToCaret()
        End If
    End Sub

    Private Sub recRich_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles recRich.PopupMenuShowing
        'Standard-Kontextmenü unterdrücken, indem die Einträge des Menüs geleert werden
        e.Menu.Items.Clear()
    End Sub

#End Region

End Class
