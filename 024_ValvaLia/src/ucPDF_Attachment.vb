' Double-clicking the attachment list raises OpenAttachment with the selected PdfFileAttachment,
' so event handlers decide how to open it. Nothing happens without a selection.
Imports DevExpress.Pdf

Public Class ucPDF_Attachment

    Public Delegate Sub dOpen(fa As PdfFileAttachment)

    Public Event OpenAttachment As dOpen

    Private Sub lbFileAttachments_DoubleClick(sender As Object, e As EventArgs) Handles lbFileAttachments.DoubleClick
        If lbFileAttachments.SelectedItem IsNot Nothing Then
            RaiseEvent OpenAttachment(CType(lbFileAttachments.SelectedItem, PdfFileAttachment))
        End If
    End Sub

End Class
