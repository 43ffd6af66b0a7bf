Imports DevExpress.XtraTreeList
Imports LanviVo
Imports DorlaVex

Partial Public Class F_ModelsDX
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub tlModel_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlModel.FocusedNodeChanged
        EnableButtons(tlModel.FocusedNode)
    End Sub

    ''' <summary>
    ''' Global needs the global and save rights; otherwise the checkbox is flipped back.
    ''' </summary>
    Private Sub riceChkGlobal_CheckedChanged(sender As Object, e As EventArgs) Handles riceChkGlobal.CheckedChanged
        If bolLoad Then Exit Sub
        If tlModel.FocusedNode Is Nothing Then Exit Sub

        If Not (istGlobalModel And istSpeichernModelle) Then
            ' bolLoad makes the re-entrant CheckedChanged from the flip exit at once.
            bolLoad = True
            sender.checked = Not sender.checked
            bolLoad = False
            Exit Sub
        End If
        If Not istKombiModel AndAlso Not AllowEditModel("0" & tlModel.FocusedNode.Tag) Then Exit Sub

        C_Data.ExecuteSQL($"UPDATE {strTable} SET GLOBAL_MODEL = @VALUE, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USER WHERE ID = @ID",
                          {C_Data.ParBindBit("VALUE", CBool(sender.checked)),
                           C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                           C_Data.ParBindInt32("ID", tlModel.FocusedNode.Tag)})
        bolChange = True
    End Sub

    ''' <summary>
    ''' Checked gives the model the user's access level (sublevel), unchecked takes it away again.
    ''' </summary>
    Private Sub riceSubLevel_CheckedChanged(sender As Object, e As EventArgs) Handles riceSubLevel.CheckedChanged
        If bolLoad Then Exit Sub
        If tlModel.FocusedNode Is Nothing Then Exit Sub

        If Not (istSublevelesModel And istSpeichernModelle) Then
            bolLoad = True
            sender.checked = Not sender.checked
            bolLoad = False
            Exit Sub
        End If
        If Not istKombiModel AndAlso Not AllowEditModel("0" & tlModel.FocusedNode.Tag) Then Exit Sub

        Dim bolChecked As Boolean = CBool(sender.checked)
        ' ExecuteSQL sends an Int32 zero as NULL, so unchecking clears the level.
        C_Data.ExecuteSQL($"UPDATE {strTable} SET ID_ACL = @ID_ACL, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USER WHERE ID = @ID",
                          {C_Data.ParBindInt32("ID_ACL", If(bolChecked, C_SharedData.ID_ACL, 0)),
                           C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                           C_Data.ParBindInt32("ID", tlModel.FocusedNode.Tag)})

        ' The ACL columns (4 and 8) follow, so the standard handler sees the new level.
        bolLoad = True
        tlModel.FocusedNode.Item(4) = If(bolChecked, strACL, "")
        tlModel.FocusedNode.Item(8) = If(bolChecked, CObj(C_SharedData.ID_ACL), DBNull.Value)
        bolLoad = False
        bolChange = True
    End Sub

    ''' <summary>
    ''' Whether a combined layout is shown in the main view's tree (KOMBI_HAB only).
    ''' </summary>
    Private Sub riceIST_HAB_CheckedChanged(sender As Object, e As EventArgs) Handles riceIST_HAB.CheckedChanged
        If bolLoad Then Exit Sub
        If tlModel.FocusedNode Is Nothing Then Exit Sub

        C_Data.ExecuteSQL($"UPDATE {strTable} SET IST_HAB_MAINVIEW_VISIBLE = @VALUE, DATUM_ANDERUNG = GETDATE(), ID_USERS_ANDERUNG = @ID_USER WHERE ID = @ID",
                          {C_Data.ParBindBit("VALUE", CBool(sender.checked)),
                           C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                           C_Data.ParBindInt32("ID", tlModel.FocusedNode.Tag)})
        bolChange = True
    End Sub

End Class
