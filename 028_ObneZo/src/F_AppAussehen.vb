''' <summary>
''' Shows a modal dialog hosting an appearance control for the current user, switching between a
''' view state and an edit state. Run sets the read-only flag, loads localized strings and the saved
''' window position, then blocks in ShowDialog. It returns True if a save happened while the dialog
''' was open.
''' </summary>
Public Class F_AppAussehen

    Private bolReadOnly As Boolean
    Private bolChange As Boolean = False

    Public Function Run(ByVal pReadOnly As Boolean) As Boolean
        bolReadOnly = pReadOnly
        WfpLocCore.C_Loc.LoadFormStrings(Me, True)
        EnableButtons(True)
        ' The minimum size keeps 100 pixels of width and 200 of height beyond the hosted control.
        Me.MinimumSize = New Size(ucAppAussehen.Width + 100, ucAppAussehen.Height + 200)
        ucAppAussehen.Run(LanviVo.C_SharedData.ID_User)
        LanviVo.C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        Return bolChange
    End Function
    Private Sub EnableButtons(ByVal Value As Boolean)
        ucAppAussehen.EnableButtons(Value)
        ' Edit stays disabled in read-only mode, even in the view state.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiClose.Enabled = Value
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ucAppAussehen.SaveData()
        EnableButtons(True)
        ucAppAussehen.RefreshUserLayout()
        ' Nothing resets this, so one save makes Run return True.
        bolChange = True
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloads the layout without marking a change.
        ucAppAussehen.RefreshUserLayout()
        EnableButtons(True)
    End Sub

    Private Sub F_AppAussehen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        LanviVo.C_Position.SaveFormDX(Me)

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
End Class
