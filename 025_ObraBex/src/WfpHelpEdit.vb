' A lookup edit control: a DevExpress text editor with a caption label and a long-text label,
' where typed short text is resolved against a DataTable whose column 0 is the ID, column 1 the
' short text and an optional column 2 the long text. The table comes from ValueDataTable, or
' Checkdt builds it from _col, after the ValueDataSource event lets the host reload it. Enter,
' Tab, focus loss and the Fill methods all go through Valid, which matches the input, sets
' ValueID/Value/ValueLong and raises ValueChanging then ValueChanged, so the host can roll back
' with e.Cancel or ValueCancel. A lone Ctrl tap, a double-click or a caption click runs PressCtrl,
' which hands control to a ValuePressCtrl handler or opens a GridHelp picker. Layout, fonts and
' the shared context menu come from WfpControls helpers.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraEditors


Partial Public Class WfpHelpEdit
    Inherits XtraUserControl
    Implements IWfpControls

    ''' <summary>
    ''' False until the constructor sets it after InitializeComponent. UpdateCaptionPosition,
    ''' UpdateSizeMode and SetFontValue check it, so property sets made while the designer code runs
    ''' never reach the WfpControls helpers.
    ''' </summary>
    Private ReadOnly _isInitialized As Boolean = False
    Private _valueEditorSize As WfpEditorSize
    Private _valueCaptionPosition As WfpCaptionPosition
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False
    Private _ValueCaption As String = "Caption"
    ''' <summary>
    ''' Cleared on every KeyDown and set by the Ctrl+C, Ctrl+X and Ctrl+V key presses. KeyUp opens
    ''' the picker on releasing Ctrl only while it is still False. Only these three shortcuts set
    ''' it, so releasing Ctrl after any other Ctrl combination still opens the picker.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Set True after a Tab that passed validation has moved focus on. The next successful
    ''' Validating then calls WfpControls.SetFocusOnSpeichern and clears it. Entering or focusing
    ''' the editor also clears it.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Reset to False just before ValueChanged is raised. A handler that calls ValueCancel sets it,
    ''' and Valid or PressCtrl then restore the previous ValueID.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' True while the Value setter writes teValue.Text, so EditValueChanged does not raise
    ''' ValueEditChanged. The setter raises that event itself, and only when the text really
    ''' changed.
    ''' </summary>
    Private _settingValue As Boolean
    ''' <summary>
    ''' Must be non-empty before ValueDataTable accepts a table. Setting it to "" also discards _dt.
    ''' </summary>
    Private _valueDataTableSQL As String = ""
    Private _dt As DataTable
    Private _bolEnter As Boolean = False
    ''' <summary>
    ''' When True, Valid accepts text that matches no row as free text and clears ValueID and
    ''' ValueLong.
    ''' </summary>
    Private _ValueManual As Boolean
    ''' <summary>
    ''' Set when the user changes the text by typing, cutting, pasting or pressing Delete. While
    ''' set, Valid does a real lookup instead of trusting the current ValueID, and a failed match
    ''' shows the error box. It is cleared after a successful validation or a picker selection.
    ''' </summary>
    Private _ValueKeyPress As Boolean
    Private _ValueAllowEmptyGrid As Boolean
    ''' <summary>
    ''' Chooses between plain = comparison and CurrentCultureIgnoreCase in the row scan of Valid.
    ''' </summary>
    Private _ValueCaseSensitive As Boolean
    Private _ValueAsComboBox As Boolean
    Private _ValueQuickEntry As Boolean
    ''' <summary>
    ''' A ValuePressCtrl handler writes "SHORT" or "ID" here. PressCtrl then re-validates by short
    ''' text or by ID. Any other value, including the "" set before the event, ends the Ctrl
    ''' handling without validation.
    ''' </summary>
    Private _ValuePressCtrlOK As String
    ''' <summary>
    ''' Passed to GridHelp.Run and read back afterwards, so the picker's state carries over from one
    ''' opening to the next.
    ''' </summary>
    Private _ValueModel As String = ""
    Private _SkinName As String = ""
    Private _Language As String = "DE"
    ''' <summary>
    ''' Checkdt copies these entries into a table with ID, Kurz and Lang columns whenever the
    ''' working table has no rows.
    ''' </summary>
    Private _col As dtCollection = New dtCollection
    ''' <summary>
    ''' The three delegates are optional. When one is Nothing, ContextMenuOpening hides the matching
    ''' menu item.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate
    Private _ValueLocParentControlName As String = ""
    Private _ValueLocCaptionStringId As Integer = -1

    <Browsable(False)>
    Public Event ValueEditChanged As IWfpControls.ValueEditChangedEventHandler Implements IWfpControls.ValueEditChanged
    Public Event ValueChanged As IWfpControls.ValueChangedEventHandler Implements IWfpControls.ValueChanged
    ''' <summary>
    ''' The argument is passed ByRef. A handler can set e.Cancel so that Valid restores the old ID,
    ''' text and long text.
    ''' </summary>
    Public Event ValueChanging(ByRef e As ucHelp.ValueEventArgs)
    Public Event ValuePressCtrl As IWfpControls.ValuePressCtrlEventHandler Implements IWfpControls.ValuePressCtrl
    Public Event ValuePressEnter As IWfpControls.ValuePressEnterEventHandler Implements IWfpControls.ValuePressEnter
    Public Event ValuePressTab As IWfpControls.ValuePressTabEventHandler Implements IWfpControls.ValuePressTab
    Public Event ValueKeyPress As IWfpControls.ValueKeyPressEventHandler Implements IWfpControls.ValueKeyPress
    ''' <summary>
    ''' Raised at the start of every Checkdt call so a handler can reload ValueDataTable before each
    ''' lookup. If any handler is attached, PressCtrl also clears ValueDataTableSQL after
    ''' ValuePressCtrl, which drops the cached table.
    ''' </summary>
    Public Event ValueDataSource()

    ''' <summary>
    ''' Changing it reruns UpdateSizeMode; 0 by default.
    ''' </summary>
    Private _valueCustomWidth As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first because the handlers and menus attach to teValue and
    ''' lcCaption. Defaults are stored before _isInitialized becomes True so that the final
    ''' UpdateSizeMode and UpdateCaptionPosition calls see them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _valueEditorSize = WfpEditorSize.Long
        _valueCaptionPosition = WfpCaptionPosition.Left
        _isInitialized = True
        WfpControls.InitCommonProperties(Me)
        ' One strip instance is shared by the editor and the caption. ContextMenuOpening tells
        ' them apart by its SourceControl.
        Dim contextMenu As ContextMenuStrip = WfpControls.ExtendWithContextMenu()
        AddHandler contextMenu.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf ClickHandler
        teValue.ContextMenuStrip = contextMenu
        lcCaption.ContextMenuStrip = contextMenu
        UpdateSizeMode()
        UpdateCaptionPosition()
    End Sub

    ''' <summary>
    ''' Dispatches on the item name. Cut, copy and paste send the keyboard shortcuts to the focused
    ''' control, so the editor's own KeyPress rules apply (for example, Ctrl+X and Ctrl+V are
    ''' swallowed when locked). The remaining items call delegates whose items are shown only when
    ''' the delegate is set.
    ''' </summary>
    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Dim itm As ToolStripItem = CType(e.ClickedItem, ToolStripItem)

        Select Case itm.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                _FormToolTip(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem(Me, Me.ValueCaption)
        End Select
    End Sub

    ''' <summary>
    ''' The sender is the shared strip, and its SourceControl is read late-bound. The first three
    ''' items are treated as the clipboard entries: hidden on the caption, and on the editor shown
    ''' only while enabled.
    ''' </summary>
    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        If sender.sourcecontrol.name = lcCaption.Name Then
            lcCaption.ContextMenuStrip.Items(0).Visible = False
            lcCaption.ContextMenuStrip.Items(1).Visible = False
            lcCaption.ContextMenuStrip.Items(2).Visible = False
            lcCaption.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            lcCaption.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            lcCaption.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)
            ' The caption menu is cancelled when neither the tooltip nor the custom-string
            ' delegate is set. A help delegate alone does not keep it open.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then e.Cancel = True
        Else
            teValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
            teValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled
            teValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled
            teValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            teValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            teValue.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

            If _ValueEnabled Then
                ' True when nothing is selected, which disables the first two items. The first is
                ' also disabled while locked.
                Dim nix As Boolean = String.IsNullOrEmpty(teValue.SelectedText)
                teValue.ContextMenuStrip.Items(0).Enabled = (Not nix) And (Not _ValueLock)
                teValue.ContextMenuStrip.Items(1).Enabled = (Not nix)
                ' The third item is enabled only when the clipboard holds text and the control is
                ' not locked.
                Dim clipboardempty As Boolean = String.IsNullOrEmpty(Clipboard.GetText)
                teValue.ContextMenuStrip.Items(2).Enabled = (Not clipboardempty) And (Not _ValueLock)
            End If
            ' A disabled editor with neither delegate set shows no menu at all.
            If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' Size, MinimumSize and MaximumSize are shadowed only to hide them from the property grid and
    ''' from serialization. Get and set pass straight through to the base control.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MinimumSize() As Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MaximumSize() As Size
        Get
            Return MyBase.MaximumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MaximumSize = value
        End Set
    End Property


    <Category("WfpControlLib"),
     Browsable(True),
     DefaultValue(WfpCaptionPosition.Left),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition As WfpCaptionPosition Implements IWfpControls.ValueCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(value As WfpCaptionPosition)
            ' Equal values are ignored. A change reruns size mode before caption position.
            If _valueCaptionPosition <> value Then
                _valueCaptionPosition = value
                UpdateSizeMode()
                UpdateCaptionPosition()
            End If
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(False),
     DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As SuperToolTip Implements IWfpControls.ValueSuperTip
        Set(value As SuperToolTip)
            ' The same tip is assigned to both the caption and the editor.
            lcCaption.SuperTip = value
            teValue.SuperTip = value
        End Set
    End Property

    <Category("WfpControlLib"),
     DefaultValue("Caption")>
    Public Property ValueCaption() As String Implements IWfpControls.ValueCaption
        Get
            Return _ValueCaption
        End Get
        Set(value As String)
            ' The stored caption and the label text are kept in step. ClickHandler passes
            ' ValueCaption to the help delegate.
            _ValueCaption = value
            lcCaption.Text = value
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(True),
     DefaultValue(WfpEditorSize.Long),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize As WfpEditorSize Implements IWfpControls.ValueEditorSize
        Get
            Return _valueEditorSize
        End Get
        Set(value As WfpEditorSize)
            ' Caption position is recomputed only when switching to Custom. Other size changes
            ' rerun size mode alone.
            If _valueEditorSize <> value Then
                _valueEditorSize = value
                UpdateSizeMode()
                If _valueEditorSize = WfpEditorSize.Custom Then
                    UpdateCaptionPosition()
                End If
            End If
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(True),
     DefaultValue(0),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth As Integer Implements IWfpControls.ValueCustomWidth
        Get
            Return _valueCustomWidth
        End Get
        Set(value As Integer)
            If _valueCustomWidth <> value Then
                _valueCustomWidth = value
                UpdateSizeMode()
            End If
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(False)>
    Public ReadOnly Property Editor As System.Windows.Forms.Control Implements IWfpControls.Editor
        Get
            Return teValue
        End Get
    End Property

    <Category("WfpControlLib"),
    Browsable(False)>
    Public ReadOnly Property Label As LabelControl Implements IWfpControls.Label
        Get
            Return lcCaption
        End Get
    End Property

    ''' <summary>
    ''' The getter returns ValueID, while the setter assigns the displayed Value. After a set,
    ''' reading back gives the ID, not the text just written.
    ''' </summary>
    <DefaultValue(""),
     Category("WfpControlLib"),
     Browsable(False),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Object Implements IWfpControls.ValueEdit
        Get
            Return ValueID
        End Get
        Set(value As Object)
            Me.Value = value
        End Set
    End Property

    <Category("WfpControlLib"),
     DefaultValue(False)>
    Public Property ValueLock() As Boolean Implements IWfpControls.ValueLock
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            ' Locking also removes both tab stops and makes the editor read-only. SetFontValue
            ' then restyles the text.
            _ValueLock = value
            Me.TabStop = Not _ValueLock
            teValue.TabStop = Not _ValueLock
            teValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <Category("WfpControlLib"),
     DefaultValue(False)>
    Public Property ValueRequired() As Boolean Implements IWfpControls.ValueRequired
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(False),
     DefaultValue(True)>
    Public Property ValueEnabled() As Boolean Implements IWfpControls.ValueEnabled
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property

    <Category("WfpControlLib"),
     DefaultValue("")>
    Public Property ValueCaptionToolTip() As String Implements IWfpControls.ValueCaptionToolTip
        Get
            Return lcCaption.ToolTip
        End Get
        Set(ByVal value As String)
            lcCaption.ToolTip = value
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(False),
     DefaultValue("")>
    Public Property ValueLocParentControlName As String Implements IWfpControls.ValueLocParentControlName
        Get
            Return _ValueLocParentControlName
        End Get
        Set(ByVal value As String)
            _ValueLocParentControlName = value
        End Set
    End Property

    <Category("WfpControlLib"),
     Browsable(False),
     DefaultValue(-1)>
    Public Property ValueLocCaptionStringId As Integer Implements IWfpControls.ValueLocCaptionStringId
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set(ByVal value As Integer)
            _ValueLocCaptionStringId = value
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     Browsable(False),
     DefaultValue("")>
    Public Property ValueDataTableSQL() As String
        Get
            Return _valueDataTableSQL
        End Get
        Set(ByVal value As String)
            ' Setting "" discards the cached table. PressCtrl relies on this to force the next
            ' Checkdt to start empty.
            _valueDataTableSQL = value
            If value = "" Then _dt = Nothing
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     Browsable(False),
     DefaultValue(GetType(DataTable), "Nothing")>
    Public Property ValueDataTable() As DataTable
        Get
            Return _dt
        End Get
        Set(ByVal value As DataTable)
            ' Nothing is ignored, so this setter cannot clear the table; use ValueDataTableSQL =
            ' "" for that. A table is refused with a message box unless ValueDataTableSQL is
            ' already set, so set the SQL first.
            If Not IsNothing(value) Then
                If _valueDataTableSQL = "" Then
                    MsgBox("use VallevelPro.DataLogicLayer.C_Data.uchSQL for fill " & Name)
                    Exit Property
                End If
                _dt = value
            End If
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     Browsable(False),
     DefaultValue("")>
    Public WriteOnly Property ValuePressCtrlOK() As String
        Set(ByVal value As String)
            _ValuePressCtrlOK = value
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     DefaultValue(False)>
    Public Property ValueManual() As Boolean
        Get
            Return _ValueManual
        End Get
        Set(ByVal value As Boolean)
            _ValueManual = value
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     DefaultValue(False)>
    Public Property ValueAllowEmptyGrid() As Boolean
        Get
            Return _ValueAllowEmptyGrid
        End Get
        Set(ByVal value As Boolean)
            _ValueAllowEmptyGrid = value
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
    DefaultValue(False)>
    Public Property ValueAsComboBox() As Boolean
        Get
            Return _ValueAsComboBox
        End Get
        Set(ByVal value As Boolean)
            _ValueAsComboBox = value
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     DefaultValue("")>
    Public Property Value() As String
        Get
            ' Value is the short text shown in the editor. ValueID lives in its Tag and ValueLong
            ' in lcValueLong.
            Return teValue.Text
        End Get
        Set(ByVal value As String)
            ' The old text is compared before it is overwritten, so ValueEditChanged fires only on
            ' a real change.
            Dim changeEvent As Boolean = teValue.Text <> value
            _settingValue = True
            teValue.Text = value
            _settingValue = False
            ' Empty text clears the ID and the long text together. The ValueLong setter already
            ' blanks itself because teValue.Text is now "".
            If value = "" Then
                ValueID = ""
                ValueLong = ""
            End If
            SetFontValue()
            ' The full text is shown as a tooltip only when its best width exceeds the editor
            ' width, that is, when it is cut off.
            teValue.ToolTip = If(teValue.CalcBestSize.Width > teValue.Width, value, "")
            If changeEvent Then RaiseEvent ValueEditChanged()
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     DefaultValue("")>
    Public Property ValueID() As String
        Get
            ' The Tag starts as Nothing. It is normalized to "" here so that callers can compare
            ' against "" safely.
            If teValue.Tag Is Nothing Then teValue.Tag = ""
            Return (CStr(teValue.Tag))
        End Get
        Set(ByVal value As String)
            teValue.Tag = value
        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     DefaultValue("")>
    Public Property ValueLong() As String
        Get
            ' The long text follows the short text: whenever the editor is empty it reads as "",
            ' whatever the label still holds.
            If teValue.Text = "" Then
                Return ""
            Else
                Return lcValueLong.Text
            End If
        End Get
        Set(value As String)
            ' A value written while the editor is empty is discarded. Callers must set Value
            ' before ValueLong.
            If teValue.Text = "" Then
                lcValueLong.Text = ""
            Else
                lcValueLong.Text = value
            End If

            lcValueLong.ToolTip = lcValueLong.Text

        End Set
    End Property

    <Category("WfpControlLib-HelpEdit"),
     DefaultValue(False)>
    Public Property ValueQuickEntry() As Boolean
        Get
            Return _ValueQuickEntry
        End Get
        Set(ByVal value As Boolean)
            _ValueQuickEntry = value
        End Set
    End Property

    ''' <summary>
    ''' These setters store the host's delegates, which ClickHandler calls and ContextMenuOpening
    ''' checks for Nothing.
    ''' </summary>
    Public Sub SetToolTipDelegate(toolTip As ToolTipDelegate) Implements IWfpControls.SetToolTipDelegate
        _FormToolTip = toolTip
    End Sub

    Public Sub SetCustStringDelegate(custString As CustStringDelegate) Implements IWfpControls.SetCustStringDelegate
        _FormCustString = custString
    End Sub

    Public Sub SetHelpSystemDelegate(custString As HelpSystemDelegate) Implements IWfpControls.SetHelpSystemDelegate
        _HelpSystem = custString
    End Sub

    Private Sub UpdateCaptionPosition()
        ' The guard makes calls during InitializeComponent, before the constructor finishes, do
        ' nothing.
        If _isInitialized AndAlso teValue IsNot Nothing Then
            WfpControls.UpdateCaptionPosition(Me)
        End If
    End Sub

    Private Sub UpdateSizeMode()
        If _isInitialized AndAlso teValue IsNot Nothing Then
            WfpControls.UpdateSizeMode(Me)
        End If
    End Sub

    Private Sub SetFontValue()
        If _isInitialized AndAlso teValue IsNot Nothing Then
            ' ValuePressCtrlEvent is the backing delegate of the event. It is non-null only when a
            ' handler is attached, and SetFontValue receives that as a styling flag.
            Dim setKeyPressFont As Boolean = ValuePressCtrlEvent IsNot Nothing
            WfpControls.SetFontValue(Me, setKeyPressFont)
        End If
    End Sub

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            ' Default dimensions come from the shared long-editor base width and base height.
            Return New Size(WfpControls.GetBaseWidthLong, WfpControls.GetBaseHeight)
        End Get
    End Property

#Region "Functions"
    ''' <summary>
    ''' Validates the current text with onlyCheck True, so text that matches no row is cleared
    ''' silently instead of showing the error box.
    ''' </summary>
    Public Sub ValueCheck()
        Dim i = ValueID
        Valid(True, "")
    End Sub

    ''' <summary>
    ''' Fills from the table only when it has exactly one row. Otherwise the current values stay as
    ''' they are.
    ''' </summary>
    Public Sub ValueFillDefaultOne()
        Valid(True, "FILLONLYONE")
    End Sub

    ''' <summary>
    ''' Always takes the table's first row.
    ''' </summary>
    Public Sub ValueFillFirstOne()
        Valid(True, "FILLFIRST")
    End Sub

    ''' <summary>
    ''' Takes the first row whose standard-flag column is True. With no such column it falls back to
    ''' the first row.
    ''' </summary>
    Public Sub ValueFillDefault()
        Valid(True, "FILLDEFAULT")
    End Sub

    ''' <summary>
    ''' The ID must be stored before Valid runs, because the FILLBYID branch looks it up in column
    ''' 0.
    ''' </summary>
    Public Sub ValueFillByID(_valueID As String)
        ValueID = _valueID
        Valid(True, "FILLBYID")
    End Sub

    ''' <summary>
    ''' The order matters. For example, ValueFill("5", "AB", "Alpha") sets the text before the long
    ''' text; the reverse order would hit the ValueLong setter while the text is empty and lose
    ''' "Alpha".
    ''' </summary>
    Public Sub ValueFill(_valueID As String, _value As String, _valueLong As String)
        ValueID = _valueID
        Value = _value
        ValueLong = _valueLong
    End Sub

    ''' <summary>
    ''' A disabled control hands the double-click to WfpControls.SetPressOnBearbeiten. Otherwise it
    ''' opens the lookup like a Ctrl tap.
    ''' </summary>
    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles teValue.DoubleClick
        If Not _ValueEnabled Then
            WfpControls.SetPressOnBearbeiten(Me)
            Exit Sub
        End If

        PressCtrl()
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles teValue.Enter
        _bolPressTab = False
        ' A disabled or locked editor passes focus to the caption label, so its text cannot be
        ' edited.
        If Not _ValueEnabled Or _ValueLock Then
            lcCaption.Focus()
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles teValue.GotFocus

        ' TopLevelControl is set only once the editor sits in a window. Selecting all lets the
        ' first keystroke replace the old text.
        If Not IsNothing(CType(sender, TextEdit).TopLevelControl) Then
            _bolPressTab = False
            teValue.SelectAll()
        End If

    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles teValue.KeyPress
        Select Case e.KeyChar
            ' Enter validates with onlyCheck False. Unmatched, edited text shows the error and
            ' returns False, and the key then does nothing more.
            Case ChrW(13)
                If _ValueLock Or Not _ValueEnabled Then 'Enter
                    e.Handled = True
                    Exit Sub
                End If

                Dim OK As Boolean = True
                Dim lockwarning As Boolean = _ValueLock

                If Not lockwarning Then
                    e.Handled = True

                    OK = Valid(False, "")
                End If
                If OK Then
                    ' With no ValuePressEnter handler, Enter is turned into a Tab. ProcessTabKey
                    ' then validates again and moves focus.
                    If ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                        Exit Sub
                    End If
                    If Not lockwarning Then RaiseEvent ValuePressEnter()

                End If
            ' Copy marks a Ctrl shortcut but is allowed even when locked, disabled or in combo-box
            ' mode.
            Case ChrW(3) 'Strg+C
                bolPressCtrl = True
            Case ChrW(24) 'Strg+X
                ' Cut and paste change the text, so they are blocked when locked, disabled or in
                ' combo-box mode. Otherwise they mark the text as user-edited.
                If _ValueLock Or Not _ValueEnabled Or _ValueAsComboBox Then 'Strg+X
                    e.Handled = True
                    Exit Sub
                End If
                bolPressCtrl = True
                _ValueKeyPress = True
            Case ChrW(22) 'Strg+V
                If _ValueLock Or Not _ValueEnabled Or _ValueAsComboBox Then
                    e.Handled = True
                    Exit Sub
                End If
                bolPressCtrl = True
                _ValueKeyPress = True
            Case Else
                ' In combo-box mode no character can be typed; the value can only come from the
                ' picker or be cleared.
                If _ValueLock Or Not _ValueEnabled Or _ValueAsComboBox Then
                    e.Handled = True
                    Exit Sub
                End If
                ' Only printable characters (code above 31) reach ValueKeyPress. A handler can set
                ' e.Handled to reject the key, and the text then does not count as edited.
                If Asc(e.KeyChar) > 31 Then
                    If ValueKeyPressEvent IsNot Nothing Then
                        RaiseEvent ValueKeyPress(e)
                    End If
                End If
                If Not e.Handled Then _ValueKeyPress = True
        End Select
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles teValue.KeyDown
        ' Reset on every key down, so only a shortcut typed during this Ctrl press can stop KeyUp
        ' from opening the picker.
        bolPressCtrl = False
        If e.KeyCode = Keys.Delete Then
            If _ValueLock Or Not _ValueEnabled Then
                e.Handled = True
                Exit Sub
            End If

            ' Delete raises no KeyPress, so it is marked as an edit here. In combo-box mode,
            ' Delete and Backspace clear the whole value instead of removing characters.
            If _ValueAsComboBox Then
                e.Handled = True
                Value = ""
                Exit Sub
            End If
            _ValueKeyPress = True
        ElseIf e.KeyCode = Keys.Back Then
            If _ValueLock Or Not _ValueEnabled Then
                e.Handled = True
                Exit Sub
            End If

            If _ValueAsComboBox Then
                e.Handled = True
                Value = ""
                Exit Sub
            End If
        End If
    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles teValue.KeyUp

        ' Example: Ctrl down, then up, with no other key leaves the flag False and opens the
        ' picker. Ctrl+C sets the flag in KeyPress, so releasing Ctrl afterwards does not.
        If Not bolPressCtrl Then
            If e.KeyCode = Keys.ControlKey Then
                If Not _ValueLock And _ValueEnabled Then
                    PressCtrl()
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles teValue.Validating

        ' Locked controls skip validation. On failure, e.Cancel keeps focus in the editor.
        If Not _ValueLock Then
            If Valid(False, "") Then
                If _bolPressTab Then
                    WfpControls.SetFocusOnSpeichern(Me)
                    _bolPressTab = False
                End If
            Else
                e.Cancel = True
                Dim pt As Point = Point.Empty
                Dim c As Object = Me
                ' Adds up the Location of this control and of each ancestor up to the one without
                ' a parent.
                Do Until IsNothing(c.Parent)
                    pt += CType(CType(c.location, Point), Size)
                    c = c.Parent
                Loop
                ' The mouse cursor is moved to that sum plus the parent form location, the editor
                ' offset and a fixed adjustment. DoEvents lets the move be processed at once.
                System.Windows.Forms.Cursor.Position = Me.ParentForm.Location + CType(pt, Size) + CType(teValue.Location, Size) + CType(New Point(7, -8), Size)
                Application.DoEvents()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Action picks the lookup mode: FILLBYID, FILLDEFAULT/FILLONLYONE/FILLFIRST, ID, or ""/SHORT.
    ''' onlyCheck picks what happens when nothing matches. The return value tells whether the value
    ''' was accepted; callers use it to decide whether focus may leave.
    ''' </summary>
    Private Function Valid(ByVal onlyCheck As Boolean, ByVal Action As String) As Boolean
        Dim i As Integer
        Dim myExists As Boolean
        Dim bRet As Boolean = False
        ' Snapshots the ID, the editor's previous text and the long text before any branch changes
        ' them. This snapshot is used for rollback and is passed to ValueChanging.
        Dim e As New ucHelp.ValueEventArgs(ValueID, CStr(teValue.OldEditValue), lcValueLong.Text)
        Dim origValueID As String = ValueID
        Select Case Action
            Case "FILLBYID"
                bRet = True
                Dim dt As DataTable = Checkdt()
                ' Always returns True. Example: with a String ID column and ValueID "A7", the
                ' filter is "ID = 'A7'". Any other match count than exactly one clears ValueID but
                ' leaves the text.
                If dt.Rows.Count > 0 And ValueID <> "" Then
                    Dim drs As DataRow() = dt.Select(String.Format("{0} = {1}", dt.Columns(0).ColumnName, If(dt.Columns(0).DataType.Name = "String", "'" & ValueID & "'", ValueID)))
                    If drs.Length = 1 Then
                        Value = drs(0)(1)
                        If dt.Columns.Count > 2 Then
                            ValueLong = drs(0)(2)
                        Else
                            ValueLong = ""
                        End If
                    Else
                        ValueID = ""
                    End If
                End If
                dt = Nothing
            Case "FILLDEFAULT", "FILLONLYONE", "FILLFIRST" 'mindestes eine
                ' These fill actions always succeed. An empty table clears all three values.
                bRet = True
                Dim dt As DataTable = Checkdt()
                With dt
                    If .Rows.Count = 0 Then
                        ValueID = ""
                        Value = ""
                        ValueLong = ""
                    Else
                        Dim rowValueDefault As DataRow = Nothing
                        Dim ID_StandartFieldName As String

                        ID_StandartFieldName = ""
                        ' The first flag column found, in this order, is used for FILLDEFAULT.
                        If .Columns.Contains("_STANDART") Then
                            ID_StandartFieldName = "_STANDART"
                        ElseIf .Columns.Contains("STANDART_") Then
                            ID_StandartFieldName = "STANDART_"
                        ElseIf .Columns.Contains("STANDART") Then
                            ID_StandartFieldName = "STANDART"
                        ElseIf .Columns.Contains("STANDARD") Then
                            ID_StandartFieldName = "STANDARD"
                        End If
                        ' FILLDEFAULT skips rows whose flag is null. FILLONLYONE picks nothing
                        ' unless there is exactly one row. The final Else is reached only by
                        ' FILLDEFAULT without a flag column and takes the first row.
                        If Action = "FILLFIRST" Then
                            rowValueDefault = .Rows(0)
                        ElseIf Action = "FILLDEFAULT" AndAlso ID_StandartFieldName <> "" Then
                            rowValueDefault = (From r In dt _
                                   Select r _
                                   Where Not IsDBNull(r.Field(Of Nullable(Of Boolean))(ID_StandartFieldName)) AndAlso
                                   r.Field(Of Nullable(Of Boolean))(ID_StandartFieldName) = True).FirstOrDefault
                        ElseIf Action = "FILLONLYONE" Then
                            If .Rows.Count = 1 Then rowValueDefault = .Rows(0)
                        Else
                            rowValueDefault = .Rows(0)
                        End If

                        ' When no row was chosen, the current ID, text and long text are left
                        ' unchanged.
                        If Not rowValueDefault Is Nothing Then
                            ValueID = rowValueDefault.Item(0).ToString
                            Value = rowValueDefault.Item(1).ToString
                            If .Columns.Count > 2 Then
                                ValueLong = rowValueDefault.Item(2).ToString
                            Else
                                ValueLong = ""
                            End If
                        End If
                    End If
                End With
                dt = Nothing
            Case "ID"
                ' The ID branch is reached from PressCtrl after a handler set ValuePressCtrlOK to
                ' "ID". An empty ID clears Value through its property descriptor, so the setter
                ' runs. Otherwise any matching row succeeds, using the first match.
                If ValueID = "" Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    bRet = True
                Else
                    Dim dt As DataTable = Checkdt()
                    If dt.Rows.Count > 0 Then
                        Dim drs As DataRow() = dt.Select(String.Format("{0} = {1}", dt.Columns(0).ColumnName, ValueID))
                        If drs.Length > 0 Then
                            Value = drs(0)(1).ToString
                            If dt.Columns.Count > 2 Then
                                ValueLong = drs(0)(2).ToString
                            Else
                                ValueLong = ""
                            End If
                            bRet = True
                        End If
                    End If
                    dt = Nothing
                End If
            Case "", "SHORT"
                ' Empty text is always valid and clears the value.
                If Value = "" Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    bRet = True
                    Exit Select
                Else
                    Dim dt As DataTable = Checkdt()
                    If dt.Rows.Count > 0 Then
                        ' Fast path for Action "" only: when the user has not edited and an ID is
                        ' set, the value is accepted if that ID's row still shows the same short
                        ' text. Example: ID 5 loaded with text "AB", then tabbed through, is
                        ' accepted without a scan.
                        If Action = "" AndAlso (Not _ValueKeyPress And ValueID <> "") Then
                            Dim drs As DataRow() = dt.Select(String.Format("{0} = {1}", dt.Columns(0).ColumnName, If(dt.Columns(0).DataType.Name = "String", "'" & ValueID & "'", ValueID)))
                            bRet = drs.Length <> 0 AndAlso drs(0)(1).ToString = teValue.Text
                        End If
                        If Not bRet Then

                            ' Tables above 100 rows first try a DataTable.Select on column 1, and
                            ' only for text made of digits and spaces. A non-String column also
                            ' rules out spaces. Example: "123" on a String column gives "[Kurz] =
                            ' '123'".
                            If dt.Rows.Count > 100 Then
                                myExists = True
                                For i = 1 To Len(Value)
                                    Select Case Mid(Value, i, 1)
                                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", " "
                                        Case Else
                                            myExists = False
                                            Exit For
                                    End Select
                                Next

                                If myExists AndAlso (dt.Columns(1).DataType.Name = "String" OrElse Not Value.Contains(" ")) Then
                                    Dim drs As DataRow() = dt.Select(String.Format("[{0}] = {1}", dt.Columns(1).ColumnName, IIf(dt.Columns(1).DataType.Name = "String", "'" & Value & "'", Value)))
                                    ' Select comparisons can ignore case, so the row's text must
                                    ' also equal the editor text exactly before the row is
                                    ' accepted.
                                    bRet = drs.Length <> 0 AndAlso drs(0)(1).ToString = teValue.Text
                                    If bRet Then
                                        ValueID = drs(0)(0).ToString
                                        Value = drs(0)(1).ToString
                                        If dt.Columns.Count > 2 Then
                                            ValueLong = drs(0)(2).ToString
                                        Else
                                            ValueLong = ""
                                        End If
                                    End If
                                End If
                            End If

                            If Not bRet Then

                                ' Linear scan for the first row whose column 1 matches the text.
                                ' With ValueQuickEntry, the last column also matches; for ID,
                                ' short and long columns, typing the long text finds the row. A
                                ' hit replaces the text with the row's short text.
                                For i = 0 To dt.Rows.Count - 1
                                    myExists = False
                                    If If(_ValueCaseSensitive, dt.Rows(i).Item(1).ToString = Value, dt.Rows(i).Item(1).ToString.Equals(Value, StringComparison.CurrentCultureIgnoreCase)) Then
                                        myExists = True
                                    ElseIf _ValueQuickEntry AndAlso IIf(_ValueCaseSensitive, dt.Rows(i).Item(dt.Columns.Count - 1).ToString = Value, dt.Rows(i).Item(dt.Columns.Count - 1).ToString.Equals(Value, StringComparison.CurrentCultureIgnoreCase)) Then
                                        myExists = True
                                    Else
                                        myExists = False
                                    End If
                                    If myExists Then
                                        ValueID = dt.Rows(i).Item(0).ToString
                                        Value = dt.Rows(i).Item(1).ToString
                                        If dt.Columns.Count > 2 Then
                                            ValueLong = dt.Rows(i).Item(2).ToString
                                        Else
                                            ValueLong = ""
                                        End If
                                        bRet = True
                                        Exit For
                                    End If

                                Next
                            End If
                        End If
                    End If
                    dt = Nothing
                End If
            ' Unknown actions leave bRet False and fall into the failure handling below.
            Case Else
        End Select

        If bRet = False Then
            ' Manual mode keeps unmatched text as free text. The placeholder old ID always differs
            ' from the now-empty ValueID, so the change events below fire.
            If _ValueManual Then
                ValueID = ""
                ValueLong = ""
                e = New ucHelp.ValueEventArgs("-----------------------------------", e.oldValue, e.oldValueLong)
                bRet = True
            Else
                ' onlyCheck callers get the value cleared silently and success reported.
                If onlyCheck Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    bRet = True
                Else
                    ' Text the user did not edit is accepted as it is. Only edited text that fails
                    ' shows the error box and returns False.
                    If _ValueKeyPress = False Then
                        bRet = True
                    Else
                        ucMssgBox.v("Der eingetragene Wert ist ungültig!" & vbCrLf & "Oder: Es sind keine Werte auswählbar!" & If(lcCaption.Text = "", "", vbCrLf & "[" & lcCaption.Text & "]"), "", ucMssgBox.ucMssgBoxTyp.Fehler, _Language, "", 100)
                    End If
                End If
            End If
        Else
            ' A successful validation clears the edited flag, so the next pass can use the fast
            ' path.
            _ValueKeyPress = False
        End If

        SetFontValue()

        ' Change events fire only for accepted values, and only when the ID changed or the action
        ' was ID or SHORT.
        If (e.oldValueID <> ValueID Or Action = "ID" Or Action = "SHORT") And bRet Then
            _ValueCancel = False
            e.Cancel = False
            RaiseEvent ValueChanging(e)
            ' A cancelled ValueChanging restores the ID, text and long text. The ID is set first
            ' because assigning an empty old text clears it again.
            If e.Cancel Then
                ValueID = origValueID
                Value = e.oldValue
                ValueLong = e.oldValueLong
            Else
                RaiseEvent ValueChanged()
                ' A ValueChanged handler that calls ValueCancel makes the call fail. The ID and
                ' long text are restored, but the text is not.
                bRet = Not _ValueCancel
                If Not bRet Then
                    ValueID = origValueID
                    ValueLong = e.oldValueLong
                End If
            End If
        End If

        Valid = bRet

    End Function

    ''' <summary>
    ''' Meant to be called from a ValueChanged handler. Valid and PressCtrl check the flag right
    ''' after raising that event.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()
        ' Does nothing while locked or disabled. The snapshot e holds the values to restore on
        ' cancel, and Checkdt runs first, raising ValueDataSource, even on the handler path.
        If Not _ValueLock And _ValueEnabled Then

            Dim e As New ucHelp.ValueEventArgs(ValueID, Value, ValueLong)
            Dim dt As DataTable = Checkdt()
            If ValuePressCtrlEvent IsNot Nothing Then
                ' Cleared first so that only a value written by this handler call counts.
                _ValuePressCtrlOK = ""
                RaiseEvent ValuePressCtrl()

                ' With a data-source handler attached, clearing the SQL drops _dt, so the next
                ' Checkdt starts empty.
                If ValueDataSourceEvent IsNot Nothing Then
                    ValueDataTableSQL = ""
                End If

                Select Case _ValuePressCtrlOK
                    Case "SHORT", "ID"
                        If _ValuePressCtrlOK = "SHORT" Then
                            Call Valid(True, "SHORT")
                        ElseIf _ValuePressCtrlOK = "ID" Then
                            Call Valid(True, "ID")
                        End If
                        _ValuePressCtrlOK = ""
                        ' A ValueChanged handler that called ValueCancel during the re-validation
                        ' restores only the ID and keeps focus here.
                        If _ValueCancel Then
                            ValueID = e.oldValueID
                            teValue.Focus()
                        Else
                            If ValuePressEnterEvent Is Nothing Then
                                teValue.Focus()
                                SendKeys.Send("{TAB}")
                            Else
                                RaiseEvent ValuePressEnter()
                            End If
                            Exit Sub
                        End If
                End Select
            Else
                ' An empty table (unless ValueAllowEmptyGrid is set) shows an info box and moves
                ' on as Enter would, without opening the picker.
                If dt.Rows.Count = 0 And Not _ValueAllowEmptyGrid Then
                    ucMssgBox.v("Die Auswahl enthält keine Werte.", "", ucMssgBox.ucMssgBoxTyp.Info, _Language, "", 100)
                    If ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                    Exit Sub
                End If
                Dim LongForm As New GridHelp
                If _SkinName <> "" Then LongForm.SkinName = _SkinName
                ' The picker receives the current ID, the table, the saved model, the top-level
                ' window bounds and this control's screen position. A true result means a row was
                ' chosen.
                If CBool(LongForm.Run(_Language, lcCaption.Text, ValueID, dt, _ValueModel, Me.TopLevelControl.Left, Me.TopLevelControl.Top, Me.TopLevelControl.Height, Me.TopLevelControl.Width, Me.Parent.PointToScreen(Me.Location).X, Me.Parent.PointToScreen(Me.Location).Y, 100)) Then
                    teValue.Focus()

                    ' A picked row counts as validated, not as typed, so the next Valid can take
                    ' the fast path.
                    _ValueKeyPress = False
                    ValueID = LongForm.ValueID
                    Value = LongForm.Value
                    ValueLong = LongForm.ValueLong

                    Dim bOK As Boolean = True, myActiveControl As Object = TopLevelControl
                    ' Events fire only when the ID changed. Here e.Cancel from ValueChanging is
                    ' not consulted; only ValueCancel from ValueChanged rolls back.
                    If e.oldValueID <> ValueID Then
                        If ValueChangingEvent IsNot Nothing Then
                            RaiseEvent ValueChanging(e)
                        End If
                        If ValueChangedEvent IsNot Nothing Then
                            _ValueCancel = False
                            RaiseEvent ValueChanged()
                            ' Pending messages from the handler are processed before _ValueCancel
                            ' is read.
                            System.Windows.Forms.Application.DoEvents()
                            bOK = Not _ValueCancel
                        End If
                    End If

                    If bOK Then
                        ' Walks down ActiveControl through nested XtraUserControl containers until
                        ' it reaches a WfpControlLib control or a plain control. Focus advances
                        ' only if that control is this one, so focus that a handler moved
                        ' elsewhere is not overridden.
                        If Not myActiveControl.ActiveControl Is Nothing Then
                            Dim MyCont = myActiveControl.ActiveControl
                            Do While MyCont.GetType().BaseType.Name = "XtraUserControl"
                                If MyCont.GetType().Namespace.StartsWith("WfpControlLib") Then Exit Do
                                MyCont = MyCont.activecontrol
                            Loop

                            If MyCont.name = Me.Name Then
                                If ValuePressEnterEvent Is Nothing Then
                                    SendKeys.Send("{TAB}")
                                Else
                                    RaiseEvent ValuePressEnter()
                                End If
                            End If
                        End If
                    Else
                        ' A cancelled pick restores only the ID. The text and long text keep the
                        ' picked row.
                        ValueID = e.oldValueID
                    End If

                End If
                ' The model is saved even when nothing was picked, and the form is disposed in
                ' both cases.
                _ValueModel = LongForm.ValueModel
                LongForm.Dispose()
            End If
        End If
    End Sub

    Private Function Checkdt() As DataTable
        ' Raising the event first lets a handler assign ValueDataTable before _dt is read.
        If ValueDataSourceEvent IsNot Nothing Then
            RaiseEvent ValueDataSource()
        End If

        Dim dt As DataTable
        ' Without a cached table, a new table is built on each call and is never stored in _dt.
        If _dt Is Nothing Then
            dt = New DataTable
        Else
            dt = _dt
        End If

        ' When the table has no rows, the columns are added once and each _col entry becomes one
        ' row. Example: _dt Nothing with two entries gives 3 columns and 2 rows. If _dt is set but
        ' empty, the rows go into that stored table itself.
        If dt.Rows.Count = 0 Then
            For ii = 0 To _col.Count - 1
                If ii = 0 Then
                    dt.Columns.Add("ID")
                    dt.Columns.Add("Kurz")
                    dt.Columns.Add("Lang")
                End If
                dt.Rows.Add()
                dt.Rows(ii)("ID") = _col(ii).ID
                dt.Rows(ii)("Kurz") = _col(ii).Value
                dt.Rows(ii)("Lang") = _col(ii).ValueLong
            Next
        End If
        Checkdt = dt
    End Function

    ''' <summary>
    ''' Tab validates unless locked. An invalid value returns True, which consumes the key and keeps
    ''' focus here. With a ValuePressTab handler, the handler decides navigation and the base method
    ''' never runs.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim IsValid = True
        If Not _ValueLock Then
            IsValid = Valid(False, "")
        End If

        If ValuePressTabEvent Is Nothing Then
            If IsValid Then
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
            Else
                _bolPressTab = False
                ProcessTabKey = True
            End If
        Else
            If IsValid Then
                RaiseEvent ValuePressTab(forward)
                ProcessTabKey = True
            Else
                _bolPressTab = False
                ProcessTabKey = True
            End If
        End If
    End Function

    Private Sub txtValue_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles teValue.InvalidValue
        ' Blanking the error text stops the editor from showing its own invalid-value message.
        e.ErrorText = ""
    End Sub

    Private Sub txtValue_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles teValue.EditValueChanged
        ' Edits made by the user raise ValueEditChanged here. Writes made by the Value setter are
        ' skipped because it raises the event itself.
        If Not _settingValue Then RaiseEvent ValueEditChanged()
    End Sub
#End Region
    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lcCaption.Click
        ' A caption click opens the lookup. PressCtrl itself refuses when locked or disabled.
        PressCtrl()
    End Sub

    Private Sub txtValueLong_Enter(sender As Object, e As EventArgs) Handles lcValueLong.Enter
        ' The long-text label follows the same rule as the editor: when disabled or locked, focus
        ' goes to the caption.
        If Not _ValueEnabled Or _ValueLock Then
            lcCaption.Focus()
        End If
    End Sub

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles teValue.MouseMove
        ' While the right button is held and the pointer leaves the editor's display area, the
        ' editor captures the mouse. It keeps receiving mouse messages until MouseUp releases the
        ' capture.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Not teValue.Capture Then
                If Not teValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then teValue.Capture = True
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles teValue.MouseUp
        teValue.Capture = False
    End Sub

End Class
