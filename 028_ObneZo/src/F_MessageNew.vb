' Lets the current user send a message, or a task, to other users in the same central ACL.
' Recipients are picked either one by one in a user tree or by ACL group in an ACL tree. Run fills
' both trees from the database, shows the form modally and reports whether anything was sent. The
' send handler resolves the checked nodes of the active tab into a comma-separated list of user
' IDs, saves through C_Message, and closes via the cancel button.
Imports ValvaLia
Imports LanviVo
Imports MidetorLocCore
Imports DorlaVex
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList

Public Class F_MessageNew

    ''' <summary>
    ''' Caption strings keyed by ID, loaded once in Run; Load_Users reads key "2010" for its root
    ''' node, so it must not run before Run has filled this collection.
    ''' </summary>
    Private ColString As Collection
    Private bolOk As Boolean = False 'Wenn beim Verlassen Formular True= Speichern, False=Abbrechen

    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        '-------------------------------------------------------------------------------------------------------
        C_Position.SaveFormDX(Me) 'Position speichern
    End Sub


    ''' <summary>
    ''' Loading order matters: ColString must exist before Load_Users. ShowDialog blocks until the
    ''' form closes, so the returned flag is whatever the send handler set, or False if the user
    ''' cancelled.
    ''' </summary>
    Public Function Run() As Boolean
        'Ausführung des Formular  Gibt OK=true zurück, Cancel=False
        bolOk = False 'Wenn beim Verlassen Formular True= Speichern, False=Abbrechen

        C_Loc.LoadFormStrings(Me, True)
        Dim oForm As Object = Me
        Call New CalneRio.C_FormAction(oForm).InitCustomActionMenu()

        ColString = C_Loc.LoadColString(0, "6,146,152,2010", "")
        tlACL.Columns(0).Caption = ColString("6") 'ACL
        tlACL.Columns(1).Caption = ColString("146") 'Name
        tlUser.Columns(0).Caption = ColString("152") 'Benutzer

        Load_Users()
        Load_Acl()

        C_Position.LoadFormDX(Me) 'Position laden

        Me.ShowDialog()
        Return bolOk

    End Function

    ''' <summary>
    ''' Both checks run before anything is saved: an empty recipient list or an empty message text
    ''' shows an error and keeps the form open. The task checkbox only chooses which C_Message save
    ''' method receives the same text and ID list.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSend.ItemClick

        Dim strUserIDs As String = GetSelectedUsers()

        If strUserIDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Falsch, "", "")
            Exit Sub
        End If
        If ucrMessage.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & ucrMessage.ValueCaption & "}", ucMssgBoxTyp.Falsch, "", "")
            Exit Sub
        End If

        If uccAufgabe.ValueChecked Then
            C_Message.SaveMessageAsTask(ucrMessage.Value, strUserIDs)
        Else
            C_Message.SaveMessage(ucrMessage.Value, strUserIDs)
        End If

        ' The flag is set before closing so Run returns True; closing goes through the cancel
        ' button, which also triggers the position save in FormClosing.
        bolOk = True
        bbiAbbrechen.PerformClick()

    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub

#Region "tsUser"
    ''' <summary>
    ''' Builds the ACL tree under the current user's central ACL, up to five levels deep. Each
    ''' node's Tag holds the ACL ID that GetSelectedUsers reads later.
    ''' </summary>
    Private Sub Load_Acl()
        '============================================================================================================================
        WaitCursor.Show(Me)
        tlACL.BeginUnboundLoad()
        tlACL.Show()
        tlACL.ClearNodes()

        Dim oNodel5 As TreeListNode = Nothing
        Dim oNodel4 As TreeListNode = Nothing
        Dim oNodel3 As TreeListNode = Nothing
        Dim oNodel2 As TreeListNode = Nothing
        Dim oNodel1 As TreeListNode = Nothing

        Dim strAcl As String
        Dim strKey As String
        Dim intTestLev As Integer

        Dim intID_AclUserZ As Integer = 0
        Dim tableParent As DataTable = DorlaVex.C_Data.Table("select USERS.ID_ACL_ZENTRALE from USERS WHERE ID =0" & LanviVo.C_SharedData.ID_User)
        ' Prefixing "0" turns a DBNull (empty text) into 0, so a user without a central ACL gets
        ' ID 0 and later an empty tree.
        If tableParent.Rows.Count > 0 Then intID_AclUserZ = CInt("0" & tableParent.Rows(0)("ID_ACL_ZENTRALE").ToString)
        tableParent = Nothing

        Dim strSQL As String
        Dim tableParentAcl As DataTable = DorlaVex.C_Data.Table("SELECT ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL WHERE ID = 0" & intID_AclUserZ)
        strAcl = ""
        ' Takes the deepest non-null ancestor column, from ID_ACL_4 down to ID_ACL_0, as the
        ' filter and remembers its level. If there is no row or all columns are null, the filter
        ' stays empty and the query uses 1=2, so it returns no rows.
        If tableParentAcl.Rows.Count <> 0 Then
            If IsDBNull(tableParentAcl.Rows(0)("ID_ACL_4")) = False Then
                strAcl = "ACL.ID_ACL_4 = " & tableParentAcl.Rows(0)("ID_ACL_4")
                intTestLev = 4
            ElseIf IsDBNull(tableParentAcl.Rows(0)("ID_ACL_3")) = False Then
                strAcl = "ACL.ID_ACL_3 = " & tableParentAcl.Rows(0)("ID_ACL_3")
                intTestLev = 3
            ElseIf IsDBNull(tableParentAcl.Rows(0)("ID_ACL_2")) = False Then
                strAcl = "ACL.ID_ACL_2 = " & tableParentAcl.Rows(0)("ID_ACL_2")
                intTestLev = 2
            ElseIf IsDBNull(tableParentAcl.Rows(0)("ID_ACL_1")) = False Then
                strAcl = "ACL.ID_ACL_1 = " & tableParentAcl.Rows(0)("ID_ACL_1")
                intTestLev = 1
            ElseIf IsDBNull(tableParentAcl.Rows(0)("ID_ACL_0")) = False Then
                strAcl = "ACL.ID_ACL_0 = " & tableParentAcl.Rows(0)("ID_ACL_0")
                intTestLev = 0
            End If
        End If

        strSQL = " SELECT  " &
                            "ACL.ID,  " &
                            "ACL.ACL,  " &
                            "ACL.KURZ,  " &
                            "ACL.LANG,  " &
                            "ACL.ID_ACL_0," &
                            "ACL.ID_ACL_1," &
                            "ACL.ID_ACL_2," &
                            "ACL.ID_ACL_3," &
                            "ACL.ID_ACL_4 " &
                         "FROM ACL WHERE ACL.UNZULASSIG = 0 AND " &
                         If(strAcl = "", "1=2", strAcl) & " ORDER BY ACL.ACL"
        tableParentAcl = Nothing

        Dim tableAcl As DataTable = DorlaVex.C_Data.Table(strSQL)
        For intAcl As Integer = 0 To tableAcl.Rows.Count - 1
            ' The key keeps the last (level+1)*2 characters of the ACL code; at level 2 the code
            ' "01020304" becomes "020304", giving "020304-" plus the short name.
            strKey = Microsoft.VisualBasic.Right(tableAcl.Rows(intAcl)("ACL").ToString, (intTestLev + 1) * 2) & "-" & tableAcl.Rows(intAcl)("KURZ").ToString
            Dim strName As String = tableAcl.Rows(intAcl)("LANG").ToString
            Dim oMew As TreeListNode

            ' A row's depth is the highest ancestor column that is still null. Because rows are
            ' ordered by ACL code, each parent is read before its children, and the oNodelN
            ' variables hold the most recent node of each level to attach children to. oNodel5 is
            ' never assigned, so level-4 nodes become roots.
            If intTestLev > 3 AndAlso IsDBNull(tableAcl.Rows(intAcl)("ID_ACL_3")) Then
                oNodel4 = tlACL.AppendNode(New Object() {strKey, strName}, oNodel5)
                oNodel4.HasChildren = True
                oNodel4.Tag = tableAcl.Rows(intAcl)("ID")
            ElseIf intTestLev > 2 AndAlso IsDBNull(tableAcl.Rows(intAcl)("ID_ACL_2")) Then
                oNodel3 = tlACL.AppendNode(New Object() {strKey, strName}, oNodel4)
                oNodel3.HasChildren = True
                oNodel3.Tag = tableAcl.Rows(intAcl)("ID")
            ElseIf intTestLev > 1 AndAlso IsDBNull(tableAcl.Rows(intAcl)("ID_ACL_1")) Then
                oNodel2 = tlACL.AppendNode(New Object() {strKey, strName}, oNodel3)
                oNodel2.HasChildren = True
                oNodel2.Tag = tableAcl.Rows(intAcl)("ID")
            ElseIf intTestLev > 0 AndAlso IsDBNull(tableAcl.Rows(intAcl)("ID_ACL_0")) Then
                oNodel1 = tlACL.AppendNode(New Object() {strKey, strName}, oNodel2)
                oNodel1.HasChildren = True
                oNodel1.Tag = tableAcl.Rows(intAcl)("ID")
            Else
                oMew = tlACL.AppendNode(New Object() {strKey, strName}, oNodel1)
                oMew.HasChildren = False
                oMew.Tag = tableAcl.Rows(intAcl)("ID")
            End If
        Next
        tableAcl = Nothing
        tlACL.EndUnboundLoad()
        WaitCursor.Close()
        tlACL.Appearance.OddRow.Reset()
        tlACL.Appearance.EvenRow.Reset()
        ' Only the most recently added level-3 node is expanded.
        If oNodel3 IsNot Nothing Then oNodel3.Expanded = True
    End Sub

    ''' <summary>
    ''' Lists the active users who share the current user's central ACL, excluding the user
    ''' themselves, under one root node.
    ''' </summary>
    Private Sub Load_Users()
        '============================================================================================================================
        ' Benutzer lesen
        '
        WaitCursor.Show(Me)
        tlUser.BeginUnboundLoad()
        tlUser.Show()
        tlUser.ClearNodes()

        Dim strLang As String
        Dim oNodel2 As TreeListNode = Nothing
        Dim oNodel1 As TreeListNode = Nothing

        Dim intID_AclUserZ As Integer = 0
        Dim tableParent As DataTable = DorlaVex.C_Data.Table("select USERS.ID_ACL_ZENTRALE from USERS WHERE ID =0" & LanviVo.C_SharedData.ID_User)
        If tableParent.Rows.Count > 0 Then intID_AclUserZ = CInt("0" & tableParent.Rows(0)("ID_ACL_ZENTRALE").ToString)
        tableParent = Nothing

        strLang = " SELECT  " &
                            "USERS.ID,  " &
                            "USERS.KURZ,  " &
                            "USERS.LANG  " &
                        "FROM USERS WHERE USERS.UNZULASSIG = 0 AND USERS.ID_ACL_ZENTRALE =" & intID_AclUserZ & " AND USERS.ID <> 0" & LanviVo.C_SharedData.ID_User & " ORDER BY USERS.KURZ"

        'Root
        oNodel2 = tlUser.AppendNode(New Object() {ColString("2010")}, oNodel1)
        ' The root's Tag of 0 is skipped by GetSelectedUsers, which accepts only positive IDs, so
        ' checking the root adds no recipient by itself.
        oNodel2.Tag = 0

        Dim tableLang As DataTable = DorlaVex.C_Data.Table(strLang)
        For intLang As Integer = 0 To tableLang.Rows.Count - 1
            Dim strName As String = tableLang.Rows(intLang)("KURZ").ToString
            Dim oMew As TreeListNode
            oMew = tlUser.AppendNode(New Object() {strName}, oNodel2)
            oMew.HasChildren = False
            oMew.Tag = tableLang.Rows(intLang)("ID")
        Next
        tableLang = Nothing
        tlUser.EndUnboundLoad()
        WaitCursor.Close()
        tlUser.Appearance.OddRow.Reset()
        tlUser.Appearance.EvenRow.Reset()

    End Sub
    ''' <summary>
    ''' Reads only the tab that is currently shown and returns a comma-separated ID list such as
    ''' "3,7", or an empty string when nothing usable is checked.
    ''' </summary>
    Private Function GetSelectedUsers() As String

        Dim strUserIDs As String = ""

        'Ermitteln der Selektierten User
        If xtcRecipient.SelectedTabPage.Name = xtpUser.Name Then
            Dim listCheckedUsers As List(Of TreeListNode)
            listCheckedUsers = tlUser.GetAllCheckedNodes()
            For i As Integer = 0 To listCheckedUsers.Count - 1
                ' CInt on "0" plus the tag turns a tag of 12 into "012", which is 12; tags of 0 or
                ' less are left out.
                If Not listCheckedUsers(i).Tag Is Nothing AndAlso CInt("0" & listCheckedUsers(i).Tag) > 0 Then
                    strUserIDs = strUserIDs & If(strUserIDs = "", "", ",") & CInt("0" & listCheckedUsers(i).Tag)
                End If
            Next

        ElseIf xtcRecipient.SelectedTabPage.Name = xtpAcl.Name Then
            Dim listCheckedUsers As List(Of TreeListNode)
            listCheckedUsers = tlACL.GetAllCheckedNodes()
            Dim strAcls As String = ""
            For i As Integer = 0 To listCheckedUsers.Count - 1
                If Not listCheckedUsers(i).Tag Is Nothing AndAlso CInt("0" & listCheckedUsers(i).Tag) > 0 Then
                    strAcls = strAcls & If(strAcls = "", "", ",") & CInt("0" & listCheckedUsers(i).Tag)
                End If
            Next
            If strAcls <> "" Then
                ' The leading 0 inside the IN list keeps the SQL valid, and GROUP BY returns a
                ' user only once even when they belong to several of the checked ACLs.
                Dim tableUSers As DataTable = DorlaVex.C_Data.Table(String.Format("select TSP.ID_USERS from TSP_USERS_ACL TSP where tsp.ID_ACL in ( 0{0} ) group by TSP.ID_USERS", strAcls))
                For i As Integer = 0 To tableUSers.Rows.Count - 1
                    strUserIDs = strUserIDs & If(strUserIDs = "", "", ",") & tableUSers.Rows(i)("ID_USERS").ToString
                Next
                tableUSers = Nothing
            End If
        End If

        Return strUserIDs

    End Function
    Private Sub tl_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlACL.NodeCellStyle, tlUser.NodeCellStyle
        '==============================================================================================================
        'Nodel Styles festlegen CheckedNodes Bold
        '
        e.Appearance.FontStyleDelta = IIf(e.Node.Checked, FontStyle.Bold, FontStyle.Regular)
    End Sub

#End Region


    Private Sub xtcRecipient_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcRecipient.SelectedPageChanged
        '--------------------------------------------------------------------------------------------------------------------------------------------------
        'Wenn Tab UnCheck
        tlACL.UncheckAll()
        ' Clearing both trees on every tab switch ensures that what is shown checked is exactly
        ' what will be sent, since only the active tab is read when sending.
        tlUser.UncheckAll()
    End Sub
End Class
