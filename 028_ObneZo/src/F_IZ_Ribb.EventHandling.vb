' Handles the form's ribbon, tree and grid events. The tree list tlIZ drives the grid gvIZ:
' expanding a node loads its children once, and focusing a node passes the node's Tag to
' RefreshListView. The chosen grid columns are kept in gvIZ.Tag as a semicolon list and can be
' copied to gvIZ2. The column and row context menus are rebuilt each time they open, and each row
' entry carries a Tag string that LvOpenForm maps to an add, split or open action. SetStapel1
' finds the one selected row id that a split needs; the temporary table #IZ_ADD is created around
' its validation and dropped on each path.
Imports DevExpress.XtraBars
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Nodes
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports CalneRio
Imports MidetorNGgen

Partial Public Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Marks the end of the leading text in a tree node's Tag string; SetStapel1 takes everything
    ''' before its first occurrence.
    ''' </summary>
    Private Const Separator As String = "<\*/*\*/>"

#Region "Event Handling"
    ''' <summary>
    ''' Lets the user pick grid columns. Each column's Tag holds a number after its first
    ''' underscore, e.g. "COL_12" gives 12. Those numbers go to F_ColumnSelect.Run, and on True the
    ''' list is joined into gvIZ.Tag and the grid is rebuilt.
    ''' </summary>
    Private Sub bbiLvSpalten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiListViewSpalten.ItemClick
        Dim selColList As New ArrayList
        For i As Integer = 0 To gvIZ.VisibleColumns.Count - 1
            ' With no underscore, InStr returns 0 and Mid starts at 1, so the whole Tag is
            ' converted; a non-numeric remainder makes CInt throw.
            selColList.Add(CInt(Mid(DirectCast(gvIZ.VisibleColumns(i).Tag, String), InStr(DirectCast(gvIZ.VisibleColumns(i).Tag, String), "_") + 1)))
        Next
        Dim X = New CalneRio.F_ColumnSelect
        If X.Run(TypIZ, selColList, cbMain, bbiListViewSpalten.Caption, "") Then
            gvIZ.Tag = ""
            For i As Integer = 0 To selColList.Count - 1
                ' The IIf stops a leading semicolon, so 3, 7 and 12 become "3;7;12".
                gvIZ.Tag = gvIZ.Tag & IIf(gvIZ.Tag = "", "", ";") & selColList(i)
            Next
            ' The old columns are cleared first, then the grid is reloaded for the focused node
            ' through the same RefreshListView call that a change of tree focus uses.
            gvIZ.Columns.Clear()
            With tlIZ.FocusedNode
                RefreshListView(.Tag)
            End With
            ' When the lower grid is set to follow the upper one, it gets the same column list and
            ' is rebuilt, and its subtotals are set up again afterwards.
            If bciSpaltenWieOben.Checked Then
                gvIZ2.Tag = gvIZ.Tag
                Call gvIZ2.Columns.Clear()
                Call RefreshListView2()
                Call InitZwischenSumme()
            End If
        End If

        ' The dialog is disposed whether Run returned True or False.
        X.Dispose()
    End Sub

    ''' <summary>
    ''' Loads children lazily. A node flagged as having children but with no child nodes yet is
    ''' filled once; on later expands Nodes.Count is above 0 and loading is skipped.
    ''' </summary>
    Private Sub tlIZ_BeforeExpand(sender As Object, e As DevExpress.XtraTreeList.BeforeExpandEventArgs) Handles tlIZ.BeforeExpand
        Dim P1 As TreeListNode = e.Node
        If (P1.HasChildren And P1.Nodes.Count = 0) Then
            LoadTreeviewNode(P1)
        End If
    End Sub

    ''' <summary>
    ''' Focus can move to no node, so Nothing is ignored instead of refreshing the grid.
    ''' </summary>
    Private Sub tlIZ_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlIZ.FocusedNodeChanged
        If Not e.Node Is Nothing Then
            With e.Node
                RefreshListView(.Tag)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Nodes that have children are drawn in bold and leaf nodes in regular style.
    ''' </summary>
    Private Sub tlIZ_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlIZ.NodeCellStyle
        e.Appearance.FontStyleDelta = IIf(e.Node.HasChildren, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular)
    End Sub

    Private Sub gvIZ_DragObjectStart(sender As Object, e As DevExpress.XtraGrid.Views.Base.DragObjectStartEventArgs) Handles gvIZ.DragObjectStart

    End Sub

    ''' <summary>
    ''' For column headers, the built-in items tagged with GridStringId 36 and 39 are hidden. At the
    ''' position of the item tagged 39, an entry with the same caption and image is inserted that
    ''' clicks the column-selection button. If no item has tag 39, intHideSort stays 0, so item 0's
    ''' caption and image are copied and the entry goes first.
    ''' </summary>
    Private Sub gvIZ_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvIZ.PopupMenuShowing
        If e.MenuType = GridMenuType.Column Then
            Dim menu = CType(e.Menu, GridViewColumnMenu)
            Dim intHideSort As Integer

            For i As Integer = 0 To CType(menu, DXSubMenuItem).Items.Count - 1
                Select Case CType(menu, DXSubMenuItem).Items.Item(i).Tag
                    Case CType(36, GridStringId)
                        CType(menu, DXSubMenuItem).Items.Item(i).Visible = False
                    Case CType(39, GridStringId)
                        CType(menu, DXSubMenuItem).Items.Item(i).Visible = False
                        intHideSort = i
                End Select
            Next
            e.Menu.Items.Insert(intHideSort, New DXMenuItem(CType(menu, DXSubMenuItem).Items(intHideSort).Caption, New EventHandler(AddressOf bbiListViewSpalten.PerformClick), CType(menu, DXSubMenuItem).Items(intHideSort).Image))

            ' Adds entries for the conditional-format editor and the filtering dialog after the
            ' built-in column items.
            e.Menu.Items.Add(New DXMenuItem(ColString("4707"), New EventHandler(AddressOf bbiConditionFormatAdvanced_ItemClick), MidetorSVGImageGallery.C_ResIconsSVG.GetImageByName("conditionalformatting"), DXMenuItemPriority.High))

            Dim itemFilteringUI = New DevExpress.Utils.Menu.DXMenuItem(bbiGridFilteringUI.Caption, New EventHandler(AddressOf bbiGridFilteringUI.PerformClick), MidetorSVGImageGallery.C_ResIconsSVG.GetImageByName("editfilter"), DevExpress.Utils.Menu.DXMenuItemPriority.High)
            itemFilteringUI.ImageOptions.SvgImageSize = New Size(16, 16)
            e.Menu.Items.Add(itemFilteringUI)
        ElseIf e.MenuType = GridMenuType.Row AndAlso gvIZ.FocusedRowHandle >= 0 Then
            If Not IsNothing(gvIZ.FocusedColumn) Then
                'Menüeinträge bei Rechtsklick auf einen Zeileneintrag
                If (Not bolReadOnly) Then
                    e.Menu.Items.Add(New DXMenuItem(bbiEinfugen.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "ADD"})
                    e.Menu.Items.Add(New DXMenuItem(bbiEinfugenAlles.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "ALLADD"})

                    If TypIZ = "RECH_HDS" Or TypIZ = "BM_HDS" Then
                        ' SetStapel1 runs each time the menu opens. Its id goes into the Tag, e.g.
                        ' "STAPEL4711", and the entry is disabled when the id is 0.
                        Dim intStapel As Integer = SetStapel1()
                        e.Menu.Items.Add(New DXMenuItem(bbiStapelAufteilen.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "STAPEL" & intStapel, .Enabled = intStapel <> 0})
                    End If
                End If

                If bbiCoordinateSel.Visibility = BarItemVisibility.Always Then
                    e.Menu.Items.Add(New DXMenuItem(bbiCoordinateSel.Caption, New EventHandler(AddressOf ShowSelCoordinates)) With {.Tag = "SELECTED"})
                End If

                If bbiHab.Visibility = BarItemVisibility.Always Then
                    e.Menu.Items.Add(New DXMenuItem(bbiHab.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "HAB"})
                    ' Focus moves to the grid control after this entry is added; the address entry
                    ' below does the same.
                    gcIZ.Select()
                End If

                If bbiAdr.Visibility = BarItemVisibility.Always Then
                    e.Menu.Items.Add(New DXMenuItem(bbiAdr.Caption, New EventHandler(AddressOf LvOpenForm)) With {.Tag = "ADR"})
                    gcIZ.Select()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the format expression editor for gvIZ inside a modal F_ControlDialog, with the same
    ''' caption string as the menu entry.
    ''' </summary>
    Private Sub bbiConditionFormatAdvanced_ItemClick(sender As Object, e As EventArgs)
        Dim ucExpEditor As New ValvaLia.ucGridFormatExpressionEditor
        Call ucExpEditor.Init(gvIZ)
        ucExpEditor.Dock = DockStyle.Fill

        Dim X = New F_ControlDialog
        Call X.Run(ColString("4707"), ucExpEditor)
        Call X.Dispose()
    End Sub

    ''' <summary>
    ''' Init returns False when the current filter does not fit the filtering UI. If the user does
    ''' not answer Yes, the filter saved by Init is put back and nothing opens.
    ''' </summary>
    Private Sub bbiGridFilteringUI_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGridFilteringUI.ItemClick
        Dim ucFilterContext As New ValvaLia.ucGridFilteringContext
        If Not ucFilterContext.Init(gvIZ) Then
            If C_MssgBox.ucMssgBox("Die aktuell verwendeten Filterkriterien sind mit der Aktion [Filter-UI] nicht kompatibel" &
                                   "und werden möglicherweise entfernt." &
                                   "Möchten Sie fortfahren?",
                                   ucMssgBoxTyp.ucMbYesNo) <> MsgBoxResult.Yes Then
                gvIZ.ActiveFilterCriteria = ucFilterContext.getPrevFilterCriteria()
                Exit Sub
            End If
        End If

        ucFilterContext.Dock = DockStyle.Fill
        Dim X = New F_ControlDialog
        ' The closing handler is attached before Run, so each way of closing the dialog passes
        ' through the filtering context's FormCloseHandler.
        AddHandler CType(X, Form).FormClosing, Sub(s As Object, ev As FormClosingEventArgs) Call New ValvaLia.ucGridFilteringContext.ucGridFilteringContextClosingHandler(ucFilterContext).FormCloseHandler(s, ev)
        Call X.Run(ColString("4800"), ucFilterContext)
        Call X.Dispose()
    End Sub


    ''' <summary>
    ''' Dispatches context-menu entries by their late-bound Tag. A "STAPEL" tag carries the row id
    ''' from position 7 onward, so "STAPEL4711" calls Stapel(4711).
    ''' </summary>
    Private Sub LvOpenForm(sender As Object, e As EventArgs)

        Select Case sender.tag
            Case "ADD"
                Call RowsAdd(False)
            Case "ALLADD"
                Call RowsAdd(True)
            Case "DELETE"
                Call RowsDelete(False)
            Case "ALLDELETE"
                Call RowsDelete(True)
            Case "HAB"
                bbiHab.PerformClick()
            Case "ADR"
                bbiAdr.PerformClick()
            Case Else
                If Mid(sender.tag, 1, 6) = "STAPEL" Then
                    Call Stapel(CInt(Mid(sender.tag, 7)))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The ribbon buttons reach the same add and delete routines as the menu; calls without an
    ''' argument use those routines' defaults.
    ''' </summary>
    Private Sub bbiEinfugen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEinfugen.ItemClick
        RowsAdd()
    End Sub

    Private Sub bbiEinfugenAlles_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEinfugenAlles.ItemClick
        Call RowsAdd(True)
    End Sub

    Private Sub bbiiStammLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiiStammLoschen.ItemClick
        Call RowsDelete()
    End Sub

    Private Sub bbiAllesLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAllesLoschen.ItemClick
        Call RowsDelete(True)
    End Sub

    ''' <summary>
    ''' Splitting is refused while grouping is on; otherwise it needs a nonzero id from SetStapel1.
    ''' </summary>
    Private Sub bbiStapelAufteilen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiStapelAufteilen.ItemClick
        If bciGruppieren.Checked Then
            C_MssgBox.Meldung("FE-HE-20", ucMssgBoxTyp.ucMbOk) 'Gruppierungen werden im Stapel nicht unterstützt. Bitte zuerst die Werte entgruppieren.
        Else
            Dim intStapel As Integer = SetStapel1()
            If intStapel = 0 Then Exit Sub

            Call Stapel(intStapel)
        End If
    End Sub

    ''' <summary>
    ''' Returns the IZ_SEL_ID of the single selected visible row, or 0 when grouping is on, when the
    ''' selection is not exactly one row, when validation fails, or when the HAB record's entry type
    ''' is excluded.
    ''' </summary>
    Private Function SetStapel1() As Integer
        Dim IZ_SEL_ID As Integer = 0

        If Not bciGruppieren.Checked Then
            Dim IZ_SEL_TXT As String
            Dim strInhalt As String
            strInhalt = tlIZ.FocusedNode.Tag
            ' Without the separator, the leading text is empty.
            If InStr(strInhalt, Separator) <> 0 Then
                IZ_SEL_TXT = Mid(strInhalt, 1, InStr(strInhalt, Separator) - 1)
            Else
                IZ_SEL_TXT = ""
            End If

            If Not strInhalt Is Nothing AndAlso strInhalt <> "" Then
                Dim strWhere As String = Mid(strInhalt, InStr(strInhalt, Separator) + Len(Separator)) 'Andernfalls wird der gesamte Baumtext als Where-Klausel verwendet, statt nur der aufzulösende Knoten
            End If

            IZ_SEL_TXT = C_Gen.GetFrom(C_Gen.TypGen(TypIZ), SelFieldID, IZ_SEL_TXT)

            ' Walks rows by visible index. Group rows have negative handles and count as
            ' unselected. The first selected row sets the id, and a second one resets it to 0 and
            ' ends the loop, so two selected rows give 0.
            For i As Integer = 0 To gvIZ.RowCount - 1
                Dim bolChecked As Boolean = If(gvIZ.GetVisibleRowHandle(i) < 0, False, gvIZ.IsRowSelected(gvIZ.GetVisibleRowHandle(i)))
                If bolChecked Then
                    If IZ_SEL_ID = 0 Then
                        IZ_SEL_ID = gvIZ.GetRowCellValue(gvIZ.GetVisibleRowHandle(i), "IZ_SEL_ID")
                    Else

                        IZ_SEL_ID = 0

                        Exit For
                    End If
                End If
            Next

            If IZ_SEL_ID <> 0 Then

                ' The id is placed in the temporary table #IZ_ADD before validation, and the table
                ' is dropped on each path below, whether validation fails or passes.
                Call C_Data.ExecuteSQL("CREATE TABLE #IZ_ADD (ID int)")
                Call C_Data.ExecuteSQL("INSERT INTO #IZ_ADD (ID) VALUES (" & IZ_SEL_ID & ") ")

                ' Only RECH_HDS and BM_HDS are validated here; other types go straight to the HAB
                ' check.
                Select Case TypIZ
                    Case "RECH_HDS"

                        If Not RowsAddValid() Then
                            Call C_Data.ExecuteSQL("DROP TABLE #IZ_ADD")
                            Return 0
                        End If
                    Case "BM_HDS"
                        If Not RowsAddValid_BM_HDS() Then

                            Call C_Data.ExecuteSQL("DROP TABLE #IZ_ADD")
                            Return 0
                        End If

                End Select

                ' After the drop, the id is kept only if its HAB row has an entry type whose
                ' EINZELSTAMM_CALC and UNZULASSIG are both NULL or 0.
                Call C_Data.ExecuteSQL("DROP TABLE #IZ_ADD")

                'Choose menu value when it is allowed manually
                If C_Data.Table("SELECT ID FROM HAB WHERE ID = " & IZ_SEL_ID & " AND HAB.ID_T_ERFASSUNGSART IN (SELECT ID FROM T_ERFASSUNGSART WHERE ISNULL(EINZELSTAMM_CALC,0)=0 AND ISNULL(UNZULASSIG,0)=0)").Rows.Count = 0 Then IZ_SEL_ID = 0
            End If

        End If

        Return IZ_SEL_ID
    End Function
#End Region


End Class
