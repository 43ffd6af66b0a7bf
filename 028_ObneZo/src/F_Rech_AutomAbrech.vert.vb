' The dialog in which the settlement form shows an editor control (the additional texts of the chosen invoices).
Partial Public Class F_Rech_AutomAbrech

    ''' <summary>
    ''' Shows the control alone in a modal dialog over this form, sized to the control (the smallest size allowed);
    ''' pSizable lets the user resize and maximise it, else the border is fixed.
    ''' </summary>
    Private Sub ShowUserControlForm(pControl As Control, pCaption As String, pSizable As Boolean)
        Using f1 As New DevExpress.XtraEditors.XtraForm With {.StartPosition = FormStartPosition.CenterParent,
                                                              .Icon = Me.Icon,
                                                              .Text = pCaption,
                                                              .MinimizeBox = False,
                                                              .MaximizeBox = pSizable}
            f1.Controls.Add(pControl)
            f1.Width = pControl.Width : f1.Height = pControl.Height + 30
            f1.MinimumSize = f1.Size
            f1.FormBorderStyle = If(pSizable, FormBorderStyle.Sizable, FormBorderStyle.FixedDialog)
            pControl.Dock = DockStyle.Fill
            f1.ShowDialog(Me)
            f1.Controls.Remove(pControl)
        End Using
    End Sub

End Class
