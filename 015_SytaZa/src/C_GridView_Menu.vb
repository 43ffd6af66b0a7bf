' Toggles a GridView's user customization on and off while remembering the options the grid had
' when it was wrapped. The constructor snapshots the sort, filter, column moving and group panel
' options and subscribes to the popup menu event. SetValue then restores those snapshots or forces
' them all off, including per-column auto filter and the find panel's editor. The popup handler
' reads the same flag, so column header menus follow whatever state SetValue last set. Before any
' SetValue call the flag is True.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Localization

Public Class C_GridView_Menu
    Private ReadOnly gv As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' The current enabled state, shared by SetValue and the popup handler.
    ''' </summary>
    Private Value As Boolean
    Private ReadOnly bolAllowSort As Boolean
    Private ReadOnly bolAllowFilter As Boolean
    Private ReadOnly bolAllowColumnMoving As Boolean
    Private ReadOnly bolShowGroupPanel As Boolean

    Sub New(ByRef pGv As DevExpress.XtraGrid.Views.Grid.GridView)
        gv = pGv
        Value = True
        AddHandler gv.PopupMenuShowing, AddressOf gv_PopupMenuShowing

        bolAllowSort = gv.OptionsCustomization.AllowSort
        bolShowGroupPanel = gv.OptionsView.ShowGroupPanel
        bolAllowFilter = gv.OptionsCustomization.AllowFilter

        ' For these two product names, column moving is recorded as not allowed whatever the grid
        ' option says. This also hides the column customization and best fit menu items while the
        ' grid is enabled.
        Select Case Application.ProductName
            Case "WfpGALBEVIK", "VallevelProGALBEVIK"
                bolAllowColumnMoving = False
            Case Else
                bolAllowColumnMoving = gv.OptionsCustomization.AllowColumnMoving
        End Select
    End Sub

    Public Sub SetValue(ByVal pValue As Boolean)

        Value = pValue

        ' When enabled, each option returns to its value from construction, not to its value just
        ' before the call. Option changes made on the grid after construction are therefore
        ' overwritten.
        gv.OptionsCustomization.AllowSort = IIf(Value, bolAllowSort, False)
        gv.OptionsCustomization.AllowFilter = IIf(Value, bolAllowFilter, False)
        gv.OptionsCustomization.AllowColumnMoving = IIf(Value, bolAllowColumnMoving, False)
        gv.OptionsView.ShowGroupPanel = IIf(Value, bolShowGroupPanel, False)

        For i As Integer = 0 To gv.Columns.Count - 1
            gv.Columns.Item(i).OptionsFilter.AllowAutoFilter = IIf(Value, bolAllowFilter, False)
        Next

        ' The find editor is found by control name anywhere under the grid control, and only the
        ' first match is switched. If nothing matches, nothing changes.
        If gv.IsFindPanelVisible Then
            Dim arctrls() As System.Windows.Forms.Control = gv.GridControl.Controls.Find("FindControlCore", True)
            If UBound(arctrls) >= 0 Then
                arctrls(0).Enabled = Value
            End If
        End If


    End Sub

    Private Sub gv_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs)
        If e.Menu Is Nothing Then Return

        ' Only column header menus are adjusted; all other menu types are shown as the grid builds
        ' them.
        If e.Menu.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Column Then
            If Value Then
                For i As Integer = 0 To e.Menu.Items.Count - 1
                    ' Menu items are identified by their Tag, which is compared with GridStringId
                    ' values.
                    Select Case e.Menu.Items(i).Tag
                        Case GridStringId.MenuColumnColumnCustomization, GridStringId.MenuColumnBestFit
                            e.Menu.Items(i).Visible = bolAllowColumnMoving
                        Case GridStringId.MenuColumnSortAscending, GridStringId.MenuColumnSortDescending
                            e.Menu.Items(i).Visible = bolAllowSort
                            e.Menu.Items(i).Enabled = bolAllowSort
                        Case GridStringId.MenuColumnGroup, gridstringid.MenuColumnGroupBox
                            e.Menu.Items(i).Visible = bolShowGroupPanel
                            e.Menu.Items(i).Enabled = bolShowGroupPanel
                        Case GridStringId.MenuColumnFilter, GridStringId.MenuColumnFilterEditor, GridStringId.MenuColumnClearFilter
                            e.Menu.Items(i).Visible = bolAllowFilter
                            e.Menu.Items(i).Enabled = bolAllowFilter
                        Case Else
                            e.Menu.Items(i).Visible = True
                            e.Menu.Items(i).Enabled = True
                    End Select
                Next
            Else
                ' While disabled, only the remove column and column chooser items stay visible and
                ' enabled. Every other item is hidden.
                For i As Integer = 0 To e.Menu.Items.Count - 1
                    Select Case e.Menu.Items(i).Tag
                        Case GridStringId.MenuColumnRemoveColumn, GridStringId.MenuColumnShowColumnChooser
                            e.Menu.Items(i).Visible = True
                            e.Menu.Items(i).Enabled = True
                        Case Else
                            e.Menu.Items(i).Visible = False
                    End Select
                Next
            End If
        End If
    End Sub


End Class
