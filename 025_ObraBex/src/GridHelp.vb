' Shows a modal lookup dialog over a DataTable in a DevExpress grid and returns the chosen rows'
' first, second and third column values as comma-joined strings. Run loads the table, sets German
' or English captions for known column names, scales fonts by a zoom percentage, then calls
' ShowDialog. While the dialog opens, the Shown handler preselects rows whose first column matches
' the incoming ID list, and VisibleChanged restores a saved layout string on showing and captures
' it again on hiding. The layout string, read back through ValueModel, holds width, height, offset
' from the anchor point and each column width, separated by semicolons.
Imports System.ComponentModel
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Localization

Public Class GridHelp

    Public Sub New()
        InitializeComponent()
        ' The grid's context menu is routed to a handler that replaces the column header menu with
        ' a single layout-reset entry.
        AddHandler gvHelp.PopupMenuShowing, AddressOf gvMain_PopupMenuShowing
    End Sub

    ''' <summary>
    ''' Set before Run; a non-default caption lasts for one Run call only, because Run puts "OK"
    ''' back afterwards.
    ''' </summary>
    Public WriteOnly Property ValueCaptionbOK As String
        Set(ByVal value As String)
            bOK.Text = value
        End Set
    End Property

    Public WriteOnly Property ValueCaptionbCancel As String
        Set(ByVal value As String)
            bCancel.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Always uses plain row selection, even when set to True; the check-box mode comes only from
    ''' ValueMultiselectCheckBox.
    ''' </summary>
    Public WriteOnly Property ValueMultiselect As Boolean
        Set(value As Boolean)
            gvHelp.OptionsSelection.MultiSelect = value
            gvHelp.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
        End Set
    End Property

    Public WriteOnly Property ValueMultiselectCheckBox As Boolean
        Set(value As Boolean)
            gvHelp.OptionsSelection.MultiSelect = value
            ' Passing False turns multi-select off and falls back to the plain row-selection mode.
            gvHelp.OptionsSelection.MultiSelectMode = If(value, GridMultiSelectMode.CheckBoxRowSelect, GridMultiSelectMode.RowSelect)
        End Set
    End Property

    Public WriteOnly Property SkinName As String
        Set(ByVal value As String)
            Me.LookAndFeel.SkinName = value
        End Set
    End Property


    ''' <summary>
    ''' Holds the results of the last Run: first, second and third grid column values of the
    ''' selected rows, each list joined with commas.
    ''' </summary>
    Private _ValueID As String, _Value As String, _ValueLong As String
    ''' <summary>
    ''' Run stores the caller's anchor rectangle, an explicit display position, the saved layout
    ''' string and the zoom percentage here, for use by the event handlers during ShowDialog.
    ''' </summary>
    Private _dt As DataTable, _ModelValue As String, _MasterLeft As Integer, _MasterTop As Integer, _MasterHeight As Integer, _MasterWidth As Integer, _PosX As Integer, _PosY As Integer, _ValueZoom As Integer

    Public ReadOnly Property ValueID As String
        Get
            Return _ValueID
        End Get
    End Property
    Public ReadOnly Property Value As String
        Get
            Return _Value
        End Get
    End Property
    Public ReadOnly Property ValueLong As String
        Get
            Return _ValueLong
        End Get
    End Property
    Public ReadOnly Property ValueModel As String
        Get
            Return _ModelValue
        End Get
    End Property
    ''' <summary>
    ''' Reset on each Run: True only when the dialog closed with OK, even if no row was selected.
    ''' </summary>
    Private _ValuePressOk As Boolean = False
    Public ReadOnly Property ValuePressOk As Boolean
        Get
            Return _ValuePressOk
        End Get
    End Property

    ''' <summary>
    ''' Builds the layout string from the current size, the offset of Left/Top from the anchor, and
    ''' every column width in column order. For example, a 400x300 form at 150,220 with the master
    ''' at 100,200 and column widths 75,120,200 gives "400;300;50;20;75;120;200".
    ''' </summary>
    Private Function Model() As String
        Dim returnString As String

        ' An explicit position of 0,0 means "none given", so offsets are measured from the
        ' master's corner instead; VisibleChanged applies the same rule when reading the offsets
        ' back.
        If _PosX = 0 And _PosY = 0 Then
            returnString = Width & ";" & Height & ";" & (Left - _MasterLeft) & ";" & (Top - _MasterTop)
        Else
            returnString = Width & ";" & Height & ";" & (Left - _PosX) & ";" & (Top - _PosY)
        End If
        For i As Integer = 0 To Me.gvHelp.Columns.Count - 1
            returnString &= ";" & Me.gvHelp.Columns.Item(i).Width
        Next
        Model = returnString
    End Function

    ''' <summary>
    ''' Startet die Suchhilfe
    ''' </summary>
    ''' <param name="pLanguage">Sprache (de,gb...)</param>
    ''' <param name="pCaption">Überschrift bzw Suchhilfen Kürzel</param>
    ''' <param name="pValueID">ID der Markierung</param>
    ''' <param name="pDt">Daten</param>
    ''' <param name="pModelValue">ModelValue</param>
    ''' <param name="pMasterLeft">Aktionpartner Left</param>
    ''' <param name="pMasterTop">Aktionpartner Top</param>
    ''' <param name="pMasterHeight">Aktionpartner Height</param>
    ''' <param name="pMasterWidth">Aktionpartner Width</param>
    ''' <param name="pPosX">Anzeigepos x</param>
    ''' <param name="pPosY">Anzeigepos y</param>
    ''' <param name="pValueZoom">Zoom</param>
    ''' <returns></returns>
    Public Function Run(pLanguage As String, pCaption As String, pValueID As String, pDt As DataTable, pModelValue As String, pMasterLeft As Integer, pMasterTop As Integer, pMasterHeight As Integer, pMasterWidth As Integer, pPosX As Integer, pPosY As Integer, pValueZoom As Integer) As Boolean
        ' Stays False unless OK is pressed and at least one valid selected row is read.
        Dim returnValue As Boolean = False
        Me.Text = pCaption
        ' Stored before ShowDialog so the Shown handler can preselect these IDs.
        _ValueID = pValueID
        _dt = pDt
        _ModelValue = pModelValue
        _MasterLeft = pMasterLeft
        _MasterTop = pMasterTop
        _MasterHeight = pMasterHeight
        _MasterWidth = pMasterWidth
        _PosX = pPosX
        _PosY = pPosY
        ' A zoom of 0 is treated as 100 percent.
        _ValueZoom = IIf(pValueZoom = 0, 100, pValueZoom)


        ' Clearing first makes ForceInitialize auto-create one grid column per DataTable column in
        ' the same order; the caption loop below relies on gvHelp.Columns(i) matching
        ' _dt.Columns(i).
        Me.gvHelp.Columns.Clear()
        gcHelp.DataSource = Me._dt
        gcHelp.ForceInitialize()

        'ZOOM
        Dim fontSize As Single = 8.25
        If _ValueZoom <> 100 Then
            ' Example: a zoom of 120 gives 8.25 * 1.2 = 9.9 for the form and buttons.
            fontSize = CSng(8.25 * (1 + (_ValueZoom - 100) / 100))
            Me.Font = New Font(Me.Font.Name, fontSize)
            ' Rows grow 4.5 times faster than the form font: at 120 this is 8.25 * 1.9 = 15.675,
            ' and at 80 it is 8.25 * 0.1 = 0.825.
            Dim rowFontSize As Single = CSng(8.25 * (1 + 4.5 * (_ValueZoom - 100) / 100))
            ' From a zoom of about 78 downwards the product is zero or negative, e.g. at 70 it is
            ' -2.8875, so the form font size (5.775) is used instead.
            If rowFontSize <= 0 Then rowFontSize = fontSize
            gvHelp.Appearance.Row.Font = New Font(gvHelp.Appearance.Row.Font.Name, rowFontSize)
            gvHelp.Appearance.HeaderPanel.Font = gvHelp.Appearance.Row.Font

            bOK.Font = Me.Font
            bCancel.Font = Me.Font

        End If



        Dim i As Integer
        Dim bolOK As Boolean = False
        ' A caption already changed by the caller is flagged so it can be restored to the default
        ' after the dialog closes; an empty caption gets the default.
        If bOK.Text <> "OK" Then
            If bOK.Text = "" Then
                bOK.Text = "OK"
            Else
                bolOK = True
            End If
        End If
        Dim bolCancel As Boolean = False
        ' The default Cancel caption is English only for language "GB"; every other value gets
        ' German.
        If bCancel.Text <> IIf(pLanguage = "GB", "Cancel", "Abbrechen") Then
            If bCancel.Text = "" Then
                bCancel.Text = IIf(pLanguage = "GB", "Cancel", "Abbrechen")
            Else
                bolCancel = True
            End If
        End If

        With gvHelp
            For i = 0 To _dt.Columns.Count - 1
                Select Case _dt.Columns(i).ColumnName
                    Case "NUMMER"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(i).Caption = "Key"
                            Case Else
                                .Columns(i).Caption = "Schlüssel"
                        End Select
                    Case "KURZ", "SHORT"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(i).Caption = "Short"
                            Case Else
                                .Columns(i).Caption = "Kurztext"
                        End Select
                    Case "LANG", "LONG_", "LONG"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(i).Caption = "Long"
                            Case Else
                                .Columns(i).Caption = "Langtext"
                        End Select
                    Case "BESCHREIBUNG"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(i).Caption = "Description"
                            Case Else
                                .Columns(i).Caption = "Beschreibung"
                        End Select
                    ' Columns named _STANDART or STANDART_ are hidden; any other unknown name is
                    ' shown with its raw column name as caption.
                    Case Else
                        If _dt.Columns(i).ColumnName = "_STANDART" Then
                            .Columns(i).Visible = False
                        ElseIf _dt.Columns(i).ColumnName = "STANDART_" Then
                            .Columns(i).Visible = False
                        Else
                            .Columns(i).Caption = _dt.Columns(i).ColumnName
                        End If
                End Select

                .Columns(i).OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.False
            Next

            ' The first column always holds the ID; it is hidden but still read for ValueID and
            ' for preselection.
            .Columns(0).Visible = False '_Id Spalte ausblenden
            .Columns(0).OptionsColumn.AllowMove = False


            .ClearGrouping()

        End With
        ' A delay of 0 makes the find panel filter as soon as text is typed.
        Me.gvHelp.OptionsFind.FindDelay = 0

        gcHelp.ForceInitialize()


        If Me.ShowDialog = Windows.Forms.DialogResult.OK Then
            _ValuePressOk = True

            _ValueID = ""
            _Value = ""
            _ValueLong = ""
            ' Each valid selected row adds to the lists in selection order: selecting rows with
            ' IDs 5 and 9 yields ValueID "5,9".
            For i = 0 To gvHelp.SelectedRowsCount - 1

                Dim rowIndex = gvHelp.GetSelectedRows()(i)

                ' Negative handles, such as group rows, are skipped and do not count as a result.
                If rowIndex >= 0 Then
                    returnValue = True
                    _ValueID &= IIf(_ValueID = "", "", ",") & gvHelp.GetDataRow(rowIndex)(0)
                    _Value &= IIf(_Value = "", "", ",") & gvHelp.GetDataRow(rowIndex)(1)

                    ' ValueLong is filled only when the grid has more than two columns, from the
                    ' third one.
                    If gvHelp.Columns.Count > 2 Then _ValueLong &= IIf(_ValueLong = "", "", ",") & gvHelp.GetDataRow(rowIndex)(2)
                Else
                    Continue For
                End If
            Next
        Else
            _ValuePressOk = False
            _ValueID = ""
            _Value = ""
            _ValueLong = ""
        End If

        ' Unbinding here lets the next Run rebuild columns from a different table.
        Me.gvHelp.Columns.Clear()
        gcHelp.DataSource = Nothing
        If bolOK Then bOK.Text = "OK"
        If bolCancel Then bCancel.Text = IIf(pLanguage = "GB", "Cancel", "Abbrechen")

        Return returnValue

    End Function


    Private Sub GridHelp_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Mehrfachselect aufbauen
        Dim s() As String
        ' An empty ID string splits into one empty element, which normally matches no row.
        s = Split(_ValueID, ",")
        Dim index As Integer
        Dim focusIndex As Integer
        Dim bolSelection As Boolean = False
        Dim bolSelectionFirst As Boolean = False
        Dim i As Integer
        For i = 0 To UBound(s)
            index = Me.gvHelp.LocateByDisplayText(0, Me.gvHelp.Columns(0), s(i))
            ' Int32.MinValue is the handle returned when no row has that display text in the first
            ' column.
            If index <> Int32.MinValue Then
                ' Only the first match clears the existing selection, so later matches add to it
                ' instead of replacing it.
                If Not bolSelectionFirst Then
                    bolSelectionFirst = True
                    For y As Integer = gvHelp.SelectedRowsCount - 1 To 0 Step -1
                        Dim rowIndex = gvHelp.GetSelectedRows()(y)
                        Me.gvHelp.UnselectRow(rowIndex)
                    Next
                End If

                Me.gvHelp.SelectRow(index)
                focusIndex = index
                bolSelection = True
            End If
        Next

        If bolSelection Then
            ' The last matching ID gets the focus and is scrolled into view.
            Me.gvHelp.FocusedRowHandle = focusIndex
            Me.gvHelp.MakeRowVisible(focusIndex, False)
        End If
        gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False

        gvHelp.Focus()

        Dim findControl As Boolean = False
        ' Searches the grid's child controls for the find box and tries to focus it, so the user
        ' can start typing right away.
        Dim c() As Windows.Forms.Control = gvHelp.GridControl.Controls.Find("FindControl", True)
        If UBound(c) >= 0 Then
            findControl = c(0).Focus
        End If
        If findControl = False Then
            ' When the find box could not be focused but the panel is visible, the panel is shown
            ' twice.
            If gvHelp.IsFindPanelVisible Then
                gvHelp.ShowFindPanel()
                gvHelp.ShowFindPanel()
            End If

        End If

    End Sub

    Private Sub GridHelp_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If _ModelValue <> "" Then
                Dim e_ As String()
                ' Missing trailing entries become Nothing after the ReDim, fail IsNumeric, and so
                ' trigger the default layout.
                e_ = Split(_ModelValue, ";")
                ReDim Preserve e_(4 + gvHelp.Columns.Count - 1)
                If IsNumeric(e_(0)) Then
                    Width = CInt(e_(0))
                Else
                    ' Any non-numeric part clears _ModelValue; the whole saved layout is then
                    ' replaced by the default layout below, after the valid parts have been
                    ' applied.
                    _ModelValue = ""
                End If
                If IsNumeric(e_(1)) Then
                    Height = CInt(e_(1))
                Else
                    _ModelValue = ""
                End If
                If _PosX = 0 And _PosY = 0 Then
                    If IsNumeric(e_(2)) Then
                        Left = CInt(_MasterLeft + CDbl(e_(2)))
                    Else
                        _ModelValue = ""
                    End If
                    If IsNumeric(e_(3)) Then
                        Top = CInt(_MasterTop + CDbl(e_(3)))
                    Else
                        _ModelValue = ""
                    End If
                Else
                    If IsNumeric(e_(2)) Then
                        Left = CInt(_PosX + CDbl(e_(2)))
                    Else
                        _ModelValue = ""
                    End If
                    If IsNumeric(e_(3)) Then
                        Top = CInt(_PosY + CDbl(e_(3)))
                    Else
                        _ModelValue = ""
                    End If
                End If

                ' A layout that no screen overlaps is centred in the primary screen's working
                ' area.
                If Not IsFormOnScreen(Me) Then
                    Left = Screen.PrimaryScreen.WorkingArea.Left + (Screen.PrimaryScreen.WorkingArea.Width - Width) \ 2
                    Top = Screen.PrimaryScreen.WorkingArea.Top + (Screen.PrimaryScreen.WorkingArea.Height - Height) \ 2
                End If

                For i As Integer = 0 To Me.gvHelp.Columns.Count - 1
                    If IsNumeric(e_(i + 4)) Then
                        Me.gvHelp.Columns.Item(i).Width = CInt(e_(i + 4))
                    Else
                        _ModelValue = ""
                    End If

                Next
                If _ModelValue = "" Then
                    ' The default layout also applies whenever no saved layout string was passed
                    ' in.
                    defaulPositionSize()

                End If

            Else
                defaulPositionSize()

            End If
        Else
            ' On hiding, the current layout is captured so the caller can read ValueModel once Run
            ' has returned, unless a reset was chosen.
            If _ModelValue <> "DELETE" Then _ModelValue = Model()
        End If
    End Sub
    ''' <summary>
    ''' Counts any overlap with any screen's bounds, so a form that is only partly visible still
    ''' passes.
    ''' </summary>
    Private Function IsFormOnScreen(form As Form) As Boolean
        Dim formRectangle As New Rectangle(form.Left, form.Top, _
          form.Width, form.Height)

        For Each scr As Screen In Screen.AllScreens
            If scr.Bounds.IntersectsWith(formRectangle) Then
                IsFormOnScreen = True
                Exit Function
            End If
        Next

        IsFormOnScreen = False
    End Function


    Private Sub defaulPositionSize()
        Width = MinimumSize.Width
        ' Example: a minimum height of 300 at zoom 120 gives 360; a width below MinimumSize is
        ' held at the minimum by Windows Forms.
        Height = MinimumSize.Height * (1 + ((_ValueZoom - 100) / 100))

        Dim intWidth As Integer
        For i As Integer = 0 To Me.gvHelp.Columns.Count - 1
            ' Each column takes its best-fit width, and the form width becomes their sum.
            gvHelp.Columns.Item(i).Width = gvHelp.Columns.Item(i).GetBestWidth()
            intWidth += gvHelp.Columns.Item(i).Width
        Next

        Width = intWidth
        If _ValueZoom <> 100 Then
            ' At zoom 120 the grid is made 70 + 6 = 76 pixels shorter than the form, leaving room
            ' for the buttons.
            Me.gcHelp.Height = Me.Height - (70 + 30 * (_ValueZoom - 100) / 100)
        End If

    End Sub

    ''' <summary>
    ''' Finds a menu entry by comparing captions with the active grid localizer's text for the id;
    ''' returns Nothing when no caption matches.
    ''' </summary>
    Private Function GetItemByStringId(menu As DevExpress.Utils.Menu.DXPopupMenu, id As GridStringId) As DevExpress.Utils.Menu.DXMenuItem
        For Each item As DevExpress.Utils.Menu.DXMenuItem In menu.Items
            If item.Caption = GridLocalizer.Active.GetLocalizedString(id) Then
                Return item
            End If
        Next item
        Return Nothing
    End Function
    ' From 033_IxreTro's GridHelp (its twin): New adds it as the PopupMenuShowing handler.
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs)
#Region "Dialog-Design's ViewColums ContextMenu"
        If e.MenuType = GridMenuType.Column Then
            Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
            ' The default column menu entries are removed, so the reset entry is the only item in
            ' that menu.
            menu.Items.Clear()
            e.Menu.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Auf ursprüngliche Größe und Stellung zurücksetzen.", AddressOf SetDefaultSizeAndPosition))
        End If
#End Region
    End Sub
    Private Sub SetDefaultSizeAndPosition(sender As Object, e As EventArgs)
        defaulPositionSize()
        ' Centres the form over the master rectangle: a master at 100 with width 600 and a form
        ' 400 wide gives Left = 100 + 300 - 200 = 200.
        Left = CInt(_MasterLeft + (_MasterWidth / 2) - (Width / 2))
        Top = CInt(_MasterTop + (_MasterHeight / 2) - (Height / 2))

        ' The "DELETE" marker stops VisibleChanged from recapturing the layout on hiding, so
        ' ValueModel returns "DELETE" to the caller.
        _ModelValue = "DELETE"
    End Sub

    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvHelp.DoubleClick
        ' Double-clicking confirms only when at least one row is selected.
        If gvHelp.SelectedRowsCount > 0 Then bOK.PerformClick()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Dim formSkin As DevExpress.Skins.Skin = FormSkins.GetSkin(Me.LookAndFeel.ActiveLookAndFeel)
        ' Raises the caption font delta of the active form skin to 15, then forces a look-and-feel
        ' refresh so the change is redrawn.
        formSkin(FormSkins.SkinFormCaption).Properties("FontDelta") = 15
        LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub

    Private Sub GridHelp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' These keys are handled only while the find box has focus: Enter confirms like a
        ' double-click and Escape cancels.
        If TypeName(Me.ActiveControl) = "FindControl" Then
            Select Case e.KeyCode
                Case Keys.Enter
                    gvMain_DoubleClick(Nothing, Nothing)
                Case Keys.Escape
                    bCancel.PerformClick()
                Case Keys.Up
                    gvHelp.MovePrev()
                    ' Up and Down move the grid's focused row, and the key is marked handled so it
                    ' is not processed further.
                    e.Handled = True
                Case Keys.Down
                    gvHelp.MoveNext()
                    e.Handled = True


            End Select
        End If

    End Sub

    Private Sub GridHelp_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
