' Implements a two-list field picker: the left tree tlFields offers the available columns, grouped
' or flat, and the right tree tlChoosenFields holds the chosen columns in order. A caller sets the
' option properties and Column1, calls Run with a combo whose items supply the columns and a list
' of preselected IDs, and afterwards reads OK for the chosen IDs and Ander for edited long
' descriptions. Buttons, double-clicks and drag-and-drop all end in bAppendSelected_Click or
' bRemoveSelected_Click. Every field node is tagged "GENCOL" followed by its ID, and OK and the
' edit code strip that prefix to get the ID back.
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports JalviVia.modGeneric
Imports CalbeTra.modSql
Imports CalbeTra

Public Class ucColumnSelect


    ''' <summary>
    ''' Read only by RunOld; Run always sorts each group's columns by name, whatever this flag says.
    ''' </summary>
    Private bolOrderBy As Boolean = False
    ''' <summary>
    ''' When False, RunOld leaves out the item named "ID"; Run does not apply this filter.
    ''' </summary>
    Private bolShowID As Boolean = True
    Private bolShowAnderButton As Boolean = False
    Private bolShowGroupSuffix As Boolean = False
    ''' <summary>
    ''' Long descriptions: each element is indexed with (0) as the column ID and (1) as the text,
    ''' and FindStr searches it. A non-empty list also adds the extra tree columns in the Column1
    ''' setter.
    ''' </summary>
    Private alCol1 As New ArrayList
    ''' <summary>
    ''' Collects one String pair {ID, new text} per saved edit of a long description, appended by
    ''' sbAndern_Click and AnderungField and exposed through Ander.
    ''' </summary>
    Private alAnder As New ArrayList
    Private strInfo As String
    Private strErrMsg As String = "Kein Spaltenattribut ausgewählt."
    ''' <summary>
    ''' Filled by Run from the combo items; FindGroupSuffixByColumnID and the preselection lookup
    ''' search it, so it must reflect the last Run call.
    ''' </summary>
    Private lColumns As New List(Of MyList)
    ''' <summary>
    ''' Bold and regular fonts are created lazily in tlFields_NodeCellStyle and disposed when the
    ''' control is disposed.
    ''' </summary>
    Private fntGroup As Font
    Private fntField As Font

    ''' <summary>
    ''' Orders items by their Name member with String.Compare, used by RunOld when bolOrderBy is
    ''' set; the compared objects must expose Name, because the access is late-bound.
    ''' </summary>
    Private Class myCompareClass

        Implements System.Collections.IComparer

        Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare


            Compare = String.Compare(x.Name, y.Name)

        End Function

    End Class

    Public WriteOnly Property ErrMsgKeineSplaten() As String
        Set(ByVal value As String)
            strErrMsg = value
        End Set
    End Property

    Public WriteOnly Property OrderBy As Boolean
        Set(value As Boolean)
            bolOrderBy = value
        End Set
    End Property

    Public WriteOnly Property ShowID As Boolean
        Set(value As Boolean)
            bolShowID = value
        End Set
    End Property

    Public WriteOnly Property ShowAnderButton As Boolean
        Set(value As Boolean)
            bolShowAnderButton = value
        End Set
    End Property

    Public WriteOnly Property ShowGroupSuffix As Boolean
        Set(value As Boolean)
            bolShowGroupSuffix = value
        End Set
    End Property

    ReadOnly Property Ander As ArrayList
        Get
            Return (alAnder)
        End Get
    End Property

    Public WriteOnly Property AditionalInfo As String
        Set(value As String)
            strInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Run and after ShowGroupSuffix. Run and the append code decide the cell
    ''' layout by counting tree columns: 2 in tlFields and more than 1 in tlChoosenFields means long
    ''' descriptions are shown.
    ''' </summary>
    Public WriteOnly Property Column1 As ArrayList
        Set(value As ArrayList)

            alCol1 = value

            ' An empty list adds nothing, so both trees keep their single name column and the
            ' long-description editing stays inactive, because tlFields_SelectionChanged clears
            ' the tags.
            If alCol1.Count > 0 Then
                Me.tlFields.Columns.Add
                Me.tlFields.Columns.Item(0).Width = 75
                Me.tlFields.Columns.Item(1).VisibleIndex = 1
                Me.tlFields.Columns.Item(1).Caption = "Langbeschreibung"
                Me.tlFields.Columns.Item(1).OptionsColumn.AllowMove = False
                Me.tlFields.Columns.Item(1).OptionsColumn.AllowSort = False
                Me.tlFields.Columns.Item(1).OptionsFilter.AllowFilter = False
                Me.tlFields.OptionsView.ShowColumns = True

                Me.tlChoosenFields.Columns.Add
                Me.tlChoosenFields.Columns.Item(0).Width = 75
                Me.tlChoosenFields.Columns.Item(1).VisibleIndex = 1
                Me.tlChoosenFields.Columns.Item(1).Caption = "Langbeschreibung"
                Me.tlChoosenFields.Columns.Item(1).OptionsColumn.AllowMove = False
                Me.tlChoosenFields.Columns.Item(1).OptionsColumn.AllowSort = False
                Me.tlChoosenFields.Columns.Item(1).OptionsFilter.AllowFilter = False

                ' The third column of the chosen list holds the group suffix (TagParent); only its
                ' visibility depends on ShowGroupSuffix, so the value is filled either way.
                Me.tlChoosenFields.Columns.Add
                Me.tlChoosenFields.Columns.Item(2).VisibleIndex = 2
                Me.tlChoosenFields.Columns.Item(2).Caption = "Gruppe"
                Me.tlChoosenFields.Columns.Item(2).OptionsColumn.AllowMove = False
                Me.tlChoosenFields.Columns.Item(2).OptionsColumn.AllowSort = False
                Me.tlChoosenFields.Columns.Item(2).OptionsFilter.AllowFilter = False
                Me.tlChoosenFields.Columns.Item(2).Visible = bolShowGroupSuffix

                Me.tlChoosenFields.OptionsView.ShowColumns = True

            End If
        End Set
    End Property

    ''' <summary>
    ''' Older filling routine. Groups come from the distinct non-empty Tag texts of the combo items.
    ''' Items with an empty Tag go to the root after the group nodes, and the chosen list is matched
    ''' against every combo item by ID.
    ''' </summary>
    Private Sub RunOld(ByRef arlID As ArrayList, ByRef cb As ComboBox)

        Me.tlFields.Nodes.Clear()
        Me.tlChoosenFields.Nodes.Clear()

        Dim Zeile As Integer

        Dim nodeGroup As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim FieldsNodeChild As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim kn() As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim TagNames As New ArrayList

        Dim alMyLists As ArrayList
        Dim lpMyListOrderBy As myCompareClass
        Dim arrFieldGroups() As ArrayList

        ' Collects each distinct non-empty Tag once, in first-seen order; this order becomes the
        ' order of the group nodes.
        For Zeile = 0 To cb.Items.Count - 1
            If cb.Items(Zeile).Tag.ToString <> "" Then
                If Not TagNames.Contains(cb.Items(Zeile).Tag.ToString) Then
                    TagNames.Add(cb.Items(Zeile).Tag.ToString)
                End If
            End If
        Next

        ReDim kn(TagNames.Count)

        alMyLists = New ArrayList
        ReDim arrFieldGroups(TagNames.Count - 1)

        'Campo Gruppe füllen
        For Zeile = 0 To TagNames.Count - 1
            arrFieldGroups(Zeile) = New ArrayList
            kn(Zeile) = Me.tlFields.AppendNode(New Object() {TagNames.Item(Zeile)}, FieldsNodeChild)
            kn(Zeile).HasChildren = True
            kn(Zeile).Tag = TagNames.Item(Zeile)
            kn(Zeile).Expanded = True
        Next

        For Zeile = 0 To cb.Items.Count - 1
            ' Keeps an item unless ShowID is off and the item is named "ID".
            If Not (Not bolShowID And cb.Items(Zeile).name.ToString = "ID") Then
                If cb.Items(Zeile).tag.ToString = "" Then
                    alMyLists.Add(cb.Items(Zeile))
                Else
                    For i As Integer = 0 To UBound(kn)
                        If kn(i).Tag = cb.Items(Zeile).tag.ToString Then
                            arrFieldGroups(i).Add(cb.Items(Zeile))
                            Exit For
                        End If
                    Next
                End If
            End If
        Next

        lpMyListOrderBy = New myCompareClass

        If bolOrderBy Then
            alMyLists.Sort(lpMyListOrderBy)
        End If

        For Zeile = 0 To alMyLists.Count - 1
            nodeGroup = Me.tlFields.AppendNode(New Object() {alMyLists(Zeile).name.ToString}, FieldsNodeChild)
            nodeGroup.Tag = "GENCOL" & alMyLists(Zeile).id.ToString
        Next

        ' Group lists line up with kn by index, so arrFieldGroups(i2) is always appended under the
        ' group node kn(i2).
        For i2 As Integer = 0 To arrFieldGroups.Length - 1
            If bolOrderBy Then
                arrFieldGroups(i2).Sort(lpMyListOrderBy)
            End If

            For Zeile = 0 To arrFieldGroups(i2).Count - 1
                If Me.tlFields.Columns.Count = 2 Then
                    nodeGroup = Me.tlFields.AppendNode(New Object() {arrFieldGroups(i2)(Zeile).name.ToString, FindStr(arrFieldGroups(i2)(Zeile).id.ToString)}, kn(i2))
                Else
                    nodeGroup = Me.tlFields.AppendNode(New Object() {arrFieldGroups(i2)(Zeile).name.ToString}, kn(i2))
                End If
                nodeGroup.Tag = "GENCOL" & arrFieldGroups(i2)(Zeile).id.ToString
            Next
        Next

        ' Fill the left Col. of the choosen fields
        For Zeile = 0 To arlID.Count - 1
            ' Scans every combo item for each preselected ID, so the chosen list follows the order
            ' of arlID rather than the order of the combo.
            For Zeile1 As Integer = 0 To cb.Items.Count - 1
                If arlID.Item(Zeile).ToString = cb.Items(Zeile1).id.ToString Then
                    If Me.tlChoosenFields.Columns.Count = 1 Then
                        nodeGroup = Me.tlChoosenFields.AppendNode(New Object() {cb.Items(Zeile1).name.ToString}, FieldsNodeChild)
                    Else
                        nodeGroup = Me.tlChoosenFields.AppendNode(New Object() {cb.Items(Zeile1).name.ToString, FindStr(cb.Items(Zeile1).id.ToString), cb.Items(Zeile1).Tag.ToString}, FieldsNodeChild)
                    End If
                    nodeGroup.Tag = "GENCOL" & cb.Items(Zeile1).id.ToString
                End If
            Next
        Next


        sbAndern.Enabled = bolShowAnderButton

        lcInfo.Text = strInfo
        If lcInfo.Text = "" Then
            lcInfo.Appearance.Image = Nothing
            Me.gcInfo.Visible = False
            Me.gcFields.Dock = DockStyle.Fill
        Else
            Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(Me.lcInfo.Handle)
                Me.lcInfo.Width = g.MeasureString(Me.lcInfo.Text, Me.lcInfo.Font, Me.ParentForm.Width - 10, StringFormat.GenericDefault).ToSize().Width
            End Using
            lcInfo.Appearance.Image = SystemIcons.Information.ToBitmap
        End If

        AddHandler Me.meLongText.EditValueChanging, AddressOf memoEdit1_EditValueChanging



        If tlChoosenFields.Nodes.Count > 0 Then
            If Not IsNothing(tlChoosenFields.FocusedNode) Then
                tlChoosenFields.FocusedNode.Selected = False
                tlChoosenFields.MoveLast()
                tlChoosenFields.FocusedNode.Selected = True
            End If

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds both trees from the combo items. Run must be called after Column1 and the other
    ''' options are set, and while the control sits on a form, because ParentForm's width is read to
    ''' size the info label.
    ''' </summary>
    Public Sub Run(ByRef arlID As ArrayList, ByRef cb As ComboBox)
        Dim Zeile As Integer

        Dim FieldsNodeChild As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing


        lColumns = New List(Of MyList)

        Me.tlFields.Nodes.Clear()
        Me.tlChoosenFields.Nodes.Clear()

        For Zeile = 0 To cb.Items.Count - 1
            ' Each combo item is stored as a MyList, because later code reads Name, ID, Tag and
            ' TagParent from these items.
            lColumns.Add(cb.Items(Zeile))
        Next

        ' Groups columns by the pair (Tag, TagParent), so two groups with the same Tag but
        ' different TagParent stay separate. Within each group the columns are sorted by Name.
        ' Groups keep the order in which their first item appears.
        Dim query = (From g In lColumns
                     Group By vGroupName = g.Tag,
                         vGroupTag = g.TagParent
                     Into columnList = Group, Count
                     Select GroupName = vGroupName, GroupTag = vGroupTag, Columns = columnList.OrderBy(Function(o) o.Name).ToList).ToList

        For Zeile = 0 To query.Count - 1

            Dim bolIsGroupRequired As Boolean = True

            ' Example: if every item has the same Tag and an empty TagParent, the query holds one
            ' group, no group node is created, and the columns are appended directly at the root
            ' of tlFields.
            If query.Count = 1 AndAlso query(0).GroupTag = "" Then

                'eine Gruppe ohne Untergruppierung -> keine Gruppenebene einfügen
                bolIsGroupRequired = False
            End If

            Dim FieldsNodeGroupName As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

            If bolIsGroupRequired Then
                ' Group node row is {group name, empty long description, TagParent}. Its Tag is
                ' the plain group name without the "GENCOL" prefix, which bAppendAll_Click
                ' compares against.
                FieldsNodeGroupName = Me.tlFields.AppendNode(New Object() {query(Zeile).GroupName, "", query(Zeile).GroupTag}, FieldsNodeChild)
                FieldsNodeGroupName.HasChildren = True
                FieldsNodeGroupName.Tag = query(Zeile).GroupName
            Else
                ' FieldsNodeChild is Nothing, so the columns become root nodes.
                FieldsNodeGroupName = FieldsNodeChild
            End If

            For colZeile As Integer = 0 To query(Zeile).Columns.Count - 1

                Dim nodeGroupFields As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

                Dim xColumn As MyList = query(Zeile).Columns(colZeile)

                If Me.tlFields.Columns.Count = 2 Then
                    nodeGroupFields = Me.tlFields.AppendNode(New Object() {xColumn.Name, FindStr(xColumn.ID.ToString), xColumn.TagParent}, FieldsNodeGroupName)
                Else
                    nodeGroupFields = Me.tlFields.AppendNode(New Object() {xColumn.Name}, FieldsNodeGroupName)
                End If

                ' Example: a column with ID 42 gets the tag "GENCOL42", which OK turns back into
                ' 42.
                nodeGroupFields.Tag = "GENCOL" & xColumn.ID.ToString

            Next

            If bolIsGroupRequired Then
                FieldsNodeGroupName.Expanded = True
            End If

        Next

        ' Fill the left Col. of the choosen fields
        For Zeile = 0 To arlID.Count - 1

            ' Preselected IDs are compared as strings against MyList.ID. An ID that matches no
            ' column is skipped silently, and the chosen list keeps the order of arlID.
            Dim xID As String = arlID.Item(Zeile).ToString

            Dim xBolAppend As Boolean = False

            Dim xMyChoosenColumn As MyList = (From x In lColumns
                                              Where x.ID = xID).FirstOrDefault

            If Not xMyChoosenColumn Is Nothing Then
                xBolAppend = True
            End If

            If xBolAppend Then


                Dim nodeGroupChoosen As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

                If Me.tlChoosenFields.Columns.Count = 1 Then
                    nodeGroupChoosen = Me.tlChoosenFields.AppendNode(New Object() {xMyChoosenColumn.Name}, FieldsNodeChild)
                Else
                    ' Same three-cell layout as a fresh append in bAppendSelected_Click: name,
                    ' long description from Column1, and group suffix.
                    nodeGroupChoosen = Me.tlChoosenFields.AppendNode(New Object() {xMyChoosenColumn.Name, FindStr(xMyChoosenColumn.ID.ToString), xMyChoosenColumn.TagParent}, FieldsNodeChild)
                End If

                nodeGroupChoosen.Tag = "GENCOL" & xID

            End If

        Next

        sbAndern.Enabled = bolShowAnderButton

        lcInfo.Text = strInfo
        ' Without info text the info group is hidden and the field group fills the control.
        ' Otherwise the label width is measured with a wrap width of ParentForm width minus 10.
        If lcInfo.Text = "" Then
            lcInfo.Appearance.Image = Nothing
            Me.gcInfo.Visible = False
            Me.gcFields.Dock = DockStyle.Fill
        Else
            Using g As Drawing.Graphics = Drawing.Graphics.FromHwnd(Me.lcInfo.Handle)
                Me.lcInfo.Width = g.MeasureString(Me.lcInfo.Text, Me.lcInfo.Font, Me.ParentForm.Width - 10, StringFormat.GenericDefault).ToSize().Width
            End Using
            lcInfo.Appearance.Image = SystemIcons.Information.ToBitmap
        End If

        AddHandler Me.meLongText.EditValueChanging, AddressOf memoEdit1_EditValueChanging

        ' Moves focus and selection to the last chosen node so that the end of the list is visible
        ' and marked after loading.
        If tlChoosenFields.Nodes.Count > 0 Then
            If Not IsNothing(tlChoosenFields.FocusedNode) Then
                tlChoosenFields.FocusedNode.Selected = False
                tlChoosenFields.MoveLast()
                tlChoosenFields.FocusedNode.Selected = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the IDs of the chosen nodes in their displayed order. Mid(tag, 7) drops the six
    ''' characters of "GENCOL", so "GENCOL42" gives 42. An empty list returns an empty ArrayList.
    ''' </summary>
    Function OK() As ArrayList
        Dim Zeile As Integer

        Dim ReturnArray As New ArrayList

        For Zeile = 0 To tlChoosenFields.Nodes.Count - 1
            ReturnArray.Add(Convert.ToInt32(Mid(CType(tlChoosenFields.Nodes.Item(Zeile).Tag, String), 7)))
        Next
        OK = ReturnArray
    End Function

    ''' <summary>
    ''' TryCast yields Nothing when the drag data is not a NavBarItemLink.
    ''' </summary>
    Private Shared Function GetItemLink(ByVal data As IDataObject) As NavBarItemLink
        Return TryCast(data.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function

    ''' <summary>
    ''' Removes the link selected in the sending nav bar by disposing it; late-bound on sender, and
    ''' nothing happens when no link is selected.
    ''' </summary>
    Private Sub nbcField_Sel_DoubleClick(sender As Object, e As EventArgs)
        Dim item As Object = sender.selectedlink
        If item Is Nothing Then
            Return
        End If
        item.dispose()
    End Sub


    'controlliert, dass bei Alle Liste nichts reingezogen werden kann
    Private Sub nbcFields_Alle_NavDragDrop(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.ViewInfo.NavBarDragDropEventArgs)
        If e.Effect = DragDropEffects.Copy Then
            Dim item As DevExpress.XtraNavBar.NavBarItemLink = GetItemLink(e.Data)
            If item IsNot Nothing Then
                item.Dispose()
            End If
        End If
    End Sub

    Private Sub ucColumnSelect_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Lets drops land anywhere on the control, so F_ColumnSelect2_DragDrop can receive nodes
    ''' dragged out of the chosen list.
    ''' </summary>
    Private Sub F_ColumnSelect_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub bRemoveAll_Click(sender As Object, e As EventArgs) Handles bRemoveAll.Click

        Me.tlChoosenFields.Nodes.Clear()

    End Sub

    ''' <summary>
    ''' Removes the selected chosen nodes and selects their counterparts in tlFields, so the fields
    ''' just removed are highlighted on the left.
    ''' </summary>
    Private Sub bRemoveSelected_Click(sender As Object, e As EventArgs) Handles bRemoveSelected.Click

        Dim i As Integer
        Dim j As Integer

        ' Clearing first makes the left selection hold only the counterparts of the removed nodes.
        Me.tlFields.Selection.Clear()

        Dim selectedChoosenfieldsNodes As New List(Of TreeListNode)

        ' The selection is copied before any deletion, because deleting nodes changes
        ' tlChoosenFields.Selection.
        For i = Me.tlChoosenFields.Selection.Count - 1 To 0 Step -1
            selectedChoosenfieldsNodes.Add(Me.tlChoosenFields.Selection(i))
        Next

        For i = Me.tlChoosenFields.Selection.Count - 1 To 0 Step -1
            ' Only second-level nodes (children of group nodes) are compared by tag, so in a flat
            ' layout without group nodes no left node gets selected.
            For j = 0 To Me.tlFields.Nodes.Count - 1
                For j2 As Integer = 0 To Me.tlFields.Nodes.Item(j).Nodes.Count - 1
                    If Me.tlFields.Nodes.Item(j).Nodes.Item(j2).Tag = Me.tlChoosenFields.Selection(i).Tag Then
                        Me.tlFields.Selection.Add(Me.tlFields.Nodes.Item(j).Nodes.Item(j2))
                    End If
                Next

            Next
        Next

        For ss As Integer = 0 To selectedChoosenfieldsNodes.Count - 1
            ' Deletes only nodes still in the root collection; each snapshot node is deleted once.
            If Me.tlChoosenFields.Nodes.Contains(selectedChoosenfieldsNodes.Item(ss)) Then
                Me.tlChoosenFields.DeleteNode(selectedChoosenfieldsNodes.Item(ss))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends the selected leaf fields of tlFields to the chosen list and inserts them just after
    ''' the lowest selected chosen node. Group nodes in the selection are skipped. The new nodes end
    ''' up as the chosen list's selection, unless that list was empty at the start.
    ''' </summary>
    Private Sub bAppendSelected_Click(sender As Object, e As EventArgs) Handles bAppendSelected.Click
        Dim i As Integer
        Dim nodeParent As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim bolLastCol As Boolean = False

        ' Evaluated before anything is appended: when the chosen list starts empty, the selection
        ' is cleared at the end instead of marking the new nodes.
        Dim bolMoveAllToRight As Boolean = (Me.tlChoosenFields.Nodes.Count = 0) 'indicate to the control that the move to the right area must happen
        Dim intSelectedItemsCount As Integer = Me.tlChoosenFields.Selection.Count
        Dim arrSaveForBelow As ArrayList = New ArrayList
        Dim intTopNodeChoosenField As Integer = -1

        For i = 0 To Me.tlFields.Selection.Count - 1
            If Me.tlFields.Selection(i).HasChildren = False Then

                Dim nodeNew As DevExpress.XtraTreeList.Nodes.TreeListNode

                If Me.tlChoosenFields.Columns.Count = 1 Then
                    nodeNew = Me.tlChoosenFields.AppendNode(New Object() {Me.tlFields.Selection(i).Item(0)}, nodeParent)
                Else
                    ' The new node gets name and long description from the left node. Its group
                    ' suffix is looked up again by ID, because tlFields rows do not have a third
                    ' cell in a fixed position.
                    nodeNew = Me.tlChoosenFields.AppendNode(New Object() {Me.tlFields.Selection(i).Item(0), Me.tlFields.Selection(i).Item(1), FindGroupSuffixByColumnTag(CType(Me.tlFields.Selection(i).Tag, String))}, nodeParent)
                End If
                nodeNew.Tag = Me.tlFields.Selection(i).Tag

                ' Runs only for the first appended node. Example: chosen A,B,C,D with B selected,
                ' append X: X goes to the end, then D and C are saved and deleted walking upward
                ' until selected B is reached, leaving A,B,X.
                If bolLastCol = False Then

                    If Me.tlChoosenFields.Selection.Count > 0 Then

                        ' Starts at Count-2 to skip the node just appended. Saved rows keep name,
                        ' long description, group suffix and tag.
                        For ii As Integer = Me.tlChoosenFields.Nodes.Count - 2 To 0 Step -1

                            If Me.tlChoosenFields.Nodes(ii).Selected Then
                                Exit For
                            End If

                            arrSaveForBelow.Add(New Object() {Me.tlChoosenFields.Nodes(ii).Item(0), Me.tlChoosenFields.Nodes(ii).Item(1), Me.tlChoosenFields.Nodes(ii).Item(2), Me.tlChoosenFields.Nodes(ii).Tag})

                            Me.tlChoosenFields.DeleteNode(Me.tlChoosenFields.Nodes(ii))

                        Next

                    End If

                    Me.tlChoosenFields.Selection.Clear()
                    ' Index of the node just above the first inserted one; it is scrolled to the
                    ' top afterwards so the insertion point stays visible.
                    intTopNodeChoosenField = Me.tlChoosenFields.Nodes.Count - 2
                    bolLastCol = True
                End If
                Me.tlChoosenFields.Selection.Add(nodeNew)

            End If
        Next

        ' Re-appends the saved rows from last saved to first saved, which restores their original
        ' order. In the example, C then D follow X, giving A,B,X,C,D.
        For ii As Integer = arrSaveForBelow.Count To 1 Step -1

            Dim nodeNew2 As TreeListNode = Nothing

            If Me.tlChoosenFields.Columns.Count = 1 Then
                nodeNew2 = Me.tlChoosenFields.AppendNode(New Object() {arrSaveForBelow(ii - 1)(0)}, nodeParent)
            Else
                nodeNew2 = Me.tlChoosenFields.AppendNode(New Object() {arrSaveForBelow(ii - 1)(0), arrSaveForBelow(ii - 1)(1), arrSaveForBelow(ii - 1)(2)}, nodeParent)
            End If

            nodeNew2.Tag = arrSaveForBelow(ii - 1)(3)

        Next

        If bolMoveAllToRight Then
            Me.tlChoosenFields.Selection.Clear()

        End If

        If intTopNodeChoosenField >= 0 Then
            Me.tlChoosenFields.TopVisibleNodeIndex = intTopNodeChoosenField
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a group node appends all fields of the selected groups; double-clicking a
    ''' field appends the selected fields. Clicks outside a node are ignored.
    ''' </summary>
    Private Sub tlFields_DoubleClick(sender As Object, e As EventArgs) Handles tlFields.DoubleClick

        Dim tl As DevExpress.XtraTreeList.TreeList = CType(sender, DevExpress.XtraTreeList.TreeList)
        Dim info As DevExpress.XtraTreeList.TreeListHitInfo = tl.CalcHitInfo(tl.PointToClient(Control.MousePosition))

        If Not IsNothing(info.Node) Then
            If CType(sender, DevExpress.XtraTreeList.TreeList).Selection.Count > 0 AndAlso CType(sender, DevExpress.XtraTreeList.TreeList).Selection(0).HasChildren Then
                bAppendAll.PerformClick()
                Return
            End If
            bAppendSelected.PerformClick()
        End If

    End Sub

    Private Sub tlFields_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles tlFields.DragDrop

        Dim sourceTreeList As TreeListNode = e.Data.GetData(GetType(TreeListNode))

        ' Only nodes dragged out of the chosen list are handled; tlFields_BeforeDropNode cancels
        ' the tree's own node move, so this removal is the only effect.
        If sourceTreeList.TreeList.Name = Me.tlChoosenFields.Name Then
            Me.bRemoveSelected.PerformClick()
        End If

    End Sub

    Private Sub tlFields_NodeCellStyle(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlFields.NodeCellStyle

        ' Fonts are derived once from the first appearance font seen and reused for every cell.
        ' Nodes with children (groups) are drawn bold.
        If fntGroup Is Nothing Then fntGroup = New Font(e.Appearance.Font, FontStyle.Bold)
        If fntField Is Nothing Then fntField = New Font(e.Appearance.Font, FontStyle.Regular)
        e.Appearance.Font = If(e.Node.HasChildren, fntGroup, fntField)

    End Sub

    Private Sub tlChoosenFields_DoubleClick(sender As Object, e As EventArgs) Handles tlChoosenFields.DoubleClick

        Dim tl As DevExpress.XtraTreeList.TreeList = CType(sender, DevExpress.XtraTreeList.TreeList)
        Dim info As DevExpress.XtraTreeList.TreeListHitInfo = tl.CalcHitInfo(tl.PointToClient(Control.MousePosition))

        If Not IsNothing(info.Node) Then
            Me.bRemoveSelected.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Handles two cases: fields dropped from tlFields are appended as with the button, and chosen
    ''' nodes dropped inside the chosen list are moved.
    ''' </summary>
    Private Sub tlChoosenFields_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles tlChoosenFields.DragDrop

        Dim tl As DevExpress.XtraTreeList.TreeList = CType(sender, DevExpress.XtraTreeList.TreeList)
        Dim tlPosition As Point = tl.PointToClient(New Point(e.X, e.Y))

        Dim sourceTreeList As TreeListNode = e.Data.GetData(GetType(TreeListNode))
        If sourceTreeList Is Nothing Then Return
        Dim destinationTreeList As TreeListNode = tl.CalcHitInfo(tlPosition).Node

        Dim intValueToMoveTreeList As Integer = tl.GetNodeIndex(destinationTreeList)
        ' A drop below the last node targets the last index.
        If destinationTreeList Is Nothing Then intValueToMoveTreeList = tl.Nodes.Count - 1
        ' Reset so the copy is appended at the root rather than as a child of the target node.
        destinationTreeList = Nothing

        Select Case sourceTreeList.TreeList.Name
            Case Me.tlFields.Name
                Me.bAppendSelected.PerformClick()
            Case Me.tlChoosenFields.Name
                If Me.tlChoosenFields.Columns.Count = 1 Then
                    ' Reordering makes a copy at the end, moves it to just after the target, then
                    ' deletes the original. Example: A,B,C,D with A dropped on C: target index 2,
                    ' the copy goes to index 3, giving A,B,C,A',D, and deleting A leaves B,C,A',D.
                    tl.FocusedNode = tl.AppendNode(New Object() {sourceTreeList.Item(0)}, destinationTreeList)
                Else
                    tl.FocusedNode = tl.AppendNode(New Object() {sourceTreeList.Item(0), sourceTreeList.Item(1), sourceTreeList.Item(2)}, destinationTreeList)
                End If
                tl.FocusedNode.Tag = sourceTreeList.Tag
                intValueToMoveTreeList += 1
                tl.SetNodeIndex(tl.FocusedNode, intValueToMoveTreeList)
                tl.DeleteNode(sourceTreeList)
        End Select

        ' Effect None stops the tree from also carrying out its own drop handling for the node.
        e.Effect = DragDropEffects.None

    End Sub

    ''' <summary>
    ''' Accepts a drag only when tlFields has a selection, since the drop appends that selection
    ''' rather than the dragged node alone.
    ''' </summary>
    Private Sub tlChoosenFields_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles tlChoosenFields.DragEnter
        If Me.tlFields.Selection.Count > 0 Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub tlChoosenFields_FocusedNodeChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlChoosenFields.FocusedNodeChanged

    End Sub


    Private Sub F_ColumnSelect2_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragEnter

        Dim sourceTreeList As TreeListNode = e.Data.GetData(GetType(TreeListNode))

    End Sub

    ''' <summary>
    ''' A chosen node dropped on the control surface outside the trees removes every selected chosen
    ''' node, walking backward so the indexes stay valid while deleting.
    ''' </summary>
    Private Sub F_ColumnSelect2_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop
        Dim sourceTreeList As TreeListNode = e.Data.GetData(GetType(TreeListNode))

        If sourceTreeList IsNot Nothing AndAlso sourceTreeList.TreeList.Name = Me.tlChoosenFields.Name Then
            Dim intCount As Integer
            For intCount = Me.tlChoosenFields.Selection.Count - 1 To 0 Step -1
                Me.tlChoosenFields.DeleteNode(Me.tlChoosenFields.Selection(intCount))
            Next
        End If

    End Sub
    ''' <summary>
    ''' In a grouped layout, appends every field of each group that has a selected node or a
    ''' selected child; in a flat layout, appends every field. The layout is judged from the first
    ''' root node only.
    ''' </summary>
    Private Sub bAppendAll_Click(sender As Object, e As EventArgs) Handles bAppendAll.Click

        Dim zeile As Integer
        Dim zeile1 As Integer

        If Me.tlFields.Nodes.Count = 0 Then
            Return
        End If

        If Me.tlFields.Nodes(0).HasChildren Then

            Dim alGroups As New ArrayList
            Dim strGroup As String

            ' A group node contributes its own tag and a field contributes its parent's tag. Each
            ' group is collected once: the inner For leaves zeile1 equal to alGroups.Count only
            ' when no match was found.
            For zeile = 0 To Me.tlFields.Selection.Count - 1
                If Me.tlFields.Selection(zeile).Level = 0 Then
                    strGroup = Me.tlFields.Selection(zeile).Tag
                Else
                    strGroup = Me.tlFields.Selection(zeile).ParentNode.Tag
                End If
                For zeile1 = 0 To alGroups.Count - 1
                    If alGroups(zeile1) = strGroup Then
                        Exit For
                    End If
                Next
                If zeile1 = alGroups.Count Then
                    alGroups.Add(strGroup)
                End If

            Next

            ' In a grouped layout with nothing selected, alGroups stays empty and nothing gets
            ' appended.
            Me.tlFields.Selection.Clear()

            For zeile = 0 To Me.tlFields.Nodes.Count - 1
                Dim bolAppend As Boolean
                bolAppend = False
                For zeile1 = 0 To alGroups.Count - 1
                    If Me.tlFields.Nodes(zeile).Tag = alGroups(zeile1) Then
                        bolAppend = True
                    End If
                Next
                If bolAppend Then
                    For zeile1 = 0 To Me.tlFields.Nodes(zeile).Nodes.Count - 1
                        Me.tlFields.Selection.Add(Me.tlFields.Nodes(zeile).Nodes(zeile1))
                    Next
                End If
            Next
        Else
            Me.tlFields.Selection.Clear()
            For zeile = 0 To Me.tlFields.Nodes.Count - 1
                Me.tlFields.Selection.Add(Me.tlFields.Nodes(zeile))
            Next
        End If

        ' Routes through the regular append so the insertion-after-selection logic applies here as
        ' well.
        Me.bAppendSelected.PerformClick()


    End Sub

    Private Sub bOk_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub bCancel_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Splits the width between the two trees with the button column in between. Example: width 610
    ''' and button width 90 give intbWidth 100, trees about 255 and 245 wide, buttons at left 265,
    ''' chosen list at left 360.
    ''' </summary>
    Private Sub ucColumnSelect_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Dim intbWidth As Integer = Me.bAppendSelected.Size.Width + 10 'Button size + 5 on each side

        ' The division gives a Double, which VB rounds when it assigns the value to the Integer.
        Dim intTreeListWidth As Integer = (Me.Width - intbWidth) / 2

        Me.tlFields.Width = intTreeListWidth

        Me.bAppendSelected.Left = Me.tlFields.Size.Width + 10
        Me.bRemoveSelected.Left = Me.tlFields.Size.Width + 10
        Me.bRemoveAll.Left = Me.tlFields.Size.Width + 10
        Me.bAppendAll.Left = Me.tlFields.Size.Width + 10

        Me.tlChoosenFields.Left = Me.tlFields.Size.Width + intbWidth + 5
        Me.tlChoosenFields.Width = Me.tlFields.Size.Width - 10

        Me.gcFeldInfo.Width = Me.Width - 10

    End Sub

    ''' <summary>
    ''' Linear search in Column1 for the first entry whose ID text matches; returns an empty string
    ''' when there is no match.
    ''' </summary>
    Private Function FindStr(ByVal Id As String) As String
        Dim lpRet As String = ""
        For i As Integer = 0 To Me.alCol1.Count - 1
            If Me.alCol1(i)(0).ToString = Id Then
                lpRet = Me.alCol1(i)(1).ToString
                Exit For
            End If
        Next i
        Return (lpRet)
    End Function

    ''' <summary>
    ''' Strips the "GENCOL" prefix from a node tag and looks up the group suffix for that ID.
    ''' </summary>
    Private Function FindGroupSuffixByColumnTag(ByVal strColumnTag As String) As String
        Return FindGroupSuffixByColumnID(Mid(strColumnTag, "GENCOL".Length + 1))
    End Function

    Private Function FindGroupSuffixByColumnID(ByVal ColumnId As String) As String
        ' Takes the TagParent of the first column from the last Run with this ID; Trim returns an
        ' empty string when no column matches.
        Return Trim(lColumns.Where(Function(x) x.ID = (ColumnId)).Select(Function(s) s.TagParent).FirstOrDefault)
    End Function

    ''' <summary>
    ''' Toggles inline editing of the selected field's long description. The first click unlocks
    ''' teLong and disables the lists and move buttons. The second click saves any change and
    ''' restores the view. Nothing happens unless tlFields_SelectionChanged has stored a field tag.
    ''' </summary>
    Private Sub sbAndern_Click(sender As Object, e As EventArgs) Handles sbAndern.Click

        If Me.teLong.Tag <> "" Then
            If Me.teLong.Properties.ReadOnly = True Then
                Me.teLong.Properties.ReadOnly = False
                Me.tlFields.Enabled = False
                Me.tlChoosenFields.Enabled = False
                Me.bAppendAll.Enabled = False
                Me.bAppendSelected.Enabled = False
                Me.bRemoveAll.Enabled = False
                Me.bRemoveSelected.Enabled = False
                Me.sbAndern.Text = "Speichern"
            Else
                ' The last node in tlFields' selection is taken as the node being edited, the same
                ' one whose text and tag were copied into teLong.
                If Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1) <> Me.teLong.Text Then
                    Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1) = Me.teLong.Text
                    ' Every chosen node carrying the same tag gets the new text, so both lists
                    ' show the same description.
                    For i As Integer = 0 To Me.tlChoosenFields.Nodes.Count - 1
                        If Me.tlChoosenFields.Nodes(i).Tag = Me.teLong.Tag Then
                            Me.tlChoosenFields.Nodes(i).Item(1) = Me.teLong.Text
                        End If
                    Next
                    ' Records the change as {ID, new text}, dropping "GENCOL" with Mid(tag, 7).
                    ' Each saved change adds an entry, so editing the same field twice gives two
                    ' entries.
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
            End If
        End If
    End Sub

    ''' <summary>
    ''' Popup variant of the edit toggle, driven by the caller. It returns "" and shows the error
    ''' message if no field is selected, "SAVE" when it opens the editor, and "CHANGE" when it
    ''' writes the text back. lcCustLong.Enabled serves as the edit-mode flag.
    ''' </summary>
    Public Function AnderungField() As String


        If Me.lcCustLong.Tag = "" Then
            AnderungField = ""

            ' GetMsgCation(1) gives the second caption, the error title in the current UI
            ' language.
            XtraMessageBox.Show(strErrMsg, GetMsgCation(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            If Me.lcCustLong.Enabled = False Then
                Me.gcLongEdit.Text = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(0)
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
            Else
                ' The popup text is copied into the label first, so the comparison and write-back
                ' below use the edited value.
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

        End If

    End Function

    Private Sub tlFields_SelectionChanged(sender As Object, e As EventArgs) Handles tlFields.SelectionChanged
        ' Editing needs a selected field (not a group) that has a tag and a chosen list with a
        ' long-description column; otherwise both edit tags are cleared, which disables
        ' sbAndern_Click and makes AnderungField report an error.
        If Me.tlFields.Selection.Count = 0 OrElse Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).HasChildren OrElse Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Tag Is Nothing OrElse Me.tlChoosenFields.Columns.Count = 1 Then
            Me.teLong.Text = ""
            Me.teLong.Tag = ""
            Me.lcCustLong.Text = ""
            Me.lcCustLong.Tag = ""
        Else
            If IsNothing(Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1)) Then
                Me.teLong.Text = ""
                Me.lcCustLong.Text = ""
            Else
                Me.teLong.Text = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1).ToString
                Me.lcCustLong.Text = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Item(1).ToString
            End If
            Me.teLong.Tag = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Tag
            Me.lcCustLong.Tag = Me.tlFields.Selection(Me.tlFields.Selection.Count - 1).Tag
        End If
    End Sub

    ''' <summary>
    ''' Selecting in the chosen list always clears the edit target, so long descriptions can only be
    ''' edited from the left list.
    ''' </summary>
    Private Sub tlChoosenFields_SelectionChanged(sender As Object, e As EventArgs) Handles tlChoosenFields.SelectionChanged
        Me.teLong.Text = ""
        Me.teLong.Tag = ""
        Me.lcCustLong.Text = ""
        Me.lcCustLong.Tag = ""
    End Sub

    ''' <summary>
    ''' Limits the popup memo to at most three lines. Example: "a", "b" and "c" on separate lines
    ''' split into 3 parts and are accepted, while a fourth line gives 4 parts and the change is
    ''' cancelled.
    ''' </summary>
    Private Sub memoEdit1_EditValueChanging(sender As Object, e As ChangingEventArgs)
        Dim strText As String = CStr(e.NewValue)
        If strText.IndexOf(Microsoft.VisualBasic.vbCrLf) >= 0 Then
            If strText.Split(Microsoft.VisualBasic.vbCrLf).Length >= 4 Then e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Picks a message box caption by UI culture: English for en-US and German for de-DE and every
    ''' other culture. typ selects the index (0 confirmation, 1 error, 2 info) and is converted to
    ''' an Integer for the array access.
    ''' </summary>
    Private Function GetMsgCation(ByVal typ As String) As String


        Select Case Threading.Thread.CurrentThread.CurrentUICulture.ToString
            Case "de-DE"
                Dim alCatio As String() = {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
                Return alCatio(typ)
            Case "en-US"
                Dim alCatio As String() = {"Confirmation prompt", "Error message", "Info message"}
                Return alCatio(typ)

            Case Else
                Dim alCatio As String() = {"Sicherheitsabfrage", "Fehlermeldung", "Infomeldung"}
                Return alCatio(typ)

        End Select

    End Function

    Private Sub ucColumnSelect_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged

    End Sub

    ''' <summary>
    ''' Releases the fonts created lazily in tlFields_NodeCellStyle.
    ''' </summary>
    Private Sub ucColumnSelect_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If fntGroup IsNot Nothing Then fntGroup.Dispose()
        If fntField IsNot Nothing Then fntField.Dispose()
    End Sub

    Private Sub tlFields_CalcNodeDragImageIndex(sender As Object, e As CalcNodeDragImageIndexEventArgs) Handles tlFields.CalcNodeDragImageIndex
        e.ImageIndex = -1
    End Sub

    ''' <summary>
    ''' Allows drops onto tlFields only for nodes coming from the chosen list; everything else shows
    ''' no-drop.
    ''' </summary>
    Private Sub tlFields_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles tlFields.DragOver

        Dim sourceTreeList As TreeListNode = e.Data.GetData(GetType(TreeListNode))

        If sourceTreeList IsNot Nothing AndAlso sourceTreeList.TreeList.Name = Me.tlChoosenFields.Name Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub

    Private Sub tlFields_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles tlFields.DragEnter

    End Sub

    ''' <summary>
    ''' Stops the tree's built-in node move into tlFields; the removal is done in tlFields_DragDrop
    ''' instead.
    ''' </summary>
    Private Sub tlFields_BeforeDropNode(sender As Object, e As BeforeDropNodeEventArgs) Handles tlFields.BeforeDropNode
        e.Cancel = True
    End Sub

End Class
