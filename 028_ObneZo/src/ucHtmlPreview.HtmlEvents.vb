' Copies the selected text of the cHTML content control to the clipboard when Ctrl+C is pressed in
' it.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit
Partial Public Class ucHtmlPreview
  Inherits DevExpress.XtraEditors.XtraUserControl

  Private Sub cHTML_SelectedTextChanged(sender As Object, e As EventArgs) Handles cHTML.SelectedTextChanged

  End Sub


  Private Sub cHTML_KeyDown(sender As Object, e As KeyEventArgs) Handles cHTML.KeyDown
    Dim objHtml As HtmlContentControl = TryCast(sender, HtmlContentControl)
    If e.Control AndAlso e.KeyCode = Keys.C Then
      ' Kopírovanie
      If objHtml IsNot Nothing AndAlso Not String.IsNullOrEmpty(objHtml.SelectedText) Then
        Clipboard.SetText(objHtml.SelectedText)
      End If
    End If

  End Sub
End Class
