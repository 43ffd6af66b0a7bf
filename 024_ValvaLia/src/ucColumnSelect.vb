' Implements a two-list column picker: the left tree list offers the available columns, grouped
' when there is more than one group, and the right one holds the chosen columns in the order the
' user arranges. Run fills both lists from combobox items or a ModuleConfig, plus a list of
' preselected IDs. Buttons, double-clicks and drag-and-drop then copy, reorder or remove nodes,
' and OK reads the final order back. The writable properties must be assigned before Run, and
' Column1 before Run as well, because Run chooses what to write into each node by counting the
' columns that Column1 added. Long descriptions can be edited in place, and each saved edit is
' appended to Ander for the caller.
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraNavBar
Imports System.ComponentModel
Imports System.Threading
Imports CalbeTra

''' <summary>
''' Every column node in both lists carries the Tag "GENCOL" followed by its column ID. That tag is
''' the only link between the two lists and between a node and its column. Code that strips the
''' prefix uses Mid(tag, 7), so the six-character prefix must not change.
''' </summary>
Public Class ucColumnSelect


    Private bolOrderBy As Boolean = False
    Private bolShowID As Boolean = True
    ''' <summary>
    ''' Read only by Run, which copies it into sbAndern.Enabled, so it must be set before Run.
    ''' </summary>
    Private bolShowAnderButton As Boolean = False
    ''' <summary>
    ''' Read only inside the Column1 setter, so it has effect only when assigned before Column1.
    ''' </summary>
    Private bolShowGroupSuffix As Boolean = False
    ''' <summary>
    ''' Each item is indexed as row(0) for a column ID and row(1) for its long description. FindStr
    ''' searches these rows linearly.
    ''' </summary>
    Private alCol1 As New ArrayList

    ''' <summary>
    ''' Receives one two-element string array {column ID, new long description} per saved edit.
    ''' Repeated edits of the same column add further entries, and the later entry holds the newer
    ''' text.
    ''' </summary>
    Private alAnder As New ArrayList

    ''' <summary>
    ''' Copied into lcInfo by Run. An empty value hides the info group.
    ''' </summary>
    Private strInfo As String
    ''' <summary>
    ''' Shown by AnderungField when no editable column is selected. ErrMsgKeineSplaten replaces it.
    ''' </summary>
    Private strErrMsg As String = "Kein Spaltenattribut ausgewählt."
    ''' <summary>
    ''' Holds the column definitions from the last Run. Run, FindGroupSuffixByColumnID and the
    ''' preselection lookup read captions and suffixes from it.
    ''' </summary>
    Private lColumns As New List(Of ModuleConfigColumn)
    ''' <summary>
    ''' The bold and regular fonts are created once in tlFields_NodeCellStyle and released in the
    ''' Disposed handler.
    ''' </summary>
    Private fntNodeBold As Font
    Private fntNodeRegular As Font


    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ErrMsgKeineSplaten() As String
        Set(ByVal Value As String)
            strErrMsg = Value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property OrderBy() As Boolean
        Set(ByVal Value As Boolean)
            bolOrderBy = Value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowID() As Boolean
        Set(ByVal Value As Boolean)
            bolShowID = Value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowAnderButton() As Boolean
        Set(ByVal Value As Boolean)
            bolShowAnderButton = Value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ShowGroupSuffix() As Boolean
        Set(ByVal Value As Boolean)
            bolShowGroupSuffix = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the internal list itself rather than a copy, so callers see entries added later and
    ''' can clear it.
    ''' </summary>
    Public ReadOnly Property Ander() As ArrayList
        Get
            Return alAnder
        End Get
    End Property


    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property AditionalInfo() As String
        Set(ByVal Value As String)
            strInfo = Value
        End Set
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property Column1() As ArrayList
        Set(ByVal Value As ArrayList)
            ' With an empty list neither tree gets extra columns. Run and the move handlers then
            ' store only captions.
            alCol1 = Value
            If alCol1.Count > 0 Then
                ' The designer is expected to give each tree exactly one column, so index 1 is the
                ' column added here. Assigning a non-empty list twice adds more columns, and the
                ' Count = 2 and Count = 1 checks in Run and the move handlers would no longer
                ' match. Assign it once.
                Me.tlFields.Columns.Add()

                Me.tlFields.Columns(0).Width = 75

                Me.tlFields.Columns(1).VisibleIndex = 1
                Me.tlFields.Columns(1).Caption = "Langbeschreibung"
                Me.tlFields.Columns(1).OptionsColumn.AllowMove = False
                Me.tlFields.Columns(1).OptionsColumn.AllowSort = False
                Me.tlFields.Columns(1).OptionsFilter.AllowFilter = False
                Me.tlFields.OptionsView.ShowColumns = True

                Me.tlChoosenFields.Columns.Add()
                Me.tlChoosenFields.Columns(0).Width = 75

                Me.tlChoosenFields.Columns(1).VisibleIndex = 1
                Me.tlChoosenFields.Columns(1).Caption = "Langbeschreibung"
                Me.tlChoosenFields.Columns(1).OptionsColumn.AllowMove = False
                Me.tlChoosenFields.Columns(1).OptionsColumn.AllowSort = False
                Me.tlChoosenFields.Columns(1).OptionsFilter.AllowFilter = False

                ' The chosen list gets a third column for the group suffix, giving it three
                ' columns against two in tlFields.
                Me.tlChoosenFields.Columns.Add()
                Me.tlChoosenFields.Columns(2).VisibleIndex = 2
                Me.tlChoosenFields.Columns(2).Caption = "Gruppe"
                Me.tlChoosenFields.Columns(2).OptionsColumn.AllowMove = False
                Me.tlChoosenFields.Columns(2).OptionsColumn.AllowSort = False
                Me.tlChoosenFields.Columns(2).OptionsFilter.AllowFilter = False
                ' Uses the ShowGroupSuffix value present at this moment.
                Me.tlChoosenFields.Columns(2).Visible = Me.bolShowGroupSuffix

                Me.tlChoosenFields.OptionsView.ShowColumns = True
            End If


        End Set
    End Property

    ''' <summary>
    ''' Initialize treelist with columns
    ''' </summary>
    ''' <param name="arlID">column ids</param>
    ''' <param name="cb">combobox containing ModuleConfigColumn objects</param>
    Sub Run(ByRef arlID As ArrayList, ByRef cb As ComboBox)
        ' Each combobox item must be a MyList, because DirectCast throws otherwise. Its ID, Name,
        ' Tag and TagParent become the column ID, caption, group and group suffix.
        Dim pColumns As New List(Of ModuleConfigColumn)
        For j As Integer = 0 To cb.Items.Count - 1
            Dim col As MyList = DirectCast(cb.Items.Item(j), MyList)
            Dim mcc As New ModuleConfigColumn(col.ID, col.Name)
            mcc.Group = col.Tag
            mcc.GroupSuffix = col.TagParent

            pColumns.Add(mcc)
            col = Nothing
        Next

        RunInternal(arlID, pColumns)

    End Sub
    ''' <summary>
    ''' Initialize treelist with columns
    ''' </summary>
    ''' <param name="arlID">column ids</param>
    ''' <param name="modulColumns">List of ModuleConfigColumn objects</param>
    Sub Run(ByRef arlID As ArrayList, ByVal modulColumns As ModuleConfig)
        RunInternal(arlID, modulColumns.Columns)
    End Sub
    ''' <summary>
    ''' Rebuilds both lists from scratch, builds the available tree from pColumns, then appends the
    ''' preselected IDs in arlID order to the chosen list.
    ''' </summary>
    Private Sub RunInternal(ByRef arlID As ArrayList, ByVal pColumns As List(Of ModuleConfigColumn))
        Me.lColumns = pColumns


        ' Clearing first keeps repeated Run calls from accumulating nodes.
        Me.tlFields.Nodes.Clear()
        Me.tlChoosenFields.Nodes.Clear()

        ' Groups on the pair (Group, GroupSuffix). The same group name with two different suffixes
        ' therefore yields two separate group nodes, and within each group the columns are sorted
        ' by Caption.
        Dim groupedColumns = From col In Me.lColumns
                             Group By vGroupName = col.Group, vGroupTag = col.GroupSuffix Into columnList = Group, Count

        Dim groups = (From currentGroup In groupedColumns
                      Select New With {.GroupName = currentGroup.vGroupName,
                                       .GroupTag = currentGroup.vGroupTag,
                                       .Columns = (From c In currentGroup.columnList
                                                   Order By c.Caption).ToList()
                                      }).ToList()


        ' Never assigned, so every node added below is appended at root level or under a group
        ' node.
        Dim grpNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

        For i = 0 To groups.Count - 1
            Dim group = groups(i)

            Dim useGroup As Boolean = True
            ' Only a single group with an empty suffix is flattened; VB's = operator treats
            ' Nothing as "" here. For example, ten columns that all share one group and an empty
            ' suffix appear as ten root leaves, while two groups give two expanded bold group
            ' nodes.
            If groups.Count = 1 AndAlso group.GroupTag = "" Then
                useGroup = False
            End If

            Dim groupNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

            If useGroup Then
                ' The group node's Tag is the bare group name, not a GENCOL tag. bAppendAll
                ' matches on this name to find the group's children.
                groupNode = Me.tlFields.AppendNode(New Object() {group.GroupName, "", group.GroupTag}, grpNode)
                groupNode.HasChildren = True
                groupNode.Tag = groups(i).GroupName
            Else
                groupNode = grpNode
            End If

            For x = 0 To group.Columns.Count - 1
                Dim nodeColumn As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                Dim col = group.Columns(x)

                ' Two columns means Column1 has added the long-description column, which FindStr
                ' fills by ID.
                If Me.tlFields.Columns.Count = 2 Then
                    nodeColumn = Me.tlFields.AppendNode(New Object() {col.Caption, FindStr(col.ColumnID.ToString), col.GroupSuffix}, groupNode)
                Else
                    nodeColumn = Me.tlFields.AppendNode(New Object() {col.Caption}, groupNode)
                End If

                ' For example, column ID 42 becomes "GENCOL42", and Mid("GENCOL42", 7) gives back
                ' "42".
                nodeColumn.Tag = "GENCOL" & col.ColumnID.ToString
            Next

            If useGroup Then
                groupNode.Expanded = True
            End If
        Next


        ' The preselected IDs keep the order of arlID. An ID with no matching column is skipped
        ' without any message.
        For x = 0 To arlID.Count - 1

            Dim colId As String = arlID(x).ToString

            Dim founded As Boolean = False

            Dim lmc = (From c In lColumns
                         Where c.ColumnID = colId).FirstOrDefault

            If Not lmc Is Nothing Then
                founded = True
            End If

            If founded Then

                Dim nodeColumn As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

                ' One column means Column1 was never set, so only the caption is stored.
                If Me.tlChoosenFields.Columns.Count = 1 Then
                    nodeColumn = Me.tlChoosenFields.AppendNode(New Object() {lmc.Caption}, grpNode)
                Else
                    nodeColumn = Me.tlChoosenFields.AppendNode(New Object() {lmc.Caption, FindStr(lmc.ColumnID.ToString), lmc.GroupSuffix}, grpNode)
                End If

                nodeColumn.Tag = "GENCOL" & colId
            End If

        Next

        ' Enables sbAndern from the ShowAnderButton value held at Run time.
        Me.sbAndern.Enabled = Me.bolShowAnderButton

        Me.lcInfo.Text = Me.strInfo

        ' With no info text the info group is hidden and the field group fills the control.
        If Me.lcInfo.Text = "" Then
            Me.lcInfo.Appearance.Image = Nothing
            Me.gcInfo.Visible = False
            Me.gcFields.Dock = DockStyle.Fill
        Else
            Using g As Graphics = Graphics.FromHwnd(Me.lcInfo.Handle)
                ' Measures the text wrapped at the parent form's width minus 10 and sizes the
                ' label to it. This needs ParentForm, so the control must already sit on a form
                ' when Run is called with info text.
                Me.lcInfo.Width = g.MeasureString(Me.lcInfo.Text, Me.lcInfo.Font, Me.ParentForm.Width - 10, StringFormat.GenericDefault).ToSize.Width   'Label Breite bestimmen
            End Using
            Me.lcInfo.Appearance.Image = SystemIcons.Information.ToBitmap
        End If

        ' The handler is attached again on every Run. It only sets Cancel, so several attachments
        ' give the same outcome.
        AddHandler meLongText.EditValueChanging, AddressOf memoEdit1_EditValueChanging

        If Me.tlChoosenFields.Nodes.Count > 0 AndAlso Not IsNothing(Me.tlChoosenFields.FocusedNode) Then
            Me.tlChoosenFields.FocusedNode.Selected = False
            ' Moves the focus to the last chosen node and selects it alone, so the end of the
            ' preselection is highlighted.
            Me.tlChoosenFields.MoveLast()
            Me.tlChoosenFields.FocusedNode.Selected = True
        End If

    End Sub
    Private Function getColumnCount()
        Dim anzahl As Integer = 0
        For i As Integer = 0 To Me.tlFields.Nodes.Count - 1
            If Me.tlFields.Nodes(i).HasChildren Then
                anzahl = anzahl + Me.tlFields.Nodes(i).Nodes.Count
            Else
                anzahl = anzahl + (i + 1)
            End If
        Next

        Return anzahl
    End Function

    ''' <summary>
    ''' Returns the chosen column IDs in display order by dropping the six-character GENCOL prefix
    ''' from each root node's Tag. Convert.ToInt32 throws if what remains is not numeric, and a
    ''' column appended twice appears twice.
    ''' </summary>
    Function OK() As ArrayList

        Dim alSel_As As New ArrayList

        For i As Integer = 0 To Me.tlChoosenFields.Nodes.Count - 1
            alSel_As.Add(Convert.ToInt32(Mid(CStr(Me.tlChoosenFields.Nodes(i).Tag), 7)))
        Next

        Return alSel_As
    End Function
    Private Shared Function GetItemLink(ByVal data As System.Windows.Forms.IDataObject) As NavBarItemLink
        ' Returns Nothing when the drag data holds no NavBarItemLink.
        Return TryCast(data.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function
    Private Sub nbcField_Sel_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Reads selectedlink through late binding, so any sender that exposes that member works.
        ' Disposing the link removes it from its group.
        Dim link As Object = sender.selectedlink
        If link Is Nothing Then Return

        link.dispose()
    End Sub

    Private Sub nbcFields_Alle_NavDragDrop(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs)


        ' Only a Move drop disposes the dragged link, which takes it out of its source.
        If e.Effect = DragDropEffects.Move Then
            Dim link As NavBarItemLink = GetItemLink(e.Data)
            If link Is Nothing Then Return
            link.Dispose()
        End If
    End Sub

    Private Sub ucColumnSelect_ClientSizeChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.ClientSizeChanged


    End Sub

    Private Sub F_ColumnSelect_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver

        ' Any drag over the control itself is offered as a Move.
        e.Effect = DragDropEffects.Move

    End Sub
    Private Sub bRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRemoveAll.Click

        ' Only the chosen list is cleared. tlFields never loses nodes, so nothing needs to be
        ' restored there.
        Me.tlChoosenFields.Nodes.Clear()

    End Sub
    ''' <summary>
    ''' Removes the selected chosen nodes and selects their matching nodes in tlFields, so the user
    ''' can see where the removed columns came from.
    ''' </summary>
    Private Sub bRemoveSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRemoveSelected.Click

        Me.tlFields.Selection.Clear()

        Dim liChoosenToDelete As New List(Of DevExpress.XtraTreeList.Nodes.TreeListNode)

        ' Takes a snapshot first, because deleting nodes changes Selection while it is being read.
        For i As Integer = Me.tlChoosenFields.Selection.Count - 1 To 0 Step -1
            liChoosenToDelete.Add(Me.tlChoosenFields.Selection.Item(i))
        Next

        ' Only second-level nodes of tlFields are searched. In the flat layout, where columns are
        ' root leaves, nothing gets reselected.
        For ch As Integer = Me.tlChoosenFields.Selection.Count - 1 To 0 Step -1
            For g As Integer = 0 To Me.tlFields.Nodes.Count - 1
                For i As Integer = 0 To Me.tlFields.Nodes(g).Nodes.Count - 1
                    If Me.tlFields.Nodes(g).Nodes(i).Tag = Me.tlChoosenFields.Selection.Item(ch).Tag Then
                        Me.tlFields.Selection.Add(Me.tlFields.Nodes(g).Nodes(i))
                    End If
                Next
            Next
        Next

        For i As Integer = 0 To liChoosenToDelete.Count - 1
            ' The Contains check covers root nodes only, which is where every chosen node lives.
            If Me.tlChoosenFields.Nodes.Contains(liChoosenToDelete(i)) Then
                Me.tlChoosenFields.DeleteNode(liChoosenToDelete(i))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Inserts the selected leaves of tlFields directly after the last selected chosen node, or at
    ''' the end if nothing is selected, then selects the new nodes. Group nodes are skipped, and
    ''' nothing stops a column that is already chosen from being added again.
    ''' </summary>
    Private Sub bAppendSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAppendSelected.Click

        Dim grpNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

        Dim selectionFirsNewCell As Boolean = False
        Dim shiftDown As Boolean = False
        Dim lastSelected As Integer = -1

        ' The chosen list was empty before this call, so the selection is cleared at the end and
        ' nothing stays highlighted after the first fill.
        If Me.tlChoosenFields.Nodes.Count = 0 Then
            shiftDown = True
        End If

        Dim lastSelectCount = Me.tlChoosenFields.Selection.Count

        Dim liShiftMove As New ArrayList
        For z As Integer = 0 To Me.tlFields.Selection.Count - 1
            If Not Me.tlFields.Selection(z).HasChildren Then

                Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode
                If Me.tlChoosenFields.Columns.Count = 1 Then
                    node = Me.tlChoosenFields.AppendNode(New Object() {Me.tlFields.Selection(z)(0)}, grpNode)
                Else
                    node = Me.tlChoosenFields.AppendNode(New Object() {Me.tlFields.Selection(z)(0), Me.tlFields.Selection(z)(1), FindGroupSuffixByColumnTag(Me.tlFields.Selection(z).Tag)}, grpNode)
                End If
                node.Tag = Me.tlFields.Selection(z).Tag

                ' Runs once, after the first new node has been appended at the end. It cuts off
                ' the nodes that follow the last selected one so they can be re-appended after all
                ' the new nodes.
                If selectionFirsNewCell = False Then

                    If Me.tlChoosenFields.Selection.Count > 0 Then
                        ' The scan starts at Count - 2 to skip the node just appended, and stops
                        ' at the first selected node seen from the bottom. Example: chosen A, B*,
                        ' C, D with X appended gives A,B,C,D,X. D and C are saved and deleted, so
                        ' the list becomes A,B,X and liShiftMove holds [D, C].
                        For x As Integer = Me.tlChoosenFields.Nodes.Count - 2 To 0 Step -1
                            If Me.tlChoosenFields.Nodes(x).Selected = True Then
                                Exit For
                            End If
                            liShiftMove.Add(New Object() {Me.tlChoosenFields.Nodes(x)(0), Me.tlChoosenFields.Nodes(x)(1), Me.tlChoosenFields.Nodes(x)(2), Me.tlChoosenFields.Nodes(x).Tag})
                            Me.tlChoosenFields.DeleteNode(Me.tlChoosenFields.Nodes(x))
                        Next
                    End If

                    Me.tlChoosenFields.Selection.Clear()
                    ' Index of the node just before the first new one. In the example that is B at
                    ' 1, which later becomes the top visible row.
                    lastSelected = Me.tlChoosenFields.Nodes.Count - 2
                    selectionFirsNewCell = True
                End If

                Me.tlChoosenFields.Selection.Add(node)
            End If
        Next

        ' Walks liShiftMove backwards, which restores the original order. Continuing the example
        ' with Y also appended, the result is A, B, X, Y, C, D.
        For i As Integer = liShiftMove.Count To 1 Step -1

            Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode
            If Me.tlChoosenFields.Columns.Count = 1 Then
                node = Me.tlChoosenFields.AppendNode(New Object() {liShiftMove(i - 1)(0)}, grpNode)
            Else
                node = Me.tlChoosenFields.AppendNode(New Object() {liShiftMove(i - 1)(0), liShiftMove(i - 1)(1), liShiftMove(i - 1)(2)}, grpNode)
            End If
            node.Tag = liShiftMove(i - 1)(3)

        Next

        If shiftDown Then
            Me.tlChoosenFields.Selection.Clear()
        End If

        If lastSelected >= 0 Then
            Me.tlChoosenFields.TopVisibleNodeIndex = lastSelected
        End If

    End Sub
    Private Sub tlFields_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlFields.DoubleClick
        ' The hit test ignores double-clicks on empty space. A double-click on a group node
        ' appends the whole group, and one on a leaf appends the selection.
        Dim tl As DevExpress.XtraTreeList.TreeList = DirectCast(sender, DevExpress.XtraTreeList.TreeList)
        Dim hInfo As DevExpress.XtraTreeList.TreeListHitInfo = tl.CalcHitInfo(tl.PointToClient(Control.MousePosition))
        If Not IsNothing(hInfo.Node) Then
            If DirectCast(sender, DevExpress.XtraTreeList.TreeList).Selection.Count > 0 AndAlso DirectCast(sender, DevExpress.XtraTreeList.TreeList).Selection.Item(0).HasChildren Then
                Me.bAppendAll.PerformClick()
            Else
                Me.bAppendSelected.PerformClick()
            End If
        End If
    End Sub

    Private Sub tlFields_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlFields.DragDrop

        ' A drop here is accepted only from the chosen list, and it works as a removal.
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)
        Dim nodeTree As DevExpress.XtraTreeList.TreeList = node.TreeList

        Dim senderName As String = nodeTree.Name
        If senderName = Me.tlChoosenFields.Name Then
            Me.bRemoveSelected.PerformClick()
        End If


    End Sub
    Private Sub tlFields_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlFields.NodeCellStyle
        ' Both fonts are derived once from the first appearance the grid supplies. Group nodes are
        ' then drawn bold and leaves regular.
        If fntNodeBold Is Nothing Then
            fntNodeBold = New Font(e.Appearance.Font, FontStyle.Bold)
            fntNodeRegular = New Font(e.Appearance.Font, FontStyle.Regular)
        End If
        e.Appearance.Font = If(e.Node.HasChildren, fntNodeBold, fntNodeRegular)
    End Sub

    Private Sub ucColumnSelect_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If fntNodeBold IsNot Nothing Then
            fntNodeBold.Dispose()
            fntNodeBold = Nothing
        End If
        If fntNodeRegular IsNot Nothing Then
            fntNodeRegular.Dispose()
            fntNodeRegular = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a chosen node removes the current selection through bRemoveSelected.
    ''' </summary>
    Private Sub tlChoosenFields_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlChoosenFields.DoubleClick
        Dim tl As DevExpress.XtraTreeList.TreeList = DirectCast(sender, DevExpress.XtraTreeList.TreeList)
        Dim hInfo As DevExpress.XtraTreeList.TreeListHitInfo = tl.CalcHitInfo(tl.PointToClient(Control.MousePosition))
        If Not IsNothing(hInfo.Node) Then
            Me.bRemoveSelected.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' A drop from tlFields appends through bAppendSelected; the position then follows the chosen
    ''' selection, not the drop point. A drop from the chosen list itself moves only the dragged
    ''' node so that it lands right after the node under the pointer.
    ''' </summary>
    Private Sub tlChoosenFields_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlChoosenFields.DragDrop

        Dim tl As DevExpress.XtraTreeList.TreeList = DirectCast(sender, DevExpress.XtraTreeList.TreeList)

        Dim pt As Point = tl.PointToClient(New Point(e.X, e.Y))
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)
        If node Is Nothing Then Return
        Dim nodetarget As DevExpress.XtraTreeList.Nodes.TreeListNode = tl.CalcHitInfo(pt).Node
        Dim targetIndex As Integer = tl.GetNodeIndex(nodetarget)
        ' Dropping below the last node targets Count - 1, so the node ends up at the end.
        If nodetarget Is Nothing Then targetIndex = tl.Nodes.Count - 1
        ' Cleared so that AppendNode below adds a root node instead of a child of the target.
        nodetarget = Nothing
        Dim nodeTree As DevExpress.XtraTreeList.TreeList = node.TreeList

        Dim senderName As String = nodeTree.Name

        If senderName = Me.tlFields.Name Then
            Me.bAppendSelected.PerformClick()
        ElseIf senderName = Me.tlChoosenFields.Name Then

            If Me.tlChoosenFields.Columns.Count = 1 Then
                tl.FocusedNode = tl.AppendNode(New Object() {node(0)}, nodetarget)
            Else
                tl.FocusedNode = tl.AppendNode(New Object() {node(0), node(1), node(2)}, nodetarget)
            End If

            tl.FocusedNode.Tag = node.Tag

            ' Worked example: in A,B,C,D, dragging A onto C gives targetIndex 2 + 1 = 3. Appending
            ' the copy gives A,B,C,D,A'. SetNodeIndex to 3 gives A,B,C,A',D, and deleting A gives
            ' B,C,A',D.
            targetIndex = targetIndex + 1

            tl.SetNodeIndex(tl.FocusedNode, targetIndex)


            ' The original is deleted only after the copy has been placed, so the index computed
            ' above is still valid.
            tl.DeleteNode(node)
        End If
        e.Effect = DragDropEffects.None
    End Sub
    Private Sub tlChoosenFields_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlChoosenFields.DragEnter
        ' Move is granted only while tlFields has a selection. Otherwise the effect stays as the
        ' drag source set it.
        If Me.tlFields.Selection.Count > 0 Then
            e.Effect = DragDropEffects.Move
        End If

    End Sub
    Private Sub tlChoosenFields_FocusedNodeChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlChoosenFields.FocusedNodeChanged


    End Sub

    Private Sub F_ColumnSelect2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast( _
            e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)),  _
            DevExpress.XtraTreeList.Nodes.TreeListNode)

    End Sub
    ''' <summary>
    ''' A drop onto the control's background from the chosen list deletes the chosen selection,
    ''' without reselecting anything in tlFields the way bRemoveSelected does.
    ''' </summary>
    Private Sub F_ColumnSelect2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast( _
            e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)),  _
            DevExpress.XtraTreeList.Nodes.TreeListNode)
        If node Is Nothing Then Return
        Dim nodeTree As DevExpress.XtraTreeList.TreeList = node.TreeList


        Dim senderName As String = nodeTree.Name

        If senderName = Me.tlChoosenFields.Name Then
            For ch As Integer = Me.tlChoosenFields.Selection.Count - 1 To 0 Step -1
                Me.tlChoosenFields.DeleteNode(Me.tlChoosenFields.Selection.Item(ch))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Selects whole groups, or every node in the flat layout, and hands off to bAppendSelected.
    ''' Whether the tree is grouped is judged from the first root node only, which Run keeps
    ''' consistent for all roots.
    ''' </summary>
    Private Sub bAppendAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAppendAll.Click
        If Me.tlFields.Nodes.Count = 0 Then
            Exit Sub
        End If

        If Me.tlFields.Nodes(0).HasChildren Then
            Dim target As New ArrayList

            ' Collects the distinct group tags touched by the selection: the node's own Tag for a
            ' group node (Level 0), or its parent's Tag for a leaf. With nothing selected, no
            ' groups are collected and nothing is appended.
            For i As Integer = 0 To Me.tlFields.Selection.Count - 1
                Dim tage As String
                If Me.tlFields.Selection.Item(i).Level = 0 Then
                    tage = Me.tlFields.Selection.Item(i).Tag
                Else
                    tage = Me.tlFields.Selection.Item(i).ParentNode.Tag
                End If
                Dim t As Integer = 0
                While t <= target.Count - 1
                    If target.Item(t) = tage Then
                        Exit While
                    End If
                    t += 1
                End While
                ' The While loop leaves t equal to target.Count only when the tag was not found,
                ' which keeps target free of duplicates.
                If t = target.Count Then
                    target.Add(tage)
                End If
            Next

            Me.tlFields.Selection.Clear()
            For i As Integer = 0 To Me.tlFields.Nodes.Count - 1
                Dim canCopy As Boolean = False
                For x As Integer = 0 To target.Count - 1
                    ' Matching is by group name, so two groups that share a name but differ in
                    ' suffix are both copied when either is touched.
                    If Me.tlFields.Nodes(i).Tag = target.Item(x) Then
                        canCopy = True
                    End If
                Next
                If canCopy = True Then
                    For z As Integer = 0 To Me.tlFields.Nodes(i).Nodes.Count - 1

                        Me.tlFields.Selection.Add(Me.tlFields.Nodes(i).Nodes(z))
                    Next
                End If
            Next

        Else

            Me.tlFields.Selection.Clear()
            For i As Integer = 0 To Me.tlFields.Nodes.Count - 1

                Me.tlFields.Selection.Add(Me.tlFields.Nodes(i))
            Next
        End If

        Me.bAppendSelected.PerformClick()

    End Sub


    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Splits the width between the two lists around the button column. For example, a Width of 800
    ''' with a 90-pixel button gives adder 100 and s 350. tlFields is then 350 wide, the buttons sit
    ''' at 360, and tlChoosenFields starts at 455 with width 340.
    ''' </summary>
    Private Sub ucColumnSelect_Resize_old(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim adder As Integer = Me.bAppendSelected.Size.Width + 10
        Dim s As Integer = (Me.Width - adder) / 2

        Me.tlFields.Width = s
        Me.bAppendSelected.Left = Me.tlFields.Size.Width + 10
        Me.bRemoveSelected.Left = Me.tlFields.Size.Width + 10
        Me.bRemoveAll.Left = Me.tlFields.Size.Width + 10
        Me.bAppendAll.Left = Me.tlFields.Size.Width + 10
        Me.tlChoosenFields.Left = Me.tlFields.Size.Width + adder + 5

        Me.tlChoosenFields.Width = Me.tlFields.Size.Width - 10

        Me.gcFeldInfo.Width = Me.Width - 10

    End Sub
    'die Methode sucht die Id (Index12) raus
    Private Function FindStr(ByVal Id As String) As String
        ' Returns "" when no row of alCol1 has a matching ID. The comparison is made on the string
        ' forms.
        Dim i As Integer
        Dim j As String = ""
        For i = 0 To Me.alCol1.Count - 1
            If Me.alCol1.Item(i)(0).ToString = Id Then
                j = Me.alCol1.Item(i)(1).ToString
                Exit For
            End If
        Next
        Return j
    End Function

    Private Function FindGroupSuffixByColumnTag(ByVal strColumnTag As String) As String
        ' Strips the prefix by its length plus one, which gives position 7, the same as the
        ' literal Mid(..., 7) used elsewhere.
        Return FindGroupSuffixByColumnID(Mid(strColumnTag, "GENCOL".Length + 1))
    End Function
    Private Function FindGroupSuffixByColumnID(ByVal ColumnId As String) As String
        ' Takes the suffix of the first column with this ID from lColumns, as loaded by the last
        ' Run.
        Dim groupSuffix = (From c In lColumns
                           Where c.ColumnID = ColumnId
                           Select colSuffix = c.GroupSuffix).FirstOrDefault

        Return Trim(groupSuffix)

    End Function


    ''' <summary>
    ''' Toggles between two states. The first click unlocks teLong and locks everything else,
    ''' renaming the button to "Speichern". The second click saves any change and locks it again. An
    ''' empty teLong.Tag means no editable leaf is selected, and then the click does nothing.
    ''' </summary>
    Private Sub sbAndern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAndern.Click

        If Me.teLong.Tag = "" Then
            Exit Sub
        End If

        If Me.teLong.Properties.ReadOnly = True Then
            Me.teLong.Properties.ReadOnly = False
            Me.tlFields.Enabled = False
            Me.tlChoosenFields.Enabled = False
            Me.bAppendAll.Enabled = False
            Me.bAppendSelected.Enabled = False
            Me.bRemoveAll.Enabled = False
            Me.bRemoveSelected.Enabled = False
            Me.sbAndern.Text = "Speichern"
            Exit Sub
        End If

        ' Edits the last selected tlFields node. That selection cannot change meanwhile, because
        ' tlFields is disabled while editing.
        If Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1) <> Me.teLong.Text Then
            Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1) = Me.teLong.Text

            ' Every chosen node with the same tag gets the new text too, including duplicates.
            For i As Integer = 0 To Me.tlChoosenFields.Nodes.Count - 1
                If Me.tlChoosenFields.Nodes(i).Tag = Me.teLong.Tag Then
                    Me.tlChoosenFields.Nodes(i).Item(1) = Me.teLong.Text
                End If
            Next

            ' Records the bare column ID with the new text, and only when the text actually
            ' changed.
            Me.alAnder.Add(New String() {Mid(Me.teLong.Tag, 7), Me.teLong.Text})
        End If

        Me.teLong.Properties.ReadOnly = True
        Me.tlFields.Enabled = True
        Me.tlChoosenFields.Enabled = True
        Me.bAppendAll.Enabled = True
        Me.bAppendSelected.Enabled = True
        Me.bRemoveAll.Enabled = True
        Me.bRemoveSelected.Enabled = True
        Me.sbAndern.Text = "Ändern"
    End Sub
    ''' <summary>
    ''' Two-call protocol using the popup editor. It returns "" and shows an error when no editable
    ''' column is selected. The first call opens the popup with the current text, locks the lists
    ''' and returns "SAVE". The next call commits any change and returns "CHANGE".
    ''' lcCustLong.Enabled serves as the state flag between the two calls.
    ''' </summary>
    Public Function AnderungField() As String

        If Me.lcCustLong.Tag = "" Then

            AnderungField = ""
            ' Caption index 1 is the error caption, for example "Error message" under en-US.
            DevExpress.XtraEditors.XtraMessageBox.Show(Me.strErrMsg, Me.GetMsgCation(1), System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Else
            If Me.lcCustLong.Enabled = False Then
                Me.gcLongEdit.Text = Me.tlFields.Selection.Item(Me.tlFields.Selection.Count - 1).Item(0)
                Me.meLongText.Text = Me.lcCustLong.Text


                Me.pcEdit.Show()
                Me.lcCustLong.Enabled = True
                Me.tlFields.Enabled = False
                Me.tlChoosenFields.Enabled = False

                Me.bAppendAll.Enabled = False
                Me.bAppendSelected.Enabled = False
                Me.bRemoveAll.Enabled = False
                Me.bRemoveSelected.Enabled = False
                AnderungField = "SAVE"
                Exit Function
            End If

            ' Only a call made while the popup is open reaches this point. It takes the popup text
            ' as the new description.
            Me.lcCustLong.Text = Me.meLongText.Text

            If Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1) <> Me.lcCustLong.Text Then
                Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1) = Me.lcCustLong.Text
                For i As Integer = 0 To Me.tlChoosenFields.Nodes.Count - 1
                    If Me.tlChoosenFields.Nodes(i).Tag = Me.lcCustLong.Tag Then
                        Me.tlChoosenFields.Nodes(i).Item(1) = Me.lcCustLong.Text
                    End If
                Next
                Me.alAnder.Add(New String() {Mid(Me.lcCustLong.Tag, 7), Me.lcCustLong.Text})
            End If
            Me.pcEdit.Hide()
            Me.lcCustLong.Enabled = False

            Me.tlFields.Enabled = True
            Me.tlChoosenFields.Enabled = True
            Me.bAppendAll.Enabled = True
            Me.bAppendSelected.Enabled = True
            Me.bRemoveAll.Enabled = True
            Me.bRemoveSelected.Enabled = True

            AnderungField = "CHANGE"
        End If

    End Function
    ''' <summary>
    ''' Mirrors the last selected tlFields node into both editors and stores its GENCOL tag as the
    ''' edit target. The editors are cleared instead for an empty selection, a group node, a node
    ''' without a tag, or a chosen list without a description column. The cleared tag then blocks
    ''' sbAndern and AnderungField.
    ''' </summary>
    Private Sub tlFields_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlFields.SelectionChanged

        If Me.tlFields.Selection.Count = 0 OrElse Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).HasChildren OrElse IsNothing(Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Tag) OrElse Me.tlChoosenFields.Columns.Count = 1 Then
            Me.teLong.Text = ""
            Me.teLong.Tag = ""
            Me.lcCustLong.Text = ""
            Me.lcCustLong.Tag = ""
            Exit Sub
        End If

        If IsNothing(Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1)) Then
            Me.teLong.Text = ""
            Me.lcCustLong.Text = ""
        Else
            Me.teLong.Text = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1).ToString()
            Me.lcCustLong.Text = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1).ToString()
        End If
        Me.teLong.Tag = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Tag
        Me.lcCustLong.Tag = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Tag

    End Sub

    ''' <summary>
    ''' Any selection change in the chosen list clears the edit target, so editing applies only to a
    ''' tlFields selection. bAppendSelected changes that selection too.
    ''' </summary>
    Private Sub tlChoosenFields_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlChoosenFields.SelectionChanged
        Me.teLong.Text = ""
        Me.teLong.Tag = ""
        Me.lcCustLong.Text = ""
        Me.lcCustLong.Tag = ""

    End Sub

    Private Sub memoEdit1_EditValueChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)

        ' The new value is checked only when it contains a CR LF. It is rejected when splitting it
        ' gives four or more pieces, which caps the number of lines the memo accepts.
        Dim value As String = CStr(e.NewValue)
        If value.IndexOf(Chr(13) & Chr(10)) >= 0 Then
            Dim arValues() As String = value.Split(Chr(13) & Chr(10))
            If arValues.Length >= 4 Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is the confirmation caption, 1 the error caption and 2 the info caption. Any culture
    ''' other than de-DE and en-US falls back to the German texts.
    ''' </summary>
    Private Function GetMsgCation(ByVal typ As String) As String
        Dim msg_ar(), clt As String
        clt = Thread.CurrentThread.CurrentUICulture.ToString

        Select Case clt
            Case "de-DE"
                msg_ar = New String() {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
            Case "en-US"
                msg_ar = New String() {"Confirmation prompt", "Error message", "Info message"}
            Case Else
                msg_ar = New String() {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
        End Select

        Return msg_ar(typ)

    End Function

    Private Sub ucColumnSelect_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles MyBase.VisibleChanged
    End Sub

    Private Class myCompareClass
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Caption is resolved by late binding, so both objects must expose it. String.Compare
            ' here is culture-sensitive.
            Return String.Compare(x.Caption, y.Caption)
        End Function 'IComparer.Compare
    End Class


    Private Sub tlFields_CalcNodeDragImageIndex(sender As Object, e As DevExpress.XtraTreeList.CalcNodeDragImageIndexEventArgs) Handles tlFields.CalcNodeDragImageIndex
        ' An image index of -1 shows no drag image.
        e.ImageIndex = -1
    End Sub
    Private Sub tlFields_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlFields.DragOver
        ' tlFields accepts drags only from the chosen list, and only as a Move that removes them.
        Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)
        If node Is Nothing Then
            e.Effect = DragDropEffects.None
            Return
        End If
        Dim nodeTree As DevExpress.XtraTreeList.TreeList = node.TreeList

        Dim senderName As String = nodeTree.Name
        If senderName = Me.tlChoosenFields.Name Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub tlFields_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlFields.DragEnter
    End Sub

    Private Sub tlFields_BeforeDropNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.BeforeDropNodeEventArgs) Handles tlFields.BeforeDropNode
        ' Cancelling the tree list's built-in drop keeps tlFields' own nodes from being reordered
        ' or re-parented by dragging.
        e.Cancel = True
    End Sub
End Class
