' Static helpers for DevExpress grids, with no fields and no shared state. The Format* functions
' each build a new repository editor: numeric, text, check, date, button, lookup, grid lookup or
' checked combo. Each one sets up its mask, display format or DataTable binding, and the caller
' assigns it to a column. Column* methods switch a GridColumn between editable, read-only and
' disabled, taking cell colors from the active skin where one exists. gvColumnFormat maps short
' format codes to .NET display formats. The remaining methods hide popup-menu items, draw error
' icons, focus the first editable cell and save and restore column widths.
Imports DevExpress.Skins
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid


Public Class C_GridDX

    ''' <summary>
    ''' The mask is built from pEditMask with every "-" removed, and a ";" is appended only when
    ''' pEditMask had no "-". For example, "#,##0.00" gives EditMask "#,##0.00;" and display format
    ''' "n2", while "-#,##0" gives EditMask "#,##0" and display "n0".
    ''' </summary>
    Public Shared Function FormatColNum(pEditMask As String) As RepositoryItemCalcEdit
        Dim ci As New RepositoryItemCalcEdit()
        ' Drops the editor's first (default) button, so the cell shows only the numeric text box.
        ci.Buttons.RemoveAt(0)
        ci.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        ci.Mask.EditMask = pEditMask.Replace("-", "") & IIf(InStr(pEditMask, "-") = 0, ";", "")

        ci.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        If InStr(pEditMask, ".") = 0 Then
            ci.DisplayFormat.FormatString = "n0"
        Else
            ' The decimal count is the length of everything after the first "."; for "#,##0.000"
            ' that is "000", so the format becomes "n3".
            ci.DisplayFormat.FormatString = "n" & Mid(pEditMask, InStr(pEditMask, ".") + 1).Length
        End If
        ' With the mouse wheel off, scrolling over a focused cell cannot change its value.
        ci.AllowMouseWheel = False
        ' Display in non-edit mode is then governed by the DisplayFormat set above rather than by
        ' the edit mask.
        ci.Mask.UseMaskAsDisplayFormat = False

        Return ci
    End Function
    Public Shared Function FormatColText(pMaxLength As Integer) As RepositoryItemTextEdit
        Dim ci As New RepositoryItemTextEdit
        ci.MaxLength = pMaxLength
        Return ci
    End Function
    ''' <summary>
    ''' The checked and unchecked values are 1 and 0 converted to pType, so a check box can sit on a
    ''' numeric column: for a Decimal column they become 1D and 0D. Convert.ChangeType throws when
    ''' pType cannot be converted from an Integer.
    ''' </summary>
    Public Shared Function FormatColChc(pType As Type) As RepositoryItemCheckEdit
        Dim ci As New RepositoryItemCheckEdit
        ci.ValueChecked = Convert.ChangeType(1, pType)
        ci.ValueUnchecked = Convert.ChangeType(0, pType)

        Return ci
    End Function

    ''' <summary>
    ''' Takes the back and fore colors from the grid skin's group-row element of the column's own
    ''' GridControl look-and-feel. If the skin or element is missing the colors stay as they are,
    ''' but the column still becomes non-editable. The column must belong to a view whose
    ''' GridControl is set, or the cast chain fails.
    ''' </summary>
    Public Shared Sub ColumnReadOnly(pColumn As GridColumn)

        Dim p As DevExpress.Skins.Skin = GridSkins.GetSkin(CType(CType(pColumn.View, DevExpress.XtraGrid.Views.Base.BaseView).GridControl, DevExpress.XtraEditors.Container.EditorContainer).LookAndFeel)
        If p IsNot Nothing Then
            Dim s As DevExpress.Skins.SkinElement = p.Item(GridSkins.SkinGridGroupRow) ' -> grey
            If s IsNot Nothing Then
                pColumn.AppearanceCell.BackColor = s.Color.BackColor
                pColumn.AppearanceCell.BackColor2 = s.Color.BackColor2
                pColumn.AppearanceCell.ForeColor = s.Color.ForeColor
            End If
        End If

        ' All four options are set together: AllowEdit and ReadOnly block changes, and AllowFocus
        ' plus TabStop make keyboard navigation skip the column.
        pColumn.OptionsColumn.AllowEdit = False
        pColumn.OptionsColumn.AllowFocus = False ' focus werde übersprungen, so gehtes
        pColumn.OptionsColumn.ReadOnly = True
        pColumn.OptionsColumn.TabStop = False
    End Sub
    ''' <summary>
    ''' Mirror of ColumnReadOnly: takes the normal grid-row skin colors and turns all four edit and
    ''' focus options back on. Calling it after ColumnReadOnly undoes that call completely.
    ''' </summary>
    Public Shared Sub ColumnWritable(pColumn As GridColumn)
        Dim p As DevExpress.Skins.Skin = GridSkins.GetSkin(CType(CType(pColumn.View, DevExpress.XtraGrid.Views.Base.BaseView).GridControl, DevExpress.XtraEditors.Container.EditorContainer).LookAndFeel)
        If p IsNot Nothing Then
            Dim s As DevExpress.Skins.SkinElement = p.Item(GridSkins.SkinGridRow)
            If s IsNot Nothing Then
                pColumn.AppearanceCell.BackColor = s.Color.BackColor
                pColumn.AppearanceCell.BackColor2 = s.Color.BackColor2
                pColumn.AppearanceCell.ForeColor = s.Color.ForeColor
            End If
        End If

        pColumn.OptionsColumn.AllowEdit = True
        pColumn.OptionsColumn.AllowFocus = True
        pColumn.OptionsColumn.ReadOnly = False
        pColumn.OptionsColumn.TabStop = True


    End Sub
    ''' <summary>
    ''' Reads the read-only color from the common skin of the application's default look-and-feel,
    ''' not from any particular control. Without a skin, gray is assigned to the function name in
    ''' the Else branch and returned when the function ends.
    ''' </summary>
    Public Shared Function ReadOnlyColor() As System.Drawing.Color
        Dim p As DevExpress.Skins.Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        If p IsNot Nothing Then
            Return p.Colors.GetColor(CommonColors.ReadOnly)
        Else
            ReadOnlyColor = Color.Gray
        End If

    End Function
    ''' <summary>
    ''' Same pattern as ReadOnlyColor, but for the skin's disabled-control color, again with gray as
    ''' the fallback.
    ''' </summary>
    Public Shared Function DisabledColor() As Color
        Dim p As DevExpress.Skins.Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        If p IsNot Nothing Then
            Return p.Colors.GetColor(CommonColors.DisabledControl)
        Else
            DisabledColor = Color.Gray
        End If

    End Function
    ''' <summary>
    ''' Same pattern for the skin's highlight color, with salmon as the fallback when no skin is
    ''' found.
    ''' </summary>
    Public Shared Function HighlightColor() As Color
        Dim p As DevExpress.Skins.Skin = CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default)
        If p IsNot Nothing Then
            Return p.Colors.GetColor(CommonColors.Highlight)
        Else
            HighlightColor = Color.Salmon
        End If
    End Function

    ''' <summary>
    ''' Only the cell background changes here, and only when a default skin exists. Fore color and
    ''' BackColor2 are left alone, unlike ColumnReadOnly. The edit and focus flags match
    ''' ColumnReadOnly.
    ''' </summary>
    Public Shared Sub ColumnDisabled(pColumn As GridColumn)
        If CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default) IsNot Nothing Then
            pColumn.AppearanceCell.BackColor = DisabledColor()
        End If
        pColumn.OptionsColumn.AllowEdit = False
        pColumn.OptionsColumn.AllowFocus = False
        pColumn.OptionsColumn.ReadOnly = True
        pColumn.OptionsColumn.TabStop = False

    End Sub
    ''' <summary>
    ''' Meant for a RowCellCustomDraw handler: it changes the cell editor's view info before
    ''' painting. The cell must be a GridCellInfo, otherwise the DirectCast throws.
    ''' </summary>
    Public Shared Sub ErrorCell(ByRef pEventArgsByRef As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, pErrorIcon As ErrorType, pErrorIconText As String)
        Dim vi As BaseEditViewInfo = DirectCast(pEventArgsByRef.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).ViewInfo
        vi.ErrorIconText = pErrorIconText
        ' ErrorType.None turns both the icon and the background fill off, so one call can clear a
        ' previously marked cell.
        vi.ShowErrorIcon = pErrorIcon <> ErrorType.None
        vi.FillBackground = pErrorIcon <> ErrorType.None
        vi.ErrorIcon = DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider.GetErrorIconInternal(pErrorIcon)
        ' The layout is recalculated with the event's Graphics so that the new icon is placed
        ' before the cell is drawn.
        vi.CalcViewInfo(pEventArgsByRef.Graphics)
    End Sub
    ''' <summary>
    ''' Acts only when pistVisible is False, and then hides every item of the footer (summary) menu
    ''' or the column-header menu. All other menu types are left untouched, and passing True does
    ''' not make hidden items visible again.
    ''' </summary>
    Public Shared Sub AllMenuInVisible(ByRef pEventArgs As PopupMenuShowingEventArgs, pistVisible As Boolean)

        If Not pistVisible Then
            Select Case pEventArgs.MenuType

                Case GridMenuType.Summary
                    Dim gcm As DevExpress.XtraGrid.Menu.GridViewFooterMenu = DirectCast(pEventArgs.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                    For i As Integer = 0 To gcm.Items.Count - 1
                        DirectCast(gcm, DevExpress.Utils.Menu.DXSubMenuItem).Items(i).Visible = pistVisible
                    Next

                Case GridMenuType.Column
                    Dim gcm As DevExpress.XtraGrid.Menu.GridViewColumnMenu = DirectCast(pEventArgs.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                    For i As Integer = 0 To gcm.Items.Count - 1
                        DirectCast(gcm, DevExpress.Utils.Menu.DXSubMenuItem).Items(i).Visible = pistVisible
                    Next
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Shortcut that always hides the items.
    ''' </summary>
    Public Shared Sub AllMenuInVisible(ByRef pEventArgsByRef As PopupMenuShowingEventArgs)
        AllMenuInVisible(pEventArgsByRef, False)
    End Sub

    ''' <summary>
    ''' Date-only editor with a fixed day.month.year mask; unlike the date-time variants it keeps
    ''' its default dropdown button.
    ''' </summary>
    Public Shared Function FormatColDate() As RepositoryItemDateEdit
        Dim ci As New RepositoryItemDateEdit
        ci.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        ci.Mask.EditMask = "dd.MM.yyyy"
        ci.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        ci.DisplayFormat.FormatString = "dd.MM.yyyy"
        ci.Mask.UseMaskAsDisplayFormat = False

        Return ci
    End Function
    ''' <summary>
    ''' Date-and-time editor without a dropdown button or mouse-wheel changes. The display format
    ''' repeats the mask, so edit and view show the same pattern.
    ''' </summary>
    Public Shared Function FormatColDateTime() As RepositoryItemDateEdit
        Dim ci As New RepositoryItemDateEdit
        ci.Buttons.RemoveAt(0)
        ci.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        ci.Mask.EditMask = "dd.MM.yyyy HH:mm:ss"
        ci.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        ci.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm:ss"
        ci.AllowMouseWheel = False
        ci.Mask.UseMaskAsDisplayFormat = False
        Return ci
    End Function
    ''' <summary>
    ''' Same mask as FormatColDateTime, but it displays through the mask itself instead of a
    ''' separate DisplayFormat, and the mouse wheel stays enabled.
    ''' </summary>
    Public Shared Function FormatColDateTime2() As RepositoryItemDateEdit
        Dim ci As New RepositoryItemDateEdit
        ci.Buttons.RemoveAt(0)
        ci.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        ci.Mask.EditMask = "dd.MM.yyyy HH:mm:ss"
        ci.Mask.UseMaskAsDisplayFormat = True
        Return ci
    End Function
    ''' <summary>
    ''' Uses the culture's general date/time pattern "G", so the layout follows the current culture
    ''' instead of a fixed day.month.year order.
    ''' </summary>
    Public Shared Function FormatColDateTime1() As RepositoryItemDateEdit
        Dim ci As New RepositoryItemDateEdit
        ci.Buttons.RemoveAt(0)
        ci.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        ci.Mask.EditMask = "G"
        ci.Mask.UseMaskAsDisplayFormat = True
        Return ci
    End Function
    ''' <summary>
    ''' The empty action name selects the custom-button branch of the overload.
    ''' </summary>
    Public Shared Function FormatButtonEdit(OnClickAction As Func(Of Boolean)) As RepositoryItemButtonEdit
        Return FormatButtonEdit("", OnClickAction)
    End Function
    ''' <summary>
    ''' Only the exact, case-sensitive string "DELETE" gives the predefined delete glyph; anything
    ''' else gets a plain button. Each call makes a new item with its own click handler.
    ''' </summary>
    Public Shared Function FormatButtonEdit(pActionName As String, onClickAction As Func(Of Boolean)) As RepositoryItemButtonEdit
        Dim bText As New RepositoryItemButtonEdit
        bText.Buttons.Clear()
        bText.AutoHeight = False 'stretch the height across the row
        Select Case pActionName
            Case "DELETE" '".................... eine remove- (oder delete-) Schaltfläche hinzufügen
                bText.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton(ButtonPredefines.Delete)})
            Case Else '........................ eine beliebige 'custom' Schaltfläche hinzufügen
                bText.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New EditorButton()})
        End Select
        bText.Name = "ribeBTN"
        ' With the text editor disabled the cell acts as a button only, and typing into it is not
        ' possible.
        bText.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        ' The Boolean returned by onClickAction is ignored; the delegate runs on every button
        ' click.
        AddHandler bText.ButtonClick, Sub() onClickAction.Invoke()

        Return bText
    End Function

    ''' <summary>
    ''' The first DataTable column is always the value member. The display member is
    ''' DisplayColumnName when the table contains it, otherwise the second column, so a table with
    ''' fewer than two columns fails unless DisplayColumnName matches. The dropdown is a read-only
    ''' grid with an auto-filter row and "contains" filtering.
    ''' </summary>
    Public Shared Function FormatLookUpGridEdit(pDt As DataTable, DisplayColumnName As String) As RepositoryItemGridLookUpEdit
        Dim riThsLookUp As New RepositoryItemGridLookUpEdit
        riThsLookUp.ViewType = GridLookUpViewType.GridView
        With riThsLookUp
            .View.OptionsView.ShowAutoFilterRow = True
            With .View.OptionsCustomization
                .AllowColumnMoving = False
                .AllowQuickHideColumns = False
            End With
            .View.OptionsMenu.EnableColumnMenu = False
            .View.OptionsBehavior.Editable = False
            .DataSource = pDt
            .ValueMember = pDt.Columns(0).ColumnName
            If (DisplayColumnName <> "" AndAlso pDt.Columns.Contains(DisplayColumnName)) Then
                .DisplayMember = DisplayColumnName
            Else
                .DisplayMember = pDt.Columns(1).ColumnName
            End If

            .NullText = ""
            .PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains

            ' Creates the popup view's columns from the bound table, so the caption loop below has
            ' columns to work on.
            .PopulateViewColumns()

            For iCol As Integer = 0 To .View.Columns.Count - 1

                Select Case .View.Columns(iCol).FieldName
                    Case "KURZ"
                        .View.Columns(iCol).Caption = "Kurz"
                    Case "LANG"
                        .View.Columns(iCol).Caption = "Lang"
                    Case "NUMMER"
                        .View.Columns(iCol).Caption = "Schlüssel"
                    Case Else
                        ' Columns whose field name starts with "ID" are hidden in the popup. Other
                        ' columns take the DataTable caption at the same index, or the column name
                        ' when that caption is empty, which assumes view and table columns are in
                        ' the same order.
                        If .View.Columns(iCol).FieldName.StartsWith("ID") Then
                            .View.Columns(iCol).Visible = False
                        ElseIf iCol <= pDt.Columns.Count - 1 Then
                            .View.Columns(iCol).Caption = If(pDt.Columns(iCol).Caption <> "", pDt.Columns(iCol).Caption, pDt.Columns(iCol).ColumnName)
                        End If
                End Select
            Next
            .BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            ' Sizes the popup columns to their content; together with BestFitResizePopup the popup
            ' width follows the fitted columns.
            .View.BestFitColumns(True)
        End With

        Return riThsLookUp

    End Function

    ''' <summary>
    ''' Builds a flat lookup from the DataTable. It uses the same value and display member rules as
    ''' FormatLookUpGridEdit, but adds one LookUpColumnInfo per table column explicitly.
    ''' </summary>
    Public Shared Function FormatLookUpEdit(pDt As DataTable, DisplayColumnName As String) As RepositoryItemLookUpEdit
        Dim cbo1 As New RepositoryItemLookUpEdit

        cbo1.DataSource = pDt
        cbo1.ValueMember = pDt.Columns(0).ColumnName
        With cbo1
            If (DisplayColumnName <> "" AndAlso pDt.Columns.Contains(DisplayColumnName)) Then
                .DisplayMember = DisplayColumnName
            Else
                .DisplayMember = pDt.Columns(1).ColumnName
            End If

            .NullText = ""
            .PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.Contains

            For i As Integer = 0 To pDt.Columns.Count - 1
                Dim cc As New LookUpColumnInfo
                cc.FieldName = pDt.Columns(i).ColumnName
                Select Case pDt.Columns(i).ColumnName
                    Case "KURZ"
                        cc.Caption = "Kurz"
                    Case "LANG"
                        cc.Caption = "Lang"
                    Case "NUMMER"
                        cc.Caption = "Schlüssel"
                    Case Else
                        cc.Caption = If(pDt.Columns(i).Caption <> "", pDt.Columns(i).Caption, pDt.Columns(i).ColumnName)
                End Select
                ' The first column, which holds the value member, is always hidden. For columns
                ' ID, KURZ and LANG the popup shows "Kurz" and "Lang".
                cc.Visible = If(i = 0, False, True)
                .Columns.Add(cc)
            Next
            ' Best fit applies only above three columns; the three-column example above keeps the
            ' default popup sizing.
            If pDt.Columns.Count > 3 Then
                .BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
            End If
        End With

        Return cbo1
    End Function
    Public Shared Function FormatLookUpEdit(pDt As DataTable) As RepositoryItemLookUpEdit
        Return FormatLookUpEdit(pDt, "")
    End Function

    ''' <summary>
    ''' Binds the first column as value and the second as display text, so the table needs at least
    ''' two columns. AllowNullInput lets the user clear the selection back to null, which NullText
    ''' shows as an empty cell.
    ''' </summary>
    Public Shared Function FormatCheckedComboboxEdit(pDt As DataTable) As RepositoryItemCheckedComboBoxEdit
        Dim chced1 As New RepositoryItemCheckedComboBoxEdit With {
            .DataSource = pDt,
            .ValueMember = pDt.Columns(0).ColumnName,
            .DisplayMember = pDt.Columns(1).ColumnName
        }
        chced1.NullText = ""
        chced1.AllowNullInput = DevExpress.Utils.DefaultBoolean.True

        FormatCheckedComboboxEdit = chced1
    End Function

    ''' <summary>
    ''' An empty format does nothing. A format containing "0" is treated as numeric; anything else
    ''' is compared, ignoring case, against the date and time codes below. A format matching no case
    ''' leaves the column's format string unchanged.
    ''' </summary>
    Public Shared Sub gvColumnFormat(ByRef pColumnByRef As GridColumn, pFormat As String)
        If pFormat <> "" Then
            If InStr(pFormat, "0") <> 0 Then
                ' Removing "#" and "," reduces grouped masks to the keys of the Select below:
                ' "#,##0.00" becomes "0.00" and maps to "n2".
                pFormat = pFormat.Replace("#", "").Replace(",", "")
                pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Select Case pFormat
                    Case "0f"
                        pColumnByRef.DisplayFormat.FormatString = "g"
                    Case "0x"
                        pColumnByRef.DisplayFormat.FormatString = "0"
                    Case "0%"
                        pColumnByRef.DisplayFormat.FormatString = "P0"
                    Case "0.0%"
                        pColumnByRef.DisplayFormat.FormatString = "P1"
                    Case "0.00%"
                        pColumnByRef.DisplayFormat.FormatString = "P2"

                    ' A plain "0" becomes "n0" with group separators, except when the caption
                    ' starts with "ID". There it stays "0", so an identifier such as 12345 is
                    ' shown without separators.
                    Case "0"
                        If Left(pColumnByRef.GetCaption, 2) = "ID" Then
                            pColumnByRef.DisplayFormat.FormatString = "0"
                        Else
                            pColumnByRef.DisplayFormat.FormatString = "n0"
                        End If

                    Case "0.0"
                        pColumnByRef.DisplayFormat.FormatString = "n1"
                    Case "0.00"
                        pColumnByRef.DisplayFormat.FormatString = "n2"
                    Case "0.000"
                        pColumnByRef.DisplayFormat.FormatString = "n3"
                    Case "0.0000"
                        pColumnByRef.DisplayFormat.FormatString = "n4"
                    Case "0.00000"
                        pColumnByRef.DisplayFormat.FormatString = "n5"
                    Case "0.000000"
                        pColumnByRef.DisplayFormat.FormatString = "n6"
                    Case "0.0000000"
                        pColumnByRef.DisplayFormat.FormatString = "n7"
                End Select
                If pFormat = "0" Then
                    pColumnByRef.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.Value
                Else
                    pColumnByRef.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.Value
                End If

                ' Numeric columns are filtered by value, and their auto-filter row uses a Like
                ' match.
                pColumnByRef.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Like
            Else
                ' Date and time codes are right-aligned in both cell and header, and mapped to the
                ' culture's standard patterns: "d" for short date, "T" for long time, "t" for
                ' short time, "G" and "g" for date with time.
                If pFormat.ToUpper = "dd.mm.yyyy".ToUpper Then
                    pColumnByRef.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    pColumnByRef.DisplayFormat.FormatString = "d"
                ElseIf pFormat.ToUpper = "hh:mi:ss".ToUpper Then
                    pColumnByRef.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    pColumnByRef.DisplayFormat.FormatString = "T"
                ElseIf pFormat.ToUpper = "hh:mi".ToUpper Then
                    pColumnByRef.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    pColumnByRef.DisplayFormat.FormatString = "t"
                ElseIf pFormat.ToUpper = "dd.MM.yyyy hh:mi:ss".ToUpper Then
                    pColumnByRef.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    pColumnByRef.DisplayFormat.FormatString = "G"
                ElseIf pFormat.ToUpper = "dd.MM.yyyy hh:mi".ToUpper Then
                    pColumnByRef.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    pColumnByRef.DisplayFormat.FormatString = "g"
                ElseIf Mid(pFormat.ToUpper, 1, 10) = "dd.mm.yyyy".ToUpper Then
                    pColumnByRef.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                    pColumnByRef.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    If pFormat.Length > 10 Then
                        pColumnByRef.DisplayFormat.FormatString = pFormat
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same effect as gvColumnFormat, under another name.
    ''' </summary>
    Public Shared Sub ColumnSetDx(ByRef pColumnByRef As GridColumn, pFormat As String)
        gvColumnFormat(pColumnByRef, pFormat)

    End Sub

    ''' <summary>
    ''' Walks rows in visible order and each row's visible columns, opening the editor in each cell.
    ''' It stops at the first cell whose editor opens and holds either no value or a non-Boolean
    ''' value. Cells that refuse editing and check-box cells are passed over, so focus lands on the
    ''' first editable non-check-box cell. MainView must be an AdvBandedGridView, otherwise the cast
    ''' throws.
    ''' </summary>
    Public Shared Sub SetToFirstCellFocus(ByRef pGcEditByRef As GridControl)
        With CType(pGcEditByRef.MainView, AdvBandedGridView)
            For iRow As Integer = 0 To .RowCount - 1
                .FocusedRowHandle = .GetRowHandle(iRow)
                For iInd As Integer = 0 To .VisibleColumns.Count - 1
                    .FocusedColumn = .VisibleColumns(iInd)
                    .ShowEditor()
                    If .IsEditing Then
                        If CType(pGcEditByRef.MainView, AdvBandedGridView).EditingValue Is Nothing OrElse CType(CType(pGcEditByRef.MainView, AdvBandedGridView).EditingValue, Object).GetType.Name <> "Boolean" Then
                            Exit Sub
                        End If
                    End If
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Returns one width per column in the view's Columns order, which is the order
    ''' BandedGrid_ColumnWidth_Restore applies them in. Without a data source the list is empty.
    ''' </summary>
    Public Shared Function BandedGrid_ColumnWidth_Save(ByRef pGcEditByRef As GridControl) As ArrayList
        Dim abg As AdvBandedGridView = CType(pGcEditByRef.MainView, AdvBandedGridView)
        BandedGrid_ColumnWidth_Save = New ArrayList
        If pGcEditByRef.DataSource IsNot Nothing Then
            For ii As Integer = 0 To abg.Columns.Count - 1
                BandedGrid_ColumnWidth_Save.Add(abg.Columns(ii).Width)
            Next
        End If

    End Function
    ''' <summary>
    ''' Applies saved widths by column index. Entries beyond the current column count are skipped:
    ''' three saved widths on a two-column view set only the first two columns.
    ''' </summary>
    Public Shared Sub BandedGrid_ColumnWidth_Restore(ByVal pArrWidth As ArrayList, ByRef pGcEditByRef As GridControl)
        Dim abg As AdvBandedGridView = CType(pGcEditByRef.MainView, AdvBandedGridView)
        Dim minWidth As New ArrayList
        With abg
            For ii As Integer = 0 To pArrWidth.Count - 1
                If ii <= .Columns.Count - 1 Then
                    minWidth.Add(.Columns(ii).MinWidth)
                    ' MinWidth is raised to the saved width before SetColumnWidth, so the band
                    ' layout cannot shrink the column below that width while widths are applied.
                    .Columns(ii).MinWidth = pArrWidth(ii)
                    .SetColumnWidth(.Columns(ii), pArrWidth(ii))
                End If
            Next
            ' Puts back the original minimum widths. minWidth holds entries only for columns 0 to
            ' n-1, so its indexes line up with the columns changed above.
            For ii As Integer = 0 To minWidth.Count - 1
                .Columns(ii).MinWidth = minWidth(ii)
            Next
        End With

    End Sub


End Class
