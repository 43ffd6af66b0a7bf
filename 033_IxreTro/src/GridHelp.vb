#Region "Imports"
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Localization
Imports DevExpress.XtraGrid.Views.Grid
#End Region 'Imports

''' <summary>
''' Modal lookup dialog. Call Run, then read ValueID, Value, ValueLong, ValuePressOk and ValueModel
''' once it returns. ValueModel is the layout to pass back into the next Run.
''' </summary>
Public Class GridHelp
#Region "Declarations"
#Region "Fields"
    Private _ValueID As String
    Private _Value As String
    Private _ValueLong As String
    Private _ValueModel As String
    Private dataSource As DataTable
    Private MasterLeft As Integer
    Private MasterTop As Integer
    Private MasterHeight As Integer
    Private MasterWidth As Integer
    Private PosX As Integer
    Private PosY As Integer
    Private ValueZoom As Integer
    ReadOnly bFirst As Boolean = True
    Private _ValuePressOk As Boolean = False
#End Region 'Fields

#Region "Properties"
    ''' <summary>
    ''' Sets the caption of bOk
    ''' </summary>
    ''' <value>Text of the button</value>
    Public WriteOnly Property ValueCaptionbOK As String
        Set(value As String)
            bOK.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the caption of bCancel
    ''' </summary>
    ''' <value>Text of the button</value>
    Public WriteOnly Property ValueCaptionbCancel As String
        Set(value As String)
            bCancel.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the multiselect mode of ValueMultiselect
    ''' </summary>
    ''' <value>A value indicating whether the multiselect mode is activated</value>
    Public WriteOnly Property ValueMultiselect As Boolean
        Set(value As Boolean)
            ' This always sets RowSelect, and ValueMultiselectCheckBox writes the same two
            ' options, so whichever of the two properties is set last decides the mode.
            gvHelp.OptionsSelection.MultiSelect = value
            gvHelp.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
        End Set
    End Property

    ''' <summary>
    ''' Sets the checkbox-multiselect mode of ValueMultiselectCheckBox
    ''' </summary>
    ''' <value>A value indicating whether the checkbox-multiselect mode is activated</value>
    Public WriteOnly Property ValueMultiselectCheckBox As Boolean
        Set(value As Boolean)
            gvHelp.OptionsSelection.MultiSelect = value
            gvHelp.OptionsSelection.MultiSelectMode = If(value, GridMultiSelectMode.CheckBoxRowSelect, GridMultiSelectMode.RowSelect)
        End Set
    End Property

    ''' <summary>
    ''' Sets the Skin
    ''' </summary>
    ''' <value>Name of Skin</value>
    Public WriteOnly Property SkinName As String
        Set(value As String)
            LookAndFeel.SkinName = value
        End Set
    End Property

    ''' <summary>
    ''' selected ID depend on rows
    ''' </summary>
    ''' <value>Value as String</value>
    Public ReadOnly Property ValueID As String
        Get
            Return _ValueID
        End Get
    End Property

    ''' <summary>
    ''' first selected value of row 1
    ''' </summary>
    ''' <value>Value as String</value>
    Public ReadOnly Property Value As String
        Get
            Return _Value
        End Get
    End Property

    ''' <summary>
    ''' first selected value of row 2
    ''' </summary>
    ''' <value>Value as String</value>
    Public ReadOnly Property ValueLong As String
        Get
            Return _ValueLong
        End Get
    End Property

    ''' <summary>
    ''' Model Data: Width;Height;Left;Top;GridWidth1; ...; GridWidthN;
    ''' Left = Left - MasterLeft (otherwise negative value in Array)
    ''' </summary>
    ''' <value>String of formatted data</value>
    Public ReadOnly Property ValueModel As String
        Get
            Return _ValueModel
        End Get
    End Property

    ''' <summary>
    ''' Return of press ok-button
    ''' </summary>
    ''' <value>Boolean true = Ok, false = Cancel</value>
    Public ReadOnly Property ValuePressOk As Boolean
        Get
            Return _ValuePressOk
        End Get
    End Property
#End Region 'Properties
#End Region 'Declarations

#Region "Methods"

#Region "Private"
    ''' <summary>
    ''' Creates the current Model
    ''' </summary>
    ''' <returns>A String separated byte ';'</returns>
    Private Function Model() As String
        Dim Modelstring As String
        ' This branch must match the one in GridHelp_VisibleChanged, or the stored offsets are
        ' added to the wrong origin. Example: Left 350, MasterLeft 100 stores 250, and the model
        ' reads like "300;357;250;40;80;120".
        If PosX = 0 And PosY = 0 Then
            Modelstring = Width & ";" & Height & ";" & (Left - MasterLeft) & ";" & (Top - MasterTop)
        Else
            Modelstring = Width & ";" & Height & ";" & (Left - PosX) & ";" & (Top - PosY)
        End If
        For icols As Integer = 0 To gvHelp.Columns.Count - 1
            Modelstring = Modelstring & ";" & gvHelp.Columns(icols).Width
        Next
        Return Modelstring
    End Function

    ''' <summary>
    ''' display of data in formular
    ''' gets the selected row
    ''' </summary>
    ''' <param name="pLanguage">Language GB or Language DE</param>
    ''' <param name="pCaption">Name of the Help</param>
    ''' <param name="pValueID">Value for ID default ""</param>
    ''' <param name="pDt">Data from help</param>
    ''' <param name="pModelValue">parameters of last use, format are: Width;Height;Left;Top;GridWidth1; ...; GridWidthN;</param>
    ''' <param name="pMasterLeft">Left of Master form</param>
    ''' <param name="pMasterTop">Top of Master form</param>
    ''' <param name="pMasterHeight">Height of Master form</param>
    ''' <param name="pMasterWidth">Width of Master form</param>
    ''' <param name="pPosX">if value >0 and <>0 then left = Left of master else default</param>
    ''' <param name="pPosY">if value >0 and <>0 then Top = Top of master + pPosY else default</param>
    ''' <param name="pValueZoom">(Default 100) In % kindly</param>
    ''' <returns>A boolean value indicating whether the edit was successful</returns>
    Public Function Run(pLanguage As String, pCaption As String, pValueID As String, pDt As DataTable, pModelValue As String, pMasterLeft As Integer, pMasterTop As Integer, pMasterHeight As Integer, pMasterWidth As Integer, pPosX As Integer, pPosY As Integer, pValueZoom As Integer) As Boolean
        Dim status As Boolean = False
        Me.Text = pCaption
        _ValueID = pValueID
        dataSource = pDt
        _ValueModel = pModelValue
        MasterLeft = pMasterLeft
        MasterTop = pMasterTop
        MasterHeight = pMasterHeight
        MasterWidth = pMasterWidth
        PosX = pPosX
        PosY = pPosY
        ' A zoom of 0 is treated as 100 %.
        ValueZoom = CInt(IIf(pValueZoom = 0, 100, pValueZoom))
        gvHelp.Columns.Clear()
        gcHelp.DataSource = dataSource
        gcHelp.ForceInitialize()
        If ValueZoom <> 100 Then
            ' The form font scales linearly with zoom, so 120 % gives 8.25 * 1.2 = 9.9. The row
            ' font uses a 4.5 factor, so 120 % gives 8.25 * 1.9 = 15.675.
            Dim formFontSize As Single = CSng(8.25 * (1 + (ValueZoom - 100) / 100))
            If formFontSize > 0 Then Font = New Font(Font.Name, formFontSize)
            Dim rowFontSize As Single = CSng(8.25 * (1 + 4.5 * (ValueZoom - 100) / 100))
            If rowFontSize <= 0 Then rowFontSize = Font.Size
            gvHelp.Appearance.Row.Font = New Font(gvHelp.Appearance.Row.Font.Name, rowFontSize)
            gvHelp.Appearance.HeaderPanel.Font = gvHelp.Appearance.Row.Font
            bOK.Font = Font
            bCancel.Font = Font
        End If

        Dim lcol As Integer
        Dim valbOK As Boolean = False
        ' A caption other than "OK" or empty is one the caller set through ValueCaptionbOK. It is
        ' restored to "OK" after the dialog closes, so the next Run starts from the default again.
        If bOK.Text = "OK" Then
        ElseIf bOK.Text = "" Then
            bOK.Text = "OK"
        Else
            valbOK = True
        End If

        Dim valbCancel As Boolean = False
        ' Same rule for the cancel caption, with the default depending on pLanguage ("GB" gives
        ' English, anything else German).
        If bCancel.Text = IIf(pLanguage = "GB", "Cancel", "Abbrechen") Then
        ElseIf bCancel.Text = "" Then
            bCancel.Text = IIf(pLanguage = "GB", "Cancel", "Abbrechen")
        Else
            valbCancel = True
        End If

        With gvHelp
            ' Grid columns are addressed by the DataTable column position, so both must stay in
            ' the same order.
            For lcol = 0 To dataSource.Columns.Count - 1
                Select Case dataSource.Columns(lcol).ColumnName
                    Case "NUMMER"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(lcol).Caption = "Key"
                            Case Else
                                .Columns(lcol).Caption = "Schlüssel"
                        End Select
                    Case "KURZ", "SHORT", "VALUE"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(lcol).Caption = "Short"
                            Case Else
                                .Columns(lcol).Caption = "Kurztext"
                        End Select
                    Case "LANG", "LONG_", "LONG"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(lcol).Caption = "Long"
                            Case Else
                                .Columns(lcol).Caption = "Langtext"
                        End Select
                    Case "BESCHREIBUNG"
                        Select Case pLanguage
                            Case "GB"
                                .Columns(lcol).Caption = "Description"
                            Case Else
                                .Columns(lcol).Caption = "Beschreibung"
                        End Select
                    Case Else
                        ' "_STANDART" and "STANDART_" columns are hidden. Any other unknown column
                        ' shows its raw name.
                        If dataSource.Columns(lcol).ColumnName = "_STANDART" Then
                            .Columns(lcol).Visible = False
                        ElseIf dataSource.Columns(lcol).ColumnName = "STANDART_" Then
                            .Columns(lcol).Visible = False
                        Else
                            .Columns(lcol).Caption = dataSource.Columns(lcol).ColumnName
                        End If
                End Select
                .Columns(lcol).OptionsColumn.AllowGroup = DefaultBoolean.False
            Next
            ' Column 0 is the key and is always hidden, yet Run still returns it as ValueID. The
            ' table needs at least two columns because column 1 is read for Value.
            .Columns(0).Visible = False
            .Columns(0).OptionsColumn.AllowMove = False
            .ClearGrouping()
        End With

        ' With no delay, the find panel filters on every keystroke.
        gvHelp.OptionsFind.FindDelay = 0
        ' Columns and rows must exist before ShowDialog, because GridHelp_VisibleChanged and
        ' GridHelp_Shown read gvHelp.Columns while the dialog opens.
        gcHelp.ForceInitialize()
        If ShowDialog = Windows.Forms.DialogResult.OK Then
            _ValuePressOk = True
            _ValueID = ""
            _Value = ""
            _ValueLong = ""
            ' Results are comma-joined in selection order, e.g. keys 5 and 7 give ValueID "5,7".
            ' Negative row handles are skipped, and the function returns True only if at least one
            ' real row was taken.
            For irow As Integer = 0 To gvHelp.SelectedRowsCount - 1
                Dim lrow As Integer = gvHelp.GetSelectedRows(irow)
                If lrow >= 0 Then
                    status = True
                    _ValueID = _ValueID & IIf(_ValueID = "", "", ",") & gvHelp.GetDataRow(lrow)(0)
                    _Value = _Value & IIf(_Value = "", "", ",") & gvHelp.GetDataRow(lrow)(1)
                    ' Columns.Count includes hidden columns, so ValueLong is filled whenever the
                    ' table has a third column.
                    If gvHelp.Columns.Count > 2 Then
                        _ValueLong = _ValueLong & IIf(_ValueLong = "", "", ",") & gvHelp.GetDataRow(lrow)(2)
                    End If
                End If
            Next
        Else
            _ValuePressOk = False
            _ValueID = ""
            _Value = ""
            _ValueLong = ""
        End If

        ' This must run after the dialog is hidden, because the layout, including column widths,
        ' is captured in GridHelp_VisibleChanged while the columns still exist.
        gvHelp.Columns.Clear()
        gcHelp.DataSource = Nothing

        If valbOK Then
            bOK.Text = "OK"
        End If

        If valbCancel Then
            bCancel.Text = IIf(pLanguage = "GB", "Cancel", "Abbrechen")
        End If

        Return status
    End Function

    ''' <summary>
    ''' if visible checked the select row and sets the property FocusedRowHandle
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub GridHelp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim index As Integer
        ' Preselects every row whose key text matches one of the comma-separated IDs. An empty
        ' ValueID yields one empty entry.
        Dim sarr() As String = Split(_ValueID, ",")
        Dim bfound As Boolean = False
        Dim bFirstFound As Boolean = False
        Dim foundIndex As Integer
        For j As Integer = 0 To UBound(sarr)
            index = gvHelp.LocateByDisplayText(0, gvHelp.Columns(0), sarr(j))
            If index <> Integer.MinValue Then
                ' The existing selection is cleared only once a first match is found, so the
                ' grid's default selection stays when no key matches.
                If Not bFirstFound Then
                    bFirstFound = True
                    ' Unselects from the end, since each UnselectRow shrinks the selected-rows
                    ' list.
                    For l As Integer = gvHelp.SelectedRowsCount - 1 To 0 Step -1
                        gvHelp.UnselectRow(gvHelp.GetSelectedRows(l))
                    Next
                End If
                gvHelp.SelectRow(index)
                foundIndex = index
                bfound = True
            End If
        Next
        If bfound Then
            gvHelp.FocusedRowHandle = foundIndex
            gvHelp.MakeRowVisible(foundIndex, False)
        End If
        gvHelp.OptionsSelection.EnableAppearanceFocusedCell = False
        gvHelp.Focus()
        Dim bSetFocus As Boolean = False
        ' Focusing the find box lets the user type a search at once.
        Dim ctrls() As Control = gvHelp.GridControl.Controls.Find("FindControl", True)
        If UBound(ctrls) >= 0 Then bSetFocus = ctrls(0).Focus()
        If Not bSetFocus Then
            If gvHelp.IsFindPanelVisible Then
                gvHelp.ShowFindPanel()
                gvHelp.ShowFindPanel()
            End If
        End If
    End Sub

    ''' <summary>
    ''' if visible sets the correct model, if hidden stores the current model
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub GridHelp_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' On hide the current layout is stored so the caller can keep it, unless a reset was
        ' chosen. On show a stored layout is applied.
        If Not Visible Then
            If _ValueModel <> "DELETE" Then _ValueModel = Model()
            Exit Sub
        End If
        If _ValueModel <> "" Then
            Dim sarr() As String
            sarr = Split(_ValueModel, ";")
            ' The array is padded to 4 position/size entries plus one per column. Missing widths
            ' become Nothing, which IsNumeric rejects, so a model saved for fewer columns falls
            ' back to the default layout. Extra entries are dropped.
            ReDim Preserve sarr(3 + gvHelp.Columns.Count)
            ' Any non-numeric entry blanks the model and leads to the default layout below. Values
            ' already applied are overwritten there.
            If IsNumeric(sarr(0)) Then
                Width = CInt(sarr(0))
            Else
                _ValueModel = ""
            End If
            If IsNumeric(sarr(1)) Then
                Height = CInt(sarr(1))
            Else
                _ValueModel = ""
            End If
            If PosX = 0 And PosY = 0 Then
                If IsNumeric(sarr(2)) Then
                    Left = MasterLeft + sarr(2)
                Else
                    _ValueModel = ""
                End If
                If IsNumeric(sarr(3)) Then
                    Top = MasterTop + sarr(3)
                Else
                    _ValueModel = ""
                End If
            Else
                If IsNumeric(sarr(2)) Then
                    Left = PosX + sarr(2)
                Else
                    _ValueModel = ""
                End If
                If IsNumeric(sarr(3)) Then
                    Top = PosY + sarr(3)
                Else
                    _ValueModel = ""
                End If
            End If
            For icols As Integer = 0 To gvHelp.Columns.Count - 1
                If IsNumeric(sarr(icols + 4)) Then
                    gvHelp.Columns(icols).Width = CInt(sarr(icols + 4))
                Else
                    _ValueModel = ""
                End If
            Next
            If _ValueModel = "" Then
                defaulPositionSize()
            End If
        Else
            defaulPositionSize()
        End If
    End Sub
#End Region 'Private

#Region "Public"
    ''' <summary>
    ''' sets the default size and calculates the best width
    ''' </summary>
    Private Sub defaulPositionSize()
        Width = MinimumSize.Width
        ' Height scales with zoom, e.g. 357 at 120 % gives 428.4, stored as 428.
        Height = MinimumSize.Height * (1 + (ValueZoom - 100) / 100)
        Dim newWidth As Integer
        For j As Integer = 0 To gvHelp.Columns.Count - 1
            gvHelp.Columns(j).Width = gvHelp.Columns(j).GetBestWidth
            newWidth += gvHelp.Columns(j).Width
        Next
        ' The width is the sum of the columns' best widths. The form's MinimumSize still limits
        ' how narrow the dialog can get.
        Width = newWidth
        If ValueZoom <> 100 Then
            ' Leaves room for the buttons, e.g. 428 - (70 + 6) = 352 at 120 %.
            gcHelp.Height = Height - (70 + 30 * (ValueZoom - 100) / 100)
        End If
    End Sub

    ''' <summary>
    ''' sets the popup menue
    ''' </summary>
    ''' <param name="pMenu">Popupmenue from Grid</param>
    ''' <param name="pId">Actuell selected GridStringId-Item</param>
    ''' <returns>DXMenuItem or nothing if item find</returns>
    Private Function GetItemByStringId(pMenu As DXPopupMenu, pId As GridStringId) As DXMenuItem
        For Each pMenuItem As DXMenuItem In pMenu.Items
            ' Matches by caption text, so the result depends on the active GridLocalizer.
            If pMenuItem.Caption = GridLocalizer.Active.GetLocalizedString(pId) Then
                Return pMenuItem
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Clear the popup menue if actuell selected item is Column Menu
    ''' and set original size and position
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvHelp.PopupMenuShowing
#Region "Dialog-Design's ViewColums ContextMenu"
        If e.MenuType = GridMenuType.Column Then
            Dim menu As DevExpress.XtraGrid.Menu.GridViewColumnMenu = e.Menu
            ' The column header menu is replaced entirely by the single reset entry.
            menu.Items.Clear()
            e.Menu.Items.Add(New DXMenuItem("Auf ursprüngliche Größe und Stellung zurücksetzen.", AddressOf SetDefaultSizeAndPosition))
        End If
#End Region
    End Sub

    ''' <summary>
    ''' set the original size and position to kickstart
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub SetDefaultSizeAndPosition(sender As Object, e As EventArgs)
        defaulPositionSize()
        ' Centres the dialog over the master form, e.g. 100 + 400 - 150 = 350 for MasterLeft 100,
        ' MasterWidth 800 and Width 300.
        Left = MasterLeft + (MasterWidth / 2) - (Width / 2)
        Top = MasterTop + (MasterHeight / 2) - (Height / 2)
        _ValueModel = "DELETE"
    End Sub

    ''' <summary>
    ''' call Click event from bOK
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvHelp.DoubleClick
        ' Double-click confirms only when a row is selected.
        If gvHelp.SelectedRowsCount > 0 Then bOK.PerformClick()
    End Sub

    ''' <summary>
    ''' changes the font delta of the skin element of the form caption
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        'Get a reference to the ‘Caption’ skin element. 
        Dim skin As DevExpress.Skins.Skin = DevExpress.Skins.FormSkins.GetSkin(LookAndFeel.ActiveLookAndFeel)
        Dim el As DevExpress.Skins.SkinElement = skin(DevExpress.Skins.FormSkins.SkinFormCaption)
        'The change will affect the entire application.
        'The line below should be used to force all UserLookAndFeel objects
        'to be notified about the change.
        el.Properties("FontDelta") = 15
        DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()
    End Sub

    ''' <summary>
    ''' check the input to move to selectedRow
    ''' </summary>
    ''' <param name="sender">The source of the event</param>
    ''' <param name="e">An EventArgs that contains no event data</param>
    Private Sub GridHelp_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' KeyPreview lets the form see keys before the find box does. Up and Down move the grid
        ' row while the user is typing in the search. Enter confirms only with a selection,
        ' otherwise it passes through.
        If TypeName(ActiveControl) = "FindControl" Then
            Select Case e.KeyCode
                Case Keys.Down
                    gvHelp.MoveNext()
                    e.Handled = True
                Case Keys.Up
                    gvHelp.MovePrev()
                    e.Handled = True
                Case Keys.Enter
                    If gvHelp.SelectedRowsCount > 0 Then
                        bOK.PerformClick()
                        e.Handled = True
                    End If
            End Select
        End If
    End Sub
#End Region 'Public
#End Region 'Methods
End Class
