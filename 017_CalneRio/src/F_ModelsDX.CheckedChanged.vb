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

Partial Public Class F_ModelsDX

    ''' <summary>Save, rename and delete work on a selected model only. No piece held this member.</summary>
    Private Sub EnableButtons(ByVal pNode As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Dim bolNode As Boolean = pNode IsNot Nothing
        bbiSpeichern.Enabled = bolNode
        bbiLoschen.Enabled = bolNode
        bbiRename.Enabled = bolNode
    End Sub

    ''' <summary>
    ''' An Abschlag model ("RECH_ABSCHLAG", "VERTRAG_ABSCHLAG" or "ANGEBOT_ABSCHLAG" followed by the head's ID)
    ''' keeps the head's deduction lines as MODELS_ABSCHLAG rows, which C_Abschlag copies back. No piece held this member.
    ''' </summary>
    Private Sub SaveAbschlagModel(ByVal ID_Models As Integer)
        Dim strTab As String = ""
        For Each t As String In New String() {"RECH_ABSCHLAG", "VERTRAG_ABSCHLAG", "ANGEBOT_ABSCHLAG"}
            If Mid(strModels, 1, t.Length) = t Then strTab = t
        Next
        If strTab = "" Then Exit Sub
        Dim strKopf As String = "ID_" & strTab.Replace("_ABSCHLAG", "") & "_KOPF"
        Dim strCols As String = "ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,BASISWERT_VON,BASISWERT_BIS,ERLOESRELEVANT"
        DorlaVex.C_Data.ExecuteSQL("DELETE FROM MODELS_ABSCHLAG WHERE ID_MODELS = @ID", New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID", ID_Models)})
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO MODELS_ABSCHLAG (ID_MODELS," & strCols & ") SELECT @ID," & strCols & " FROM " & strTab & " WHERE " & strKopf & " = @KOPF ORDER BY LINE",
                                   New Microsoft.Data.SqlClient.SqlParameter() {DorlaVex.C_Data.ParBindInt32("ID", ID_Models), DorlaVex.C_Data.ParBindInt32("KOPF", CInt("0" & Mid(strModels, strTab.Length + 1)))})
    End Sub

End Class
