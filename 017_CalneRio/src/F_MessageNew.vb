' Shows a modal dialog for writing a message and sending it to other users, picked one by one or
' through access-control groups. Run loads localized captions, fills the user tree and the ACL
' tree, restores the form position and returns whether a message was saved. Both trees are built
' from the current user's ID_ACL_ZENTRALE row. The send handler turns the checks on the visible
' tab into a comma-separated list of user ids, saves a message or a task, sets the result flag and
' then closes the form. Load_Users reads ColString, so Run must fill ColString before calling it.
Imports MidetorNGgen
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports ValvaLia
Imports DevExpress.XtraTreeList
Public Class F_MessageNew

    ''' <summary>
    ''' Localized captions keyed by string id, filled in Run. Load_Users reads key "2010" from it
    ''' for the user tree's root node.
    ''' </summary>
    Private ColString As Collection
    ''' <summary>
    ''' Result returned by Run. It becomes True only after a message or task has been saved.
    ''' </summary>
    Private bolOk As Boolean = False
    ''' <summary>
    ''' Created the first time NodeCellStyle runs, from that cell's font, and then shared by both
    ''' trees. They are disposed in FormClosed.
    ''' </summary>
    Private fntRegular As Font = Nothing
    Private fntBold As Font = Nothing

    ''' <summary>
    ''' Stores the window position that LoadFormDX restores in Run.
    ''' </summary>
    Private Sub F_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub
    Private Sub F_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If fntRegular IsNot Nothing Then fntRegular.Dispose()
        If fntBold IsNot Nothing Then fntBold.Dispose()
        fntRegular = Nothing
        fntBold = Nothing
    End Sub
    Public Function Run() As Boolean
        ' Reset so that each call returns False unless this dialog actually sends.
        bolOk = False
        C_Loc.LoadFormStrings(Me)

        'Ribbon
        Dim cfrm As New C_FormAction(Me)
        cfrm.InitCustomActionMenu()

        ColString = C_Loc.LoadColString(0, "6,146,152,2010", "")

        tlACL.Columns(0).Caption = ColString.Item("6")
        tlACL.Columns(1).Caption = ColString.Item("146")
        tlUser.Columns(0).Caption = ColString.Item("152")

        Load_Users()
        Load_Acl()
        C_Position.LoadFormDX(Me)
        ' Blocks until the form closes, so bolOk holds the outcome of this session.
        ShowDialog()

        Return bolOk
    End Function

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSend.ItemClick

        Dim ColUsers As String = GetSelectedUsers()

        ' Empty means nothing is checked on the active tab, or the checked ACLs resolved to no
        ' users.
        If ColUsers = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If ucrMessage.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & ucrMessage.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If

        If uccAufgabe.ValueChecked Then
            C_Message.SaveMessageAsTask(ucrMessage.Value, ColUsers)
        Else
            C_Message.SaveMessage(ucrMessage.Value, ColUsers)
        End If

        bolOk = True
        ' Closes through the cancel button's Close path, so FormClosing still saves the position,
        ' and Run then returns True.
        bbiAbbrechen.PerformClick()

    End Sub
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Me.Close()
    End Sub
    Private Sub Load_Acl()

        WaitCursor.Show(Me)
        ' Node additions are batched until EndUnboundLoad.
        tlACL.BeginUnboundLoad()

        tlACL.Show()
        tlACL.ClearNodes()

        Dim ColString As String
        Dim Acl As String, RestString As String

        Dim Node0 As TreeListNode = Nothing
        Dim Node1 As TreeListNode = Nothing
        Dim Node2 As TreeListNode = Nothing
        Dim Node3 As TreeListNode = Nothing
        Dim Node4 As TreeListNode = Nothing

        Dim tblLoc As DataTable

        Dim intACLLevel As Integer
        Dim intACLZöllig As Integer = 0

        ' The leading "0" keeps the number valid SQL. For example, an ID_User of 7 gives "ID =07".
        tblLoc = C_Data.Table("select USERS.ID_ACL_ZENTRALE from USERS WHERE ID =0" & C_SharedData.ID_User)

        ' "0" & value turns an empty or DBNull column into 0 instead of a CInt error.
        If tblLoc.Rows.Count > 0 Then intACLZöllig = CInt("0" & tblLoc.Rows(0)("ID_ACL_ZENTRALE").ToString)
        tblLoc = Nothing

        tblLoc = C_Data.Table("SELECT ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL WHERE ID = 0" & intACLZöllig)

        ColString = ""

        ' Checks the ancestor columns from 4 down to 0. The highest non-null one gives the filter
        ' and intACLLevel.
        If Not tblLoc.Rows.Count = 0 Then
            If Not IsDBNull(tblLoc.Rows(0)("ID_ACL_4")) Then
                ColString = "ACL.ID_ACL_4 = " & tblLoc.Rows(0)("ID_ACL_4")
                intACLLevel = 4
            ElseIf Not IsDBNull(tblLoc.Rows(0)("ID_ACL_3")) Then
                ColString = "ACL.ID_ACL_3 = " & tblLoc.Rows(0)("ID_ACL_3")
                intACLLevel = 3
            ElseIf Not IsDBNull(tblLoc.Rows(0)("ID_ACL_2")) Then
                ColString = "ACL.ID_ACL_2 = " & tblLoc.Rows(0)("ID_ACL_2")
                intACLLevel = 2
            ElseIf Not IsDBNull(tblLoc.Rows(0)("ID_ACL_1")) Then
                ColString = "ACL.ID_ACL_1 = " & tblLoc.Rows(0)("ID_ACL_1")
                intACLLevel = 1
            ElseIf Not IsDBNull(tblLoc.Rows(0)("ID_ACL_0")) Then
                ColString = "ACL.ID_ACL_0 = " & tblLoc.Rows(0)("ID_ACL_0")
                intACLLevel = 0
            End If

        End If

        ' Without a filter, "1=2" returns no rows and leaves the tree empty. Ordering by ACL code
        ' lets parents come before their children.
        ColString = " SELECT  ACL.ID,  ACL.ACL,  ACL.KURZ,  ACL.LANG,  ACL.ID_ACL_0,ACL.ID_ACL_1,ACL.ID_ACL_2,ACL.ID_ACL_3,ACL.ID_ACL_4 FROM ACL WHERE ACL.UNZULASSIG = 0 AND " & If(ColString = "", "1=2", ColString) & " ORDER BY ACL.ACL"

        tblLoc = Nothing
        tblLoc = C_Data.Table(ColString)

        For i = 0 To tblLoc.Rows.Count - 1

            ' Keeps the last (level+1)*2 characters of the code. At level 2 that is 6 characters,
            ' followed by "-" and KURZ.
            Acl = Strings.Right(tblLoc.Rows(i)("ACL").ToString, (intACLLevel + 1) * 2) & "-" & tblLoc.Rows(i)("KURZ").ToString
            RestString = tblLoc.Rows(i)("LANG").ToString

            ' A row's depth is its first null ancestor column below the user's level. Each NodeN
            ' holds the most recent node at that depth and becomes the parent of the rows that
            ' follow. Node4 is never assigned, so these rows are appended with a Nothing parent.
            If intACLLevel > 3 AndAlso IsDBNull(tblLoc.Rows(i)("ID_ACL_3")) Then
                Node3 = tlACL.AppendNode(New Object() {Acl, RestString}, Node4)
                Node3.HasChildren = True
                Node3.Tag = tblLoc.Rows(i)("ID")
            ElseIf intACLLevel > 2 AndAlso IsDBNull(tblLoc.Rows(i)("ID_ACL_2")) Then
                Node2 = tlACL.AppendNode(New Object() {Acl, RestString}, Node3)
                Node2.HasChildren = True
                Node2.Tag = tblLoc.Rows(i)("ID")
            ElseIf intACLLevel > 1 AndAlso IsDBNull(tblLoc.Rows(i)("ID_ACL_1")) Then
                Node1 = tlACL.AppendNode(New Object() {Acl, RestString}, Node2)
                Node1.HasChildren = True
                Node1.Tag = tblLoc.Rows(i)("ID")
            ElseIf intACLLevel > 0 AndAlso IsDBNull(tblLoc.Rows(i)("ID_ACL_0")) Then
                Node0 = tlACL.AppendNode(New Object() {Acl, RestString}, Node1)
                Node0.HasChildren = True
                Node0.Tag = tblLoc.Rows(i)("ID")
            Else
                Dim Node As TreeListNode = tlACL.AppendNode(New Object() {Acl, RestString}, Node0)
                Node.HasChildren = False
                Node.Tag = tblLoc.Rows(i)("ID")
            End If

        Next

        tblLoc = Nothing
        tlACL.EndUnboundLoad()
        WaitCursor.Close()

        tlACL.Appearance.OddRow.Reset()
        tlACL.Appearance.EvenRow.Reset()
        ' Expands only the last level-2 node that was added.
        If Not Node2 Is Nothing Then Node2.Expanded = True

    End Sub
    Private Sub Load_Users()

        WaitCursor.Show(Me)
        tlUser.BeginUnboundLoad()

        tlUser.Show()
        tlUser.ClearNodes()

        Dim strValue As String
        Dim Node0 As TreeListNode = Nothing
        Dim Node1 As TreeListNode = Nothing

        Dim tblLoc As DataTable

        Dim intACLZöllig As Integer = 0

        tblLoc = C_Data.Table("select USERS.ID_ACL_ZENTRALE from USERS WHERE ID =0" & C_SharedData.ID_User)

        If tblLoc.Rows.Count > 0 Then intACLZöllig = CInt("0" & tblLoc.Rows(0)("ID_ACL_ZENTRALE").ToString)
        tblLoc = Nothing

        ' Lists the usable users in the same ID_ACL_ZENTRALE and excludes the current user.
        strValue = " SELECT  USERS.ID,  USERS.KURZ,  USERS.LANG  FROM USERS WHERE USERS.UNZULASSIG = 0 AND USERS.ID_ACL_ZENTRALE =" & intACLZöllig & " AND USERS.ID <> 0" & C_SharedData.ID_User & " ORDER BY USERS.KURZ"

        ' Root node with Tag 0. GetSelectedUsers ignores tags that are not positive, so checking
        ' only the root adds no recipient.
        Node0 = tlUser.AppendNode(New Object() {ColString.Item("2010")}, Node1)
        Node0.Tag = 0
        tblLoc = C_Data.Table(strValue)

        For i = 0 To tblLoc.Rows.Count - 1

            Dim strKurz As String = tblLoc.Rows(i)("KURZ").ToString
            Dim Node As TreeListNode = tlUser.AppendNode(New Object() {strKurz}, Node0)
            Node.HasChildren = False
            Node.Tag = tblLoc.Rows(i)("ID")

        Next

        tblLoc = Nothing
        tlUser.EndUnboundLoad()
        WaitCursor.Close()
        tlUser.Appearance.OddRow.Reset()
        tlUser.Appearance.EvenRow.Reset()

    End Sub

    ''' <summary>
    ''' Returns the ids from the visible tab as a comma list, such as "3,8", or "" when there are
    ''' none.
    ''' </summary>
    Private Function GetSelectedUsers() As String

        Dim strUsers As String = ""

        If xtcRecipient.SelectedTabPage.Name = xtpUser.Name Then

            Dim Nodes As List(Of TreeListNode) = tlUser.GetAllCheckedNodes
            For i = 0 To Nodes.Count - 1
                ' "0" & Tag makes Tag 12 into "012", which is 12. Tags of 0 or Nothing are
                ' skipped.
                If Not Nodes.Item(i).Tag Is Nothing AndAlso CInt("0" & Nodes.Item(i).Tag) > 0 Then _
                   strUsers = strUsers & If(strUsers = "", "", ",") & CInt("0" & Nodes.Item(i).Tag)
            Next

        ElseIf xtcRecipient.SelectedTabPage.Name = xtpAcl.Name Then

            Dim Nodes As List(Of TreeListNode) = tlACL.GetAllCheckedNodes

            Dim strAcls As String = ""

            For i = 0 To Nodes.Count - 1
                If Not Nodes.Item(i).Tag Is Nothing AndAlso CInt("0" & Nodes.Item(i).Tag) > 0 Then _
                   strAcls = strAcls & If(strAcls = "", "", ",") & CInt("0" & Nodes.Item(i).Tag)
            Next

            If Not strAcls = "" Then

                ' The "0" before the list keeps the IN clause valid: "5,9" becomes "( 05,9 )".
                ' GROUP BY removes users who belong to several of the checked ACLs.
                Dim tblLoc As DataTable = C_Data.Table(String.Format("select TSP.ID_USERS from TSP_USERS_ACL TSP where tsp.ID_ACL in ( 0{0} ) group by TSP.ID_USERS", strAcls))

                For i = 0 To tblLoc.Rows.Count - 1
                    strUsers = strUsers & If(strUsers = "", "", ",") & tblLoc.Rows(i)("ID_USERS").ToString
                Next

                tblLoc = Nothing

            End If

        End If

        Return strUsers

    End Function
    ''' <summary>
    ''' Shared by both trees, so checked nodes are drawn bold and all other nodes regular.
    ''' </summary>
    Private Sub tl_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlUser.NodeCellStyle, tlACL.NodeCellStyle
        If fntRegular Is Nothing Then fntRegular = New Font(e.Appearance.Font, FontStyle.Regular)
        If fntBold Is Nothing Then fntBold = New Font(e.Appearance.Font, FontStyle.Bold)
        e.Appearance.Font = If(e.Node.Checked, fntBold, fntRegular)

    End Sub

    ''' <summary>
    ''' Switching tabs clears all checks, so a selection made on a tab is lost once it is left.
    ''' </summary>
    Private Sub xtcRecipient_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcRecipient.SelectedPageChanged
        tlACL.UncheckAll()
        tlUser.UncheckAll()
    End Sub
End Class
