' A modal lookup dialog that lists a DataTable in a grid, lets the user pick one or more rows and
' returns their values as comma-separated strings. Run copies the caller's arguments into fields,
' passes the form to C_Position.LoadFormDX, binds the table, scales fonts by the zoom value, sets
' captions and the find-panel text, and then blocks in ShowDialog. While the dialog is open, the
' Shown handler preselects rows whose first column matches the incoming IDs. The double-click and
' key handlers help the user pick rows. After the dialog closes, Run collects the selection into
' ValueID, Value and ValueLong.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra

Public Class F_AbfrOrt_Help
    ''' <summary>
    ''' Height grows with zoom: at 150 the factor is 1 + 50/100 = 1.5. Width first takes the minimum
    ''' width, then is overwritten by the sum of each column's best width. At zoom 200 the grid is
    ''' 70 + 30 = 100 pixels shorter than the form.
    ''' </summary>
    Private Sub defaulPositionSize()
        Width = MinimumSize.Width()
        Height = MinimumSize.Height * (1 + (_ValueZoom - 100) / 100)

        Dim _w As Integer
        Dim i As Integer
        For i = 0 To gvHelp.Columns.Count - 1
            gvHelp.Columns(i).Width = gvHelp.Columns(i).GetBestWidth
            _w = _w + gvHelp.Columns(i).Width
        Next

        Width = _w
        If _ValueZoom <> 100 Then
            gcHelp.Height = Height - (70 + 30 * (_ValueZoom - 100) / 100)
        End If

    End Sub

    ''' <summary>
    ''' Builds "width;height;left;top;col1;col2;…". The offsets are relative to the master form when
    ''' PosX and PosY are both 0, and relative to PosX/PosY otherwise. Example: width 400, height
    ''' 300, Left 150, MasterLeft 100, Top 220, MasterTop 200 and columns 80 and 120 give
    ''' "400;300;50;20;80;120".
    ''' </summary>
    Private Function Model() As String
        Dim ValueModel As String

        If _PosX = 0 And _PosY = 0 Then
            ValueModel = Width & ";" & Height & ";" & Left - _MasterLeft & ";" & Top - _MasterTop
        Else
            ValueModel = Width & ";" & Height & ";" & Left - _PosX & ";" & Top - _PosY
        End If

        For i = 0 To gvHelp.Columns.Count - 1
            ValueModel = ValueModel & ";" & gvHelp.Columns(i).Width()
        Next
        Return ValueModel
    End Function

    Function Run(ByVal Language As String, ByVal Caption As String, ByRef ValueID As String, ByVal dt As DataTable, ByVal MasterLeft As Integer, ByVal MasterTop As Integer, ByVal MasterHeight As Integer, ByVal MasterWidth As Integer, ByVal PosX As Integer, ByVal PosY As Integer, ByVal ValueZoom As Integer, ByVal filterADR As String) As Boolean

        Dim ret As Boolean = False

        Text = Caption
        _ValueID = ValueID
        _dt = dt
        _MasterLeft = MasterLeft
        _MasterTop = MasterTop
        _MasterHeight = MasterHeight
        _MasterWidth = MasterWidth
        _PosX = PosX
        _PosY = PosY
        ' A zoom of 0 is treated as 100, which means no scaling.
        _ValueZoom = IIf(ValueZoom = 0, 100, ValueZoom)

        C_Position.LoadFormDX(Me, {gcHelp})
        ' The caption loop below assumes that grid column i matches table column i, so stale
        ' columns are cleared before the table is bound.
        gvHelp.Columns.Clear()
        gcHelp.DataSource = _dt
        Dim i As Integer
        If _ValueZoom <> 100 Then
            ' At zoom 120 the form font is 8.25 × 1.2 = 9.9. The row and header font uses a 4.5
            ' multiplier: 8.25 × (1 + 4.5 × 0.2) = 15.675.
            Font = New System.Drawing.Font(Font.Name, 8.25 * (1 + (_ValueZoom - 100) / 100))
            gvHelp.Appearance.Row.Font = New System.Drawing.Font(gvHelp.Appearance.Row.Font.Name, 8.25 * (1 + 4.5 * (_ValueZoom - 100) / 100))
            gvHelp.Appearance.HeaderPanel.Font = gvHelp.Appearance.Row.Font
            bOK.Font = Font
            bCancel.Font = Font
        End If


        ' Captions set earlier through ValueCaptionbOK or ValueCaptionbCancel replace these defaults.
        Select Case Language
            Case "GB"
                bOK.Text = "OK"
                bCancel.Text = "Cancel"
            Case Else
                bOK.Text = "OK"
                bCancel.Text = "Abbrechen"
        End Select
        If _CaptionbOK IsNot Nothing Then bOK.Text = _CaptionbOK
        If _CaptionbCancel IsNot Nothing Then bCancel.Text = _CaptionbCancel
        With gvHelp
            ' Known key, short-text and long-text column names get fixed captions. "GB" gives
            ' English captions and every other language code gives German ones. Any other column
            ' shows its raw name.
            For i = 0 To _dt.Columns.Count - 1
                Select Case _dt.Columns(i).ColumnName
                    Case "NUMMER"
                        Select Case Language
                            Case "GB"
                                .Columns(i).Caption = "Key"
                            Case Else
                                .Columns(i).Caption = "Schlüssel"
                        End Select
                    Case "KURZ", "SHORT"
                        Select Case Language
                            Case "GB"
                                .Columns(i).Caption = "Short"
                            Case Else
                                .Columns(i).Caption = "Kurztext"
                        End Select
                    Case "LANG", "LONG_", "LONG"
                        Select Case Language
                            Case "GB"
                                .Columns(i).Caption = "Long"
                            Case Else
                                .Columns(i).Caption = "Langtext"
                        End Select
                    Case Else
                        .Columns(i).Caption = _dt.Columns(i).ColumnName
                End Select
                .Columns(i).OptionsColumn.AllowGroup = DefaultBoolean.False
            Next
            ' Column 0 holds the key. It is hidden and cannot be moved, but it is still what the
            ' result loop and the Shown preselection read.
            .Columns(0).Visible = False
            .Columns(0).OptionsColumn.AllowMove = False
            .ClearGrouping()
        End With


        gcHelp.ForceInitialize()

        ' The caller's filter text starts out in the find panel, so the list opens already
        ' filtered.
        gvHelp.FindFilterText = filterADR

        ' Each field is reset first, so results from a previous Run do not carry over.
        If ShowDialog() = DialogResult.OK Then
            _ValueID = ""
            _Value = ""
            _ValueLong = ""
            For i = 0 To gvHelp.SelectedRowsCount - 1
                Dim obj As Integer = gvHelp.GetSelectedRows(i)
                ' Negative handles, such as group rows, are skipped. The method returns True only
                ' if at least one data row was selected.
                If obj >= 0 Then
                    ret = True
                    ' Values are joined with commas: selected keys 5 and 9 give "5,9". Value takes
                    ' column 1 in the same order.
                    _ValueID = _ValueID & IIf(_ValueID = "", "", ",") & gvHelp.GetDataRow(obj)(0)
                    _Value = _Value & IIf(_Value = "", "", ",") & gvHelp.GetDataRow(obj)(1)
                    ' ValueLong is filled only when the grid has a third column, and it is taken
                    ' from table column 2.
                    If gvHelp.Columns.Count > 2 Then
                        _ValueLong = _ValueLong & IIf(_ValueLong = "", "", ",") & gvHelp.GetDataRow(obj)(2)
                    End If
                End If
            Next
        Else
            ' Cancel or closing the dialog clears all three results, so the method returns False
            ' with empty strings.
            _ValueID = ""
            _Value = ""
            _ValueLong = ""
        End If
        ' The ByRef argument receives the joined keys, or an empty string on cancel.
        ValueID = _ValueID
        ' Unbinding here leaves the form empty for the next Run call.
        gvHelp.Columns.Clear()
        gcHelp.DataSource = Nothing

        Return ret

    End Function

    Dim _ValueID As String
    Public ReadOnly Property ValueID() As String
        Get
            Return _ValueID
        End Get
    End Property

    Dim _Value As String
    Public ReadOnly Property Value() As String
        Get
            Return _Value
        End Get
    End Property
    Dim _ValueLong As String
    Public ReadOnly Property ValueLong() As String
        Get
            Return _ValueLong
        End Get
    End Property

    Dim _dt As DataTable

    Dim _MasterLeft, _MasterTop, _MasterHeight, _MasterWidth As Integer
    Dim _PosX, _PosY As Integer


    Dim _ValueZoom As Integer

    Private _CaptionbOK As String
    Private _CaptionbCancel As String

    ''' <summary>
    ''' Splits the incoming IDs on commas and looks each one up by display text in column 0. The
    ''' first hit clears the grid's default selection. After that, every matched row is selected and
    ''' focus ends on the last match. If nothing matches, the default selection stays. Focus then
    ''' moves to the find box, if it exists, so typing filters at once.
    ''' </summary>
    Private Sub GridHelp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim _filter() As String
        Dim myRow As Integer
        Dim findDone As Boolean = False
        Dim findControl() As Control
        _filter = Split(_ValueID, ",")
        For i = 0 To UBound(_filter)
            ' Each search starts at row handle 0.
            myRow = gvHelp.LocateByDisplayText(0, gvHelp.Columns(0), _filter(i))
            If myRow <> Integer.MinValue Then
                If findDone = False Then
                    findDone = True
                    For y = gvHelp.SelectedRowsCount - 1 To 0 Step -1
                        gvHelp.UnselectRow(gvHelp.GetSelectedRows(y))
                    Next
                End If
                gvHelp.FocusedRowHandle = myRow
                gvHelp.SelectRow(myRow)
            End If
            gvHelp.MakeRowVisible(myRow, False)
        Next
        gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHelp.Focus()
        findControl = gvHelp.GridControl.Controls.Find("FindControl", True)
        If UBound(findControl) >= 0 Then
            findControl(0).Focus()
        End If
    End Sub


    ''' <summary>
    ''' Compares each item's caption with the active localizer's text for the id and returns the
    ''' first match, or Nothing. Because the comparison uses captions, it follows the current grid
    ''' language.
    ''' </summary>
    Private Function GetItemByStringId(ByVal menu As DevExpress.Utils.Menu.DXPopupMenu, ByVal id As GridStringId) As DevExpress.Utils.Menu.DXMenuItem
        For Each item As DevExpress.Utils.Menu.DXMenuItem In menu.Items
            If item.Caption = GridLocalizer.Active.GetLocalizedString(id) Then
                Return item
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Empties the column-header context menu, which leaves the user no menu options for columns.
    ''' </summary>
    Private Sub gvMain_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles gvHelp.PopupMenuShowing
        If e.MenuType = GridMenuType.Column Then
            CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu).Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' A double-click confirms only when a row is selected, so it acts like pressing OK.
    ''' </summary>
    Private Sub gvMain_DoubleClick(sender As Object, e As System.EventArgs) Handles gvHelp.DoubleClick
        If gvHelp.SelectedRowsCount > 0 Then
            bOK.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Raises the caption font delta of the active form skin to 15 and forces a look-and-feel
    ''' refresh so open forms redraw with it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim skin = DevExpress.Skins.FormSkins.GetSkin(LookAndFeel.ActiveLookAndFeel)
        skin(DevExpress.Skins.FormSkins.SkinFormCaption).Properties("FontDelta") = 15
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub

    ''' <summary>
    ''' While the find box has focus, Up and Down move the grid's focused row. Marking the key
    ''' handled stops the find box from using it.
    ''' </summary>
    Private Sub GridHelp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If TypeName(ActiveControl) = "FindControl" Then
            Select Case e.KeyCode
                Case Keys.Up
                    gvHelp.MovePrev()
                    e.Handled = True
                Case Keys.Down
                    gvHelp.MoveNext()
                    e.Handled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Saves the layout on every close, including cancel, through the same helper that Run used to
    ''' load it.
    ''' </summary>
    Private Sub F_AbfrOrt_Help_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me, {gcHelp})
    End Sub

    ''' <summary>
    ''' The caption is also kept in a field because Run sets language defaults first and then puts
    ''' these stored captions back.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ValueCaptionbOK As String
        Set(ByVal value As String)
            _CaptionbOK = value
            bOK.Text = value
        End Set
    End Property
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ValueCaptionbCancel As String
        Set(ByVal value As String)
            _CaptionbCancel = value
            bCancel.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Enables or disables multi-selection and always uses row-select mode, which the SelectedRows
    ''' loops in Run and Shown rely on.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property ValueMultiselect As Boolean
        Set(ByVal value As Boolean)
            gvHelp.OptionsSelection.MultiSelect = value
            gvHelp.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
        End Set
    End Property

    ''' <summary>
    ''' Applies the named skin to this form's look and feel.
    ''' </summary>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public WriteOnly Property SkinName As String
        Set(ByVal value As String)
            LookAndFeel.SkinName = value
        End Set
    End Property

End Class
