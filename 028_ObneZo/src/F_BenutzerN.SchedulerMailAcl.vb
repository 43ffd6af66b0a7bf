' Loads a user's settings into the ribbon form: scheduler options with the Outlook calendar paths
' offered for selection, global mail options, an ACL tree, and per-module read, write and web
' rights. Each routine reads the current user through pIdUsers and writes only into controls. The
' ACL tree also depends on the ACL chosen in uchACL. Load_RW must fill tlModule before RW matches
' its nodes by Tag, and RW deletes duplicate USERS_TREEVIEW rows from the database while it reads
' them.
Imports DevExpress.XtraScheduler.Outlook
Imports LanviVo
Imports ValvaLia
Imports DorlaVex
Imports CyvaTra

Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "..:: Scheduler ::.."
    Private Sub RefreshScheduler()
        ' The tab's Tag serves as a flag; while it is False nothing is read.
        If xtpScheduler.Tag = False Then Exit Sub

        ' The leading "0" is concatenated with the id, so user 15 gives "ID = 015". A NULL
        ' reminder flag is read as 0, which means unchecked.
        Dim dt = C_Data.Table("SELECT USERS.KALENDAR_SYNC_ORDER, ISNULL(USERS.KALENDAR_REMINDER_START,0) KALENDAR_REMINDER_START, USERS.KALENDAR_PATH FROM USERS WHERE ID = 0" & pIdUsers)

        If dt.Rows.Count < 1 Then Exit Sub

        uccReminder.ValueChecked = If(dt.Rows(0).Item("KALENDAR_REMINDER_START") = True, True, False)
        ' Only the stored value "EXP" selects the second option; anything else, including empty,
        ' selects the first.
        rgSyncOrder.SelectedIndex = If(dt.Rows(0).Item("KALENDAR_SYNC_ORDER").ToString = "EXP", 1, 0)

        Try
            ' GetTypeFromProgID returns Nothing when the ProgID is not registered, so bolOutLook
            ' tells whether Outlook is available on this machine.
            Dim typOutlook As Type = Type.GetTypeFromProgID("Outlook.Application")
            bolOutLook = Not (typOutlook Is Nothing)
        Catch ex As Exception
            bolOutLook = False
            ' Errors are shown only when the Debug config key is "1"; otherwise they are
            ' swallowed.
            If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then C_MssgBox.ucMssgBox("Fehler: Outlook:" & vbNewLine & ex.ToString)
        End Try

        If bolOutLook Then

            Dim strPaths As String() = {}
            Try
                strPaths = OutlookExchangeHelper.GetOutlookCalendarPaths()
            Catch ex As Exception
                bolOutLook = False
                If C_XML.IniXmlConfigKey("Debug", C_SharedData.IniFilePath) = "1" Then C_MssgBox.ucMssgBox("Fehler: GetOutlookCalendarPaths:" & vbNewLine & ex.ToString)
            End Try

            Dim strNew = ""
            If bolOutLook Then
                ' Builds a constant UNION ALL query whose IDs are 1-based positions. For example,
                ' paths {"A","B's"} give "SELECT 1 AS ID, 'A' AS KURZ UNION ALL SELECT 2 AS ID,
                ' 'B''s' AS KURZ", with quotes doubled.
                For i = 0 To strPaths.Length - 1
                    strNew &= If(strNew = "", "", " UNION ALL ")
                    strNew &= " SELECT " & i + 1 & " AS ID, '" & Replace(strPaths(i).ToString, "'", "''") & "' AS KURZ "
                Next
            End If
            If strNew = "" Then
                ' Without paths, the query still has the expected columns but returns no rows.
                strNew = "SELECT 0 AS ID, NULL AS KURZ WHERE 1=2"
            End If
            C_Comm.uchSQL(uchKalendarPath, strNew)
            ' Preselects the stored path with the same i + 1 ID used in the query. If no path
            ' matches, the selection is left as it is.
            For i = 0 To strPaths.Length - 1
                If strPaths(i) = dt.Rows(0).Item("KALENDAR_PATH").ToString Then
                    uchKalendarPath.ValueID = i + 1
                    uchKalendarPath.Value = strPaths(i)
                    Exit For
                End If
            Next

        Else
            uchKalendarPath.ValueID = ""
            uchKalendarPath.Value = ""
        End If

        dt = Nothing
    End Sub
#End Region

#Region "..:: Mail ::.."
    Private Sub RefreshMailGlobal()
        ' The returned row drives two mutually exclusive checkboxes: Outlook when USE_OUTLOOK is
        ' true, SMTP otherwise.
        Dim dr = ucMailUser.RefreshData()
        uctMailOutlook.Value = dr("OUTLOOK_ACCOUNT").ToString
        uccMailOutlook.ValueChecked = CBool(dr("USE_OUTLOOK"))
        uccMailSmtp.ValueChecked = Not uccMailOutlook.ValueChecked

        ' Called explicitly so that dependent controls follow the new check state.
        uccMail_ValueChanged()
    End Sub
#End Region

#Region "..:: acl ::.."
    Private Sub Load_tlacl()

        ' When fromRun is set, the wait cursor is neither shown nor closed.
        If Not fromRun Then WaitCursor.Show(Me)
        tlACL.BeginUnboundLoad()
        tlACL.Show()

        tlACL.ClearNodes()

        Dim strMem As String
        Dim strLang As String
        Dim obj1, obj2, obj3, obj4, obj0 As DevExpress.XtraTreeList.Nodes.TreeListNode
        obj0 = Nothing : obj1 = Nothing : obj2 = Nothing : obj3 = Nothing : obj4 = Nothing
        Dim intAclMax As Integer

        ' A non-numeric ValueID leaves "ID = 0", which yields no row and therefore an empty tree.
        Dim dt = C_Data.Table("SELECT ID_ACL_4,ID_ACL_3,ID_ACL_2,ID_ACL_1,ID_ACL_0 FROM ACL WHERE ID = 0" & If(IsNumeric(uchACL.ValueID), uchACL.ValueID, ""))
        Dim strWhere As String = ""
        If dt.Rows.Count <> 0 Then
            ' Picks the highest filled hierarchy column of the chosen ACL. intAclMax records that
            ' level, and the filter fetches every ACL sharing that ancestor.
            If Not IsDBNull(dt.Rows(0).Item("ID_ACL_4")) Then
                strWhere = "ACL.ID_ACL_4 = " & dt.Rows(0).Item("ID_ACL_4")
                intAclMax = 4
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_3")) Then
                strWhere = "ACL.ID_ACL_3 = " & dt.Rows(0).Item("ID_ACL_3")
                intAclMax = 3
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_2")) Then
                strWhere = "ACL.ID_ACL_2 = " & dt.Rows(0).Item("ID_ACL_2")
                intAclMax = 2
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_1")) Then
                strWhere = "ACL.ID_ACL_1 = " & dt.Rows(0).Item("ID_ACL_1")
                intAclMax = 1
            ElseIf Not IsDBNull(dt.Rows(0).Item("ID_ACL_0")) Then
                strWhere = "ACL.ID_ACL_0 = " & dt.Rows(0).Item("ID_ACL_0")
                intAclMax = 0
            End If
        End If
        Dim strSql As String

        ' The LEFT JOIN makes ID_ACL non-NULL exactly where this user holds the ACL. An empty
        ' filter becomes "1=2", so nothing is loaded. Sorting by the ACL code is what lets parents
        ' arrive before their children in the loop.
        strSql = " SELECT " &
                 " ACL.ID," &
                 " ACL.ACL," &
                 " ACL.KURZ," &
                 " ACL.LANG," &
                 " TSP_USERS_ACL.ID_ACL,ACL.ID_ACL_0,ACL.ID_ACL_1,ACL.ID_ACL_2,ACL.ID_ACL_3,ACL.ID_ACL_4" &
                 " FROM ACL" &
                 " LEFT JOIN TSP_USERS_ACL ON ACL.ID = TSP_USERS_ACL.ID_ACL AND TSP_USERS_ACL.ID_USERS = " & pIdUsers &
                 " WHERE ACL.UNZULASSIG = 0 AND " & If(strWhere = "", "1=2", strWhere) &
                 " ORDER BY ACL.ACL"

        dt = Nothing
        dt = C_Data.Table(strSql)

        For i = 0 To dt.Rows.Count - 1
            ' Keeps the last (intAclMax + 1) * 2 characters of the code. With intAclMax = 2, six
            ' characters are kept, followed by "-" and KURZ.
            strMem = Strings.Right(dt.Rows(i).Item("ACL").ToString, (intAclMax + 1) * 2) & "-" & dt.Rows(i).Item("KURZ").ToString
            strLang = dt.Rows(i).Item("LANG").ToString
            ' A row's level is the first NULL hierarchy column from the top. Its parent is the
            ' node most recently appended one level higher. obj4 is never assigned, so these nodes
            ' land at root.
            If intAclMax > 3 AndAlso IsDBNull(dt.Rows(i).Item("ID_ACL_3")) Then
                obj3 = tlACL.AppendNode(New Object() {strMem, strLang}, obj4)
                obj3.HasChildren = True
                obj3.Checked = Not IsDBNull(dt.Rows(i).Item("ID_ACL"))
                ' The tag is the initial check state followed by the ID, so a held ACL with ID 57
                ' gets "157" and an unheld one gets "057".
                obj3.Tag = (If(Not (IsDBNull(dt.Rows(i).Item("ID_ACL"))), 1, 0)) & dt.Rows(i).Item("ID")
            ElseIf intAclMax > 2 AndAlso IsDBNull(dt.Rows(i).Item("ID_ACL_2")) Then
                obj2 = tlACL.AppendNode(New Object() {strMem, strLang}, obj3)
                obj2.HasChildren = True
                obj2.Checked = Not IsDBNull(dt.Rows(i).Item("ID_ACL"))
                obj2.Tag = (If(Not (IsDBNull(dt.Rows(i).Item("ID_ACL"))), 1, 0)) & dt.Rows(i).Item("ID")
            ElseIf intAclMax > 1 AndAlso IsDBNull(dt.Rows(i).Item("ID_ACL_1")) Then
                obj1 = tlACL.AppendNode(New Object() {strMem, strLang}, obj2)
                obj1.HasChildren = True
                obj1.Checked = Not IsDBNull(dt.Rows(i).Item("ID_ACL"))
                obj1.Tag = (If(Not (IsDBNull(dt.Rows(i).Item("ID_ACL"))), 1, 0)) & dt.Rows(i).Item("ID")
            ElseIf intAclMax > 0 AndAlso IsDBNull(dt.Rows(i).Item("ID_ACL_0")) Then
                obj0 = tlACL.AppendNode(New Object() {strMem, strLang}, obj1)
                obj0.HasChildren = True
                obj0.Checked = Not IsDBNull(dt.Rows(i).Item("ID_ACL"))
                obj0.Tag = (If(Not (IsDBNull(dt.Rows(i).Item("ID_ACL"))), 1, 0)) & dt.Rows(i).Item("ID")
            Else
                ' Rows with every lower column filled become leaves under the latest obj0.
                Dim RootNode As DevExpress.XtraTreeList.Nodes.TreeListNode = tlACL.AppendNode(New Object() {strMem, strLang}, obj0)
                RootNode.HasChildren = False
                RootNode.Checked = Not IsDBNull(dt.Rows(i).Item("ID_ACL"))
                RootNode.Tag = (If(Not (IsDBNull(dt.Rows(i).Item("ID_ACL"))), 1, 0)) & dt.Rows(i).Item("ID")
            End If
        Next
        dt = Nothing

        tlACL.EndUnboundLoad()
        If Not fromRun Then WaitCursor.Close()

        tlACL.Appearance.OddRow.Reset()
        tlACL.Appearance.EvenRow.Reset()

        ' Only the most recently appended level-2 node is expanded.
        If Not obj2 Is Nothing Then obj2.Expanded = True
    End Sub
#End Region

#Region "..:: treeview ::.."

    Private Sub Load_RW()
        ' The module tree must exist before its node tags can be matched against the rights rows.
        C_Main_TreeView.tv_Load(tlModule)

        Dim dt = C_Data.Table("SELECT ID,TREEVIEW,LESEN,SCHREIBEN,WEB FROM USERS_TREEVIEW WHERE ID_USERS=" & pIdUsers)

        RW(tlModule.Nodes, dt)
    End Sub

    Private Sub RW(ByRef tln As DevExpress.XtraTreeList.Nodes.TreeListNodes, ByRef dt As DataTable)
        For i = 0 To tln.Count - 1
            Dim brd As String = tln(i).Tag
            ' With no stored row, a module defaults to readable, not writable and not on the web,
            ' apart from the exceptions handled below.
            Dim R As Boolean = True
            Dim W As Boolean = False
            Dim WEB As Boolean = False
            ' Nothing assigned to an Integer is 0, which remains the ID when no row exists.
            Dim ID As Integer = Nothing

            Dim drw = From row As DataRow In dt Where row.Field(Of String)("TREEVIEW") = brd
            If drw.Any Then
                ' Only the first matching row is used; extra rows for the same TREEVIEW are
                ' deleted from the database immediately.
                If drw.Count > 1 Then
                    For j = 1 To drw.Count - 1
                        C_Data.ExecuteSQL("DELETE FROM USERS_TREEVIEW WHERE ID = " & drw(j)("ID"))
                    Next
                End If
                If IsDBNull(drw(0)("LESEN")) Then
                    R = False
                Else
                    R = CBool(drw(0)("LESEN"))
                End If
                If IsDBNull(drw(0)("SCHREIBEN")) Then
                    W = False
                Else
                    W = CBool(drw(0)("SCHREIBEN"))
                End If
                If IsDBNull(drw(0)("WEB")) Then
                    WEB = False
                Else
                    WEB = CBool(drw(0)("WEB"))
                End If
                If Not IsDBNull(drw(0)("ID")) Then ID = CInt(drw(0)("ID"))
            ElseIf brd = "LOSVORGABE" Or Mid(brd, 1, 8) = "COCKPIT_" Or brd = "GR_COCKPIT" Then
                R = False
                W = False
            End If

            If tln(i).Nodes.Count <> 0 Then
                ' Recurses into child nodes before setting this node's own columns.
                RW(tln(i).Nodes, dt)
            End If
            tln(i)("R") = R
            tln(i)("W") = W
            tln(i)("WEB") = WEB
            tln(i)("ID") = ID
            ' Stores the starting state as three digits, R-W-WEB, so R and WEB with no W give
            ' "101".
            tln(i)("OLD") = If(R = True, 1, 0) & If(W = True, 1, 0) & If(WEB = True, 1, 0)
        Next
    End Sub


#End Region

End Class
