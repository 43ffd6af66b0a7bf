' Double-clicking an entry in the attachment list raises OpenAttachment with that attachment,
' leaving the opening to the event's handler.
Imports DevExpress.Pdf
Public Class ucPDF_Attachment

    Public Delegate Sub dOpen(ByVal fa As PdfFileAttachment)

    Public Event OpenAttachment As dOpen

#Region " Dateianlagen Liste "

    Private Sub lbFileAttachments_DoubleClick(sender As Object, e As EventArgs) Handles lbFileAttachments.DoubleClick

        If lbFileAttachments.SelectedItem IsNot Nothing Then
            ' The cast expects every list item to be a PdfFileAttachment.
            RaiseEvent OpenAttachment(DirectCast(lbFileAttachments.SelectedItem, PdfFileAttachment))
        End If
    End Sub

#End Region

End Class
