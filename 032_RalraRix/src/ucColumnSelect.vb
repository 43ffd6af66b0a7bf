Imports System.ComponentModel
Imports DevExpress.XtraNavBar.ViewInfo
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils.Drawing.Helpers
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils
Imports MidetorCommGl

Public Class ucColumnSelect

    ''' ErrMsgKeineSplaten: Fehtermeldung bei Spaltenänderung
    ''' OrderBy: Flag, ob das Hinzufügen einer Spalte sortiert werden soll
    ''' ShowAnderButton: Flag, ob "ÄndernButton" angezeigt werden soll

#Region "Class to compare the name of columns to be appended in a treeview. Used in RunOld "
    Private Class myCompareClass
        Implements System.Collections.IComparer

        ''' <summary>
        ''' Reads Name late bound, so both objects must expose Name. String.Compare here is
        ''' culture-aware and case-sensitive.
        ''' </summary>
        Public Function Compare(ByVal pXObject As Object, ByVal pYobject As Object) As Integer Implements IComparer.Compare

            Dim bColumn As Integer = String.Compare(CStr(pXObject.Name), CStr(pYobject.Name))
            Compare = bColumn

        End Function
    End Class
#End Region

    ''' <summary>
    ''' bolOrderBy and bolShowID are read only in RunOld.
    ''' </summary>
    Private bolOrderBy As Boolean
    Private bolShowID As Boolean = True
    Private bolShowAnderButton As Boolean
    Private bolShowGroupSuffix As Boolean
    Private alCol1 As New ArrayList
    Private alAnder As New ArrayList
    Private strInfo As String
    Private strErrMsg As String = "Kein Spaltenattribut ausgewählt."
    ''' <summary>
    ''' Filled by Run; FindGroupSuffixByColumnID looks group suffixes up here.
    ''' </summary>
    Private lColumns As List(Of MidetorCommGl.MyList) = New List(Of MidetorCommGl.MyList)
#Region "Properties"

    Public WriteOnly Property ErrMsgKeineSplaten() As String
        Set(ByVal value As String)
            strErrMsg = value
        End Set
    End Property

    Public WriteOnly Property OrderBy() As Boolean
        Set(ByVal value As Boolean)
            bolOrderBy = value
        End Set
    End Property

    Public WriteOnly Property ShowID() As Boolean
        Set(ByVal value As Boolean)
            bolShowID = value
        End Set
    End Property

    Public WriteOnly Property ShowAnderButton() As Boolean
        Set(ByVal value As Boolean)
            bolShowAnderButton = value
        End Set
    End Property

    Public WriteOnly Property ShowGroupSuffix() As Boolean
        Set(ByVal value As Boolean)
            bolShowGroupSuffix = value
        End Set
    End Property
    ''' <summary>
    ''' Each entry is a String array {column ID, new long description}, added by sbAndern_Click or
    ''' AnderungField.
    ''' </summary>
    Public ReadOnly Property Ander() As ArrayList
        Get
            Return alAnder
        End Get
    End Property

    Public WriteOnly Property AditionalInfo() As String
        Set(ByVal value As String)
            strInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry is read as (0) = column ID and (1) = long description; see FindStr. A non-empty
    ''' list adds a long-description column to both trees and a group column to tlChoosenFields.
    ''' Other methods test for exactly 2 columns in tlFields and exactly 1 in tlChoosenFields, so
    ''' set this once and before Run.
    ''' </summary>
    Public WriteOnly Property Column1() As ArrayList
        Set(ByVal value As ArrayList)
            alCol1 = value
            If alCol1.Count > 0 Then
                tlFields.Columns.Add()
                tlFields.Columns(0).Width = 75
                tlFields.Columns(1).VisibleIndex = 1
                tlFields.Columns(1).Caption = "Langbeschreibung"
                tlFields.Columns(1).OptionsColumn.AllowMove = False
                tlFields.Columns(1).OptionsColumn.AllowSort = False
                tlFields.Columns(1).OptionsFilter.AllowFilter = False
                tlFields.OptionsView.ShowColumns = True
                tlChoosenFields.Columns.Add()
                tlChoosenFields.Columns(0).Width = 75
                tlChoosenFields.Columns(1).VisibleIndex = 1
                tlChoosenFields.Columns(1).Caption = "Langbeschreibung"
                tlChoosenFields.Columns(1).OptionsColumn.AllowMove = False
                tlChoosenFields.Columns(1).OptionsColumn.AllowSort = False
                tlChoosenFields.Columns(1).OptionsFilter.AllowFilter = False

                tlChoosenFields.Columns.Add()
                tlChoosenFields.Columns(2).VisibleIndex = 2
                tlChoosenFields.Columns(2).Caption = "Gruppe"
                tlChoosenFields.Columns(2).OptionsColumn.AllowMove = False
                tlChoosenFields.Columns(2).OptionsColumn.AllowSort = False
                tlChoosenFields.Columns(2).OptionsFilter.AllowFilter = False
                ' The group column is always added but shows only if ShowGroupSuffix was set
                ' before this property.
                tlChoosenFields.Columns(2).Visible = bolShowGroupSuffix

                tlChoosenFields.OptionsView.ShowColumns = True
            End If
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Builds both trees in another way. Unlike Run, it takes the group from Tag, honours OrderBy
    ''' and ShowID, and appends ungrouped columns below the group nodes.
    ''' </summary>
    Private Sub RunOld(ByRef pArrLIdByRef As ArrayList, ByRef pCbByRef As ComboBox)
        'Jetzt können entsprechende Felder in den TreeView- Feldern verschoben werden
        tlFields.Nodes.Clear()
        tlChoosenFields.Nodes.Clear()
        Dim I, J, K As Integer
        Dim xNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim xChoosenNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
        Dim alGroups As New ArrayList
        Dim rNode() As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim alNotInGroup As ArrayList
        Dim alInGroup() As ArrayList
        Dim myComparerObj As myCompareClass

        'Die Columns auslesen, die in Gruppen sind
        For I = 0 To pCbByRef.Items.Count - 1
            'Zunächste Checkt, ob das Feld zu einer Gruppe gehört, indem geprüft wird, ob das Tag Attribut leer ist
            If pCbByRef.Items(I).Tag.ToString <> "" Then
                'Hat es eine Gruppenzugehörigkeit, wird
                'aufgrund des Gruppennamnes gecheckt, ob der Gruppenname bereits im ArrayList vorhanden ist.
                'Wenn nicht, wird der Gruppenname dem ArrayList angefügt.
                If Not alGroups.Contains(pCbByRef.Items(I).Tag.ToString) Then
                    alGroups.Add(pCbByRef.Items(I).Tag.ToString)
                End If
            End If
        Next

        '--- Die Gruppenknoten in den Quell-Treeview eintragen. ---
        'Anmerkung: Dem NodeTag wird der Spaltenname zugeordnet
        ReDim rNode(alGroups.Count)
        'Anbfügen von Childnodes wäre nicht möglich, deshalb eine Liste erstellen
        alNotInGroup = New ArrayList
        ReDim alInGroup(alGroups.Count - 1)

        'Alle Gruppen als Nodes anlegen.
        For J = 0 To alGroups.Count - 1

            'Collections.ArrayList des Types Collections.ArrayList erstellen
            alInGroup(J) = New ArrayList
            'Ein Gruppenknoten einfügen
            rNode(J) = tlFields.AppendNode(New Object() {alGroups.Item(J)}, xChoosenNode)

            'Das macht die Treeview vorsichtiger beim Verschieben der Nodes
            rNode(J).HasChildren = True
            rNode(J).Tag = alGroups.Item(J)
            rNode(J).Expanded = True
        Next

        'Checken, welche Inhalte in welchem Arraylist gespeichert werden müssen
        For J = 0 To pCbByRef.Items.Count - 1
            'Potentielle ID-Spalte muss ausgeblendet werden. Sowohl die Gruppenspalte  und die Datenspalel-ID als auch die Schlüsselspalten-ID (colUsrkey_id)
            If Not bolShowID And pCbByRef.Items(J).name.ToString = "ID" Then
            ElseIf pCbByRef.Items(J).tag.ToString = "" Then
                alNotInGroup.Add(pCbByRef.Items(J))
            Else
                'In dem Arraylist wirde gefunden bzgl. "items.name", wird das Item dem Arraylist rAlStr(x) hinzugefügt
                For K = 0 To UBound(rNode)
                    If rNode(K).Tag = pCbByRef.Items(J).tag.ToString Then
                        alInGroup(K).Add(pCbByRef.Items(J))
                        Exit For
                    End If
                Next
            End If
        Next


        'Sortieren der Arraylist
        myComparerObj = New myCompareClass
        If bolOrderBy Then
            alNotInGroup.Sort(myComparerObj)
        End If
        For K = 0 To alNotInGroup.Count - 1
            xNode = tlFields.AppendNode(New Object() {alNotInGroup.Item(K).name.ToString}, xChoosenNode)
            xNode.Tag = "GENCOL" & alNotInGroup.Item(K).id.ToString
        Next

        'Nodes aller in einer Gruppe befindlichen Spaltenbezeichnungen Spalten anfügen
        For J = 0 To alInGroup.Count - 1
            If bolOrderBy Then
                alInGroup(J).Sort(myComparerObj)
            End If
            For K = 0 To alInGroup(J).Count - 1
                'Falls die Spalten eine Doppelstruktur haben, wird auch die Langbeschreibung hinzugefügt also die Spalte "Langbeschreibung"

                If tlFields.Columns.Count = 2 Then
                    'Eher xChoosenNote als Knoten des DestinationTreeview dem Knoten des DragTreeview eintragen
                    xNode = tlFields.AppendNode(New Object() {alInGroup(J).Item(K).name.ToString, FindStr(alInGroup(J).Item(K).id.ToString)}, rNode(J))
                Else
                    xNode = tlFields.AppendNode(New Object() {alInGroup(J).Item(K).name.ToString}, rNode(J))
                End If
                xNode.Tag = "GENCOL" & alInGroup(J).Item(K).id.ToString
            Next
        Next

        For K = 0 To pArrLIdByRef.Count - 1
            'Prüfen, ob die ID aus tblUser im Treeview enthalten ist
            For J = 0 To pCbByRef.Items.Count - 1
                'Wenn ja:
                If pArrLIdByRef.Item(K).ToString = pCbByRef.Items(J).id.ToString Then
                    'In alle Fällen wird die Beschreibung (ohne ID) kopiert
                    'Falls die Spalten eine Doppelstruktur haben, wird auch die Langbeschreibung hinzugefügt also die Spalte "Langbeschreibung"
                    If tlChoosenFields.Columns.Count = 1 Then
                        'Eher xChoosenNote als Knoten des DestinationTreeview dem Knoten des DragTreeview eintragen
                        xNode = tlChoosenFields.AppendNode(New Object() {pCbByRef.Items(J).name.ToString}, xChoosenNode)
                    Else
                        ' The third cell here is the item's Tag, where Run uses TagParent.
                        xNode = tlChoosenFields.AppendNode(New Object() {
                                                           pCbByRef.Items(J).name.ToString,
                                                           FindStr(pCbByRef.Items(J).id.ToString),
                                                           pCbByRef.Items(J).Tag.ToString
                                                            }, xChoosenNode)
                    End If
                    xNode.Tag = "GENCOL" & pCbByRef.Items(J).id.ToString
                End If
            Next
        Next

        SbAndern.Enabled = bolShowAnderButton

        lcInfo.Text = strInfo
        ' An empty info text hides the info panel and lets the field panel fill the control.
        If lcInfo.Text = "" Then
            lcInfo.Appearance.Image = Nothing
            gcInfo.Visible = False
            gcFields.Dock = DockStyle.Fill
        Else
            ' Requires the control to sit on a form, since the label width is measured against
            ' ParentForm.Width - 10.
            lcInfo.Width = Graphics.FromHwnd(lcInfo.Handle).MeasureString(lcInfo.Text, lcInfo.Font, Me.ParentForm.Width - 10, StringFormat.GenericDefault).ToSize.Width
            lcInfo.Appearance.Image = System.Drawing.SystemIcons.Information.ToBitmap
        End If

        AddHandler meLongText.EditValueChanging, AddressOf memoEdit1_EditValueChanging

        If tlChoosenFields.Nodes.Count > 0 AndAlso Not IsNothing(tlChoosenFields.FocusedNode) Then
            tlChoosenFields.FocusedNode.Selected = False
            tlChoosenFields.MoveLast()
            tlChoosenFields.FocusedNode.Selected = True
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds both trees from the combo box items, which must be MidetorCommGl.MyList or the
    ''' CType throws. pArrLIdByRef lists the IDs already chosen, in display order.
    ''' </summary>
    Public Sub Run(ByRef pArrLIdByRef As ArrayList, ByRef pCbByRef As ComboBox)
        lColumns = New List(Of MidetorCommGl.MyList)

        tlFields.Nodes.Clear()
        tlChoosenFields.Nodes.Clear()

        For I = 0 To pCbByRef.Items.Count - 1
            lColumns.Add(CType(pCbByRef.Items(I), MidetorCommGl.MyList))
        Next

        'Spaltenliste nach TagParent (Spalten-Gruppe) gruppieren
        Dim vGroups = (
            From columns In lColumns
            Group By vGroupName = columns.Tag, vGroupTag = columns.TagParent
                Into columnList = Group, Count()
            Select GroupName = vGroupName, GroupTag = vGroupTag, Columns = (
                From x In columnList
                Order By x.Name
                Select x).ToList()
        ).ToList()

        Dim rootNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

        ''Von jeder Gruppe (Group By Query) Knoten erstellen
        For I = 0 To vGroups.Count - 1
            Dim vGroup = vGroups(I)
            Dim withGroupNode As Boolean = True

            'Wenn es nur keinen Gruppennamen gibt, gibt es auch keine Gruppierung, dann auch keine Gruppen-Kopfknoten erstellen
            If vGroups.Count = 1 AndAlso vGroup.GroupTag = "" Then
                withGroupNode = False
            End If

            Dim groupNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing

            'Gruppenknoten einfügen, wenn Gruppe/Gruppenname existiert
            If withGroupNode Then

                groupNode = tlFields.AppendNode(New Object() {vGroup.GroupName, "", vGroup.GroupTag}, rootNode)


                'Das macht die Treeview vorsichtiger beim Verschieben der Nodes. Notwendig?
                groupNode.HasChildren = True
                ' HasChildren marks group nodes. They are shown bold in NodeCellStyle and skipped
                ' by bAppendSelected, and double-clicking one appends the whole group.
                groupNode.Tag = vGroups.Item(I).GroupName

            Else
                groupNode = rootNode
            End If

            For j = 0 To vGroup.Columns.Count - 1
                Dim node As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                Dim column As MidetorCommGl.MyList = vGroup.Columns(j)

                'Falls die Spalten eine Doppelstruktur haben, wird auch die Langbeschreibung hinzugefügt also die Spalte "Langbeschreibung"

                If tlFields.Columns.Count = 2 Then
                    node = tlFields.AppendNode(New Object() {column.Name, FindStr(column.ID.ToString()), column.TagParent}, groupNode)
                Else
                    node = tlFields.AppendNode(New Object() {column.Name}, groupNode)
                End If

                node.Tag = "GENCOL" & column.ID.ToString()
            Next

            If withGroupNode Then
                groupNode.Expanded = True
            End If
        Next

        'Prüfen, ob die ID aus tblUser im Treeview enthalten ist
        For idxId = 0 To pArrLIdByRef.Count - 1
            Dim tblUserId As String = pArrLIdByRef(idxId).ToString
            Dim containsId As Boolean = False
            Dim column As MidetorCommGl.MyList = (
                From c In lColumns
                Let xColumn = c
                Where xColumn.ID = tblUserId
                Select xColumn
            ).FirstOrDefault

            If Not column Is Nothing Then
                containsId = True
            End If

            'Wenn ja:
            If containsId Then
                'In alle Fällen wird die Beschreibung (ohne ID) kopiert
                'Falls die Spalten eine Doppelstruktur haben, wird auch die Langbeschreibung hinzugefügt also die Spalte "Langbeschreibung"
                Dim xChoosenNode As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                If tlChoosenFields.Columns.Count = 1 Then
                    'Eher xChoosenNote als Knoten des DestinationTreeview dem Knoten des DragTreeview eintragen
                    xChoosenNode = tlChoosenFields.AppendNode(New Object() {column.Name}, rootNode)
                Else
                    xChoosenNode = tlChoosenFields.AppendNode(New Object() {column.Name, FindStr(column.ID.ToString()), column.TagParent}, rootNode)
                End If
                xChoosenNode.Tag = "GENCOL" & tblUserId
            End If

        Next

        SbAndern.Enabled = bolShowAnderButton

        lcInfo.Text = strInfo
        If lcInfo.Text = "" Then
            lcInfo.Appearance.Image = Nothing
            gcInfo.Visible = False
            gcFields.Dock = DockStyle.Fill
        Else
            Using g As Graphics = Graphics.FromHwnd(lcInfo.Handle)
                lcInfo.Width = g.MeasureString(lcInfo.Text, lcInfo.Font, Me.ParentForm.Width - 10, StringFormat.GenericDefault).ToSize.Width
            End Using
            lcInfo.Appearance.Image = System.Drawing.SystemIcons.Information.ToBitmap
        End If

        AddHandler meLongText.EditValueChanging, AddressOf memoEdit1_EditValueChanging

        ' Focuses the last chosen node and makes it the only selected one, so a following append
        ' lands at the end.
        If tlChoosenFields.Nodes.Count > 0 AndAlso Not IsNothing(tlChoosenFields.FocusedNode) Then
            tlChoosenFields.FocusedNode.Selected = False
            tlChoosenFields.MoveLast()
            tlChoosenFields.FocusedNode.Selected = True
        End If
    End Sub
    Public Function OK() As ArrayList
        Dim ALLIDBack As New ArrayList
        For I = 0 To tlChoosenFields.Nodes.Count - 1
            ' Tags are "GENCOL" & ID; Mid from position 7 drops the six-letter prefix, e.g.
            ' "GENCOL42" gives 42. The result follows the top-to-bottom order of tlChoosenFields
            ' and is empty when nothing is chosen. The part after the prefix must be an integer
            ' string, or Convert.ToInt32 throws.
            ALLIDBack.Add(Convert.ToInt32(Mid(CStr(tlChoosenFields.Nodes.Item(I).Tag), 7)))
        Next

        Return ALLIDBack
    End Function

    Private Function GetItemLink(ByVal pIdataObj As IDataObject) As NavBarItemLink
        Return TryCast(pIdataObj.GetData(GetType(NavBarItemLink)), NavBarItemLink)
    End Function

    Private Sub nbcField_Sel_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim outData = sender.selectedlink
        If outData Is Nothing Then
            Exit Sub
        End If

        outData.dispose()
    End Sub

    Private Sub nbcFields_Alle_NavDragDrop(ByVal sender As Object, ByVal e As NavBarDragDropEventArgs)
        If e.Effect = DragDropEffects.Copy Then
            ' dragging items from another control
            Dim i As NavBarItemLink = GetItemLink(e.Data)
            If i IsNot Nothing Then
                i.Dispose()
            End If
        End If
    End Sub
    Private Sub F_ColumnSelect_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub bRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRemoveAll.Click
        tlChoosenFields.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Removes the selected chosen nodes and selects the same fields in tlFields. tlFields never
    ''' loses nodes on append, so nothing is copied back.
    ''' </summary>
    Private Sub bRemoveSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bRemoveSelected.Click
        'Collections.ArrayList der Selection, die aufs RemovenTreeview hinzugefügt werden
        Dim rList As List(Of TreeListNode)
        Dim I, J, K As Integer

        'Erst alles de-selectieren
        tlFields.Selection.Clear()

        'Bei removing kann, bedingt durch Gruppierung ein Kindknoten vor dem Elternknoten hinzugefügt werden.
        'Anmerkung: Damit die Reihenfolge nicht unterbrochen wird, werden die Elemente über Listen gesteuert.
        rList = New List(Of TreeListNode)

        'Damit die Reihenfolge stimmt müssen die Selekcionen in eine Liste vom Ende her geschrieben werden.
        For I = tlChoosenFields.Selection.Count - 1 To 0 Step -1
            rList.Add(tlChoosenFields.Selection.Item(I))
        Next

        'Die zuvor gesicherte Selections zunächst in den FeldTreeview einfügen.
        For I = tlChoosenFields.Selection.Count - 1 To 0 Step -1
            For J = 0 To tlFields.Nodes.Count - 1
                ' Only nodes one level below a top-level node are searched, so in an ungrouped
                ' tree nothing gets selected.
                For K = 0 To tlFields.Nodes.Item(J).Nodes.Count - 1
                    If tlFields.Nodes(J).Nodes(K).Tag = tlChoosenFields.Selection.Item(I).Tag Then
                        tlFields.Selection.Add(tlFields.Nodes(J).Nodes(K))
                    End If
                Next
            Next
        Next

        'Anmerkung: Da die Selections oben zunächst, wie in eine in umgekehrter Reihenfolge im neuen Treeview eingefügt werden,
        'müssen die Elemente aus der Liste in umgekehrter Reihenfolge gelöscht werden.
        For I = 0 To rList.Count - 1

            ' Nodes.Contains checks top-level nodes only, which is all tlChoosenFields holds.
            If tlChoosenFields.Nodes.Contains(rList.Item(I)) Then
                tlChoosenFields.DeleteNode(rList.Item(I))
            End If
        Next

    End Sub

    Private Sub bAppendSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAppendSelected.Click
        Dim LastNode As TreeListNode = Nothing
        Dim m_NewNodeFlag As Boolean = False
        Dim EmptySelectedFieldTV As Boolean

        EmptySelectedFieldTV = False

        If tlChoosenFields.Nodes.Count = 0 Then
            EmptySelectedFieldTV = True
        End If

        If tlChoosenFields.Selection.Count <> 0 Then
        End If

        'Anmerkung: Da die vorhandenen Knoten in dem Zieltreeview nach unten verschoben werden,
        'muss zunächst die Reihenfolge der zu vershiebenden Knoten in einer Liste gesichert werden.
        'Da durch das nach unten verrchieben die alten Knoten des Zieltreeviews durch die zuvor verschobenen notwendigen zunächst
        ' Da die ursprünglich vorhandenen Knoten im Zielltreeview nach unten verschoben werden, muss die Reihenfolge
        'der zu vershiebneden ursprünglichen Knote zunächst in einer Liste gesichert werden, da durch das nach unten verschiebevon
        'vemutlich negative Seiteneffekte auftreten
        Dim oList = New ArrayList

        'Dazu in einer Schleife durch die Gruppenknoten gehen
        Dim I As Integer
        Dim lastShownIndex As Integer = -1

        For I = 0 To tlFields.Selection.Count - 1
            'Es können nur die Knoten verschoben werden, die eine Spalte und deren Bezeichung enthalten
            ' Andernfalls wird der Knoten einer Gruppe verschoben und nicht eine Spalte
            If Not tlFields.Selection(I).HasChildren() Then
                Dim cnode As DevExpress.XtraTreeList.Nodes.TreeListNode
                'Spaltenknoten (erste Spalte) und ursprünglichen Spaltennamen in Spalte des rechten Treeviews kopieren
                'Anmerkung: Siehe bAppendAll_Click, ähnliches Vorgehen
                If tlChoosenFields.Columns.Count = 1 Then
                    'Eher xChoosenNote als Knoten des DestinationTreeview dem Knoten des DragTreeview eintragen
                    cnode = tlChoosenFields.AppendNode(New Object() {tlFields.Selection(I).Item(0)}, LastNode)
                Else
                    ' The third cell holds the group suffix from lColumns, which is empty for
                    ' columns Run has not loaded.
                    cnode = tlChoosenFields.AppendNode(New Object() {tlFields.Selection(I).Item(0), tlFields.Selection(I).Item(1), FindGroupSuffixByColumnTag(CStr(tlFields.Selection(I).Tag))}, LastNode)
                End If

                ' Keeps the "GENCOL" & ID tag. OK, FindGroupSuffixByColumnTag and both long-text
                ' edits read the ID back from it.
                cnode.Tag = tlFields.Selection(I).Tag

                'Den nächsten einzufügenden Gruppenknoten auswählen
                If Not m_NewNodeFlag Then
                    'Falls in dem Arraylist "tlFields.Openddby" Einträge vorhanden sind, wird
                    'der das letzte Node ausgewählt und alle Items in der Arraylist oList kopiert.
                    If tlChoosenFields.Selection.Count > 0 Then
                        'Checken ob die Einträge in dem Gruppenknoten
                        Dim ListIndex As Integer

                        ' Moves every node below the last selected chosen node into oList, bottom
                        ' first, so the new fields land right after that node. Starting at Count -
                        ' 2 skips the node just appended. Example: with A,B,C,D and B selected,
                        ' appending X and Y works like this. After X the loop stores D, then C,
                        ' and stops at B, leaving A,B,X. Y follows, and re-adding oList backwards
                        ' gives A,B,X,Y,C,D.
                        For ListIndex = tlChoosenFields.Nodes.Count - 2 To 0 Step -1
                            If tlChoosenFields.Nodes(ListIndex).Selected Then
                                Exit For
                            Else
                                oList.Add(New Object() {tlChoosenFields.Nodes(ListIndex).Item(0), tlChoosenFields.Nodes(ListIndex).Item(1), tlChoosenFields.Nodes(ListIndex).Item(2), tlChoosenFields.Nodes(ListIndex).Tag})
                                tlChoosenFields.DeleteNode(tlChoosenFields.Nodes.Item(ListIndex))
                            End If
                        Next
                    End If
                    'Anmerkung: Vor allem wichtig beim Einschieben eines neuen IDragnode, da sonst sich bereits markierte Knoten
                    'nach unten verschieben
                    tlChoosenFields.Selection.Clear()

                    'Den Index des LAsttreeknodes speichern, denn so wird verhindert,
                    'dass automatisch, bedingt durch das Einscheiden eines neuen Knotens, die Ansicht
                    'scrollt. Anmerkung: Funktioniert leider nicht so, wie es sollte "best-case-effect"
                    lastShownIndex = tlChoosenFields.Nodes.Count - 2

                    'm_NewNodeFlag dient ab jetzt der Steuerung beim wiederholten Durchgang, dass der
                    'Index nicht auf den letzten Void-Node gesetzt wird.
                    'Damit die wieder Ansicht nicht der markierten Scrollansicht folgt
                    m_NewNodeFlag = True

                End If

                'Den aktuellen Knoten des ausgewählt markieren.
                tlChoosenFields.Selection.Add(cnode)
            End If
            'Nächster Knote
        Next

        'Dann die nach unten versetzen alten Treeknoten hinzufügen
        Dim J As Integer
        ' Walks oList from its end so the moved nodes come back in their original top-to-bottom
        ' order, after all newly appended fields.
        For J = oList.Count To 1 Step -1

            Dim cnode As DevExpress.XtraTreeList.Nodes.TreeListNode
            If tlChoosenFields.Columns.Count = 1 Then
                'Eher xChoosenNote als Knoten des DestinationTreeview dem Knoten des DragTreeview eintragen
                cnode = tlChoosenFields.AppendNode(New Object() {oList(J - 1)(0)}, LastNode)
            Else
                cnode = tlChoosenFields.AppendNode(New Object() {oList(J - 1)(0), oList.Item(J - 1)(1), oList.Item(J - 1)(2)}, LastNode)
            End If

            cnode.Tag = oList.Item(J - 1)(3)

        Next

        'Falls das Feld leer war, wird die Markierung wieder entfernt.
        If EmptySelectedFieldTV Then
            tlChoosenFields.Selection.Clear()
        End If

        'Sicher stellen, dass nach unten gescrollt wird.
        If lastShownIndex >= 0 Then
            tlChoosenFields.TopVisibleNodeIndex = lastShownIndex
        End If

    End Sub

    Private Sub tlFields_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlFields.DoubleClick
        'Prüfen, auf welchem Element geklickt wurde
        Dim thSender As TreeList = DirectCast(sender, TreeList)
        Dim thi As TreeListHitInfo = thSender.CalcHitInfo(thSender.PointToClient(MousePosition))
        If IsNothing(thi.Node) Then
            Exit Sub
        End If

        ' Decided by the first selected node. A group appends every column of the selected groups;
        ' anything else appends the selection.
        If DirectCast(sender, TreeList).Selection.Count > 0 AndAlso DirectCast(sender, TreeList).Selection.Item(0).HasChildren Then
            'Für eine Gruppe sollen bei dem Doppelklick alle ausgewählten SpaltenNodes der Gruppe angefügt werden
            bAppendAll.PerformClick()
        Else
            'Wehnn auf einen Node oder eine einzelne Spalte doppelgeklickt wird, soll nur diese übertragen werden
            bAppendSelected.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Entfernt eine Node von Target, wenn ein DragDrop aus Quelle "tlChoosenFields" kommt. -> Gleiches Select wie Schaltfläche ">>"
    ''' </summary>
    Private Sub tlFields_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlFields.DragDrop
        Dim DragBound As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)

        'Prüfen, ob der DragBound-Knoten aus dem Treeview tlChoosenFields kommt
        If DragBound.TreeList.Name = tlChoosenFields.Name Then
            bRemoveSelected.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Schriftstärke in Quell-Treeview einstellen. Hoch, wenn es Childs gibt. Ansonsten nieder.
    ''' </summary>
    Private Sub tlFields_NodeCellStyle(ByVal sender As System.Object, ByVal e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlFields.NodeCellStyle
        e.Appearance.Font = New Font(
          e.Appearance.Font,
          CType(IIf(e.Node.HasChildren, FontStyle.Bold, FontStyle.Regular), FontStyle)
         )
    End Sub

    Private Sub tlChoosenFields_DoubleClick(sender As Object, e As System.EventArgs) Handles tlChoosenFields.DoubleClick
        'Prüfen, auf welchen Node doppelt geklickt wurde 
        Dim thSender As TreeList = DirectCast(sender, TreeList)
        Dim thi As TreeListHitInfo = thSender.CalcHitInfo(thSender.PointToClient(MousePosition))
        If IsNothing(thi.Node) Then
            Exit Sub
        End If

        bRemoveSelected.PerformClick()
    End Sub

    Private Sub tlChoosenFields_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlChoosenFields.DragDrop
        Dim targetList As DevExpress.XtraTreeList.TreeList = DirectCast(sender, DevExpress.XtraTreeList.TreeList)
        Dim screenoint As System.Drawing.Point = targetList.PointToClient(New System.Drawing.Point(e.X, e.Y))
        Dim DragBound As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim RefNode As DevExpress.XtraTreeList.Nodes.TreeListNode
        Dim DragIndex As Integer

        ' Find the node underneath the mouse.
        DragBound = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)
        If DragBound Is Nothing Then Exit Sub
        RefNode = CType(targetList.CalcHitInfo(screenoint).Node, TreeListNode)
        DragIndex = targetList.GetNodeIndex(RefNode)
        ' Cleared so the copy is appended at the top level, not as a child of the node under the
        ' mouse.
        RefNode = Nothing

        'Wenn der Node aus dem rechten Treeview (tlFields)
        Select Case DragBound.TreeList.Name
            'Dropping alles der nach unten versetzen Nodes musste vorher
            Case tlFields.Name
                bAppendSelected.PerformClick()
            Case tlChoosenFields.Name
                If tlChoosenFields.Columns.Count = 1 Then
                    'Eher xChoosenNote als Knoten des DestinationTreeview dem Knoten des DragTreeview eintragen
                    targetList.FocusedNode = targetList.AppendNode(New Object() {DragBound(0)}, RefNode)
                Else
                    targetList.FocusedNode = targetList.AppendNode(New Object() {DragBound(0), DragBound(1), DragBound(2)}, RefNode)
                End If
                targetList.FocusedNode.Tag = DragBound.Tag
                ' The copy goes one place after the node under the mouse, and then the original is
                ' deleted. Example: with A,B,C,D, dragging A onto C gives DragIndex 2. Appending
                ' the copy gives A,B,C,D,A', index 3 gives A,B,C,A',D, and deleting A leaves
                ' B,C,A',D.
                If DragIndex >= 0 Then
                    DragIndex += 1
                    targetList.SetNodeIndex(targetList.FocusedNode, DragIndex)
                End If
                targetList.DeleteNode(DragBound)
        End Select
        ' The move is already done by copy and delete, so no further drop effect is reported.
        e.Effect = DragDropEffects.None
    End Sub

    Private Sub tlChoosenFields_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tlChoosenFields.DragEnter

        If tlFields.Selection.Count > 0 Then
            e.Effect = DragDropEffects.Copy
        End If


    End Sub

    Private Sub tlChoosenFields_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlChoosenFields.FocusedNodeChanged
    End Sub

    Private Sub F_ColumnSelect2_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        Dim DragBound As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)
    End Sub
    Private Sub F_ColumnSelect2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        Dim DragBound As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)

        ' Dropping chosen nodes on the control outside the trees deletes them without selecting
        ' them in tlFields.
        If DragBound IsNot Nothing AndAlso DragBound.TreeList.Name = tlChoosenFields.Name Then
            'Löscht alle Nodes aus tlChoosenFields, die selektiert sind, wenn der Dragboubd tlChoosenFields ist.
            For i As Integer = tlChoosenFields.Selection.Count - 1 To 0 Step -1
                ' Deletes from the end so removing a node does not shift the entries still to be
                ' visited.
                tlChoosenFields.DeleteNode(tlChoosenFields.Selection.Item(i))
            Next
        End If
    End Sub

    Private Sub bAppendAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bAppendAll.Click
        Dim I As Integer
        Dim oCleanList As New ArrayList

        'Falls tlFields.Nodes keien Elemente enthält, dann wird abgebrochen.
        If tlFields.Nodes.Count = 0 Then
            Exit Sub
        End If

        'Wenn es sich um einen Node Treeview (Spalten mit Gruppierung) handelt
        If tlFields.Nodes.Item(0).HasChildren Then

            'Collections.ArrayList erzeugen:
            'Problem: Spalten- und Gruppenknoten werden aufgezählt.
            'Eine Auswahl innerhalb einer Gruppe liefert eine Doppelte Auswahl, Auswahl eine Spalte unterhalb von Gruppe A plus Gruppe A bzw. die ausgewählte Gruppe
            'Lösung: Mittels Arraylist die Gruppen einmal zusammenfassen, falls mehr als eine Spalte ausgewählt aus dieser Gruppe kommt.
            Dim arrAllGroups As New ArrayList

            'Schleife über alle Nodes des Treeview
            Dim strGroupTag As String

            ' In grouped mode only the groups touched by the current selection are taken. With
            ' nothing selected in tlFields, nothing is appended.
            For I = 0 To tlFields.Selection.Count - 1
                'Code unterstellt, dass im Tag etwas eingetragen ist.
                'Ansonsten übernähme ausschließlich alle Spaltenknoten ohne Gruppenknoten, was auch sinnvoll wäre.

                'Nodes haben die Tag-Eigenschafte "Node-Name" bzw. "Gruppenname"

                'Anmerkung: Für jeden Spalten- und Gruppenname wird einen eigenen Node erzeugt.
                'Für einen Gruppenknoten ist Level = 0 (erster Knoten) und muss kein ParentNode besitzen.
                'Für einen Spaltenknoten ist Level = 1 (zwewiter Knoten) und muss den entsprechenden Gruppenname-Node referenzieren.
                If tlFields.Selection.Item(I).Level = 0 Then
                    strGroupTag = CStr(tlFields.Selection.Item(I).Tag)
                Else
                    strGroupTag = CStr(tlFields.Selection.Item(I).ParentNode.Tag)
                End If

                'Checken, ob das GroupTag in der Collectionlist enthalten ist und falls sie noch nicht enthalten ist, wird sie hinzugefügt.
                Dim intGroupTagIndex = 0
                ' When no entry matches, the counter ends at arrAllGroups.Count, and the test
                ' below reads that value as a new group tag.
                For intGroupTagIndex = 0 To arrAllGroups.Count - 1
                    If arrAllGroups(intGroupTagIndex) = strGroupTag Then
                        Exit For
                    End If
                Next
                If intGroupTagIndex = arrAllGroups.Count Then
                    arrAllGroups.Add(strGroupTag)
                End If
                'Nächster Selection-Node
            Next

            'Clear der Selectionen -> Damit dann die Speziellen ausgewählt werden und nicht die Standard.
            tlFields.Selection.Clear()

            'Die GroupeTag-Liste haben wir. Jetz wird über den Quelltreenodes geganen
            Dim idxJ As Integer
            For I = 0 To tlFields.Nodes.Count - 1
                Dim exists As Boolean = False
                For idxJ = 0 To arrAllGroups.Count - 1
                    If tlFields.Nodes.Item(I).Tag = arrAllGroups.Item(idxJ) Then
                        exists = True
                    End If
                Next

                'Wenn vorhanden, dann den Treenode selektieren
                If exists Then
                    For idxJ = 0 To tlFields.Nodes(I).Nodes.Count - 1
                        tlFields.Selection.Add(tlFields.Nodes(I).Nodes(idxJ))
                    Next
                End If
            Next

        Else
            'Falls ein Node-Treeview der Spalten ohne Gruppenauswahl vorliegt
            'Clear der Selections
            tlFields.Selection.Clear()

            'Alle Node in die Selections übernehmen
            For I = 0 To tlFields.Nodes.Count - 1
                ' Without groups every top-level node is a column, so all of them are selected and
                ' appended.
                tlFields.Selection.Add(tlFields.Nodes.Item(I))
            Next
        End If

        ' The copying itself, including insertion after a selected chosen node, is done by
        ' bAppendSelected.
        bAppendSelected.PerformClick()

    End Sub

    Private Sub bOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub bCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ucColumnSelect_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim discradingCalc As Integer

        ' Splits the width left after the 120-pixel button strip between the two trees. Example:
        ' Width 520 gives 200, so tlFields is 200 wide, the buttons sit at 210, and
        ' tlChoosenFields sits at 320 and is 195 wide.
        discradingCalc = CInt((Me.Width - 120) / 2)

        tlFields.Width = discradingCalc
        bAppendSelected.Left = discradingCalc + 10
        bRemoveSelected.Left = discradingCalc + 10
        bRemoveAll.Left = discradingCalc + 10
        bAppendAll.Left = discradingCalc + 10
        tlChoosenFields.Left = discradingCalc + 120
        tlChoosenFields.Width = discradingCalc - 5
        gcFeldInfo.Width = Me.Width - 10
    End Sub
    Private Function FindStr(ByVal Id As String) As String
        'Funktion zur Suche der ID im Alcol1 Array
        Dim I As Integer
        Dim sReturn As String

        sReturn = ""
        For I = 0 To alCol1.Count - 1


            ' Returns "" when the ID is not in alCol1 or alCol1 is empty.
            If alCol1.Item(I)(0).ToString = Id Then
                sReturn = alCol1.Item(I)(1).ToString
                Exit For
            End If
        Next

        Return sReturn
    End Function

    ''' <summary>
    ''' Versucht, den "GroupSuffix" aufbauen der Spalten-Definition aufzubauen.
    ''' Hierzu benötigt es die Spalten Tags und das Spalten-ID wie in col_id der Spalten-Definition vorliegen.
    ''' </summary>
    Private Function FindGroupSuffixByColumnTag(ByVal pColumnTag As String) As String
        ' Same prefix rule as in OK: "GENCOL17" becomes "17".
        Return FindGroupSuffixByColumnID(Mid(pColumnTag, ("GENCOL".Length) + 1))
    End Function

    Private Function FindGroupSuffixByColumnID(ByVal pColumnId As String) As String
        Dim foundGroup As String = (
            From column In lColumns
            Let item = column
            Where item.ID = pColumnId
            Select item.TagParent
        ).FirstOrDefault
        ' Trim of Nothing gives "", so an ID not in lColumns, or a call before Run has filled it,
        ' yields an empty suffix.
        Return Trim(foundGroup)
    End Function

    Private Sub sbAndern_Click(sender As System.Object, e As System.EventArgs) Handles sbAndern.Click
        If teLong.Tag = "" Then
            Exit Sub
        End If

        ' Toggles teLong between editing and saving. While editing, both trees and the move
        ' buttons are disabled, so the selection, and with it the edited node, cannot change.
        If teLong.Properties.ReadOnly Then

            teLong.Properties.ReadOnly = False
            tlFields.Enabled = False
            tlChoosenFields.Enabled = False
            bAppendAll.Enabled = False
            bAppendSelected.Enabled = False
            bRemoveAll.Enabled = False
            bRemoveSelected.Enabled = False
            sbAndern.Text = "Speichern"
        Else
            'Speichern
            If tlFields.Selection(tlFields.Selection.Count - 1).Item(1) <> teLong.Text Then
                tlFields.Selection(tlFields.Selection.Count - 1).Item(1) = teLong.Text
                For i As Integer = 0 To tlChoosenFields.Nodes.Count - 1
                    'Im tlChoosenFields die Langbeschreibung anpassen.
                    If tlChoosenFields.Nodes(i).Tag = teLong.Tag Then
                        tlChoosenFields.Nodes(i).Item(1) = teLong.Text

                    End If
                Next

                'In ALAnder vermerken
                alAnder.Add(New String() {Mid(CStr(teLong.Tag), 7), CType(teLong.Text, String)})
            End If
            teLong.Properties.ReadOnly = True
            tlFields.Enabled = True
            tlChoosenFields.Enabled = True
            bAppendAll.Enabled = True
            bAppendSelected.Enabled = True
            bRemoveAll.Enabled = True
            bRemoveSelected.Enabled = True
            sbAndern.Text = "Ändern"
        End If
    End Sub

    Public Function AnderungField() As String
        Dim cReturn As String

        'Hinweis wenn keine Spaltenauswahl vorliegt
        If lcCustLong.Tag = "" Then
            cReturn = ""

            'Hinweis, wenn keine Spaltenauswahl vorliegt.
            DevExpress.XtraEditors.XtraMessageBox.Show(strErrMsg, GetMsgCation(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return cReturn
        End If

        ' lcCustLong.Enabled serves as the edit-mode flag between the two calls.
        If lcCustLong.Enabled = False Then

            gcLongEdit.Text = CStr((tlFields.Selection.Item(tlFields.Selection.Count - 1)).Item(0))
            meLongText.Text = lcCustLong.Text
            pcEdit.Show()

            lcCustLong.Enabled = True

            tlFields.Enabled = False
            tlChoosenFields.Enabled = False
            bAppendAll.Enabled = False
            bAppendSelected.Enabled = False
            bRemoveAll.Enabled = False
            bRemoveSelected.Enabled = False

            cReturn = "SAVE"
        Else
            'Speichern
            lcCustLong.Text = meLongText.Text
            If tlFields.Selection.Item(tlFields.Selection.Count - 1).Item(1) <> lcCustLong.Text Then
                tlFields.Selection.Item(tlFields.Selection.Count - 1).Item(1) = lcCustLong.Text
                ' Every chosen node with the same Tag gets the new text, since a field can appear
                ' more than once.
                For i As Integer = 0 To tlChoosenFields.Nodes.Count - 1
                    'Im tlChoosenFields die Langbeschreibung anpassen.
                    If tlChoosenFields.Nodes(i).Tag = lcCustLong.Tag Then
                        tlChoosenFields.Nodes(i).Item(1) = lcCustLong.Text

                    End If
                Next

                'In ALAnder vermerken
                alAnder.Add(New String() {Mid(CStr(lcCustLong.Tag), 7), CType(lcCustLong.Text, String)})
            End If
            pcEdit.Hide()
            lcCustLong.Enabled = False
            tlFields.Enabled = True
            tlChoosenFields.Enabled = True
            bAppendAll.Enabled = True
            bAppendSelected.Enabled = True
            bRemoveAll.Enabled = True
            bRemoveSelected.Enabled = True
            cReturn = "CHANGE"
        End If
        Return cReturn
    End Function

    Private Sub tlFields_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlFields.SelectionChanged
        'Langbeschreibung für Text de Auswahl anzeigen

        If Not (tlFields.Selection.Count <> 0 AndAlso Not (tlFields.Selection.Item(tlFields.Selection.Count - 1).HasChildren) AndAlso (tlFields.Selection.Item(tlFields.Selection.Count - 1).Tag IsNot Nothing)) OrElse tlChoosenFields.Columns.Count = 1 Then
            teLong.Text = ""
            teLong.Tag = ""
            lcCustLong.Text = ""
            lcCustLong.Tag = ""

        Else
            If IsNothing(tlFields.Selection.Item(tlFields.Selection.Count - 1).Item(1)) Then
                teLong.Text = ""
                lcCustLong.Text = ""
            Else
                teLong.Text = CType(tlFields.Selection.Item(tlFields.Selection.Count - 1).Item(1), Object).ToString
                lcCustLong.Text = CType(tlFields.Selection.Item(tlFields.Selection.Count - 1).Item(1), Object).ToString
            End If
            teLong.Tag = tlFields.Selection.Item(tlFields.Selection.Count - 1).Tag
            lcCustLong.Tag = tlFields.Selection.Item(tlFields.Selection.Count - 1).Tag
        End If
    End Sub

    ''' <summary>
    ''' Selecting in tlChoosenFields drops the edit target, so AnderungField then shows strErrMsg.
    ''' </summary>
    Private Sub tlChoosenFields_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlChoosenFields.SelectionChanged
        teLong.Text = ""
        teLong.Tag = ""
        lcCustLong.Text = ""
        lcCustLong.Tag = ""
    End Sub

    Private Sub memoEdit1_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs)
        Dim input As String = CType(e.NewValue, String)
        Dim index As Integer = input.IndexOf(vbCrLf)
        ' Rejects the edit once the text has four or more lines, matching the three lines shown by
        ' meLongText. Example: "a" & vbCrLf & "b" & vbCrLf & "c" splits into 3 parts and is kept;
        ' one more line break makes 4 parts and is cancelled.
        If Not index < 0 AndAlso input.Split(vbCr).Count >= 4 Then
            e.Cancel = True
        End If
    End Sub


    Private Function GetMsgCation(ByVal pTyp As String) As String
        Dim msgCaption(2) As String

        ''' Auswahl je nach gewählter Sprache
        Select Case System.Threading.Thread.CurrentThread.CurrentUICulture.ToString
            Case "de-DE"
                msgCaption(0) = "Sicherheitsabfrage"
                msgCaption(1) = "Fehlermeldung"
                msgCaption(2) = "Infomeldung"
            Case "en-US"
                msgCaption(0) = "Confirmation prompt"
                msgCaption(1) = "Error message"
                msgCaption(2) = "Info message"
            Case Else
                msgCaption(0) = "Sicherheitsabfrage"
                msgCaption(1) = "Fehlermeldung"
                msgCaption(2) = "Infomeldung"
        End Select
        ' pTyp is converted to the index: 0 confirmation, 1 error, 2 info. Cultures other than
        ' en-US get the German captions.
        Return msgCaption(pTyp)
    End Function

    ''' <summary>
    ''' Wird bei ändern des VisibleChange-Property aufgerufen.
    ''' </summary>
    Private Sub ucColumnSelect_VisibleChanged(sender As System.Object, e As System.EventArgs) Handles Me.VisibleChanged
    End Sub

    Private Sub tlFields_CalcNodeDragImageIndex(sender As System.Object, e As DevExpress.XtraTreeList.CalcNodeDragImageIndexEventArgs) Handles tlFields.CalcNodeDragImageIndex
        ' -1 shows no drop position image while dragging over tlFields.
        e.ImageIndex = -1
    End Sub

    Private Sub tlFields_DragOver(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles tlFields.DragOver
        'Draggen nur aus TreelistChoosenFields zulassen.
        Dim DragBound As DevExpress.XtraTreeList.Nodes.TreeListNode = DirectCast(e.Data.GetData(GetType(DevExpress.XtraTreeList.Nodes.TreeListNode)), DevExpress.XtraTreeList.Nodes.TreeListNode)

        ' Only drags coming from tlChoosenFields are accepted over tlFields.
        If DragBound Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        Select Case DragBound.TreeList.Name
            Case tlChoosenFields.Name
                e.Effect = DragDropEffects.Copy
            Case Else
                e.Effect = DragDropEffects.None
        End Select
    End Sub

    Private Sub tlFields_DragEnter(sender As System.Object, e As System.Windows.Forms.DragEventArgs) Handles tlFields.DragEnter

    End Sub

    Private Sub tlFields_BeforeDropNode(sender As System.Object, e As DevExpress.XtraTreeList.BeforeDropNodeEventArgs) Handles tlFields.BeforeDropNode
        ' Nodes are never dropped into tlFields; drags from tlChoosenFields are handled in
        ' tlFields_DragDrop instead.
        e.Cancel = True
    End Sub
End Class
