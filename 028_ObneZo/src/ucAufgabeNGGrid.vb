' Shows task items in a DevExpress grid, styles their cells from status and priority lookups, and
' turns clicks and menus into view events for a host. The host calls SetLookups to supply the
' status and priority lists, then SetData to supply rows, and SetData keeps the focused item
' across refreshes by its Id. Mouse handlers track a hot row, which CustomDrawCell reads to paint
' the action column's three dots. The preview indent is computed from the columns left of the
' title and applied after the paint pass.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class ucAufgabeNGGrid
  Inherits DevExpress.XtraEditors.XtraUserControl
  Implements IAufgabeNGView

  Public Event ItemOpen As IAufgabeNGView.ItemOpenEventHandler Implements IAufgabeNGView.ItemOpen
  Public Event ItemContextMenu As IAufgabeNGView.ItemContextMenuEventHandler Implements IAufgabeNGView.ItemContextMenu
  Public Event ItemModuleOpen As IAufgabeNGView.ItemModuleOpenEventHandler Implements IAufgabeNGView.ItemModuleOpen
  Public Event ItemGroupChange As IAufgabeNGView.ItemGroupChangeEventHandler Implements IAufgabeNGView.ItemGroupChange
  Public Event ItemNew As IAufgabeNGView.ItemNewEventHandler Implements IAufgabeNGView.ItemNew

  ''' <summary>
  ''' Replaced by SetLookups and read only by gvMain_RowCellStyle to pick the fore color of the
  ''' priority and status cells.
  ''' </summary>
  Private _priority As List(Of AufgabeNGLookupItem) = New List(Of AufgabeNGLookupItem)
  Private _status As List(Of AufgabeNGLookupItem) = New List(Of AufgabeNGLookupItem)
  ''' <summary>
  ''' Integer.MinValue marks that no row is under the mouse; MouseMove and MouseLeave pass this
  ''' value when the pointer is off the rows.
  ''' </summary>
  Private _hotRowHandle As Integer = Integer.MinValue
  ''' <summary>
  ''' Set while a deferred PreviewIndent update is queued, so repeated preview paints queue only one
  ''' BeginInvoke.
  ''' </summary>
  Private _isPreviewIndentPending As Boolean = False

  Public Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponent()
  End Sub

  ''' <summary>
  ''' Captions load only at run time, so the designer does not call the localization layer.
  ''' </summary>
  Protected Overrides Sub OnLoad(e As EventArgs)
    MyBase.OnLoad(e)
    If Not DesignMode Then
      Me.LoadStrings()
    End If
  End Sub

  Private Sub LoadStrings()
    ' One call fetches every caption, keyed by its id text; each key read below must appear in
    ' this id list, or the lookup fails.
    Dim strs As Collection = MidetorLocCore.C_Loc.LoadColString(0, "60,62,187,4805,5432,5431,5428,5429,5433,4501,4658", "")
    Me.colMessageCount.Caption = CStr(strs("4501"))
    Me.colAction.Caption = CStr(strs("187"))
    Me.colModule.Caption = CStr(strs("5433"))
    Me.colPriority.Caption = CStr(strs("5429"))
    Me.colStatus.Caption = CStr(strs("5428"))
    Me.colDatumVon.Caption = CStr(strs("5431"))
    Me.colDatumBis.Caption = CStr(strs("5432"))
    Me.colTitle.Caption = CStr(strs("4658"))
    Me.colUser.Caption = CStr(strs("60"))
    Me.colDatum.Caption = CStr(strs("62"))
    Me.colUserAufgabe.Caption = CStr(strs("4805"))
  End Sub

  Public Sub SetLookups(pStatus As List(Of AufgabeNGLookupItem), pPriority As List(Of AufgabeNGLookupItem)) Implements IAufgabeNGView.SetLookups
    ' Fills each editor's items and images from its lookup list, so the cells show an image and
    ' text per id.
    C_AufgabeNGImages.FillImageComboBox(Me.riStatus, Me.svgStatus, pStatus)
    C_AufgabeNGImages.FillImageComboBox(Me.riPriority, Me.svgPriority, pPriority)
    'Lookups feed gvMain_RowCellStyle - cell colors must repaint when
    'status/priority are (re)configured.
    Me._priority = pPriority
    Me._status = pStatus
    Me.gvMain.LayoutChanged()
  End Sub

  Public Sub SetData(pItems As List(Of AufgabeNGItem)) Implements IAufgabeNGView.SetData
    'Remember the focused item by id so a refresh leaves the selection in place.
    Dim focusedId As Integer = If(Me.FocusedItem Is Nothing, 0, Me.FocusedItem.Id)
    Me.gcMain.DataSource = pItems
    If focusedId <> 0 Then
      ' For example, if item 42 was focused and now sits at row handle 5, focus moves to 5. If
      ' item 42 is gone, the handle is negative and focus stays wherever the grid put it.
      Dim rowHandle As Integer = Me.gvMain.LocateByValue("Id", focusedId)
      If rowHandle >= 0 Then Me.gvMain.FocusedRowHandle = rowHandle
    End If
  End Sub

  Public ReadOnly Property FocusedItem As AufgabeNGItem Implements IAufgabeNGView.FocusedItem
    Get
      ' Returns Nothing when no row is focused or the focused row is not an AufgabeNGItem, such as
      ' a group row.
      Return TryCast(Me.gvMain.GetFocusedRow(), AufgabeNGItem)
    End Get
  End Property

  Private Sub gvMain_RowStyle(sender As Object, e As RowStyleEventArgs) Handles gvMain.RowStyle
    ' Negative handles are group or other special rows with no item behind them.
    If e.RowHandle < 0 Then Return
    Dim item As AufgabeNGItem = TryCast(Me.gvMain.GetRow(e.RowHandle), AufgabeNGItem)
    If item IsNot Nothing AndAlso item.IsCompleted Then
      e.Appearance.ForeColor = DXSkinColors.ForeColors.DisabledText
    End If
  End Sub

  Private Sub gvMain_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles gvMain.RowCellStyle
    If e.RowHandle < 0 Then Return
    Dim item As AufgabeNGItem = TryCast(Me.gvMain.GetRow(e.RowHandle), AufgabeNGItem)
    ' Completed rows keep the grey from gvMain_RowStyle, because this early return stops status or
    ' priority colors from overriding it.
    If item Is Nothing OrElse item.IsCompleted Then Return
    If e.Column Is Me.colPriority Then
      Dim c As Color = C_AufgabeNG.GetPriorityColor(item.PriorityId, Me._priority)
      ' An empty color means the lookup gives no color, so the skin default stays.
      If Not c.IsEmpty Then
        e.Appearance.ForeColor = c
      End If
    ElseIf e.Column Is Me.colStatus Then
      Dim c As Color = C_AufgabeNG.GetStatusColor(item.StatusId, Me._status)
      If Not c.IsEmpty Then
        e.Appearance.ForeColor = c
      End If
    ElseIf e.Column Is Me.colMessageCount Then
      If item.MessageUnreadCount > 0 Then
        e.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
      End If
    End If
  End Sub

  Private Sub gvMain_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles gvMain.CustomColumnDisplayText
    ' ListSourceRowIndex indexes the data source, so it is converted to a row handle before the
    ' item is fetched. With 5 messages and 2 unread the cell shows "5 (2)". With 5 messages and 0
    ' unread the normal formatting applies.
    If e.Column Is Me.colMessageCount AndAlso e.ListSourceRowIndex >= 0 Then
      Dim item As AufgabeNGItem = TryCast(Me.gvMain.GetRow(Me.gvMain.GetRowHandle(e.ListSourceRowIndex)), AufgabeNGItem)
      If item IsNot Nothing Then
        If item.MessageCount = 0 Then
          e.DisplayText = "" 'explicit - the column display format would otherwise render "0"
        ElseIf item.MessageUnreadCount > 0 Then
          e.DisplayText = $"{item.MessageCount} ({item.MessageUnreadCount})"
        End If
      End If
    End If
  End Sub

  Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
    ' DoubleClick carries no coordinates, so the current mouse position is mapped to grid
    ' coordinates; double clicks on headers or empty space open nothing.
    Dim pt As Point = Me.gcMain.PointToClient(MousePosition)
    Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.gvMain.CalcHitInfo(pt)
    If hi.InRow Then
      Dim item As AufgabeNGItem = Me.FocusedItem
      If item IsNot Nothing Then RaiseEvent ItemOpen(Me, item)
    End If
  End Sub

  Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
    If e.MenuType = GridMenuType.Row AndAlso e.HitInfo.InRow Then
      ' Focusing the clicked row first makes FocusedItem match the event's item. Setting Allow to
      ' False suppresses the grid's own menu, and the host receives a screen point.
      Me.gvMain.FocusedRowHandle = e.HitInfo.RowHandle
      Dim item As AufgabeNGItem = TryCast(Me.gvMain.GetRow(e.HitInfo.RowHandle), AufgabeNGItem)
      If item IsNot Nothing Then
        e.Allow = False
        RaiseEvent ItemContextMenu(Me, item, Me.gcMain.PointToScreen(e.Point))
      End If
    End If
  End Sub

  Private Sub gvMain_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles gvMain.RowCellClick
    ' Only left clicks on the action or module column count. A module cell raises ItemModuleOpen
    ' only when the item IsModule.
    If e.Button <> MouseButtons.Left Then Return
    If Not (e.Column Is Me.colAction OrElse e.Column Is Me.colModule) Then Return
    Dim item As AufgabeNGItem = TryCast(Me.gvMain.GetRow(e.RowHandle), AufgabeNGItem)
    If item Is Nothing Then Return
    Me.gvMain.FocusedRowHandle = e.RowHandle
    If e.Column Is Me.colModule Then
      If item.IsModule Then RaiseEvent ItemModuleOpen(Me, item)
      Return
    End If
    'First click navigates: if the action column of the now-focused row is visible, show the menu there.
    Dim viewInfo As GridViewInfo = TryCast(Me.gvMain.GetViewInfo(), GridViewInfo)
    Dim gci As GridCellInfo = viewInfo?.GetGridCellInfo(e.RowHandle, Me.colAction)
    ' If the view info or the action cell is unavailable, the menu falls back to the click
    ' location; otherwise it is anchored at the cell's bottom-left corner.
    Dim menuPoint As Point = If(gci IsNot Nothing, New Point(gci.Bounds.Left, gci.Bounds.Bottom), e.Location)
    RaiseEvent ItemContextMenu(Me, item, Me.gcMain.PointToScreen(menuPoint))
  End Sub

  Private Sub gvMain_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
    If e.Column IsNot Me.colAction Then Return
    'Keep the default selection highlight; paint the indicator manually.
    e.DefaultDraw()
    ' The dots use the full fore color on the hot or focused row and the disabled grey elsewhere.
    Dim ringColor As Color = If(e.RowHandle = Me._hotRowHandle OrElse e.RowHandle = Me.gvMain.FocusedRowHandle, e.Appearance.GetForeColor(), DXSkinColors.ForeColors.DisabledText)
    ' For a font height of 20, dotSize is 4 and groupWidth is 3*4+2*4 = 20. In a 40-pixel cell,
    ' the group starts 10 pixels in. Small fonts are clamped to a 3-pixel dot.
    Dim dotSize As Integer = Math.Max(3, e.Appearance.GetFont().Height \ 5)
    Dim gap As Integer = dotSize
    Dim groupWidth As Integer = dotSize * 3 + gap * 2  'three dots - reads as "more"
    Dim startX As Integer = e.Bounds.Left + (e.Bounds.Width - groupWidth) \ 2
    Dim startY As Integer = e.Bounds.Top + (e.Bounds.Height - dotSize) \ 2
    ' The cache is shared with other cells, so the smoothing mode is restored afterwards. Handled
    ' stops the grid from drawing over the dots.
    Dim savedMode As SmoothingMode = e.Cache.SmoothingMode
    e.Cache.SmoothingMode = SmoothingMode.AntiAlias
    Dim dotBrush As Brush = e.Cache.GetSolidBrush(ringColor)
    For i As Integer = 0 To 2
      e.Cache.FillEllipse(dotBrush, New Rectangle(startX + i * (dotSize + gap), startY, dotSize, dotSize))
    Next
    e.Cache.SmoothingMode = savedMode
    e.Handled = True
  End Sub

  Private Sub gvMain_MouseMove(sender As Object, e As MouseEventArgs) Handles gvMain.MouseMove
    Dim hi As GridHitInfo = Me.gvMain.CalcHitInfo(e.Location)
    Me.SetHotRow(If(hi.InRow, hi.RowHandle, Integer.MinValue))
    ' The hand cursor marks cells that gvMain_RowCellClick acts on: every action cell, and module
    ' cells of module items.
    Me.gcMain.Cursor = If(hi.InRowCell AndAlso (hi.Column Is Me.colAction OrElse Me.IsModuleLink(hi)), Cursors.Hand, Cursors.Default)
  End Sub

  Private Function IsModuleLink(pHitInfo As GridHitInfo) As Boolean
    If pHitInfo.Column IsNot Me.colModule Then Return False
    Dim item As AufgabeNGItem = TryCast(Me.gvMain.GetRow(pHitInfo.RowHandle), AufgabeNGItem)
    Return item IsNot Nothing AndAlso item.IsModule
  End Function

  Private Sub gcMain_MouseLeave(sender As Object, e As EventArgs) Handles gcMain.MouseLeave
    ' Clearing the hot row on leave keeps no row's dots highlighted after the pointer exits.
    Me.SetHotRow(Integer.MinValue)
    Me.gcMain.Cursor = Cursors.Default
  End Sub

  Private Sub SetHotRow(pRowHandle As Integer)
    ' The early return means moving within one row causes no repaint. Only the action cells of the
    ' old and new rows are invalidated, because only their drawing depends on the hot row.
    If pRowHandle = Me._hotRowHandle Then Return
    Dim oldRowHandle As Integer = Me._hotRowHandle
    Me._hotRowHandle = pRowHandle
    If Me.gvMain.IsValidRowHandle(oldRowHandle) Then Me.gvMain.InvalidateRowCell(oldRowHandle, Me.colAction)
    If Me.gvMain.IsValidRowHandle(pRowHandle) Then Me.gvMain.InvalidateRowCell(pRowHandle, Me.colAction)
  End Sub

  Private Sub gvMain_CustomDrawRowPreview(sender As Object, e As RowObjectCustomDrawEventArgs) Handles gvMain.CustomDrawRowPreview
    ' Once the indent matches, later preview paints return at once.
    If Me._isPreviewIndentPending OrElse Me.GetPreviewIndent() = Me.gvMain.PreviewIndent Then Return
    'Setting PreviewIndent here would invalidate the view mid-paint - defer it.
    Me._isPreviewIndentPending = True
    ' BeginInvoke runs the update after the current paint finishes, recomputing the indent then in
    ' case columns changed meanwhile.
    Me.gcMain.BeginInvoke(New MethodInvoker(Sub()
                                              Me._isPreviewIndentPending = False
                                              Me.gvMain.PreviewIndent = Me.GetPreviewIndent()
                                            End Sub))
  End Sub

  Private Function GetPreviewIndent() As Integer
    'Indent the preview up to the title column so it only spans the minor columns.
    Dim width As Integer = 0
    ' Sums the widths of the visible columns before colTitle in display order; for example, widths
    ' 40 and 60 give an indent of 100. If colTitle is hidden, all visible columns are summed.
    For Each column As DevExpress.XtraGrid.Columns.GridColumn In Me.gvMain.VisibleColumns
      If column Is Me.colTitle Then Exit For
      width += column.VisibleWidth
    Next
    Return width
  End Function
End Class
