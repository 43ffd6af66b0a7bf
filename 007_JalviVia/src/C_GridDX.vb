' Shared helpers for DevExpress grids. They build repository editors for in-cell editing (numeric,
' text, check, date, button, lookup and checked-combo), restyle columns as read-only, writable or
' disabled using skin colors, and turn short format codes into column display formats. They also
' hide context-menu items, draw error icons during cell custom-draw, move focus to the first
' usable cell, and save and restore banded column widths. No state is kept between calls; every
' member works only on the objects passed in. The width save/restore pair matches widths to
' columns by index, so the column collection must be in the same order between the two calls.
Imports System.Runtime.CompilerServices
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Menu
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid
''' <summary>
''' Has no fields and only Shared members, so callers use it without creating an instance.
''' </summary>
Public Class C_GridDX

    ''' <summary>
    ''' Builds a calculator editor without its first button. The numeric mask and the number of
    ''' displayed decimals are both derived from EditMask. Example: "#,##0.00" gives mask
    ''' "#,##0.00;" and display "n2". "-0.000" gives mask "0.000" and display "n3". The special code
    ''' "0f" always displays with "n8".
    ''' </summary>
    Public Shared Function FormatColNum(ByVal EditMask As String) As XtraEditors.Repository.RepositoryItemCalcEdit
        Dim repoItemTextEditNumber As New XtraEditors.Repository.RepositoryItemCalcEdit
        repoItemTextEditNumber.Buttons.RemoveAt(0)
        repoItemTextEditNumber.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        ' A minus sign in EditMask is removed from the mask. A trailing ";" (an empty second mask
        ' section) is added only when the incoming mask has no minus sign.
        repoItemTextEditNumber.Mask.EditMask = EditMask.Replace("-", "") & IIf(InStr(EditMask, "-") = 0, ";", "")
        repoItemTextEditNumber.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        If EditMask = "0f" Then
            repoItemTextEditNumber.DisplayFormat.FormatString = "n8"
        Else
            If InStr(EditMask, ".") = 0 Then
                repoItemTextEditNumber.DisplayFormat.FormatString = "n0"
            Else
                ' Counts every character after the first dot, so any suffix behind the decimals
                ' also adds to the decimal count.
                repoItemTextEditNumber.DisplayFormat.FormatString = "n" & Mid(EditMask, InStr(EditMask, ".") + 1).Length.ToString
            End If
        End If
        ' With the mouse wheel off, scrolling over a focused cell cannot change its value.
        repoItemTextEditNumber.AllowMouseWheel = False
        ' Keeps the DisplayFormat set above in force when the cell is not being edited, instead of
        ' the mask.
        repoItemTextEditNumber.Mask.UseMaskAsDisplayFormat = False
        Return repoItemTextEditNumber
    End Function

    Public Shared Function FormatColText(ByVal MaxLength As Integer) As XtraEditors.Repository.RepositoryItemTextEdit
        Dim repoItemTextEditText As New XtraEditors.Repository.RepositoryItemTextEdit
        repoItemTextEditText.MaxLength = MaxLength
        Return repoItemTextEditText
    End Function

    ''' <summary>
    ''' The checked and unchecked values are 1 and 0 converted to t, so a column bound to a numeric
    ''' or string type stores 1/0 (or "1"/"0" for String) instead of True/False. Convert.ChangeType
    ''' throws when t cannot take these integers.
    ''' </summary>
    Public Shared Function FormatColChc(ByVal t As Type) As XtraEditors.Repository.RepositoryItemCheckEdit
        Dim repoItemCheckEdit As New XtraEditors.Repository.RepositoryItemCheckEdit
        repoItemCheckEdit.ValueChecked = Convert.ChangeType(1, t)
        repoItemCheckEdit.ValueUnchecked = Convert.ChangeType(0, t)
        Return repoItemCheckEdit

    End Function

    ''' <summary>
    ''' Reads the current skin through the grid's own look-and-feel and paints the cells in
    ''' group-row colors. If the skin or the element is missing, the colors stay as they are but the
    ''' column is still locked. The column must belong to a view with a grid control, otherwise the
    ''' chained property access fails.
    ''' </summary>
    Public Shared Sub ColumnReadOnly(ByVal column As GridColumn)
        Dim skin As Skin = GridSkins.GetSkin(CType(column.View.GridControl.LookAndFeel, ISkinProvider))
        If Not skin Is Nothing Then
            Dim element As SkinElement = skin(GridSkins.SkinGridGroupRow)
            If Not element Is Nothing Then
                column.AppearanceCell.BackColor = element.Color.BackColor
                column.AppearanceCell.BackColor2 = element.Color.BackColor2
                column.AppearanceCell.ForeColor = element.Color.ForeColor
            End If
        End If

        ' These four flags together stop editing, stop focusing and take the column out of the Tab
        ' order; ColumnWritable and ColumnDisabled set the same four.
        column.OptionsColumn.AllowEdit = False
        column.OptionsColumn.AllowFocus = False
        column.OptionsColumn.ReadOnly = True
        column.OptionsColumn.TabStop = False
    End Sub

    ''' <summary>
    ''' Mirror of ColumnReadOnly: takes the normal row colors from the skin and reopens the column
    ''' for editing, focus and Tab.
    ''' </summary>
    Public Shared Sub ColumnWritable(ByVal column As GridColumn)
        Dim skin As Skin = GridSkins.GetSkin(CType(column.View.GridControl.LookAndFeel, ISkinProvider))
        If Not skin Is Nothing Then
            Dim element As SkinElement = skin(GridSkins.SkinGridRow)
            If Not element Is Nothing Then
                ' Standard
                column.AppearanceCell.BackColor = element.Color.BackColor
                column.AppearanceCell.BackColor2 = element.Color.BackColor2

                column.AppearanceCell.ForeColor = element.Color.ForeColor
            End If
        End If

        column.OptionsColumn.AllowEdit = True
        column.OptionsColumn.AllowFocus = True
        column.OptionsColumn.ReadOnly = False
        column.OptionsColumn.TabStop = True
    End Sub

    ''' <summary>
    ''' Unlike the column methods above, the three color getters read the application-wide default
    ''' look-and-feel, not a particular grid's. Each returns a fixed fallback color when no skin is
    ''' available.
    ''' </summary>
    Public Shared Function ReadOnlyColor() As Color
        Dim themeSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
        If Not themeSkin Is Nothing Then
            Return themeSkin.Colors.GetColor(CommonColors.ReadOnly)
        Else
            Return Color.Gray
        End If
    End Function

    Public Shared Function DisabledColor() As Color
        Dim themeSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
        If Not themeSkin Is Nothing Then
            Return themeSkin.Colors.GetColor(CommonColors.DisabledControl)
        Else
            Return Color.Gray
        End If
    End Function

    Public Shared Function HighlightColor() As Color
        Dim themeSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
        If Not themeSkin Is Nothing Then
            Return themeSkin.Colors.GetColor(CommonColors.Highlight)
        Else
            Return Color.Salmon
        End If
    End Function

    ''' <summary>
    ''' The skin lookup here only decides whether to paint. DisabledColor repeats the lookup to get
    ''' the actual color. The locking flags are applied regardless, exactly as in ColumnReadOnly.
    ''' </summary>
    Public Shared Sub ColumnDisabled(ByVal column As GridColumn)
        Dim themeSkin As Skin = CommonSkins.GetSkin(UserLookAndFeel.Default)
        If Not themeSkin Is Nothing Then
            column.AppearanceCell.BackColor = DisabledColor()
        End If

        column.OptionsColumn.AllowEdit = False
        column.OptionsColumn.AllowFocus = False
        column.OptionsColumn.ReadOnly = True
        column.OptionsColumn.TabStop = False
    End Sub


    ''' <summary>
    ''' Meant for a CustomDrawCell handler. It sets the error icon on the cell's editor view info,
    ''' then recalculates the layout with the event's Graphics so the icon's place is known before
    ''' the cell is painted. ErrorType.None hides the icon and turns off background filling. e.Cell
    ''' must be a GridCellInfo or the cast throws.
    ''' </summary>
    Public Shared Sub ErrorCell(ByRef e As RowCellCustomDrawEventArgs, ByVal ErrorIcon As DXErrorProvider.ErrorType, Optional ByVal ErrorIconText As String = "")
        Dim VI As BaseEditViewInfo = CType(e.Cell, GridCellInfo).ViewInfo
        VI.ErrorIconText = ErrorIconText
        VI.ShowErrorIcon = (ErrorIcon <> DXErrorProvider.ErrorType.None)
        VI.FillBackground = (ErrorIcon <> DXErrorProvider.ErrorType.None)
        VI.ErrorIcon = DXErrorProvider.DXErrorProvider.GetErrorIconInternal(ErrorIcon)
        VI.CalcViewInfo(e.Graphics)
    End Sub

    ''' <summary>
    ''' Only acts when bolValue is False. Passing True leaves the menu untouched and does not show
    ''' hidden items again. Only footer summary menus and column header menus are handled; other
    ''' menu types pass through unchanged.
    ''' </summary>
    Public Shared Sub AllMenuInVisible(ByRef e As PopupMenuShowingEventArgs, ByVal bolValue As Boolean)
        If bolValue = False Then
            Select Case e.MenuType
                Case GridMenuType.Summary
                    ' Relies on late-bound conversion of e.Menu to the footer menu type, which is
                    ' valid only because MenuType was checked first.
                    Dim popupMenu As GridViewFooterMenu = e.Menu
                    Dim count As Integer = popupMenu.Items.Count - 1
                    Dim i As Integer
                    For i = 0 To count
                        popupMenu.Items(i).Visible = bolValue
                    Next
                Case GridMenuType.Column
                    Dim popupMenu As GridViewColumnMenu = e.Menu
                    Dim count As Integer = popupMenu.Items.Count - 1
                    Dim i As Integer
                    For i = 0 To count
                        popupMenu.Items(i).Visible = bolValue
                    Next
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Convenience overload that always hides every item of the handled menu types.
    ''' </summary>
    Public Shared Sub AllMenuInVisible(ByRef e As PopupMenuShowingEventArgs)
        AllMenuInVisible(e, False)
    End Sub

    ''' <summary>
    ''' Fixed day.month.year mask and display format, independent of the current culture. The
    ''' dropdown button stays, unlike in the date-time variants below.
    ''' </summary>
    Public Shared Function FormatColDate() As XtraEditors.Repository.RepositoryItemDateEdit
        Dim riDateEdit As New XtraEditors.Repository.RepositoryItemDateEdit
        riDateEdit.Mask.MaskType = XtraEditors.Mask.MaskType.DateTime
        riDateEdit.Mask.EditMask = "dd.MM.yyyy"
        riDateEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        riDateEdit.DisplayFormat.FormatString = "dd.MM.yyyy"
        riDateEdit.Mask.UseMaskAsDisplayFormat = False
        Return riDateEdit
    End Function

    ''' <summary>
    ''' Removes the first (dropdown) button and disables the mouse wheel, so the value is changed
    ''' only by typing. The display format is set separately from the mask.
    ''' </summary>
    Public Shared Function FormatColDateTime() As XtraEditors.Repository.RepositoryItemDateEdit
        Dim riDateEdit As New XtraEditors.Repository.RepositoryItemDateEdit
        riDateEdit.Buttons.RemoveAt(0)
        riDateEdit.Mask.MaskType = XtraEditors.Mask.MaskType.DateTime
        riDateEdit.Mask.EditMask = "dd.MM.yyyy HH:mm:ss"
        riDateEdit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        riDateEdit.DisplayFormat.FormatString = "dd.MM.yyyy HH:mm:ss"
        riDateEdit.AllowMouseWheel = False
        riDateEdit.Mask.UseMaskAsDisplayFormat = False

        Return riDateEdit
    End Function
    ''' <summary>
    ''' Same mask as FormatColDateTime, but the mask itself is used as the display format, so no
    ''' DisplayFormat is set.
    ''' </summary>
    Public Shared Function FormatColDateTime2() As XtraEditors.Repository.RepositoryItemDateEdit
        Dim riDateEdit As New XtraEditors.Repository.RepositoryItemDateEdit
        riDateEdit.Buttons.RemoveAt(0)
        riDateEdit.Mask.MaskType = XtraEditors.Mask.MaskType.DateTime
        riDateEdit.Mask.EditMask = "dd.MM.yyyy HH:mm:ss"
        riDateEdit.Mask.UseMaskAsDisplayFormat = True

        Return riDateEdit
    End Function
    ''' <summary>
    ''' "G" is the standard general date/long time pattern, so input and display follow the current
    ''' culture rather than a fixed layout.
    ''' </summary>
    Public Shared Function FormatColDateTime1() As XtraEditors.Repository.RepositoryItemDateEdit
        Dim riDateEdit As New XtraEditors.Repository.RepositoryItemDateEdit
        riDateEdit.Buttons.RemoveAt(0)
        riDateEdit.Mask.MaskType = XtraEditors.Mask.MaskType.DateTime
        riDateEdit.Mask.EditMask = "G"
        riDateEdit.Mask.UseMaskAsDisplayFormat = True

        Return riDateEdit
    End Function


    ''' <summary>
    ''' An empty action name falls through to the plain default button.
    ''' </summary>
    Public Shared Function FormatButtonEdit(ByVal onClickAction As Func(Of Boolean)) As XtraEditors.Repository.RepositoryItemButtonEdit
        Return FormatButtonEdit("", onClickAction)
    End Function

    ''' <summary>
    ''' Creates a button-only cell editor whose click runs onClickAction. Only the exact string
    ''' "DELETE" selects the predefined delete glyph; anything else gets one default button. Typing
    ''' is disabled, so the cell reacts only to its button.
    ''' </summary>
    Public Shared Function FormatButtonEdit(ByVal actionName As String, ByVal onClickAction As Func(Of Boolean)) As XtraEditors.Repository.RepositoryItemButtonEdit
        Dim itemButtonEdit As New XtraEditors.Repository.RepositoryItemButtonEdit
        itemButtonEdit.Buttons.Clear()
        itemButtonEdit.AutoHeight = False
        Select Case actionName
            Case "DELETE"
                itemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
            Case Else
                itemButtonEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        End Select
        itemButtonEdit.Name = "ribeBTN"
        itemButtonEdit.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor

        ' The handler ignores which button was clicked and discards the Boolean that onClickAction
        ' returns. Each call wires a fresh item, so handlers do not pile up on a shared editor.
        AddHandler itemButtonEdit.ButtonClick, Sub()
                                                   onClickAction.Invoke()
                                               End Sub
        Return itemButtonEdit

    End Function

    ''' <summary>
    ''' Grid-based lookup. The first DataTable column is the stored value. The display column is
    ''' DisplayColumnName when it exists, else the second column, so dt needs at least two columns
    ''' unless a valid display name is given. The popup grid is read-only, filterable through its
    ''' auto-filter row, and cannot have its columns moved or hidden.
    ''' </summary>
    Public Shared Function FormatLookUpGridEdit(ByVal dt As DataTable, ByVal DisplayColumnName As String) As XtraEditors.Repository.RepositoryItemGridLookUpEdit
        Dim riLookupGridEdit As New XtraEditors.Repository.RepositoryItemGridLookUpEdit With {.ViewType = XtraEditors.Repository.GridLookUpViewType.GridView}
        With riLookupGridEdit
            .View.OptionsView.ShowAutoFilterRow = True
            With .View.OptionsCustomization
                .AllowColumnMoving = False
                .AllowQuickHideColumns = False
            End With
            .View.OptionsMenu.EnableColumnMenu = False
            CType(.View.OptionsBehavior, GridOptionsBehavior).Editable = False
            .DataSource = dt
            .ValueMember = dt.Columns(0).ColumnName
            If DisplayColumnName <> "" AndAlso dt.Columns.Contains(DisplayColumnName) Then
                .DisplayMember = DisplayColumnName
            Else
                .DisplayMember = dt.Columns(1).ColumnName
            End If
            .NullText = ""
            .PopupFilterMode = PopupFilterMode.StartsWith

            ' The view columns must exist before the caption loop, which relies on view column i
            ' lining up with DataTable column i.
            riLookupGridEdit.PopulateViewColumns()
            Dim count As Integer = riLookupGridEdit.View.Columns.Count - 1
            Dim i As Integer
            For i = 0 To count
                Select Case riLookupGridEdit.View.Columns(i).FieldName
                    ' The three known field names get fixed captions, whatever caption the
                    ' DataTable carries.
                    Case "KURZ"
                        riLookupGridEdit.View.Columns(i).Caption = "Kurz"
                    Case "LANG"
                        riLookupGridEdit.View.Columns(i).Caption = "Lang"
                    Case "NUMMER"
                        riLookupGridEdit.View.Columns(i).Caption = "Schlüssel"
                    Case Else
                        ' Any field whose name starts with "ID" is hidden. This is case-sensitive,
                        ' and the value column is hidden only when its name matches, unlike in
                        ' FormatLookUpEdit.
                        If riLookupGridEdit.View.Columns(i).FieldName.StartsWith("ID") Then
                            riLookupGridEdit.View.Columns(i).Visible = False
                        ElseIf i <= dt.Columns.Count - 1 Then
                            riLookupGridEdit.View.Columns(i).Caption = If(dt.Columns(i).Caption <> "", dt.Columns(i).Caption, dt.Columns(i).ColumnName)
                        End If
                End Select
            Next
            ' Resizes the popup to the best-fit column widths, which are then computed for all
            ' view columns.
            .BestFitMode = XtraEditors.Controls.BestFitMode.BestFitResizePopup
            riLookupGridEdit.View.BestFitColumns(True)
        End With
        Return riLookupGridEdit
    End Function

    ''' <summary>
    ''' Simple lookup whose popup columns are built by hand from dt. Column 0 is the value member
    ''' and is always hidden. Example: a table ID, KURZ, LANG with no display name shows "Kurz" and
    ''' "Lang" in the popup and displays KURZ in the cell.
    ''' </summary>
    Public Shared Function FormatLookUpEdit(ByVal dt As DataTable, ByVal DisplayColumnName As String) As XtraEditors.Repository.RepositoryItemLookUpEdit
        Dim riLookupEdit As New XtraEditors.Repository.RepositoryItemLookUpEdit() With {.DataSource = dt,
                                                             .ValueMember = dt.Columns(0).ColumnName
                                                             },
            riLookupEdit2 As XtraEditors.Repository.RepositoryItemLookUpEdit = riLookupEdit
        ' Same display-member rule as the grid lookup: the named column if present, else the
        ' second column.
        If DisplayColumnName <> "" AndAlso dt.Columns.Contains(DisplayColumnName) Then
            riLookupEdit2.DisplayMember = DisplayColumnName
        Else
            riLookupEdit2.DisplayMember = dt.Columns(1).ColumnName
        End If
        riLookupEdit2.NullText = ""
        riLookupEdit2.PopupFilterMode = PopupFilterMode.StartsWith

        For i As Integer = 0 To dt.Columns.Count - 1
            Dim columnInfo As New DevExpress.XtraEditors.Controls.LookUpColumnInfo With {.FieldName = dt.Columns(i).ColumnName}
            Select Case dt.Columns(i).ColumnName
                Case "KURZ"
                    columnInfo.Caption = "Kurz"
                Case "LANG"
                    columnInfo.Caption = "Lang"
                Case "NUMMER"
                    columnInfo.Caption = "Schlüssel"
                Case Else
                    ' For other columns the DataTable caption is used, with the column name as
                    ' fallback when the caption is empty.
                    columnInfo.Caption = If(dt.Columns(i).Caption <> "", dt.Columns(i).Caption, dt.Columns(i).ColumnName)
            End Select

            columnInfo.Visible = (i <> 0)
            riLookupEdit2.Columns.Add(columnInfo)
        Next

        ' Only tables with four or more columns get the popup resized to fit; smaller popups keep
        ' the default width.
        If dt.Columns.Count > 3 Then
            riLookupEdit2.BestFitMode = XtraEditors.Controls.BestFitMode.BestFitResizePopup
        End If

        Return riLookupEdit2
    End Function

    Public Shared Function FormatLookUpEdit(ByVal dt As DataTable) As XtraEditors.Repository.RepositoryItemLookUpEdit
        Return FormatLookUpEdit(dt, "")

    End Function

    ''' <summary>
    ''' Value from column 0 and text from column 1, so dt must have at least two columns.
    ''' AllowNullInput lets the user clear the selection to null.
    ''' </summary>
    Public Shared Function FormatCheckedComboboxEdit(ByVal dt As DataTable) As XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit

        Dim repoItemCheckedComboBoxEdit As New XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
        repoItemCheckedComboBoxEdit.DataSource = dt
        repoItemCheckedComboBoxEdit.ValueMember = dt.Columns(0).ColumnName
        repoItemCheckedComboBoxEdit.DisplayMember = dt.Columns(1).ColumnName
        repoItemCheckedComboBoxEdit.NullText = ""
        repoItemCheckedComboBoxEdit.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        Return repoItemCheckedComboBoxEdit
    End Function

    ''' <summary>
    ''' Converts a short format code into display settings. An empty code leaves the column
    ''' untouched. Because the digit-0 test runs first, any code containing "0" is treated as
    ''' numeric, and everything else is matched against the date/time codes.
    ''' </summary>
    Public Shared Sub gvColumnFormat(ByRef Col As GridColumn, ByVal Format As String)


        If Format = "" Then Exit Sub
        If InStr(Format, "0", CompareMethod.Binary) <> 0 Then
            ' Removes grouping characters before matching, so "#,##0.00" becomes "0.00" and maps
            ' to "n2". A numeric code not listed below keeps its previous FormatString but still
            ' gets the Numeric type.
            Format = Format.Replace("#", "").Replace(",", "")
            Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
            ' Only the header is right-aligned in the numeric branch; cell alignment is left to
            ' the column's defaults.
            Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

            Select Case Format
                Case "0f"
                    Col.DisplayFormat.FormatString = "g"
                Case "0x"
                    Col.DisplayFormat.FormatString = "0"
                Case "0%"
                    Col.DisplayFormat.FormatString = "P0"
                Case "0.0%"
                    Col.DisplayFormat.FormatString = "P1"
                Case "0.00%"
                    Col.DisplayFormat.FormatString = "P2"
                Case "0"
                    ' Columns whose caption starts with "ID" get plain "0", with no group
                    ' separators, while other integer columns use "n0".
                    If Left(Col.GetCaption, 2) = "ID" Then
                        Col.DisplayFormat.FormatString = "0"
                    Else
                        Col.DisplayFormat.FormatString = "n0"
                    End If
                Case "0.0"
                    Col.DisplayFormat.FormatString = "n1"
                Case "0.00"
                    Col.DisplayFormat.FormatString = "n2"
                Case "0.000"
                    Col.DisplayFormat.FormatString = "n3"
                Case "0.0000"
                    Col.DisplayFormat.FormatString = "n4"
                Case "0.00000"
                    Col.DisplayFormat.FormatString = "n5"
                Case "0.000000"
                    Col.DisplayFormat.FormatString = "n6"
                Case "0.0000000"
                    Col.DisplayFormat.FormatString = "n7"
            End Select
            ' Both branches choose value-based filtering, and the auto-filter row matches with
            ' Like.
            If Format = "0" Then Col.FilterMode = ColumnFilterMode.Value Else Col.FilterMode = ColumnFilterMode.Value
            Col.OptionsFilter.AutoFilterCondition = AutoFilterCondition.Like
        Else
            ' All date/time comparisons ignore case, so "DD.MM.YYYY" and "dd.MM.yyyy" hit the same
            ' branch. Each branch right-aligns cell and header.
            If Format.Equals("dd.mm.yyyy", StringComparison.CurrentCultureIgnoreCase) Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                Col.DisplayFormat.FormatString = "d"
            ElseIf Format.Equals("hh:mi:ss", StringComparison.CurrentCultureIgnoreCase) Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                Col.DisplayFormat.FormatString = "T"
            ElseIf Format.Equals("hh:mi", StringComparison.CurrentCultureIgnoreCase) Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                Col.DisplayFormat.FormatString = "t"
            ElseIf Format.Equals("dd.MM.yyyy hh:mi:ss", StringComparison.CurrentCultureIgnoreCase) Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                Col.DisplayFormat.FormatString = "G"
            ElseIf Format.Equals("dd.MM.yyyy hh:mi", StringComparison.CurrentCultureIgnoreCase) Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                Col.DisplayFormat.FormatString = "g"
            ElseIf Mid(Format, 1, 10).Equals("dd.mm.yyyy", StringComparison.CurrentCultureIgnoreCase) Then
                Col.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
                Col.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                If Format.Length > 10 Then
                    Col.DisplayFormat.FormatString = Format
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Alias that forwards to gvColumnFormat.
    ''' </summary>
    Public Shared Sub ColumnSetDx(ByRef pColumnByRef As GridColumn, pFormat As String)
        gvColumnFormat(pColumnByRef, pFormat)

    End Sub

    ''' <summary>
    ''' MainView must be an AdvBandedGridView or the cast throws. Walks rows and visible columns in
    ''' display order, opening each cell's editor, and stops at the first cell that opens with a
    ''' null or non-Boolean value. Locked columns never open an editor, and check-box cells are
    ''' passed over. If nothing qualifies, focus ends on the last visible cell.
    ''' </summary>
    Public Shared Sub SetToFirstCellFocus(ByRef gcEdit As GridControl)
        Dim dvEdit As AdvBandedGridView = CType(gcEdit.MainView, AdvBandedGridView)
        With dvEdit
            Dim count As Integer = .RowCount - 1
            Dim i As Integer
            For i = 0 To count
                .FocusedRowHandle = .GetRowHandle(i)
                Dim cntCol As Integer = .VisibleColumns.Count - 1
                Dim c As Integer
                For c = 0 To cntCol
                    .FocusedColumn = .VisibleColumns.Item(c)
                    .ShowEditor()
                    If .IsEditing Then
                        If dvEdit.EditingValue Is Nothing OrElse dvEdit.EditingValue.GetType.Name <> "Boolean" Then
                            Exit Sub
                        End If
                    End If
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' Records widths in Columns collection order, including hidden columns. Returns an empty list
    ''' when the grid has no data source, which makes a later restore do nothing.
    ''' </summary>
    Public Shared Function BandedGrid_ColumnWidth_Save(ByRef gcEdit As GridControl) As ArrayList
        Dim dvEdit As AdvBandedGridView = CType(gcEdit.MainView, AdvBandedGridView)
        Dim arrWidth As New ArrayList
        If Not gcEdit.DataSource Is Nothing Then
            For i As Integer = 0 To dvEdit.Columns.Count - 1
                arrWidth.Add(dvEdit.Columns(i).Width)
            Next
        End If
        Return arrWidth
    End Function

    ''' <summary>
    ''' Matches saved widths to columns by index and ignores extra entries. Each column's MinWidth
    ''' is temporarily raised to its saved width, so applying later widths cannot shrink a column
    ''' restored earlier.
    ''' </summary>
    Public Shared Sub BandedGrid_ColumnWidth_Restore(ByVal arrWidth As ArrayList, ByRef gcEdit As GridControl)
        Dim dvEdit As AdvBandedGridView = CType(gcEdit.MainView, AdvBandedGridView)
        Dim arrMin As New ArrayList
        For i As Integer = 0 To arrWidth.Count - 1
            If i <= dvEdit.Columns.Count - 1 Then
                arrMin.Add(dvEdit.Columns(i).MinWidth)
                dvEdit.Columns(i).MinWidth = arrWidth(i)
                dvEdit.SetColumnWidth(dvEdit.Columns(i), arrWidth(i))
            End If
        Next i

        ' arrMin was filled in column order from index 0, so index i here refers to the same
        ' column whose minimum was saved.
        For i As Integer = 0 To arrMin.Count - 1
            dvEdit.Columns(i).MinWidth = arrMin(i)
        Next i

    End Sub

End Class
