''' <summary>
''' A dialog that shows one control (a filter panel, a format editor) under a caption, with a close
''' button; the main window and the evaluation window open their grid tools in it (no part held it).
''' </summary>
Public Class F_ControlDialog
    Inherits DevExpress.XtraEditors.XtraForm

    Private ReadOnly bClose As New System.Windows.Forms.Button With {.Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Sub New()
        StartPosition = FormStartPosition.CenterParent
        Size = New Drawing.Size(800, 600)
        bClose.Text = "OK"
        Controls.Add(bClose)
        AcceptButton = bClose
    End Sub

    ''' <summary>Shows pControl filling the dialog, modal; True when it was closed with OK.</summary>
    Public Function Run(pCaption As String, pControl As Control) As Boolean
        Text = pCaption
        pControl.Dock = DockStyle.Fill
        Controls.Add(pControl)
        pControl.BringToFront()
        Return ShowDialog() = DialogResult.OK
    End Function
End Class
