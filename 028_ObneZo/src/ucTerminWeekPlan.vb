' Shows one customer's planned orders as a DevExpress Kanban tile board with one column per day,
' and reports user actions to the host through events instead of changing the data itself.
' SetContext must run first, because it supplies the customer id and the day table that
' RefreshPlan uses to build the day groups and filter the items. Tiles and group headers are drawn
' from PlanItem data in the TileView customize events. In edit mode the board handles three
' things: dragging order tiles between days, dropping an integer order id from outside onto a day,
' and the delete and day-remark buttons.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Tile
Imports DevExpress.XtraGrid.Views.Tile.ViewInfo

''' <summary>
''' Wochen-Board für TerminPlan (Tile-View als Kanban)
''' - Gruppiert nach Tagesdatum
''' - Drag &amp; Drop zwischen Tagen (nur im Planungsmodus)
''' - Tile = Auftrag (Liefer-Infos)
''' </summary>
Public Class ucTerminWeekPlan

    ' ##############################################################################################
#Region "Public Events"

    Public Event OnTerminPlanAdd(pPlan As PlanItem, datumPlan As Date)
    Public Event OnTerminPlanChanged(pPlan As PlanItem, pOldDatumPlan As Date, pNewDatumPlan As Date)
    Public Event OnTerminPlanDel(pPlan As PlanItem)
    Public Event OnClickDayBemerkung(pPlan As PlanItem)

#End Region

    ' ##############################################################################################
#Region "Private Member Fields"

    Private IdAdr As Integer
    Private _planDate As Date
    Private adrRow As DataRow
    Private dtDays As DataTable
    Private _isEditMode As Boolean = True

#End Region

    ' ##############################################################################################
#Region "Public Properties"

    ''' <summary>
    ''' The setter also switches gcPlan.AllowDrop, so leaving edit mode blocks external drops at the
    ''' control level as well as in the handlers.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsEditMode As Boolean
        Set(value As Boolean)
            _isEditMode = value
            gcPlan.AllowDrop = value
        End Set
        Get
            Return _isEditMode
        End Get
    End Property

#End Region

    ' ##############################################################################################
#Region "Public Functions"

    ''' <summary>
    ''' Day-remark items get the "tempBem" template, and every other item keeps the view's default
    ''' template, so ItemCustomize must fill the element names that each template provides.
    ''' </summary>
    Private Sub tileViewPlan_CustomItemTemplate(sender As Object, e As TileViewCustomItemTemplateEventArgs) Handles tileViewPlan.CustomItemTemplate
        Dim plan = TryCast(tileViewPlan.GetRow(e.RowHandle), PlanItem)
        If plan IsNot Nothing Then
            If plan.Typ = PlanItemTyp.BemerkungDay Then
                e.Template = e.Templates("tempBem")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item Tag carries the PlanItem ID. Remark tiles only get their text in "eData". Order
    ''' tiles get a caption and one line per non-null custom field, separated by &lt;br&gt;.
    ''' </summary>
    Private Sub tileViewPlan_ItemCustomize(sender As Object, e As TileViewItemCustomizeEventArgs) Handles tileViewPlan.ItemCustomize
        Dim plan = TryCast(tileViewPlan.GetRow(e.RowHandle), PlanItem)
        If plan IsNot Nothing Then
            e.Item.Tag = plan.ID
            If plan.Typ = PlanItemTyp.BemerkungDay Then
                e.Item.GetElementByName("eData").Text = plan.Bemerkung
            Else
                e.Item.GetElementByName("eCaption").Text = plan.Caption
                Dim elem = e.Item.GetElementByName("eData")
                Dim sb As New Text.StringBuilder
                For Each pif In plan.CustomFields
                    If pif.IsNull = False Then
                        Dim caption As String = pif.Caption
                        ' The separator is added only once the builder already holds an entry, so
                        ' the first field has no leading break.
                        If sb.Length > 1 Then sb.Append("<br>")
                        sb.Append($"<color=Gray><size=-1>{caption}</size></color> : {pif.Value}")
                    End If
                Next
                elem.Text = sb.ToString
                If plan.Color <> "" Then
                    Dim cColor As Color = C_TerminPlan.getTileColorFromString(plan.Color)
                    ' If the color string cannot be turned into a color, the result is Color.Empty
                    ' and the tile keeps its default back color.
                    If cColor <> Color.Empty Then
                        e.Item.AppearanceItem.Normal.BackColor = cColor
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends a count to each day header. The count is the group's child rows minus one, so a day
    ''' holding 4 tiles shows "3 Aufträge", and exactly one uses the singular "Auftrag".
    ''' </summary>
    Private Sub tileViewPlan_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles tileViewPlan.CustomColumnDisplayText
        If e.IsForGroupRow Then
            Dim group As KanbanGroup = tileViewPlan.GetKanbanGroupByValue(e.Value)
            Dim num As Integer = tileViewPlan.GetChildRowCount(group) - 1
            Dim cTxt = If(num = 1, " Auftrag", " Aufträge")
            e.DisplayText += $"<br><size=-2><r>{num.ToString}{cTxt}"
            ' The group column is shared by all groups, so its Tag holds whichever group value was
            ' rendered last.
            e.Column.Tag = e.Value
        End If


    End Sub

    ''' <summary>
    ''' Finds the remark item whose DatumPlan equals the clicked group's date in the bound list, and
    ''' raises the event only if such an item exists and the board is in edit mode.
    ''' </summary>
    Private Sub tileViewPlan_GroupHeaderContextButtonClick(sender As Object, e As GroupHeaderContextButtonClickEventArgs) Handles tileViewPlan.GroupHeaderContextButtonClick
        If Me.IsEditMode Then
            If e.KanbanGroup IsNot Nothing Then
                If e.Item.Name = "btnBemerkung" Then
                    Dim plist As BindingList(Of PlanItem) = TryCast(gcPlan.DataSource, BindingList(Of PlanItem))
                    Dim dayPlan = plist?.FirstOrDefault(Function(pi) pi.Typ = PlanItemTyp.BemerkungDay AndAlso pi.DatumPlan = CDate(e.GroupValue))
                    If dayPlan IsNot Nothing Then

                        RaiseEvent OnClickDayBemerkung(dayPlan)

                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Context buttons are shown only on order tiles. Remark tiles and rows without a PlanItem have
    ''' them hidden, so "cbDEL" can be clicked only on an order.
    ''' </summary>
    Private Sub tileViewPlan_ContextButtonCustomize(sender As Object, e As TileViewContextButtonCustomizeEventArgs) Handles tileViewPlan.ContextButtonCustomize
        Dim plan = TryCast(tileViewPlan.GetRow(e.RowHandle), PlanItem)
        If plan Is Nothing Then
            e.Item.Visibility = ContextItemVisibility.Hidden
            Exit Sub
        End If

        Select Case plan.Typ
            Case PlanItemTyp.Auftrag
                e.Item.Visibility = ContextItemVisibility.Visible
            Case Else
                e.Item.Visibility = ContextItemVisibility.Hidden
        End Select
    End Sub

    ''' <summary>
    ''' Delete only raises OnTerminPlanDel and leaves the bound list untouched, so the tile stays
    ''' until the host calls RefreshPlan again.
    ''' </summary>
    Private Sub tileViewPlan_ContextButtonClick(sender As Object, e As ContextItemClickEventArgs) Handles tileViewPlan.ContextButtonClick
        If Me.IsEditMode Then
            If e.DataItem IsNot Nothing Then
                Dim rowHandle As Integer = -1
                If TypeOf (e.DataItem) Is TileViewItem Then
                    rowHandle = DirectCast(e.DataItem, TileViewItem).RowHandle
                End If
                If rowHandle >= 0 Then
                    Dim plan = TryCast(tileViewPlan.GetRow(rowHandle), PlanItem)
                    If plan IsNot Nothing Then
                        Select Case e.Item.Name
                            Case "cbDEL"
                                RaiseEvent OnTerminPlanDel(plan)
                        End Select
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs SetContext first, because both IdAdr and dtDays come from it. Keeps the current
    ''' customer's items that are not marked Deleted. OrderBy is a stable sort, so remark items move
    ''' to the front while everything else keeps its input order.
    ''' </summary>
    Public Sub RefreshPlan(planItems As List(Of PlanItem), dtTAFrei As List(Of PlanItem))

        ' Kanban-Gruppen (Tage) einmal aufbauen
        RebuildKanbanGroups()

        ' PlanItems des Kunden filtern
        Dim listItems As IEnumerable(Of PlanItem) = planItems.Where(Function(pi) pi.ID_Adr = Me.IdAdr AndAlso pi.State <> PlanItemState.Deleted)

        ' Tages-Bemerkungen zuerst
        Dim listTiles = listItems _
            .OrderBy(Function(pi) If(pi.Typ = PlanItemTyp.BemerkungDay, 0, 1)) _
            .ToList

        ' BindingList erzeugen und an GridControl binden
        Dim dataSource As New BindingList(Of PlanItem)(listTiles)
        ' A new BindingList is bound on every refresh, so the grid always shows a snapshot of the
        ' passed list.
        gcPlan.DataSource = dataSource

        ' GridColumn, anhand der die TileView ihre Gruppen bildet → DatumPlan
        Dim gcPlanned As GridColumn = tileViewPlan.Columns("DatumPlan")
        ' The grouping column is added on demand, so the view groups by DatumPlan even if the
        ' designer did not define that column.
        If gcPlanned Is Nothing Then gcPlanned = tileViewPlan.Columns.AddField("DatumPlan")
        tileViewPlan.ColumnSet.GroupColumn = gcPlanned

    End Sub

    ''' <summary>
    ''' Rebuilds one Kanban group per day row. Column 0 is the date and column 1 is a weekday index
    ''' from 1 to 5. For example, index 3 with a date of the 14th of the month gives the caption "MI
    ''' 14.MM", where MM is that date's month. With no day table set, the existing groups are kept.
    ''' </summary>
    Private Sub RebuildKanbanGroups()
        If dtDays IsNot Nothing Then
            Dim Welday() As String = {"MO", "DI", "MI", "DO", "FR"}
            tileViewPlan.OptionsKanban.Groups.Clear()
            For Each dr As DataRow In dtDays.Rows
                Dim dt As Date = dr(0)
                Dim idx As Integer = dr(1)
                tileViewPlan.OptionsKanban.Groups.Add(New KanbanGroup() With {.GroupValue = dt, .Caption = $"{Welday(idx - 1)} {dt:dd.MM}", .Tag = dt})
            Next
        End If
    End Sub

    Private Sub RefreshAdr(adrRow As DataRow)

    End Sub

    ''' <summary>
    ''' adrRow("ID") is converted implicitly to the Integer that RefreshPlan and external drops use
    ''' as the customer filter.
    ''' </summary>
    Public Sub SetContext(adrRow As DataRow, planDate As Date, dtDays As DataTable)
        Me.IdAdr = adrRow("ID")
        Me._planDate = planDate
        Me.adrRow = adrRow
        Me.dtDays = dtDays

        RefreshAdr(adrRow)
    End Sub

    ''' <summary>
    ''' DragOver reuses the DragEnter handler, so the drop effect is recalculated on every mouse
    ''' move.
    ''' </summary>
    Public Sub InitBoard()
        gcPlan.AllowDrop = Me.IsEditMode
        AddHandler gcPlan.DragEnter, AddressOf gcPlan_DragEnter
        AddHandler gcPlan.DragOver, AddressOf gcPlan_DragEnter
        AddHandler gcPlan.DragDrop, AddressOf gcPlan_DragDrop
    End Sub

    ''' <summary>
    ''' Reports a move only when a tile lands in a different day than it came from. Drops onto an
    ''' empty or DBNull group value are ignored, and the data itself is not changed here.
    ''' </summary>
    Private Sub tileViewPlan_ItemDrop(sender As Object, e As ItemDropEventArgs) Handles tileViewPlan.ItemDrop
        If e.GroupColumnValue IsNot Nothing AndAlso Not IsDBNull(e.GroupColumnValue) Then
            Dim plan = TryCast(tileViewPlan.GetRow(e.RowHandle), PlanItem)
            If plan IsNot Nothing AndAlso Not e.GroupColumnValue.Equals(e.PrevGroupColumnValue) Then
                RaiseEvent OnTerminPlanChanged(plan, CDate(e.PrevGroupColumnValue), CDate(e.GroupColumnValue))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Outside edit mode nothing can be dragged. In edit mode only order tiles can be dragged, so
    ''' remark tiles stay fixed to their day.
    ''' </summary>
    Private Sub tileViewPlan_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles tileViewPlan.ItemDrag
        If IsEditMode = False Then
            e.AllowDrop = False
            Exit Sub
        End If

        Dim plan = TryCast(tileViewPlan.GetRow(e.RowHandle), PlanItem)
        If plan IsNot Nothing Then
            If plan.Typ = PlanItemTyp.Auftrag Then
                e.AllowDrop = True
            Else
                e.AllowDrop = False
            End If
        End If
    End Sub

#End Region

    ' ##############################################################################################
#Region "Drag & Drop - Externer TreeList-Auftrag"

    ''' <summary>
    ''' Accepts only payloads carrying an Integer (the order id) and shows them as a copy.
    ''' </summary>
    Private Sub gcPlan_DragEnter(sender As Object, e As DragEventArgs)
        e.Effect = If(IsEditMode AndAlso e.Data.GetDataPresent(GetType(Integer)), DragDropEffects.Copy, DragDropEffects.None)
    End Sub

    ''' <summary>
    ''' The new PlanItem is handed to the host together with the resolved day and is not added to
    ''' the board. If no day resolves, the result is the default Date and nothing is raised.
    ''' </summary>
    Private Sub gcPlan_DragDrop(sender As Object, e As DragEventArgs)
        Dim idAuftrag As Integer = e.Data.GetData(GetType(Integer))
        Dim pt = gcPlan.PointToClient(New Point(e.X, e.Y))
        Dim datumPlan As Date = ResolveKanbanGroupAtPoint2(pt)
        If Not datumPlan = Nothing Then
            Dim pPlan As New PlanItem(Me.IdAdr, idAuftrag)
            pPlan.Typ = PlanItemTyp.Auftrag
            RaiseEvent OnTerminPlanAdd(pPlan, datumPlan)
        End If
    End Sub

    Private Function ResolveKanbanGroupAtPoint(pt As Point) As Date
        ' 1) HitTest auf Tile/Zelle
        Dim hitInfo = tileViewPlan.CalcHitInfo(pt)

        ' 2) Tile getroffen → DatumPlan des Tiles (direkt zurückgeben)
        If hitInfo.RowHandle >= 0 Then
            Dim plan = TryCast(tileViewPlan.GetRow(hitInfo.RowHandle), PlanItem)
            If plan IsNot Nothing Then
                If plan.DatumPlan.HasValue Then Return plan.DatumPlan.Value
            End If
        End If

        ' 3) Zwischenraum getroffen → nächste Kanban-Gruppe berechnen
        Dim groupCount = tileViewPlan.OptionsKanban.Groups.Count
        If groupCount = 0 Then Return Nothing

        ' TileSize schätzen: Viewbreite / Anzahl Gruppen
        Dim tileW = Math.Max(1, gcPlan.ClientSize.Width \ groupCount)
        Dim groupIdx = Math.Max(0, Math.Min(pt.X \ tileW, groupCount - 1))

        ' Kanban-Gruppenindex → KanbanGroup
        Dim kg = tileViewPlan.OptionsKanban.Groups(groupIdx)
        Return CDate(kg.GroupValue)
    End Function

    ''' <summary>
    ''' Tries to resolve the day in this order: a hit tile's own date, then the hit group through
    ''' its first row, then the internal KanbanGroup, and finally a position estimate from the x
    ''' coordinate.
    ''' </summary>
    Private Function ResolveKanbanGroupAtPoint2(pt As Point) As Date
        ' 1) HitTest auf Tile/Zelle
        Dim hitInfo = tileViewPlan.CalcHitInfo(pt)

        ' 2) Tile getroffen → DatumPlan des Tiles
        If hitInfo.RowHandle >= 0 Then
            Dim plan = TryCast(tileViewPlan.GetRow(hitInfo.RowHandle), PlanItem)
            If plan IsNot Nothing Then
                If plan.DatumPlan.HasValue Then Return plan.DatumPlan.Value
            End If
        End If

        ' 3) Group getroffen (inklusive Titel-Bereich) → Day aus TileViewGroup
        If hitInfo.InGroup Or hitInfo.InGroupCaption Then
            Dim gi = hitInfo.GroupInfo
            If TypeOf gi.[Group] Is TileViewGroup Then
                Dim tvg = DirectCast(gi.[Group], TileViewGroup)

                ' Versuch 1: RowHandle → GetRow
                Dim row = tileViewPlan.GetRow(tvg.RowHandle)
                If row IsNot Nothing AndAlso TypeOf row Is PlanItem Then
                    Return CType(row, PlanItem).DatumPlan.Value
                End If

                ' Versuch 2: KanbanGroup via Reflection (interne Property)
                Dim kgInternal = GetKanbanGroupViaReflection(tvg)
                If kgInternal IsNot Nothing Then
                    Return CDate(kgInternal.GroupValue)
                End If
            End If
        End If

        ' 4) Zwischenraum oder kein Group-Zugriff → Fallback
        Dim groupCount = tileViewPlan.OptionsKanban.Groups.Count
        If groupCount = 0 Then Return Nothing

        ' Tiles gleichmäßig entlang der View verteilt:
        ' Breite je Tile = (Viewbreite - Gaps) / Anzahl
        ' Slot = Tilebreite + Gap
        Dim gap = tileViewPlan.OptionsTiles.IndentBetweenGroups
        Dim tileW = Math.Max(1, (gcPlan.ClientSize.Width - gap * (groupCount - 1)) \ groupCount)
        Dim slotW = tileW + gap

        Dim groupIdx = pt.X \ slotW
        Dim [rem] = pt.X Mod slotW
        If [rem] > tileW AndAlso [rem] - tileW > gap \ 2 Then groupIdx += 1  ' im Gap: nächste Gruppe
        ' The index is clamped so that points past the last slot still map to the last day.
        groupIdx = Math.Max(0, Math.Min(groupIdx, groupCount - 1))

        Return CDate(tileViewPlan.OptionsKanban.Groups(groupIdx).GroupValue)
    End Function

    ''' <summary>
    ''' Shared across all instances, so the reflection lookup is done once per process. If the
    ''' property is not found, it stays Nothing and the lookup is tried again on the next call.
    ''' </summary>
    Private Shared _kanbanGroupPropInfo As System.Reflection.PropertyInfo

    Private Function GetKanbanGroupViaReflection(gvt As TileViewGroup) As KanbanGroup
        If _kanbanGroupPropInfo Is Nothing Then
            _kanbanGroupPropInfo = GetType(TileViewGroup).GetProperty("KanbanGroup",
                                      Reflection.BindingFlags.Instance Or
                                      Reflection.BindingFlags.Public Or
                                      Reflection.BindingFlags.NonPublic)
        End If
        ' Returns Nothing when the property does not exist or does not hold a KanbanGroup, which
        ' lets the caller fall back to the position estimate.
        Return TryCast(_kanbanGroupPropInfo?.GetValue(gvt), KanbanGroup)
    End Function

#End Region

End Class
