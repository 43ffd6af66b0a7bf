' Lets a user pick one or more rows from a DataTable shown in a DevExpress grid and hands the
' picked rows back as comma-joined strings. The caller passes the table, a preset selection and a
' saved layout to Run, which rebuilds the columns and then loads a side panel of find-panel
' settings from the view's current options. OnShowing then applies the layout, preselects the
' preset rows and focuses the find panel. GetSelectedValue later collects columns 0, 1 and 2 of
' the selected rows plus the current column widths. The settings editors write straight into
' gvHelp.OptionsFind, and the updateValues flag keeps InitData's own loading of those editors from
' feeding back into the grid.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.Data.Filtering
Public Class ucGridHelp
    ''' <summary>
    ''' Raised both by a double-click inside a row and by Enter on a focused data row, so callers
    ''' can treat both the same way as accepting the current selection.
    ''' </summary>
    Public Event OnGridDoubleClick()
    ''' <summary>
    ''' True only while InitData copies the view's find options into the editors; every editor
    ''' handler checks it, so those programmatic changes are not written back into OptionsFind and
    ''' do not trigger InitValues midway.
    ''' </summary>
    Dim updateValues As Boolean = False
    WriteOnly Property SkinName() As String
        Set(value As String)
            LookAndFeel.SkinName = value
        End Set
    End Property
    ''' <summary>
    ''' Any assigned value switches to check-box row selection mode; only MultiSelect follows the
    ''' value, and GetSelectedValue stops after the first selected row when it is False.
    ''' </summary>
    WriteOnly Property ValueMultiselect() As Boolean
        Set(value As Boolean)
            gvHelp.OptionsSelection.MultiSelect = value
            gvHelp.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
        End Set
    End Property
    ''' <summary>
    ''' Before GetSelectedValue this is the preset passed to Run; afterwards it holds the column-0
    ''' texts of the selected rows joined by commas.
    ''' </summary>
    ReadOnly Property ValueID As String
        Get
            Return _ValueID
        End Get
    End Property
    ReadOnly Property Value As String
        Get
            Return _Value
        End Get
    End Property
    ''' <summary>
    ''' Stays empty when the view has two columns or fewer, because GetSelectedValue only reads
    ''' column 2 when it exists.
    ''' </summary>
    ReadOnly Property ValueLong As String
        Get
            Return _ValueLong
        End Get
    End Property
    ''' <summary>
    ''' Holds the layout string from Run until GetSelectedValue replaces it with getModel's column
    ''' widths; OnShowing clears it when any part fails to parse.
    ''' </summary>
    ReadOnly Property ValueModel As String
        Get
            Return _ModelValue
        End Get
    End Property
    ReadOnly Property Grid As GridControl
        Get
            Return gcHelp
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        nbcSettings.OptionsNavPane.NavPaneState = DevExpress.XtraNavBar.NavPaneState.Collapsed
        ' Product names containing "GALBEVIK" get a filtering find panel with highlighting and no
        ' settings panel.
        If Application.ProductName.ToUpper.Contains("GALBEVIK") Then
            gvHelp.OptionsFind.Behavior = FindPanelBehavior.Filter
            gvHelp.OptionsFind.Condition = FilterCondition.Like
            gvHelp.OptionsFind.ParserKind = CType(4, FindPanelParserKind)
            gvHelp.OptionsFind.HighlightFindResults = True
            nbcSettings.Visible = False
        End If
        ' InitEditors fills the combo items before Loadstring translates the labels; the settings
        ' editors only receive their values later, when Run calls InitData.
        InitEditors()
        Loadstring()
        AddHandler gvHelp.PopupMenuShowing, AddressOf gvMain_PopupMenuShowing
    End Sub
    Private _ValueID, _Value, _ValueLong As String
    Private _dt As DataTable
    Private _ModelValue As String
    ''' <summary>
    ''' Run must come before OnShowing and GetSelectedValue. It stores the preset IDs, the table and
    ''' the layout string, rebuilds the columns, and only then builds the find-column choices,
    ''' because GetColumn reads the visible columns that RefreshGrid has just set up.
    ''' </summary>
    Public Function Run(ByVal pValueID As String, ByVal pDt As DataTable, ByVal pModelValue As String) As Boolean
        Run = False
        _ValueID = pValueID
        _dt = pDt
        _ModelValue = pModelValue
        RefreshGrid()
        InitData(GetColumn)
    End Function

    ''' <summary>
    ''' Returns True once any selected handle is non-negative, that is, a data row rather than a
    ''' group row. Example with multiselect and two selected rows whose first columns hold 5 and 7:
    ''' ValueID becomes "5,7" and Value the two column-1 texts joined the same way.
    ''' </summary>
    Public Function GetSelectedValue() As Boolean
        GetSelectedValue = False
        Dim SelectedRow As Integer
        _ValueID = ""
        _Value = ""
        _ValueLong = ""
        ' The widths are captured before the loop, so ValueModel reflects the layout at the moment
        ' of selection even when nothing is selected.
        _ModelValue = getModel()
        For Each SelectedRow In gvHelp.GetSelectedRows()
            If SelectedRow >= 0 Then
                GetSelectedValue = True
                ' A comma is added only when something is already collected, so the first entry
                ' has no leading separator.
                _ValueID = _ValueID + If(_ValueID = "", "", ",") + gvHelp.GetDataRow(SelectedRow)(0).ToString
                _Value = _Value + If(_Value = "", "", ",") + gvHelp.GetDataRow(SelectedRow)(1).ToString
                If gvHelp.Columns.Count > 2 Then
                    _ValueLong = _ValueLong + If(_ValueLong = "", "", ",") + gvHelp.GetDataRow(SelectedRow)(2).ToString
                End If
                ' With single selection the first data row decides the result, even if
                ' GetSelectedRows returns more handles.
                If gvHelp.OptionsSelection.MultiSelect = False Then Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Rebinds the grid to _dt from scratch. Removing the old columns and clearing the column and
    ''' find filters first keeps a table of a different shape from inheriting captions, filters or
    ''' search text of the previous one.
    ''' </summary>
    Private Sub RefreshGrid()
        gvHelp.Columns.Clear()
        gvHelp.ClearColumnsFilter()
        gvHelp.FindFilterText = ""
        gcHelp.DataSource = _dt
        With gvHelp
            ' Relies on the view's columns matching _dt.Columns index for index once the new data
            ' source is set. Known names get a localized caption, and the NUMMER, KURZ/SHORT and
            ' LANG/LONG_/LONG columns are pinned to the left.
            For Index = 0 To _dt.Columns.Count - 1
                Select Case _dt.Columns(Index).ColumnName
                    Case "NUMMER"
                        .Columns(Index).Caption = C_LocStrings.GetString(_dt.Columns(Index).ColumnName)
                        .Columns(Index).Fixed = FixedStyle.Left
                    Case "KURZ", "SHORT"
                        .Columns(Index).Caption = C_LocStrings.GetString(_dt.Columns(Index).ColumnName)
                        .Columns(Index).Fixed = FixedStyle.Left
                    Case "LANG", "LONG_", "LONG"
                        .Columns(Index).Caption = C_LocStrings.GetString(_dt.Columns(Index).ColumnName)
                        .Columns(Index).Fixed = FixedStyle.Left
                    Case "BESCHREIBUNG"
                        .Columns(Index).Caption = C_LocStrings.GetString(_dt.Columns(Index).ColumnName)
                    Case "BEMERKUNG"
                        .Columns(Index).Caption = C_LocStrings.GetString(_dt.Columns(Index).ColumnName)
                    Case Else
                        ' Columns whose names start with "_STANDART" are hidden instead of
                        ' captioned; other columns fall back to the column name when the DataTable
                        ' caption is empty.
                        If _dt.Columns(Index).ColumnName.StartsWith("_STANDART") Then
                            .Columns(Index).Visible = False
                        Else
                            .Columns(Index).Caption = If(_dt.Columns(Index).Caption = "", _dt.Columns(Index).ColumnName, _dt.Columns(Index).Caption)
                        End If
                End Select
                .Columns(Index).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
            Next
            ' Column 0 stays hidden and cannot be moved, but it is still the one GetSelectedValue
            ' reads into ValueID and OnShowing searches for the preset values.
            .Columns(0).Visible = False
            .Columns(0).OptionsColumn.AllowMove = False
            .ClearGrouping()
        End With
        ' A delay of zero makes the find panel react as the user types; InitData later shows this
        ' value in the delay spin editor.
        gvHelp.OptionsFind.FindDelay = 0
        gcHelp.ForceInitialize()
        ' Sizes every column to its best width after ForceInitialize, so the widths are measured
        ' against the bound data.
        defaulPositionSize()
    End Sub

    ''' <summary>
    ''' Call after Run, when the control is about to be shown. The layout string is read as
    ''' ';'-separated numbers: entry 0 is the control width, entry 1 its height, entries 2 and 3 are
    ''' not read, and entry i+4 is the width of column i. Example with two columns:
    ''' "600;400;0;0;80;120" gives a 600 by 400 control with columns 80 and 120 wide.
    ''' </summary>
    Sub OnShowing()
        If _ModelValue <> "" Then
            Dim s() As String = Split(_ModelValue, ";")
            ' ReDim Preserve pads a short string with Nothing entries, which IsNumeric rejects. A
            ' string with too few entries therefore clears _ModelValue, and the column widths fall
            ' back to best fit while an already applied width or height is kept.
            ReDim Preserve s(3 + gvHelp.Columns.Count)
            If IsNumeric(s(0)) Then
                Me.Width = CInt(s(0))
            Else
                _ModelValue = ""
            End If
            If IsNumeric(s(1)) Then
                Me.Height = CInt(s(1))
            Else
                _ModelValue = ""
            End If
            For i = 0 To gvHelp.Columns.Count - 1
                If IsNumeric(s(i + 4)) Then
                    gvHelp.Columns(i).Width = CInt(s(i + 4))
                Else
                    _ModelValue = ""
                End If
            Next
            If _ModelValue = "" Then defaulPositionSize()
        Else
            defaulPositionSize()
        End If
        ' An empty ValueID splits into a single empty entry, which is looked up like any other.
        Dim values() As String = Split(_ValueID, ",")
        Dim hs As Integer
        Dim found As Integer
        Dim FocusRow As Boolean = False
        Dim ClearFocus As Boolean = False
        For x = 0 To UBound(values)
            ' LocateByDisplayText searches column 0 from row 0 and returns Integer.MinValue when
            ' nothing matches. The existing selection is cleared only once a first match is found,
            ' so a preset with no matches leaves the selection alone.
            found = gvHelp.LocateByDisplayText(0, gvHelp.Columns(0), values(x))
            If found <> Integer.MinValue Then
                hs = found
                If Not ClearFocus Then
                    ClearFocus = True
                    ' Unselects from the last index down, since each UnselectRow shrinks the list
                    ' of selected rows.
                    For i = gvHelp.SelectedRowsCount - 1 To 0 Step -1
                        gvHelp.UnselectRow(gvHelp.GetSelectedRows(i))
                    Next
                End If
                gvHelp.SelectRow(hs)
                FocusRow = True
            End If
        Next
        ' In a single-line If both statements after the colon are conditional; the row focused and
        ' scrolled into view is the last preset value that was found.
        If FocusRow Then gvHelp.FocusedRowHandle = hs : gvHelp.MakeRowVisible(hs, False)
        gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHelp.Focus()
        ' Searches the grid's child controls recursively for one named "FindControl" and focuses
        ' it, so typing starts in the search box when the find panel is shown.
        Dim fc() As Control = gvHelp.GridControl.Controls.Find("FindControl", True)
        If UBound(fc) >= 0 Then
            fc(0).Focus()
        End If
    End Sub
    ''' <summary>
    ''' Joins the widths of all columns, hidden column 0 included, with ';'. For example, three
    ''' columns 75, 80 and 120 wide give "75;80;120".
    ''' </summary>
    Function getModel() As String
        getModel = ""
        For i = 0 To gvHelp.Columns.Count - 1
            getModel = getModel + If(getModel = "", "", ";") + CStr(gvHelp.Columns(i).Width)
        Next
    End Function
    ' Written from GridHelp's handler (New adds it): the column header menu resets the column widths.
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
        ' Only the column header menu is replaced; menus for other grid areas keep their default
        ' items.
        If e.MenuType = GridMenuType.Column Then
            e.Menu.Items.Clear()
            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Auf ursprüngliche Größe und Stellung zurücksetzen.", Sub() defaulPositionSize()))
        End If
    End Sub
    ''' <summary>
    ''' Hit-testing the mouse position keeps double-clicks on headers, the find panel or empty space
    ''' from raising OnGridDoubleClick.
    ''' </summary>
    Private Sub gvHelp_DoubleClick(sender As Object, e As EventArgs) Handles gvHelp.DoubleClick
        Dim view As GridView = sender
        Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
        Dim info As GridHitInfo = view.CalcHitInfo(pt)
        If info.InRow Then
            RaiseEvent OnGridDoubleClick()
        End If
    End Sub
    Private Sub gcHelp_ProcessGridKey(sender As Object, e As KeyEventArgs) Handles gcHelp.ProcessGridKey
        If e.KeyCode = Keys.Enter Then
            ' Negative handles are group or other non-data rows, so Enter on them does nothing.
            If gvHelp.FocusedRowHandle >= 0 Then
                RaiseEvent OnGridDoubleClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets every column, hidden ones included, to its best-fit width; the control's own size is
    ''' left unchanged.
    ''' </summary>
    Private Sub defaulPositionSize()
        Dim Width As Integer
        For i = 0 To gvHelp.Columns.Count - 1
            gvHelp.Columns(i).Width = gvHelp.Columns(i).GetBestWidth()
            Width = Width + gvHelp.Columns(i).Width
        Next
    End Sub

    ''' <summary>
    ''' Builds the choices for the find-filter columns editor: "*" for all columns, then every run
    ''' of adjacent visible columns from each starting position. Example with visible columns A, B
    ''' and C: "*", "A", "A;B", "A;B;C", "B", "B;C", "C", so n columns give 1 + n(n+1)/2 items. The
    ''' display text uses captions and the value uses the matching field names.
    ''' </summary>
    Private Function GetColumn() As List(Of ImageComboBoxItem)
        Dim val As GridColumnReadOnlyCollection = gvHelp.VisibleColumns
        Dim findFilterColumns = New List(Of ImageComboBoxItem)() From {
                New ImageComboBoxItem("*", "*")
            }
        For i As Integer = 0 To val.Count - 1
            Dim displayText As String = val(i).GetCaption()
            Dim value As String = val(i).FieldName
            For j As Integer = i To val.Count - 1
                If j <> i Then
                    displayText += String.Format(";{0}", val(j).GetCaption())
                    value += String.Format(";{0}", val(j).FieldName)
                End If
                findFilterColumns.Add(New ImageComboBoxItem(displayText, value, -1))
            Next
        Next
        Return findFilterColumns
    End Function

    ''' <summary>
    ''' Enables the settings editors and shows or hides the find panel to match the current
    ''' OptionsFind; the handlers whose option affects this call it again after writing.
    ''' </summary>
    Private Sub InitValues()
        ' Only the Search behaviour enables the navigation buttons, while the clear and find
        ' buttons are enabled only for the other behaviours.
        Dim isModernBehavior As Boolean = gvHelp.OptionsFind.Behavior = FindPanelBehavior.Search
        ceAlwaysVisible.Enabled = gvHelp.OptionsFind.AllowFindPanel
        If Not gvHelp.OptionsFind.AllowFindPanel Then
            ceAlwaysVisible.Checked = False
            gvHelp.HideFindPanel()
        Else
            gvHelp.ShowFindPanel()
        End If

        ' While the panel is set to always visible, its close button option cannot be toggled.
        ceShowCloseButton.Enabled = Not gvHelp.OptionsFind.AlwaysVisible
        ceShowClearButton.Enabled = Not isModernBehavior
        ceShowFindButton.Enabled = Not isModernBehavior
        ceShowNavButtons.Enabled = isModernBehavior
    End Sub

    Private Sub InitEditors()
        ' Each enum value becomes one combo item whose value is the enum member itself, which lets
        ' the selection handlers DirectCast EditValue back to the enum type.
        For Each mode As FindMode In [Enum].GetValues(GetType(FindMode))
            icbFindMode.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FindMode).GetTitle(mode), mode, -1))
        Next mode

        For Each behavior As FindPanelBehavior In [Enum].GetValues(GetType(FindPanelBehavior))
            icbFindPanelBehavior.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FindPanelBehavior).GetTitle(behavior), behavior, -1))
        Next behavior

        For Each kind As FindPanelParserKind In [Enum].GetValues(GetType(FindPanelParserKind))
            icbParserKind.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FindPanelParserKind).GetTitle(kind), kind, -1))
        Next kind

        For Each condition As FilterCondition In [Enum].GetValues(GetType(FilterCondition))
            icbFilterCondition.Properties.Items.Add(New ImageComboBoxItem(dxEnumHelper.EnumTitlesKeeper(Of FilterCondition).GetTitle(condition), condition, -1))
        Next condition
    End Sub
    ''' <summary>
    ''' Each label passes its designer text as the fallback to C_LocStrings.GetString.
    ''' </summary>
    Private Sub Loadstring()
        nvgSettings.Caption = C_LocStrings.GetString("GridFindPanelSettings", nvgSettings.Caption)
        lciFindPanelBehavior.Text = C_LocStrings.GetString("FindPanelBehavior", lciFindPanelBehavior.Text)
        lciParserKind.Text = C_LocStrings.GetString("ParserKind", lciParserKind.Text)
        lciFilterCondition.Text = C_LocStrings.GetString("FilterCondition", lciFilterCondition.Text)
        lgOptions.Text = C_LocStrings.GetString("Options", lgOptions.Text)
        ceAllowFindFilter.Text = C_LocStrings.GetString("AllowFindFilter", ceAllowFindFilter.Text)
        ceAlwaysVisible.Text = C_LocStrings.GetString("AlwaysVisible", ceAlwaysVisible.Text)
        ceClearFind.Text = C_LocStrings.GetString("ClearFind", ceClearFind.Text)
        ceHighlightFindResults.Text = C_LocStrings.GetString("HighlightFindResults", ceHighlightFindResults.Text)
        ceSearchInPreview.Text = C_LocStrings.GetString("SearchInPreview", ceSearchInPreview.Text)
        lgVisibility.Text = C_LocStrings.GetString("Visibility", lgVisibility.Text)
        ceShowCloseButton.Text = C_LocStrings.GetString("ShowCloseButton", ceShowCloseButton.Text)
        ceShowClearButton.Text = C_LocStrings.GetString("ShowClearButton", ceShowClearButton.Text)
        ceShowFindButton.Text = C_LocStrings.GetString("ShowFindButton", ceShowFindButton.Text)
        ceShowNavButtons.Text = C_LocStrings.GetString("ShowNavButtons", ceShowNavButtons.Text)
        lgFind.Text = C_LocStrings.GetString("Find", lgFind.Text)
        lciFindDelay.Text = C_LocStrings.GetString("FindDelay", lciFindDelay.Text)
        lciFindFilterColumns.Text = C_LocStrings.GetString("FindFilterColumns", lciFindFilterColumns.Text)
        lciFindMode.Text = C_LocStrings.GetString("FindMode", lciFindMode.Text)
    End Sub
    ''' <summary>
    ''' Copies the view's current OptionsFind into the editors. updateValues is raised around the
    ''' copy so the editors' change events don't write the same values back, and InitValues runs
    ''' afterwards to enable the editors and show the panel to match.
    ''' </summary>
    Public Sub InitData(ByVal findFilterColumns As List(Of ImageComboBoxItem))
        ' Items from earlier calls are replaced by the given list.
        cbFindFilterColumns.Properties.Items.Clear()
        cbFindFilterColumns.Properties.Items.AddRange(findFilterColumns)
        updateValues = True
        icbFindPanelBehavior.EditValue = gvHelp.OptionsFind.Behavior
        ceAllowFindFilter.Checked = gvHelp.OptionsFind.AllowFindPanel
        ceAlwaysVisible.Checked = gvHelp.OptionsFind.AlwaysVisible
        ceClearFind.Checked = gvHelp.OptionsFind.ClearFindOnClose
        ceHighlightFindResults.Checked = gvHelp.OptionsFind.HighlightFindResults
        ceShowCloseButton.Checked = gvHelp.OptionsFind.ShowCloseButton
        seFindDelay.Value = gvHelp.OptionsFind.FindDelay
        ' The stored string is matched against the item values built by GetColumn.
        cbFindFilterColumns.EditValue = gvHelp.OptionsFind.FindFilterColumns
        icbFindMode.EditValue = gvHelp.OptionsFind.FindMode
        ceShowClearButton.Checked = gvHelp.OptionsFind.ShowClearButton
        ceShowFindButton.Checked = gvHelp.OptionsFind.ShowFindButton
        ceShowNavButtons.Checked = gvHelp.OptionsFind.ShowSearchNavButtons
        ceSearchInPreview.Checked = gvHelp.OptionsFind.SearchInPreview
        icbParserKind.EditValue = gvHelp.OptionsFind.ParserKind
        icbFilterCondition.EditValue = gvHelp.OptionsFind.Condition

        updateValues = False
        InitValues()
    End Sub
    Private Sub ceAllowFindFilter_CheckedChanged(sender As Object, e As EventArgs) Handles ceAllowFindFilter.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.AllowFindPanel = checkEdit.Checked
            InitValues()
        End If
    End Sub
    Private Sub ceAlwaysVisible_CheckedChanged(sender As Object, e As EventArgs) Handles ceAlwaysVisible.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.AlwaysVisible = checkEdit.Checked
            InitValues()
        End If
    End Sub

    Private Sub ceClearFind_CheckedChanged(sender As Object, e As EventArgs) Handles ceClearFind.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.ClearFindOnClose = checkEdit.Checked
        End If
    End Sub

    Private Sub ceHighlightFindResults_CheckedChanged(sender As Object, e As EventArgs) Handles ceHighlightFindResults.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.HighlightFindResults = checkEdit.Checked
        End If
    End Sub

    Private Sub ceShowCloseButton_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowCloseButton.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.ShowCloseButton = checkEdit.Checked
        End If
    End Sub

    Private Sub seFindDelay_EditValueChanged(sender As Object, e As EventArgs) Handles seFindDelay.EditValueChanged
        Dim spinEdit As SpinEdit = TryCast(sender, SpinEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso spinEdit IsNot Nothing Then
            gvHelp.OptionsFind.FindDelay = CInt(spinEdit.Value)
        End If
    End Sub

    Private Sub cbFindFilterColumns_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbFindFilterColumns.EditValueChanged
        Dim comboBoxEdit As BaseEdit = TryCast(sender, BaseEdit)
        If (Not updateValues) AndAlso (gvHelp IsNot Nothing) AndAlso (comboBoxEdit IsNot Nothing) Then
            ' The interpolated string turns a null EditValue into an empty string rather than
            ' failing.
            gvHelp.OptionsFind.FindFilterColumns = $"{comboBoxEdit.EditValue}"
            RefreshFindFilter()
        End If
    End Sub

    ''' <summary>
    ''' Clears and reapplies the current search text, so a changed column set, parser or condition
    ''' takes effect without the user retyping.
    ''' </summary>
    Private Sub RefreshFindFilter()
        Dim tempText As String = gvHelp.FindFilterText
        gvHelp.ApplyFindFilter(String.Empty)
        gvHelp.ApplyFindFilter(tempText)
    End Sub

    Private Sub icbFindMode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icbFindMode.SelectedIndexChanged
        Dim comboBoxEdit As BaseEdit = TryCast(sender, BaseEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso comboBoxEdit IsNot Nothing Then
            gvHelp.OptionsFind.FindMode = DirectCast(comboBoxEdit.EditValue, FindMode)
        End If
    End Sub


    Private Sub ceShowClearButton_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowClearButton.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.ShowClearButton = checkEdit.Checked
        End If
    End Sub

    Private Sub ceShowFindButton_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowFindButton.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.ShowFindButton = checkEdit.Checked
        End If
    End Sub

    Private Sub ceShowNavButtons_CheckedChanged(sender As Object, e As EventArgs) Handles ceShowNavButtons.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            gvHelp.OptionsFind.ShowSearchNavButtons = checkEdit.Checked
        End If
    End Sub

    Private Sub ceSearchInPreview_CheckedChanged(sender As Object, e As EventArgs) Handles ceSearchInPreview.CheckedChanged
        Dim checkEdit As CheckEdit = TryCast(sender, CheckEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso checkEdit IsNot Nothing Then
            ' Turning on search in the preview also shows the preview section, so matches found
            ' there are visible.
            gvHelp.OptionsView.ShowPreview = checkEdit.Checked
            gvHelp.OptionsFind.SearchInPreview = checkEdit.Checked
        End If
    End Sub


    Private Sub icbFindPanelBehavior_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icbFindPanelBehavior.SelectedIndexChanged
        Dim comboBoxEdit As BaseEdit = TryCast(sender, BaseEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso comboBoxEdit IsNot Nothing Then
            ' Changing the behaviour changes which buttons apply, hence InitValues afterwards.
            gvHelp.OptionsFind.Behavior = DirectCast(comboBoxEdit.EditValue, FindPanelBehavior)
            InitValues()
        End If
    End Sub


    Private Sub icbParserKind_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icbParserKind.SelectedIndexChanged
        Dim comboBoxEdit As BaseEdit = TryCast(sender, BaseEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso comboBoxEdit IsNot Nothing Then
            gvHelp.OptionsFind.ParserKind = DirectCast(comboBoxEdit.EditValue, FindPanelParserKind)
            RefreshFindFilter()
        End If
    End Sub

    Private Sub icbFilterCondition_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icbFilterCondition.SelectedIndexChanged
        Dim comboBoxEdit As BaseEdit = TryCast(sender, BaseEdit)
        If Not updateValues AndAlso gvHelp IsNot Nothing AndAlso comboBoxEdit IsNot Nothing Then
            gvHelp.OptionsFind.Condition = DirectCast(comboBoxEdit.EditValue, FilterCondition)
            RefreshFindFilter()
        End If
    End Sub
End Class
