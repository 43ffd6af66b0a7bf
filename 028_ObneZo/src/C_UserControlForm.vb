''' <summary>
''' Shows a user control in a form of its own (no part held this helper; F_BM_SerienAnderung and F_Rech_AutomAbrech
''' edit the additional texts of several records this way).
''' </summary>
Public Module C_UserControlForm

    ''' <summary>
    ''' The control fills a new form captioned pCaption and sized to the control. Modal: returns once the user closes
    ''' the form (the caller then reads or disposes the control); else the form stays open.
    ''' </summary>
    Public Sub ShowUserControlForm(ByVal pControl As System.Windows.Forms.Control, ByVal pCaption As String, ByVal pModal As Boolean)
        Dim frm As New DevExpress.XtraEditors.XtraForm
        frm.Text = pCaption
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ClientSize = pControl.Size
        pControl.Dock = DockStyle.Fill
        frm.Controls.Add(pControl)
        If pModal Then
            frm.ShowDialog()
            ' The control is handed back to the caller, not disposed with the form.
            frm.Controls.Remove(pControl)
            frm.Dispose()
        Else
            frm.Show()
        End If
    End Sub

End Module
