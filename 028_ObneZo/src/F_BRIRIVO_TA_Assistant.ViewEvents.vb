' Event handlers for a ribbon form that pairs a tree list (tlIZ) with a data grid (gvData on
' gcData) and a transfer grid held in ucTa. Ribbon buttons, the row context menu, double-clicks
' and drag-and-drop lead into RowsAdd and RowsDelete. Column choices are kept as
' semicolon-separated IDs in the Tag of tlIZ or gvData and then applied by RefreshTreeView or
' RefreshListView. The current selection lives on the bsiModel_Selektion submenu: its Name holds
' the numeric ID and its Tag holds the caption. Drag state is shared through downHitInfo, which
' MouseDown sets and MouseMove uses, and the string "DOWN" or "UP" tells DragOver which drop is
' allowed.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Localization
Imports LanviVo
Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraPdfViewer
Imports JalviVia
Imports MidetorAI
Imports DevExpress.RichEdit.Commands
Imports System.Security.Cryptography
Imports CalbeTra
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Internal
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraEditors
Imports CalneRio

Partial Public Class F_BRIRIVO_TA_Assistant
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Selection"

    ''' <summary>
    ''' Reads the current selection from the submenu header, runs the F_Selection dialog, rebuilds
    ''' the submenu, then finds the matching link and either relabels the header or fires
    ''' Selection_Changed. A non-numeric Name means no selection yet, so ID 0 with an empty caption
    ''' is used.
    ''' </summary>
    Private Sub Selection_Show()

        Dim intSelID As Integer
        Dim strSelCaption As String

        If IsNumeric(bsiModel_Selektion.Name) Then
            intSelID = bsiModel_Selektion.Name
            strSelCaption = bsiModel_Selektion.Tag
        Else
            intSelID = 0
            strSelCaption = ""
        End If

        Dim intSelIDOld As Integer

        ' Kept so the code can tell afterwards whether the ID differs from its value before the
        ' dialog.
        intSelIDOld = intSelID

        Using fsel As New F_Selection()

            If fsel.Run(TypIZ, $"SEL_{TypIZ}_{AssistentType}", intSelID, strSelCaption) Then

                ' The submenu links are rebuilt for the key SEL_{TypIZ}_{AssistentType} before
                ' they are searched.
                InitModelle_Selektion($"SEL_{TypIZ}_{AssistentType}", strSelCaption)

                ' Jetzt den gewählten Konigurationswert setzen! danach Selektion durchführen
                ' Bei Konfiguration abbrechen muss der alte Wert wieder hergestellt werden.

                If intSelID = 0 And strSelCaption <> "" Then intSelID = -1 Else strSelCaption = ""

                ' The loop leaves i equal to ItemLinks.Count when no link Name matches the ID as
                ' text. For example, ID 0 with caption "X" becomes -1 in the line above, and the
                ' search then looks for a link named "-1".
                Dim i As Integer

                For i = 0 To bsiModel_Selektion.ItemLinks.Count - 1
                    If bsiModel_Selektion.ItemLinks.Item(i).Item.Name.ToString = intSelID.ToString Then Exit For
                Next

                ' With no match, the first link is chosen instead, so this relies on the submenu
                ' holding at least one link.
                If i = bsiModel_Selektion.ItemLinks.Count Then

                    Selection_Changed(bsiModel_Selektion.ItemLinks.Item(0), Nothing)

                Else
                    ' If the same positive ID is kept, only the header's Name, Tag and Caption are
                    ' copied from the link, and Selection_Changed is not called. A -1 or a changed
                    ' ID goes through Selection_Changed.
                    If intSelID <> -1 AndAlso intSelIDOld = intSelID Then

                        bsiModel_Selektion.Name = bsiModel_Selektion.ItemLinks.Item(i).Item.Name
                        bsiModel_Selektion.Tag = bsiModel_Selektion.ItemLinks.Item(i).Item.Tag
                        bsiModel_Selektion.Caption = bsiModel_Selektion.ItemLinks.Item(i).Item.Caption

                    Else

                        Selection_Changed(bsiModel_Selektion.ItemLinks.Item(i), Nothing)

                    End If

                End If

            End If

        End Using

    End Sub

#End Region

    'Select Column
    ' comes from Ribbon or ListView changes
    Private Sub bbiTvSpalten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTreeViewSpalten.ItemClick

        Dim arlSpalte As New ArrayList
        ' tlIZ.Tag holds IDs such as "3;7;12". Splitting an empty Tag yields one empty element,
        ' which is why the first entry is checked.
        Dim arlSpalteOld As String() = Split(tlIZ.Tag, ";")

        If arlSpalteOld(0) <> "" Then
            For m = 0 To UBound(arlSpalteOld)
                ' Convert.ToInt32 throws if an entry is not numeric.
                arlSpalte.Add(Convert.ToInt32(arlSpalteOld(m)))
            Next
        End If

        Dim treeViewSelektion As New CalneRio.F_ColumnSelect

        ' The ArrayList is a reference, so after Run returns True the same list object is read and
        ' written back to tlIZ.Tag.
        If treeViewSelektion.Run(TypIZ, arlSpalte, cbMain) Then

            tlIZ.Tag = ""

            For m As Integer = 0 To arlSpalte.Count - 1
                ' Rebuilds the semicolon list, so [3, 7] becomes "3;7". The separator is added
                ' only after the first entry.
                tlIZ.Tag = tlIZ.Tag & IIf(tlIZ.Tag = "", "", ";") & arlSpalte(m)
            Next

            RefreshTreeView()

        End If

        ' The dialog is disposed whether or not Run returned True.
        treeViewSelektion.Dispose()

    End Sub

    Private Sub bbiCancel_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Close()
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXML.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToImage.ItemClick, bbiExportToText.ItemClick
        ' All nine export buttons share this handler, and the clicked item is the only thing
        ' passed that tells them apart.
        c_grid.Export(gcData, gvData, e.Item)
    End Sub

#Region "ImageGallery "

    Private Sub bbiResetDXconfig_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiResetDXconfig.ItemClick

        ' Only Yes acts; every other result falls into an empty case.
        Select Case C_MssgBox.Meldung("SI-GL-03", MsgBoxStyle.YesNo, "", "")

            Case MsgBoxResult.Ok
            Case MsgBoxResult.Cancel
            Case MsgBoxResult.Abort
            Case MsgBoxResult.Retry
            Case MsgBoxResult.Ignore
            Case MsgBoxResult.Yes

                ' Grouping, filters, sorting, selection and column errors are cleared before
                ' ClearDocument, and then the info message confirms the reset.
                gvData.ClearGrouping()

                gvData.ClearColumnsFilter()

                gvData.ClearSorting()

                gvData.ClearSelection()

                gvData.ClearColumnErrors()

                gvData.ClearDocument()

                C_MssgBox.Meldung("IN-GL-01", MsgBoxStyle.Information, "", "")

            Case MsgBoxResult.No
            Case Else
        End Select

    End Sub

#End Region

#Region "ListView"

    'Select Column
    ' comes from Ribbon or ListView changes
    Private Sub bbiLvSpalten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiListViewSpalten.ItemClick

        Dim arlSpalte As New ArrayList

        For h As Integer = 0 To gvData.Columns.Count - 1
            ' Column Tags have the form prefix_ID, and Mid takes the text after the first
            ' underscore, so "COL_15" gives 15. Without an underscore InStr returns 0, so Mid
            ' starts at 1 and the whole Tag is converted.
            arlSpalte.Add(Convert.ToInt32(Mid(gvData.Columns(h).Tag, InStr(gvData.Columns(h).Tag, "_") + 1)))
        Next

        Dim LvSpalten As New CalneRio.F_ColumnSelect

        If LvSpalten.Run(TypIZ, arlSpalte, cbMain) Then

            gvData.Tag = ""
            For k As Integer = 0 To arlSpalte.Count - 1
                ' Same semicolon format as the tree list columns, stored on gvData.Tag.
                gvData.Tag = gvData.Tag & IIf(gvData.Tag = "", "", ";") & arlSpalte(k)
            Next

            ' Columns are removed so that RefreshListView rebuilds them from the new list.
            gvData.Columns.Clear()

            ' GENERAL::Aktualisiere Spalten speziell im node
            ' Without a focused node the list is rebuilt empty, with the chosen columns.
            Dim LvSpaltenOld = If(tlIZ.FocusedNode Is Nothing, "", tlIZ.FocusedNode.Tag)
            ' Whatever LvSpaltenOld holds after the refresh is stored back on the focused node.
            RefreshListView(LvSpaltenOld)
            If tlIZ.FocusedNode IsNot Nothing Then tlIZ.FocusedNode.Tag = LvSpaltenOld

        End If

        LvSpalten.Dispose()

    End Sub

#End Region

#Region "TreeView"

    Private Sub tlIZ_BeforeExpand(sender As Object, e As DevExpress.XtraTreeList.BeforeExpandEventArgs) Handles tlIZ.BeforeExpand

        Dim treeview = e.Node

        ' Children are loaded lazily: a node flagged HasChildren with no loaded nodes is filled
        ' just before it opens, and later expansions skip the load.
        If treeview.HasChildren And treeview.Nodes.Count = 0 Then
            LoadTreeviewNode(treeview)
        End If

    End Sub

    Private Sub tlIZ_FocusedNodeChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles tlIZ.FocusedNodeChanged

        If Not e.Node Is Nothing Then

            Dim nodeTree As TreeListNode
            nodeTree = e.Node
            ' Same Tag round-trip as in the list column handler: the node's Tag is passed to the
            ' refresh and then written back.
            Dim LvSpaltenOld = nodeTree.Tag
            RefreshListView(LvSpaltenOld)
            nodeTree.Tag = LvSpaltenOld

        End If

    End Sub
    Private Sub tlIZ_NodeCellStyle(sender As Object, e As DevExpress.XtraTreeList.GetCustomNodeCellStyleEventArgs) Handles tlIZ.NodeCellStyle

        ' Nodes with children are drawn bold and leaf nodes regular.
        e.Appearance.FontStyleDelta = CType(IIf(e.Node.HasChildren, FontStyle.Bold, FontStyle.Regular), System.Drawing.FontStyle)

    End Sub

#End Region
#Region "Grid Handles"

    Private Sub gvIZ_DragObjectStart(sender As Object, e As DragObjectStartEventArgs) Handles gvData.DragObjectStart
    End Sub

    Private Sub gvIZ_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvData.PopupMenuShowing

        ' Both sort entries are hidden, and pos records the index of the descending entry. A new
        ' item with that entry's caption and image is inserted there and opens the column chooser
        ' via bbiListViewSpalten.PerformClick. If no descending entry exists, pos stays 0.
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then

            Dim Menu As GridViewColumnMenu = CType(e.Menu, GridViewColumnMenu)
            Dim pos As Integer
            For i As Integer = 0 To Menu.Items.Count - 1
                Select Case Menu.Items(i).Tag
                    Case GridStringId.MenuColumnSortAscending
                        Menu.Items(i).Visible = False
                    Case GridStringId.MenuColumnSortDescending
                        Menu.Items(i).Visible = False
                        pos = i
                End Select

            Next
            e.Menu.Items.Insert(pos, New DevExpress.Utils.Menu.DXMenuItem(Menu.Items(pos).Caption, AddressOf bbiListViewSpalten.PerformClick, Menu.Items(pos).Image))


        End If

        ' Grid Menu
        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then

            ' Add items appear only for a real data row (group rows have negative handles), with a
            ' focused column and when not read-only. Their Tags route them through LvOpenForm.
            If gvData.FocusedRowHandle >= 0 AndAlso IsNothing(gvData.FocusedColumn) = False AndAlso bolReadOnly = False Then

                e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiAdd.Caption, AddressOf LvOpenForm) With {.Tag = "ADD"})
                e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem(bbiAddAll.Caption, AddressOf LvOpenForm) With {.Tag = "ALLADD"})

            End If

        End If

    End Sub

    Private Sub LvOpenForm(ByVal sender As Object, ByVal e As EventArgs)

        ' sender is late-bound, and its Tag chooses the action. A Tag that matches no case does
        ' nothing.
        Select Case sender.tag
            Case "ADD"
                RowsAdd(False)
            Case "ALLADD"
                RowsAdd(True)
            Case "DELETE"
                RowsDelete(False)
            Case "ALLDELETE"
                RowsDelete(True)
        End Select

    End Sub

    Private Sub bbiAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAdd.ItemClick
        RowsAdd(False)
    End Sub

    Private Sub bbiAddAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAddAll.ItemClick
        RowsAdd(True)
    End Sub

    Private Sub bbiDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDel.ItemClick
        RowsDelete(False)
    End Sub

    Private Sub bbiDelAll_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDelAll.ItemClick
        RowsDelete(True)
    End Sub

#Region "Ribbon BarItems"

    Private Sub bciFindenView_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFindenView.CheckedChanged
        ' Toggles whether the grid's find panel is always shown.
        gvData.OptionsFind.AlwaysVisible = CType(e.Item, DevExpress.XtraBars.BarCheckItem).Checked
    End Sub


    Private Sub bbiMap_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiMap.CheckedChanged
        ShowMap(bbiMap.Checked)
    End Sub

    Private Sub bciFullView_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciFullView.CheckedChanged
        If bciFullView.Checked Then
            ' Full view shows only Panel2 of the split container.
            sccIZ.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Panel2
        Else
            sccIZ.PanelVisibility = DevExpress.XtraEditors.SplitPanelVisibility.Both
        End If
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Modelle_Show()
    End Sub

    Private Sub bbiSelektion_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelektion.ItemClick
        Selection_Show()
    End Sub

    Friend ReadOnly Property PrintPreviewButton() As DevExpress.XtraBars.BarButtonItem
        Get
            Return Me.bbiPrintPreview
        End Get
    End Property

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, "", 0)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        Close()
    End Sub

#End Region

#Region "Group Handels" ' Btn Groups

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub rpgSelektion_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgSelektion.CaptionButtonClick

        ' pmModelle is shared by the selection and view groups, so it is cleared first to stop
        ' links from building up. The links point to the same items as the submenu, so clicking
        ' one triggers that item's handler.
        pmModelle.ClearLinks()
        For i As Integer = 0 To bsiModel_Selektion.ItemLinks.Count - 1
            pmModelle.ItemLinks.Add(bsiModel_Selektion.ItemLinks(i).Item)
        Next
        pmModelle.ShowPopup(MousePosition)

    End Sub


    Private Sub rpgViewn_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgView.CaptionButtonClick

        pmModelle.ClearLinks()
        For i As Integer = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            pmModelle.ItemLinks.Add(bsiModel_Spalten.ItemLinks(i).Item)
        Next
        pmModelle.ShowPopup(MousePosition)

    End Sub

#End Region

#End Region

#Region "Drag Drop"

    Private Sub gvIZ_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvData.MouseDown
        ' Dragging is enabled only when SelFieldID is non-zero.
        If SelFieldID = 0 Then Exit Sub

        ' Allow dragging with the left mouse 
        ' when no modifier keys are pressed 

        Dim view As GridView = CType(sender, GridView)
        Dim hi As GridHitInfo = view.CalcHitInfo(New Point(e.X, e.Y))

        ' Any modifier key cancels a pending drag.
        If Control.ModifierKeys <> Keys.None Then
            downHitInfo = Nothing
            Return
        End If

        ' A drag may start only from a left press inside a row, not on the row indicator.
        If (e.Button = System.Windows.Forms.MouseButtons.Left) AndAlso hi.InRow AndAlso hi.HitTest <> GridHitTest.RowIndicator Then
            downHitInfo = hi
        Else
            downHitInfo = Nothing
        End If


    End Sub

    Private Sub gvIZ_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvData.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left And downHitInfo IsNot Nothing Then
            Dim dragSize As Size = SystemInformation.DragSize
            ' The rectangle is centred on the press point and has the system drag size. For a 4×4
            ' size pressed at (100, 50), it spans 98–102 by 48–52, and moving outside it starts
            ' the drag.
            Dim dragRect As New Rectangle(New Point(CType(downHitInfo.HitPoint.X - dragSize.Width / 2, Integer), CType(downHitInfo.HitPoint.Y - dragSize.Height / 2, Integer)), dragSize)

            ' Drag the row if the mouse is moved outside the drag rectangle. 
            If Not dragRect.Contains(New Point(e.X, e.Y)) Then

                ' The payload names the direction: "DOWN" comes from gvData and "UP" from the
                ' transfer grid. DragOver checks this string.
                Select Case CType(sender, GridView).Name

                    Case gvData.Name
                        CType(CType(sender, GridView).GridControl, Control).DoDragDrop("DOWN", DragDropEffects.All)
                    Case ucTa.gvTransAuft.Name
                        CType(CType(sender, GridView).GridControl, Control).DoDragDrop("UP", DragDropEffects.All)
                End Select
                ' Cleared so that one press starts at most one drag.
                downHitInfo = Nothing
            End If
        End If

    End Sub

    Private Sub gcTransAuft_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Deletion happens only after the user confirms with Yes.
        If C_MssgBox.Meldung("SI-GL-20{Zeile}", MsgBoxStyle.YesNo, "", "") = MsgBoxResult.Yes Then RowsDelete(False)
    End Sub

    Private Sub gcTransAuft_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        RowsAdd(False)
    End Sub

    Private Sub gcMenge_DoubleClick(sender As Object, e As EventArgs) Handles gcData.DoubleClick
        RowsAdd(False)
    End Sub

    Private Sub gcIZ_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcData.DragDrop
        ' A drop on gcData removes rows. DragOver only allows a Move here for "UP" data coming
        ' from the transfer grid.
        RowsDelete(False)
    End Sub

    Private Sub gcIZ2_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gcData.DragOver
        If SelFieldID = 0 Then Exit Sub

        'Punkt ist im Gridcontrol
        If e.Data.GetDataPresent(GetType(String)) = False Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If

        ' Up: Menge in Transauftrag einfügen
        If CType(sender, DevExpress.XtraGrid.GridControl).Name = gcData.Name And e.Data.GetData(GetType(String)) = "UP" Then
            e.Effect = DragDropEffects.Move


            ' DOWN: LADUNGSGÜTER von Menge nach SELEKTION IZ
        ElseIf CType(sender, DevExpress.XtraGrid.GridControl).Name = ucTa.gcTransAuft.Name And e.Data.GetData(GetType(String)) = "DOWN" Then
            e.Effect = DragDropEffects.Move

        Else
            ' Any other pairing is refused; for example, dragging from gcData onto itself carries
            ' "DOWN" onto gcData and gets None.
            e.Effect = DragDropEffects.None

        End If

    End Sub

#End Region

End Class
