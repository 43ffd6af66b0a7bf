' Decides which extended special-action buttons the main ribbon form shows for the selected tree
' node. It also builds right-click menus for navigation-bar groups and tree-list nodes. These
' menus appear only when the CUSTOM_NODE_EDIT app setting is on. Each right-click clears the
' shared popup menu pmNode and refills it with buttons wired to handlers here. Those handlers open
' F_MenuNBG or F_MenuTreeNode, or change rows in CUSTOM_MENU, ACL_TREEVIEW and USERS_TREEVIEW.
' Afterwards they either reload the navigation bar through a new C_Main_TreeView or edit the tree
' list in place.
Imports ObraBex
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars.Ribbon
Imports LanreTo
Imports MidetorLocCore
Imports DorlaVex

Partial Public Class F_Main_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Returns True when at least one button in rpgErweiterteSpecialAktionen ends up visible. For
    ''' example, "ADR_KUNDE" with bolReadOnly False shows eight buttons and returns True.
    ''' "WALDPFLEGEVERTRAGE" shows two. Any other node, or any read-only node, leaves everything
    ''' hidden and returns False. Every item in the group is cast to BarButtonItem, so the group
    ''' must hold only that item type.
    ''' </summary>
    Private Function EnableErweiterteSpezialAktionen(ByVal tvSelectedNode As String, ByVal bolReadOnly As Boolean) As Boolean
        Dim i As Integer
        Dim bolMenuItemFound As Boolean

        ' Reset step: every item is hidden and enabled first, so only the cases below decide what
        ' the user sees. Because every item is enabled here, visibility alone controls
        ' availability.
        For i = 0 To Me.rpgErweiterteSpecialAktionen.ItemLinks.Count - 1
            CType(Me.rpgErweiterteSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            CType(Me.rpgErweiterteSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarButtonItem).Enabled = True
        Next

        ' Strings.Left returns the whole string when it is shorter than the requested length, so
        ' short or empty node keys fall to Case Else rather than failing.
        Select Case Strings.Left(tvSelectedNode, 4)
            Case "ADR_"
                If bolReadOnly = False Then
                    Me.bbiWebBenutzer.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiEmailAdd.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiOutlookContactSynch.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiEmailErzeugen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiExportAdrKaufer.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiExportAdrVerkaufer.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiExportAdrUnternehmer.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiExportAdrRucker.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                    Me.bbiWebBenutzer.Enabled = True
                    Me.bbiEmailAdd.Enabled = True
                    Me.bbiOutlookContactSynch.Enabled = True
                    Me.bbiEmailErzeugen.Enabled = True
                    Call LanviVo.C_Rights.IsNodeReadOnly("ADR_SERVICE")
                End If
                tvSelectedNode = "ADR"
            Case Else
                ' Nodes whose first twelve characters are HOLZVERTRAGE match here and get no
                ' buttons.
                Select Case Strings.Left(tvSelectedNode, 12)
                    Case "HOLZVERTRAGE"
                    Case Else
                        Select Case tvSelectedNode
                            Case "WALDPFLEGEVERTRAGE"
                                If bolReadOnly = False Then
                                    Me.bbiWPVImport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                    Me.bbiWPVExport.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                End If
                            Case Else
                        End Select
                End Select
        End Select
        Select Case tvSelectedNode
            Case "HOLZVERTRAGE"
            Case "HAB"
            Case Else
        End Select
        ' Scans for the first visible item, so the result reflects the buttons set above.
        For i = 0 To Me.rpgErweiterteSpecialAktionen.ItemLinks.Count - 1
            If CType(Me.rpgErweiterteSpecialAktionen.ItemLinks(i).Item, DevExpress.XtraBars.BarButtonItem).Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                bolMenuItemFound = True
                Exit For
            End If
        Next
        Return bolMenuItemFound
    End Function


#Region "NB CI"
    Private Sub bbiRechDefault_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiRechDefault.ItemClick
    End Sub

    ''' <summary>
    ''' Builds the group context menu below the header of the group under the cursor. It offers move
    ''' up, move down and add, plus edit and delete for groups whose Tag starts with "CG". The
    ''' buttons' Id values 1 to 5 are what ActionGroup dispatches on.
    ''' </summary>
    Private Sub nbc_MouseDown(sender As Object, e As MouseEventArgs) Handles nbc.MouseDown
        ' Reacts only to a right-click with no modifier key held. The popup is cleared first, so
        ' buttons from an earlier right-click never carry over.
        If e.Button = MouseButtons.Right And ModifierKeys = 0 Then
            Me.pmNode.ClearLinks()
            If LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("CUSTOM_NODE_EDIT") Then
                Dim hittest As NavBarHitInfo = Me.nbc.CalcHitInfo(e.Location)
                If hittest.InGroup Then
                    Dim g As NavBarGroup = hittest.Group
                    Dim colText As Collection
                    Dim bbi As DevExpress.XtraBars.BarButtonItem
                    ' The group header bounds come from the control's non-public viewInfo field,
                    ' read by reflection. They place the popup at the lower-left corner of the
                    ' header rather than at the mouse.
                    Dim viewinfo As DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo = TryCast(GetType(NavBarControl).GetField("viewInfo", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(nbc), DevExpress.XtraNavBar.ViewInfo.NavBarViewInfo)
                    Dim args As DevExpress.XtraNavBar.ViewInfo.NavGroupInfoArgs = viewinfo.GetGroupInfo(g)
                    Dim pt As New Drawing.Point(args.Bounds.X, args.Bounds.Bottom)
                    Dim tblGA As DataTable
                    ' Localized captions are loaded by key and read back by the same string keys
                    ' below.
                    colText = C_Loc.LoadColString(0, "930,931,932,749,750", "")
                    bbi = New DevExpress.XtraBars.BarButtonItem
                    ' Reads this group's sort position and the highest position across all of
                    ' ACL_TREEVIEW. Single quotes in the tag are doubled so the tag stays one SQL
                    ' string literal.
                    tblGA = C_Data.Table("SELECT GROUP_LDNR,(SELECT MAX(GROUP_LDNR) FROM ACL_TREEVIEW) MAX_LDNR FROM ACL_TREEVIEW WHERE GROUP_LDNR IS NOT NULL AND TREEVIEW = '" & Replace(CStr(g.Tag), "'", "''") & "'")
                    ' A non-zero row count converts to True. A group with no ACL_TREEVIEW position
                    ' gets no move buttons but still gets the rest of the menu.
                    If tblGA.Rows.Count Then
                        ' The first position has nothing above it. For example, GROUP_LDNR 1 with
                        ' MAX_LDNR 3 offers only move down, and GROUP_LDNR 3 with MAX_LDNR 3
                        ' offers only move up.
                        If tblGA.Rows(0).Item("GROUP_LDNR") > 1 Then
                            bbi.Caption = colText.Item("750")
                            bbi.Id = 4
                            bbi.ImageOptions.ImageKey = "moveup"
                            bbi.Name = "bbiMoveUp"
                            bbi.Tag = g.Tag
                            bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
                            AddHandler bbi.ItemClick, AddressOf ActionGroup
                            Me.pmNode.AddItem(bbi)
                        End If
                        If tblGA.Rows(0).Item("GROUP_LDNR") < tblGA.Rows(0).Item("MAX_LDNR") Then
                            bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("749")}
                            bbi.Id = 5
                            bbi.ImageOptions.ImageKey = "movedown"
                            bbi.Name = "bbiMoveDown"
                            bbi.Tag = g.Tag
                            bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
                            AddHandler bbi.ItemClick, AddressOf ActionGroup
                            Me.pmNode.AddItem(bbi)
                        End If
                    End If
                    tblGA = Nothing
                    ' Add is offered for every group that was hit. Edit and delete are limited by
                    ' the tag prefix check below.
                    bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("930")}
                    bbi.Id = 1
                    bbi.ImageOptions.ImageKey = "actions_add"
                    bbi.Name = "bbiAddGroup"
                    bbi.Tag = g.Tag
                    bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
                    AddHandler bbi.ItemClick, AddressOf ActionGroup
                    Me.pmNode.AddItem(bbi)
                    If g.Tag.StartsWith("CG") Then
                        bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("931")}
                        bbi.Id = 2
                        bbi.ImageOptions.ImageKey = "actions_edit"
                        bbi.Name = "bbiEditGroup"
                        bbi.Tag = g.Tag
                        bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
                        AddHandler bbi.ItemClick, AddressOf ActionGroup
                        Me.pmNode.AddItem(bbi)
                        bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("932")}
                        bbi.Id = 3
                        bbi.ImageOptions.ImageKey = "actions_remove"
                        bbi.Name = "bbiDelGroup"
                        bbi.Tag = g.Tag
                        bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
                        AddHandler bbi.ItemClick, AddressOf ActionGroup
                        Me.pmNode.AddItem(bbi)
                    End If
                    Me.pmNode.ShowPopup(Me.nbc.PointToScreen(pt))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the Id set when the group menu was built. Id 1 adds a group, 2 edits, 3
    ''' deletes, and 4 or 5 swap the position with a neighbour. The navigation bar is reloaded only
    ''' when something changed.
    ''' </summary>
    Private Sub ActionGroup(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim tblCM As DataTable
        Dim row As DataRow
        Select Case e.Item.Id
            Case 1 'new group
                Dim mnutag As String = ""
                Dim mnutext As String = ""
                Dim frmngmnu As New F_MenuNBG
                ' The navigation bar is reloaded only when the dialog's Run returns True. The
                ' dialog is disposed either way.
                If frmngmnu.Run("NEW_GROUP", mnutext, mnutag) Then
                    With New C_Main_TreeView
                        .nbc_Load(nbc)
                    End With
                End If
                frmngmnu.Dispose()
            Case 2 'edit group
                Dim frmngmnu As New F_MenuNBG
                If frmngmnu.Run("EDIT_GROUP", e.Item.Tag, "") Then
                    With New C_Main_TreeView
                        .nbc_Load(nbc)
                    End With
                End If
                frmngmnu.Dispose()
            Case 3 'delete group
                ' Only the group's own CUSTOM_MENU row is wanted, the one without a NODE_TAG. Just
                ' the first match is used for the confirmation text and the delete.
                tblCM = C_Data.Table("SELECT ID,TEXT FROM CUSTOM_MENU WHERE NODE_TAG IS NULL AND GROUP_TAG ='" & Replace(CStr(e.Item.Tag), "'", "''") & "'")
                If tblCM.Rows.Count > 0 Then
                    ' Confirmation message SI-GL-20 gets the group text inserted in braces.
                    ' Deletion happens only on Yes.
                    If LanviVo.C_MssgBox.Meldung("SI-GL-20{" & tblCM.Rows(0).Item("TEXT").ToString & "}", LanviVo.ucMssgBoxTyp.ucMbJN, "", "") = MsgBoxResult.Yes Then
                        ' Removes the group's menu row, its ACL_TREEVIEW entry and the
                        ' USERS_TREEVIEW entries that reference the same tag.
                        C_Data.ExecuteSQL(" DELETE FROM CUSTOM_MENU WHERE ID = " & tblCM.Rows(0).Item("ID"))
                        C_Data.ExecuteSQL("DELETE FROM ACL_TREEVIEW WHERE TREEVIEW = '" & Replace(CStr(e.Item.Tag), "'", "''") & "'")
                        C_Data.ExecuteSQL("DELETE FROM USERS_TREEVIEW WHERE TREEVIEW = '" & Replace(CStr(e.Item.Tag), "'", "''") & "'")
                        With New C_Main_TreeView
                            .nbc_Load(nbc)
                        End With
                    End If
                End If
                tblCM = Nothing
            Case 4, 5   ' move up 4, move down 5
                tblCM = C_Data.Table("SELECT ID,GROUP_LDNR FROM ACL_TREEVIEW WHERE TREEVIEW = '" & Replace(CStr(e.Item.Tag), "'", "''") & "'")
                If tblCM.Rows.Count Then
                    row = tblCM.Rows(0)
                    Select Case e.Item.Id
                        Case 4 ' move up
                            ' Swap in two steps, and the order matters. First, every ACL_TREEVIEW
                            ' row holding the neighbour position takes this group's position. Then
                            ' this row, addressed by ID, takes the neighbour position. For
                            ' example, moving up from 3: the row at 2 becomes 3, then this row
                            ' becomes 2. In the reverse order the first update would also match
                            ' this row.
                            C_Data.ExecuteSQL("UPDATE ACL_TREEVIEW SET GROUP_LDNR = " & row.Item("GROUP_LDNR") & " WHERE GROUP_LDNR = " & row.Item("GROUP_LDNR") - 1)
                            C_Data.ExecuteSQL("UPDATE ACL_TREEVIEW SET GROUP_LDNR = " & row.Item("GROUP_LDNR") - 1 & " WHERE ID = " & row.Item("ID"))
                            With New C_Main_TreeView
                                .nbc_Load(nbc)
                            End With
                        Case 5 ' move down
                            ' Mirror of move up with +1. Moving down from 2: the row at 3 becomes
                            ' 2, then this row becomes 3.
                            C_Data.ExecuteSQL("UPDATE ACL_TREEVIEW SET GROUP_LDNR = " & row.Item("GROUP_LDNR") & " WHERE GROUP_LDNR = " & row.Item("GROUP_LDNR") + 1)
                            C_Data.ExecuteSQL("UPDATE ACL_TREEVIEW SET GROUP_LDNR = " & row.Item("GROUP_LDNR") + 1 & " WHERE ID = " & row.Item("ID"))
                            With New C_Main_TreeView
                                .nbc_Load(nbc)
                            End With
                    End Select
                End If
                tblCM = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Context menu for the node tree list, shown at the mouse position. A right-click on a cell
    ''' focuses that node and offers node actions. A right-click on empty space offers only adding a
    ''' top-level node.
    ''' </summary>
    Private Sub nbc_tl_MouseDown(sender As Object, e As MouseEventArgs) Handles nbc_tl.MouseDown
        If e.Button = MouseButtons.Right And ModifierKeys = 0 Then
            Me.pmNode.ClearLinks()
            If C_AppSettings.GetAppSettings(Of Boolean)("CUSTOM_NODE_EDIT") Then
                Dim tl As DevExpress.XtraTreeList.TreeList = TryCast(sender, DevExpress.XtraTreeList.TreeList)
                ' The screen mouse position is converted to tree-list client coordinates, because
                ' CalcHitInfo expects client coordinates.
                Dim p As Point = tl.PointToClient(Control.MousePosition)
                Dim info As DevExpress.XtraTreeList.TreeListHitInfo = tl.CalcHitInfo(p)
                Dim clr As Integer
                Dim bbi As DevExpress.XtraBars.BarButtonItem
                Dim colText As Collection
                colText = C_Loc.LoadColString(0, "933", "")
                If info.HitInfoType = DevExpress.XtraTreeList.HitInfoType.Cell Then
                    clr = tl.TopVisibleNodeIndex
                    ' The hit node is focused before the menu is built, because the handlers and
                    ' tlSelNodeKey work on the focused node.
                    tl.FocusedNode = info.Node
                    GenerateTlContextMenu(info)
                    Me.pmNode.ShowPopup(Control.MousePosition)
                Else
                    ' Empty and None both count as blank space. A node found there is still
                    ' focused.
                    If info.HitInfoType = DevExpress.XtraTreeList.HitInfoType.Empty Or info.HitInfoType = DevExpress.XtraTreeList.HitInfoType.None Then
                        clr = tl.TopVisibleNodeIndex
                        If info.Node IsNot Nothing Then tl.FocusedNode = info.Node
                        bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("933")}
                        bbi.Id = 1
                        bbi.Name = "bbiAddNode"
                        bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
                        AddHandler bbi.ItemClick, AddressOf AddTlNode
                        Me.pmNode.AddItem(bbi)
                        Me.pmNode.ShowPopup(Control.MousePosition)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills pmNode for a hit cell. The Id values here are not dispatched on; each button is wired
    ''' straight to its own handler.
    ''' </summary>
    Private Sub GenerateTlContextMenu(info As DevExpress.XtraTreeList.TreeListHitInfo)
        Dim bbi As DevExpress.XtraBars.BarButtonItem
        Dim colText As Collection
        Dim lvl As Integer
        Dim strNDTG As String
        lvl = info.Node.Level
        colText = C_Loc.LoadColString(0, "933,934,935,936", "")
        ' Sub-nodes can be added from levels 0 to 3 only, so the deepest node created this way is
        ' at level 4.
        If lvl <= 3 Then
            bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("936")}
            bbi.Id = 1
            bbi.Name = "bbiAddSubNode"
            bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
            AddHandler bbi.ItemClick, AddressOf AddTlSubNode
            Me.pmNode.AddItem(bbi)
        End If
        ' Edit and delete appear only for keys starting with "CN".
        strNDTG = tlSelNodeKey()
        If strNDTG.StartsWith("CN") Then
            bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("934")}
            bbi.Id = 2
            bbi.Name = "bbiEditNode"
            bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
            AddHandler bbi.ItemClick, AddressOf EditTlNode
            Me.pmNode.AddItem(bbi)
            bbi = New DevExpress.XtraBars.BarButtonItem With {.Caption = colText.Item("935")}
            bbi.Id = 3
            bbi.Name = "bbiDelNode"
            bbi.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonItemStyles.Large
            AddHandler bbi.ItemClick, AddressOf DeleteTlNode
            Me.pmNode.AddItem(bbi)
        End If
    End Sub

    ''' <summary>
    ''' Adds a top-level node to the tree list for the active navigation-bar group. Passing Nothing
    ''' as the parent to AppendNode places the node at the root.
    ''' </summary>
    Private Sub AddTlNode(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim nd As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim mnusub As String = ""
        Dim mnutxt As String = ""
        nd = Nothing
        If Me.nbc.ActiveGroup IsNot Nothing Then
            With New F_MenuTreeNode
                ' On success, the first column shows mnusub and the node Tag holds mnutxt, which
                ' later handlers use as the CUSTOM_MENU NODE_TAG.
                If .Run("NEW_NODE", Me.nbc.ActiveGroup.Tag, mnutxt, Me.nbc_tl.FocusedNode, mnusub) Then
                    Me.nbc_tl.AppendNode(New Object() {mnusub}, nd).Tag = mnutxt
                End If
                ' The editor is opened on the focused node whether or not the dialog succeeded.
                Me.nbc_tl.OptionsBehavior.Editable = True
                Me.nbc_tl.ShowEditor()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same flow as AddTlNode, with the focused node as parent. It also relies on an active group
    ''' being present.
    ''' </summary>
    Private Sub AddTlSubNode(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        If Me.nbc_tl.FocusedNode IsNot Nothing Then
            Dim mnusub As String = ""
            Dim mnutxt As String = ""
            With New F_MenuTreeNode
                If .Run("NEW_SUBNODE", Me.nbc.ActiveGroup.Tag, mnutxt, Me.nbc_tl.FocusedNode, mnusub) Then
                    Me.nbc_tl.AppendNode(New Object() {mnusub}, Me.nbc_tl.FocusedNode).Tag = mnutxt
                End If
                Me.nbc_tl.OptionsBehavior.Editable = True
                Me.nbc_tl.ShowEditor()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub EditTlNode(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim mnutxt As String = ""
        If Me.nbc_tl.FocusedNode IsNot Nothing Then
            With New F_MenuTreeNode
                ' The focused node's Tag identifies the node to edit. On success, the returned
                ' text replaces the value in column 0.
                If .Run("EDIT_NODE", Me.nbc.ActiveGroup.Tag, Me.nbc_tl.FocusedNode.Tag, Me.nbc_tl.FocusedNode, mnutxt) Then
                    Me.nbc_tl.FocusedNode.SetValue(0, mnutxt)
                    Me.nbc_tl.OptionsBehavior.Editable = True
                    Me.nbc_tl.ShowEditor()
                End If
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused node after confirmation. The database rows are removed only when exactly
    ''' one CUSTOM_MENU row has this NODE_TAG. The tree-list node is removed even when no single row
    ''' matches.
    ''' </summary>
    Private Sub DeleteTlNode(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        Dim tblCM As DataTable
        Dim intRes As Integer
        If Me.nbc_tl.FocusedNode IsNot Nothing Then
            If LanviVo.C_MssgBox.Meldung("SI-GL-20{" & Me.nbc_tl.FocusedNode.GetDisplayText(0) & "}", LanviVo.ucMssgBoxTyp.ucMbJN, "", "") = MsgBoxResult.Yes Then
                tblCM = C_Data.Table("SELECT ID FROM CUSTOM_MENU WHERE NODE_TAG ='" & Replace(CStr(Me.nbc_tl.FocusedNode.Tag), "'", "''") & "'")
                If tblCM.Rows.Count = 1 Then
                    intRes = tblCM.Rows(0).Item(0)
                    ' All descendants are removed before the node row itself. The "0" prefix still
                    ' yields a valid integer literal, for example "=042" for 42.
                    DeleteCustomMenuChildren(intRes)
                    C_Data.ExecuteSQL("DELETE FROM CUSTOM_MENU WHERE ID =0" & intRes)
                End If
                tblCM = Nothing
                Me.nbc_tl.DeleteNode(Me.nbc_tl.FocusedNode)
            End If
        End If
    End Sub

    Private Sub DeleteCustomMenuChildren(ByVal intParent As Integer)
        Dim tblCh As DataTable = C_Data.Table("SELECT ID FROM CUSTOM_MENU WHERE ID_PARENT =0" & intParent)
        For Each rowCh As DataRow In tblCh.Rows
            DeleteCustomMenuChildren(CInt(rowCh.Item(0)))
        Next
        ' Depth first: each child's subtree is cleared by recursion before the direct children are
        ' removed in one statement. For example, with A over B over C, the call for B deletes C,
        ' then the call for A deletes B, and the caller removes A itself.
        C_Data.ExecuteSQL("DELETE FROM CUSTOM_MENU WHERE ID_PARENT =0" & intParent)
    End Sub

    Private Sub gcLV_Click(sender As Object, e As EventArgs) Handles gcLV.Click

    End Sub

    ''' <summary>
    ''' Focuses a node in the tree list through FocusSpecificTlNode, keyed as group tag, "|", node
    ''' tag. For example, group "CG1" and node "CN5" give "CG1|CN5". Returns False without searching
    ''' when there are no groups, no active group or no group tag.
    ''' </summary>
    Private Function FocusTreeListNodeByTag(strNodeTag As String) As Boolean
        If Me.nbc.Groups.Count > 0 AndAlso Me.nbc.ActiveGroup IsNot Nothing AndAlso Me.nbc.ActiveGroup.Tag IsNot Nothing Then
            Dim strGroupTag As String = Me.nbc.ActiveGroup.Tag.ToString
            Return FocusSpecificTlNode(strGroupTag & "|" & strNodeTag)
        Else
            Return False
        End If
    End Function
#End Region
End Class
