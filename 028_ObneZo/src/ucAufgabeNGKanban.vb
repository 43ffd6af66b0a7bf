' Shows task items as a DevExpress tile-view Kanban board. Its columns come from either the status
' list or the priority list, fixed at construction. SetLookups and SetData both feed BuildGroups,
' which rebuilds the columns only when the lookup ids, their Unzulassig flags or the need for a
' catch-all column 0 change; SetData also sorts the items and restores focus by id. Unbound
' columns compute each tile's group, its shortened description and the caption of the other
' lookup, and CustomColumnSort orders columns by the positions kept in _groupOrder. Clicks, drops
' and footer buttons become events, and tile width is recomputed on load, resize and every
' rebuild.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TableLayout
Imports DevExpress.Utils
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Linq

Public Class ucAufgabeNGKanban
    Inherits XtraUserControl
    Implements IAufgabeNGView

    Public Event ItemOpen(pSender As Object, pItem As AufgabeNGItem) Implements IAufgabeNGView.ItemOpen
    Public Event ItemContextMenu(pSender As Object, pItem As AufgabeNGItem, pScreenPos As Point) Implements IAufgabeNGView.ItemContextMenu
    Public Event ItemModuleOpen(pSender As Object, pItem As AufgabeNGItem) Implements IAufgabeNGView.ItemModuleOpen
    Public Event ItemGroupChange(pSender As Object, pItem As AufgabeNGItem, pGroupId As Integer) Implements IAufgabeNGView.ItemGroupChange
    Public Event ItemNew(pSender As Object, pGroupId As Integer) Implements IAufgabeNGView.ItemNew

    ''' <summary>
    ''' Id of the catch-all column that holds items whose group id is unset or unknown.
    ''' </summary>
    Private Const GROUP_OHNE As Integer = 0
    Private Const DESCRIPTION_MAX As Integer = 150
    Private Const MIN_ITEM_WIDTH As Integer = 290

    Private _txtOhne As String = "Ohne$"
    Private _txtNew As String = "Neue Aufgabe$"

    ''' <summary>
    ''' Always either Priority or Status after construction, so GroupLookup and OtherLookup each
    ''' return one of the two lists.
    ''' </summary>
    Private ReadOnly _groupBy As AufgabeNGViewType
    Private _status As New List(Of AufgabeNGLookupItem)
    Private _priority As New List(Of AufgabeNGLookupItem)
    Private _items As New List(Of AufgabeNGItem)
    ''' <summary>
    ''' Maps group id to column position (0, 1, 2, …); filled by BuildGroups and read by GroupOrder
    ''' when the view sorts the group column.
    ''' </summary>
    Private ReadOnly _groupOrder As New Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Signature of the last built column layout; Nothing means the next BuildGroups call always
    ''' rebuilds.
    ''' </summary>
    Private _groupKey As String = Nothing


    ''' <summary>
    ''' Parameterless constructor, used for example by the designer, groups by status.
    ''' </summary>
    Public Sub New()
        Me.New(AufgabeNGViewType.Status)
    End Sub

    Public Sub New(pGroupBy As AufgabeNGViewType)
        MyBase.New()
        Me.InitializeComponent()

        ' Any value other than Priority falls back to Status.
        Me._groupBy = If(pGroupBy = AufgabeNGViewType.Priority, AufgabeNGViewType.Priority, AufgabeNGViewType.Status)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ' At design time no data is bound, so the footer caption and width calculation are
        ' skipped.
        If Me.DesignMode Then
            Exit Sub
        End If

        Me.tvMain.OptionsKanban.GroupFooterButton.Text = Me._txtNew
        Me.UpdateItemWidth()
    End Sub

    Public Sub SetLookups(pStatus As List(Of AufgabeNGLookupItem), pPriority As List(Of AufgabeNGLookupItem)) Implements IAufgabeNGView.SetLookups
        Me._status = pStatus
        Me._priority = pPriority

        ' Clearing the key forces a rebuild even when ids and flags are unchanged, so a new lookup
        ' list is always applied.
        Me._groupKey = Nothing
        Me.BuildGroups()
    End Sub

    Public Sub SetData(pItems As List(Of AufgabeNGItem)) Implements IAufgabeNGView.SetData
        ' The focused id is taken before rebinding, because the new data source replaces the rows;
        ' an id of 0 counts as no focus.
        Dim focusedId As Integer = If(Me.FocusedItem Is Nothing, 0, Me.FocusedItem.Id)

        Me._items = Me.SortItems(pItems)
        ' Groups are built before binding, because whether column 0 is needed depends on the new
        ' items.
        Me.BuildGroups()
        Me.gcMain.DataSource = Me._items

        If focusedId = 0 Then
            Exit Sub
        End If

        ' The index in _items is a list-source index; GetRowHandle turns it into the view's row
        ' handle, which can differ once the view sorts by group.
        Dim idx As Integer = Me._items.FindIndex(Function(x) x.Id = focusedId)

        If idx >= 0 Then
            Me.tvMain.FocusedRowHandle = Me.tvMain.GetRowHandle(idx)
        End If
    End Sub

    Public ReadOnly Property FocusedItem As AufgabeNGItem Implements IAufgabeNGView.FocusedItem
        Get
            Return TryCast(Me.tvMain.GetFocusedRow(), AufgabeNGItem)
        End Get
    End Property

    Private ReadOnly Property GroupLookup As List(Of AufgabeNGLookupItem)
        Get
            If Me._groupBy = AufgabeNGViewType.Priority Then
                Return Me._priority
            End If

            Return Me._status
        End Get
    End Property

    Private ReadOnly Property OtherLookup As List(Of AufgabeNGLookupItem)
        Get
            If Me._groupBy = AufgabeNGViewType.Priority Then
                Return Me._status
            End If

            Return Me._priority
        End Get
    End Property

    Private Function GetGroupId(pItem As AufgabeNGItem) As Integer
        ' Items without an id, or with an id missing from the lookup list, land in column 0, which
        ' IsGroupActive never accepts for drops or new items.
        Dim groupId As Integer = (If(Me._groupBy = AufgabeNGViewType.Priority, pItem.PriorityId, pItem.StatusId)).GetValueOrDefault(GROUP_OHNE)

        Return If(Me.GroupLookup.Any(Function(x) x.Id = groupId), groupId, GROUP_OHNE)
    End Function

    ''' <summary>
    ''' Returns Nothing when the item has no id for the non-grouping lookup or the id is not in that
    ''' list.
    ''' </summary>
    Private Function GetOtherLookup(pItem As AufgabeNGItem) As AufgabeNGLookupItem
        Dim otherId As Integer? = If(Me._groupBy = AufgabeNGViewType.Priority, pItem.StatusId, pItem.PriorityId)

        If Not otherId.HasValue Then
            Return Nothing
        End If

        Return Me.OtherLookup.FirstOrDefault(Function(x) x.Id = otherId.Value)
    End Function

    Private Sub BuildGroups()
        ' Columns follow Ldnr; Id breaks ties so the order stays stable.
        Dim lookups As List(Of AufgabeNGLookupItem) = Me.GroupLookup.OrderBy(Function(x) x.Ldnr).ThenBy(Function(x) x.Id).ToList()
        Dim groupOhne As Boolean = Me._items.Any(Function(x) Me.GetGroupId(x) = GROUP_OHNE)
        ' Example: lookup 1 allowed, lookup 2 Unzulassig and one item without a group give
        ' "1:False,2:True|0"; captions are not part of the key.
        Dim groupKey As String = String.Join(",", lookups.Select(Function(x) String.Format("{0}:{1}", x.Id, x.Unzulassig))) + If(groupOhne, "|0", "")

        ' An unchanged layout is kept, so routine data refreshes do not clear and re-add the
        ' columns.
        If groupKey = Me._groupKey Then
            Exit Sub
        End If

        Me._groupKey = groupKey

        ' EndUpdate sits in Finally so the view is unlocked even if adding a group throws.
        Me.tvMain.BeginUpdate()

        Try
            Me.tvMain.OptionsKanban.Groups.Clear()
            Me._groupOrder.Clear()

            For Each lookup As AufgabeNGLookupItem In lookups
                Dim tvGroup As New KanbanGroup With {
                    .GroupValue = lookup.Id
                }

                ' Unzulassig columns hide the new-item button; drops onto them are still refused
                ' by IsGroupActive.
                If lookup.Unzulassig Then
                    tvGroup.FooterButton.Visible = DefaultBoolean.False
                End If

                Me.tvMain.OptionsKanban.Groups.Add(tvGroup)
                ' The position is the count before insertion, so positions run 0, 1, 2 in Ldnr
                ' order.
                Me._groupOrder(lookup.Id) = Me._groupOrder.Count
            Next

            ' Column 0 is appended last, and only when at least one item falls into it.
            If groupOhne Then
                Dim tvGroup As New KanbanGroup With {
                    .GroupValue = GROUP_OHNE
                }

                tvGroup.FooterButton.Visible = DefaultBoolean.False
                Me.tvMain.OptionsKanban.Groups.Add(tvGroup)
                Me._groupOrder(GROUP_OHNE) = Me._groupOrder.Count
            End If
        Finally
            Me.tvMain.EndUpdate()
        End Try

        Me.UpdateItemWidth()
    End Sub

    ''' <summary>
    ''' A column accepts drops and new items only if it is non-zero, present in the current lookup
    ''' list and not Unzulassig.
    ''' </summary>
    Private Function IsGroupActive(pGroupId As Integer) As Boolean
        If pGroupId = GROUP_OHNE Then
            Return False
        End If

        Dim lookup As AufgabeNGLookupItem = Me.GroupLookup.FirstOrDefault(Function(x) x.Id = pGroupId)

        Return lookup IsNot Nothing AndAlso Not lookup.Unzulassig
    End Function

    Private Function SortItems(pItems As IEnumerable(Of AufgabeNGItem)) As List(Of AufgabeNGItem)
        ' Within a column, items are ordered by the other lookup's Ldnr and then newest Datum
        ' first; items with no other lookup get Integer.MaxValue and sort last, e.g. Ldnr 1, then
        ' Ldnr 3, then none.
        Return pItems.OrderBy(Function(x) If(Me.GetOtherLookup(x)?.Ldnr, Integer.MaxValue)).ThenByDescending(Function(x) x.Datum).ToList()
    End Function

    ''' <summary>
    ''' The group column is sorted by column position rather than raw id; for equal positions the
    ''' list-source index keeps the order produced by SortItems.
    ''' </summary>
    Private Sub tvMain_CustomColumnSort(sender As Object, e As CustomColumnSortEventArgs) Handles tvMain.CustomColumnSort
        If Not Object.Equals(e.Column, Me.colGroup) Then Exit Sub

        Dim order1 As Integer = Me.GroupOrder(e.Value1)
        Dim order2 As Integer = Me.GroupOrder(e.Value2)

        e.Result = If(order1 <> order2, order1.CompareTo(order2), e.ListSourceRowIndex1.CompareTo(e.ListSourceRowIndex2))
        e.Handled = True
    End Sub

    Private Function GroupOrder(pValue As Object) As Integer
        Dim order As Integer

        ' Null, DBNull or ids with no column sort after every known column.
        If pValue Is Nothing OrElse IsDBNull(pValue) OrElse Not Me._groupOrder.TryGetValue(CInt(pValue), order) Then
            Return Integer.MaxValue
        End If

        Return order
    End Function

    Private Sub tvMain_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles tvMain.CustomColumnDisplayText
        ' Builds the column header text, e.g. a caption with 4 items becomes "caption  ·  4"; ids
        ' of 0 or ones missing from the lookup show the Ohne text.
        If Not Object.Equals(e.Column, Me.colGroup) OrElse e.Value Is Nothing OrElse IsDBNull(e.Value) Then Exit Sub

        Dim groupId As Integer = CInt(e.Value)
        Dim lookup As AufgabeNGLookupItem = Me.GroupLookup.FirstOrDefault(Function(x) x.Id = groupId)
        Dim groupCaption As String = If(groupId = GROUP_OHNE OrElse lookup Is Nothing, Me._txtOhne, lookup.Caption)
        ' The count runs over all of _items, one pass per header.
        Dim recordCount As Integer = Me._items.Where(Function(x) Me.GetGroupId(x) = groupId).Count()

        e.DisplayText = String.Concat(groupCaption, "  ·  ", recordCount)
    End Sub

    Private Sub tvMain_CustomUnboundColumnData(sender As Object, e As CustomColumnDataEventArgs) Handles tvMain.CustomUnboundColumnData
        ' The unbound columns are read-only; set requests are ignored.
        If Not e.IsGetData Then Exit Sub

        Dim item As AufgabeNGItem = TryCast(e.Row, AufgabeNGItem)

        If item Is Nothing Then Exit Sub

        If Object.Equals(e.Column, Me.colGroup) Then
            e.Value = Me.GetGroupId(item)

            Exit Sub
        End If

        If Object.Equals(e.Column, Me.colDescription) Then
            e.Value = ucAufgabeNGKanban.ShortText(item.Description)

            Exit Sub
        End If

        If Object.Equals(e.Column, Me.colOther) Then
            Dim lookup As AufgabeNGLookupItem = Me.GetOtherLookup(item)

            e.Value = If(lookup Is Nothing, "-", lookup.Caption)

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs of CR, LF and tab become a single space, because the split drops empty entries;
    ''' "a\r\n\tb" gives "a b". Longer text is cut to 150 characters, trailing spaces are removed
    ''' and "…" is appended, so the result has at most 151 characters.
    ''' </summary>
    Private Shared Function ShortText(pText As String) As String
        If String.IsNullOrWhiteSpace(pText) Then
            Return Nothing
        End If

        Dim text As String = String.Join(" ", pText.Split(New String() {Chr(13), Chr(10), Chr(9)}, StringSplitOptions.RemoveEmptyEntries)).Trim()

        If text.Length <= DESCRIPTION_MAX Then
            Return text
        End If

        Return text.Substring(0, DESCRIPTION_MAX).TrimEnd() + "…"
    End Function

    ''' <summary>
    ''' Styles each tile by looking up template elements by name; the names Stripe, Other,
    ''' Description, Module and Title must match the elements defined for tvMain's tile template.
    ''' </summary>
    Private Sub tvMain_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles tvMain.ItemCustomize
        Dim item As AufgabeNGItem = TryCast(Me.tvMain.GetRow(e.RowHandle), AufgabeNGItem)

        If item Is Nothing Then Exit Sub

        Dim priorityColor As Color = C_AufgabeNG.GetPriorityColor(item.PriorityId, Me._priority)

        ' Items whose priority yields no colour get a transparent stripe.
        CType(e.Item.GetElementByName("Stripe"), TileItemElement).Appearance.Normal.BackColor = If(priorityColor.IsEmpty, Color.Transparent, priorityColor)

        Dim otherLookup As AufgabeNGLookupItem = Me.GetOtherLookup(item)

        CType(e.Item.GetElementByName("Other"), TileItemElement).ImageOptions.SvgImage = C_AufgabeNGImages.GetLookupImage(otherLookup)

        Dim descriptionElement As TileItemElement = CType(e.Item.GetElementByName("Description"), TileItemElement)

        descriptionElement.Appearance.Normal.ForeColor = DXSkinColors.ForeColors.DisabledText
        descriptionElement.Appearance.Normal.Options.UseForeColor = True

        Dim moduleElement As TileViewItemElement = e.Item.GetElementByName("Module")

        ' Module items show their module element in hyperlink colour with a small "open" icon
        ' above the text; IsOverModuleLink hit-tests against exactly these bounds.
        If item.IsModule Then
            moduleElement.Appearance.Normal.ForeColor = CommonColors.GetHyperlinkColor(Me.LookAndFeel)
            moduleElement.Appearance.Normal.Options.UseForeColor = True
            moduleElement.ImageOptions.SvgImage = C_AufgabeNGImages.GetImage("open")
            moduleElement.ImageOptions.SvgImageSize = New Size(12, 12)
            moduleElement.ImageOptions.ImageToTextAlignment = TileControlImageToTextAlignment.Top
            moduleElement.ImageOptions.ImageToTextIndent = 4
        Else
            moduleElement.ImageOptions.SvgImage = Nothing
        End If

        ' Completed items get the skin's Information colour for the title; other items keep the
        ' template colour.
        If item.IsCompleted Then
            CType(e.Item.GetElementByName("Title"), TileItemElement).Appearance.Normal.ForeColor = DXSkinColors.ForeColors.Information
            CType(e.Item.GetElementByName("Title"), TileItemElement).Appearance.Normal.Options.UseForeColor = True
        End If
    End Sub

    Private Sub tvMain_ItemDoubleClick(sender As Object, e As TileViewItemClickEventArgs) Handles tvMain.ItemDoubleClick
        Dim item As AufgabeNGItem = TryCast(Me.tvMain.GetRow(e.Item.RowHandle), AufgabeNGItem)

        If item Is Nothing Then Exit Sub

        RaiseEvent ItemOpen(Me, item)
    End Sub

    Private Sub tvMain_ItemRightClick(sender As Object, e As TileViewItemClickEventArgs) Handles tvMain.ItemRightClick
        Dim item As AufgabeNGItem = TryCast(Me.tvMain.GetRow(e.Item.RowHandle), AufgabeNGItem)

        If item Is Nothing Then Exit Sub

        ' The tile is focused first, so FocusedItem matches the item passed to context-menu
        ' handlers.
        Me.tvMain.FocusedRowHandle = e.Item.RowHandle

        ' The position is in screen coordinates, taken from the mouse at the time of the click.
        RaiseEvent ItemContextMenu(Me, item, Control.MousePosition)
    End Sub

    Private Sub tvMain_ItemClick(sender As Object, e As TileViewItemClickEventArgs) Handles tvMain.ItemClick
        Dim item As AufgabeNGItem = TryCast(Me.tvMain.GetRow(e.Item.RowHandle), AufgabeNGItem)

        ' ItemModuleOpen fires only when a module item was clicked on its module text or icon; a
        ' click elsewhere on the tile does nothing here.
        If item Is Nothing OrElse Not item.IsModule OrElse Not Me.IsOverModuleLink(Me.gcMain.PointToClient(Control.MousePosition)) Then Exit Sub

        RaiseEvent ItemModuleOpen(Me, item)
    End Sub

    Private Sub gcMain_MouseMove(sender As Object, e As MouseEventArgs) Handles gcMain.MouseMove
        ' The hand cursor marks the same area that triggers ItemModuleOpen.
        Me.gcMain.Cursor = If(Me.IsOverModuleLink(e.Location), Cursors.Hand, Cursors.Default)
    End Sub

    ''' <summary>
    ''' pPoint is in gcMain client coordinates, as CalcHitInfo expects.
    ''' </summary>
    Private Function IsOverModuleLink(pPoint As Point) As Boolean
        Dim hit As TileViewHitInfo = Me.tvMain.CalcHitInfo(pPoint)

        If Not hit.InItem OrElse hit.ItemInfo Is Nothing Then
            Return False
        End If

        Dim item As AufgabeNGItem = TryCast(Me.tvMain.GetRow(hit.RowHandle), AufgabeNGItem)

        If item Is Nothing OrElse Not item.IsModule Then
            Return False
        End If

        ' Only elements bound to colModule count, and the point must lie inside their text or
        ' image bounds.
        Return hit.ItemInfo.Elements.Any(Function(x) TypeOf x.Element Is TileViewItemElement AndAlso Object.Equals(CType(x.Element, TileViewItemElement).Column, Me.colModule) AndAlso (x.TextBounds.Contains(pPoint) OrElse x.ImageBounds.Contains(pPoint)))
    End Function

    Private Sub tvMain_BeforeItemDrop(sender As Object, e As BeforeItemDropEventArgs) Handles tvMain.BeforeItemDrop
        ' The drop is always marked handled, so the view never moves the tile or writes the group
        ' value itself; the only effect is the ItemGroupChange event.
        e.Handled = True

        Dim item As AufgabeNGItem = TryCast(Me.tvMain.GetRow(e.RowHandle), AufgabeNGItem)

        If item Is Nothing OrElse e.NewGroupColumnValue Is Nothing OrElse IsDBNull(e.NewGroupColumnValue) Then Exit Sub

        Dim targetGroupId As Integer = CInt(e.NewGroupColumnValue)

        ' Drops into the item's current column or into an inactive column raise nothing.
        If targetGroupId = Me.GetGroupId(item) OrElse Not Me.IsGroupActive(targetGroupId) Then Exit Sub

        ' BeginInvoke raises the event after the drop handling has returned, so handlers may
        ' rebind data without doing it inside the view's drag-drop processing.
        Me.BeginInvoke(New MethodInvoker(Sub() RaiseEvent ItemGroupChange(Me, item, targetGroupId)))
    End Sub

    Private Sub tvMain_GroupFooterButtonClick(sender As Object, e As GroupFooterButtonClickEventArgs) Handles tvMain.GroupFooterButtonClick
        If e.GroupValue Is Nothing OrElse IsDBNull(e.GroupValue) Then Exit Sub

        Dim groupId As Integer = CInt(e.GroupValue)

        ' Column 0 and Unzulassig columns never produce ItemNew, even if their button were shown.
        If Not Me.IsGroupActive(groupId) Then Exit Sub

        RaiseEvent ItemNew(Me, groupId)
    End Sub

    ''' <summary>
    ''' Splits the grid width evenly over the columns. Example: width 1200, 3 columns, padding 20,
    ''' indent 10, scroll bar 17 gives 17+24=41 reserved, 1200−20−20−41=1119, 1119\3=373; below 290
    ''' the tiles stay at MIN_ITEM_WIDTH.
    ''' </summary>
    Private Sub UpdateItemWidth()
        Dim groupCount As Integer = Me.tvMain.OptionsKanban.Groups.Count

        ' With no columns there is nothing to size, and this also avoids dividing by zero.
        If groupCount = 0 Then Exit Sub

        ' Skipped while the grid has not been laid out yet.
        If Me.gcMain.ClientSize.Width <= 0 Then Exit Sub

        Dim options As TileViewItemOptions = Me.tvMain.OptionsTiles
        Dim scrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth + groupCount * 8
        Dim remainingWidth As Integer = Me.gcMain.ClientSize.Width - options.Padding.Horizontal - options.IndentBetweenGroups * (groupCount - 1) - scrollBarWidth
        Dim itemWidth As Integer = Math.Max(MIN_ITEM_WIDTH, remainingWidth \ groupCount)

        ' ItemSize is assigned only when it changes, so repeated resize events do not set an
        ' unchanged size again.
        If options.ItemSize.Width <> itemWidth Then
            options.ItemSize = New Size(itemWidth, options.ItemSize.Height)
        End If
    End Sub

    Private Sub gcMain_Resize(sender As Object, e As EventArgs) Handles gcMain.Resize
        ' At design time the tile size from the designer is left as is.
        If Me.DesignMode Then
            Exit Sub
        End If

        Me.UpdateItemWidth()
    End Sub

End Class
