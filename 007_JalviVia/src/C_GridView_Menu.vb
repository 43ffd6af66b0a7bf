' Locks or unlocks a grid view's sorting, filtering, grouping, column moving and find panel. The
' constructor records the view's original permissions, and SetValue(False) turns them all off.
' SetValue(True) puts back the recorded values, not whatever the view had just before. The
' PopupMenuShowing handler reads the same Value flag and the recorded permissions to decide which
' column-header menu items appear, so the menu follows the lock state each time it opens.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Locks or unlocks sorting, filtering, grouping and column moving of a grid view, and adjusts
''' its column header menu to match.
''' </summary>
Public Class C_GridView_Menu
    Private ReadOnly gv As GridView
    ''' <summary>
    ''' Starts True, so before any SetValue call the menu behaves as unlocked.
    ''' </summary>
    Private Value As Boolean = True
    Private ReadOnly bolAllowSort As Boolean
    Private ReadOnly bolAllowFilter As Boolean
    Private ReadOnly bolAllowColumnMoving As Boolean
    Private ReadOnly bolShowGroupPanel As Boolean

    Public Sub New(ByRef pGV As GridView)
        gv = pGV
        AddHandler gv.PopupMenuShowing, AddressOf gv_PopupMenuShowing
        bolAllowSort = gv.OptionsCustomization.AllowSort
        bolShowGroupPanel = gv.OptionsView.ShowGroupPanel
        bolAllowFilter = gv.OptionsCustomization.AllowFilter
        ' For two particular product names, column moving stays off even when unlocked, whatever
        ' the view allowed.
        Select Case Application.ProductName
            Case "WfpGALBEVIK", "WinforstProGALBEVIK"
                'keine Spaltenverschiebung bei GALBEVIK
                bolAllowColumnMoving = False
            Case Else
                bolAllowColumnMoving = gv.OptionsCustomization.AllowColumnMoving
        End Select
    End Sub

    Public Sub SetValue(pValue As Boolean)
        Value = pValue
        ' IIf returns Object, which is converted to Boolean here. Unlocking restores the recorded
        ' permission, and locking forces False.
        gv.OptionsCustomization.AllowSort = IIf(Value, bolAllowSort, False)
        gv.OptionsCustomization.AllowFilter = IIf(Value, bolAllowFilter, False)
        gv.OptionsCustomization.AllowColumnMoving = IIf(Value, bolAllowColumnMoving, False)
        gv.OptionsView.ShowGroupPanel = IIf(Value, bolShowGroupPanel, False)
        For c As Integer = 0 To gv.Columns.Count - 1
            ' Each column's auto-filter row cell follows the view's recorded filter permission.
            gv.Columns(c).OptionsFilter.AllowAutoFilter = IIf(Value, bolAllowFilter, False)
        Next
        If gv.IsFindPanelVisible = True Then
            ' Searches all nested controls for one with this name and enables or disables only the
            ' first one found.
            Dim findControl As Control() = gv.GridControl.Controls.Find("FindControlCore", True)
            If UBound(findControl) >= 0 Then findControl(0).Enabled = Value
        End If
    End Sub

    Private Sub gv_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs)
        If Not (e.Menu Is Nothing) Then
            If e.Menu.MenuType = GridMenuType.Column Then
                ' Unlocked: each item's visibility follows the recorded permission for its group
                ' of menu tags.
                If Value = True Then
                    For c As Integer = 0 To CInt(CType(e.Menu, DXSubMenuItem).Items.Count) - 1
                        Dim tag As Object = CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Tag
                        If (tag = CType(36, GridStringId)) OrElse (tag = CType(39, GridStringId)) Then
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = bolAllowColumnMoving
                        ElseIf (tag = GridStringId.MenuColumnSortAscending) OrElse (tag = GridStringId.MenuColumnSortDescending) Then
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = bolAllowSort
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Enabled = bolAllowSort
                        ElseIf (tag = CType(37, GridStringId)) OrElse (tag = CType(80, GridStringId)) Then
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = bolShowGroupPanel
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Enabled = bolShowGroupPanel
                        ElseIf (tag = CType(95, GridStringId)) OrElse
                                (tag = CType(99, GridStringId)) OrElse
                                (tag = CType(96, GridStringId)) Then
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = bolAllowFilter
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Enabled = bolAllowFilter
                        Else
                            'Möglich, dass sonstige Einträge automatisch deaktviert werden
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = True
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Enabled = True
                        End If
                    Next
                Else
                    ' Locked: only items with the two tags below stay visible and enabled, and all
                    ' others are hidden.
                    For c As Integer = 0 To CInt(CType(e.Menu, DXSubMenuItem).Items.Count) - 1
                        Dim tag As Object = CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Tag
                        If (tag = CType(41, GridStringId)) OrElse (tag = CType(45, GridStringId)) Then
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = True
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Enabled = True
                        Else
                            'Möglich, dass sonstige Einträge automatisch deaktviert werden
                            CType(e.Menu, DXSubMenuItem).Items(CInt(c)).Visible = False
                        End If
                    Next
                End If
            End If
        End If
    End Sub
End Class
