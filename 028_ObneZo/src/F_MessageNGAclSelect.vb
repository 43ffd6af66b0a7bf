''' <summary>
''' Shows a modal dialog where the user picks ACL entries in ucAcl and returns their ids. RunSelect
''' creates and disposes the form, while Run loads text, data and position, then blocks in
''' ShowDialog. Only btnOk sets _result, so any other close returns Nothing.
''' </summary>
Public Class F_MessageNGAclSelect
    Private _result As List(Of Integer)

    Public Shared Function RunSelect(pOwner As IWin32Window) As List(Of Integer)
        Using win As New F_MessageNGAclSelect
            Return win.Run(pOwner)
        End Using
    End Function

    Private Function Run(pOwner As IWin32Window) As List(Of Integer)

        'CULTURE
        MidetorLocCore.C_Loc.LoadFormStrings(Me, False)

        'ESC Button
        Me.CancelButton = Me.btnClose

        ucAcl.LoadData()

        'WINDOWPOSITION
        LanviVo.C_Position.LoadFormDX(Me)

        ' Blocks until Close, so _result is final when returned.
        Me.ShowDialog(pOwner)
        Return _result
    End Function

    Private Sub ucAcl_SelectionChanged(sender As Object) Handles ucAcl.SelectionChanged
        ' OK is usable only while at least one id is selected.
        btnOk.Enabled = ucAcl.SelectedAclIds.Count > 0
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        _result = ucAcl.SelectedAclIds
        Me.Close()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    'is raised before Form.FormClosed event
    Private Sub F_MessageNGAclSelect_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, including Esc and OK.
        LanviVo.C_Position.SaveFormDX(Me)
    End Sub

End Class
