' Implements a lookup field as a user control: a caption label (lbHeader), a short-value editor
' (txtValue) whose Tag holds the row ID, and a long-text editor (txtValueLong). Lookup rows come
' from valueDataTable, which a ValueDataSource handler can refresh, or otherwise from the
' ValueColData collection, which Checkdt turns into ID, Kurz and Lang columns. In every row column
' 0 is the ID, column 1 the short value and column 2 the long text. Typed text is resolved against
' these rows by Valid on Enter, Tab and focus loss. A Ctrl key release, a double-click or a
' caption click runs PressCtrl instead, which either raises ValuePressCtrl or opens a GridHelp
' picker. Both paths raise a cancellable ValueChanging and then ValueChanged, and the caption
' fonts and layout are recomputed by SetFontValue and SetSizeValue whenever state or layout
' properties change.
Imports System.ComponentModel
Imports System.Windows.Forms


<System.ComponentModel.Designer(GetType(ucHelpDesigner))>
<DefaultEvent("ValueChanged")>
Partial Public Class ucHelp
    ''' <summary>
    ''' Raised both by the Value setter, when the new text differs from the old, and by txtValue's
    ''' EditValueChanged handler.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged()

    ''' <summary>
    ''' Snapshot of the ID, short value and long text taken before a change. It is passed ByRef to
    ''' ValueChanging, and when a handler sets Cancel, Valid and PressCtrl write these three values
    ''' back into the control.
    ''' </summary>
    Public Class ValueEventArgs
        Public ReadOnly Property oldValueID As String
            Get
                Return _oldValueID
            End Get
        End Property
        Public ReadOnly Property oldValue As String
            Get
                Return _oldValue
            End Get
        End Property
        Public ReadOnly Property oldValueLong As String
            Get
                Return _oldValueLong
            End Get
        End Property
        ''' <summary>
        ''' Valid sets this back to False before raising ValueChanging, so only the current
        ''' handler's decision counts.
        ''' </summary>
        Public Property Cancel As Boolean
            Get
                Return _Cancel
            End Get
            Set(value As Boolean)
                _Cancel = value
            End Set
        End Property
        Private ReadOnly _oldValueID As String = ""
        Private ReadOnly _oldValue As String = ""
        Private ReadOnly _oldValueLong As String = ""
        Private _Cancel As Boolean = False
        ''' <summary>
        ''' The old values can be set only here and are read-only afterwards. Valid builds a second
        ''' instance with a dash marker as ID for manual entries.
        ''' </summary>
        Sub New(ByVal pOldValueID As String, ByVal pOldValue As String, ByVal pOldValuelong As String)
            _oldValueID = pOldValueID
            _oldValue = pOldValue
            _oldValueLong = pOldValuelong
        End Sub
    End Class


    Public Event ValuePressEnter()
    Public Event ValuePressCtrl()
    Public Event ValueDataSource()
    ''' <summary>
    ''' Raised before ValueChanged with the pre-change snapshot. Setting e.Cancel restores all three
    ''' old values and suppresses ValueChanged.
    ''' </summary>
    Public Event ValueChanging(ByRef e As ValueEventArgs)
    Public Event ValueChanged()
    ''' <summary>
    ''' When a handler is attached, ProcessTabKey consumes the Tab key and raises this event instead
    ''' of doing the normal focus navigation.
    ''' </summary>
    Public Event ValuePressTab(ByVal forward As Boolean)
    ''' <summary>
    ''' Raised only for printable characters (code above 31). A handler that sets e.Handled keeps
    ''' the character out of the editor, and the keystroke is then not marked as typed.
    ''' </summary>
    Public Event ValueKeyPress(ByRef e As KeyPressEventArgs)

    ''' <summary>
    ''' The stored delegates drive the context menu: the TOOLTIP and CUST_STRING items are shown
    ''' only when the matching delegate is set, and they are called with the parent form name.
    ''' </summary>
    Public Sub ShowFormToolTip(compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub
    Public Sub ShowFormCustString(compare As CustStringDelegate)
        _FormCustString = compare
    End Sub

    Public Sub ShowHelpSystem(compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub


    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            ' The same super tooltip is shown on both the caption and the editor.
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property


    ''' <summary>
    ''' Fallback rows that Checkdt uses whenever the data table has no rows. It is serialized as
    ''' content so that items entered in the designer persist.
    ''' </summary>
    <Description("A collection containing information about each rows.")>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ValueColData() As dtCollection
        Get
            Return _col
        End Get
    End Property

    <Browsable(False)>
    <DefaultValue("")>
    Public Property valueDataTableSQL As String
        Set(value As String)
            _valueDataTableSQL = value
            ' Clearing the SQL also drops the cached table, so the next Checkdt falls back to
            ' ValueColData unless a ValueDataSource handler assigns a new table.
            If value = "" Then _dt = Nothing
        End Set
        Get
            Return _valueDataTableSQL
        End Get
    End Property

    <Browsable(False)>
    <DefaultValue(GetType(DataTable), "Nothing")>
    Public Property valueDataTable As DataTable
        Set(value As DataTable)
            ' A non-null table is stored only after valueDataTableSQL has been set. With an empty
            ' SQL a message naming the control is shown and the old table is kept. Assigning
            ' Nothing leaves the cached table as it is; only clearing the SQL removes it.
            If Not IsNothing(value) Then
                If _valueDataTableSQL = "" Then
                    MsgBox("use VallevelPro.DataLogicLayer.C_Data.uchSQL for fill " & Me.Name) : Exit Property
                Else
                    _dt = value
                End If
            End If
        End Set
        Get
            Return _dt
        End Get
    End Property
    Private _valueDataTableSQL As String = ""

    Private _dt As DataTable

    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValuePressCtrlOK() As String
        Set(value As String)
            ' A ValuePressCtrl handler writes "SHORT" or "ID" here to tell PressCtrl which Valid
            ' mode to run on the value the handler placed in the control. Any other value makes
            ' PressCtrl stop without validating.
            _ValuePressCtrlOK = value
        End Set
    End Property
    <Browsable(False)>
    <DefaultValue("")>
    Public Property ValueModel() As String
        Get
            ' Passed to GridHelp.Run and read back after the picker closes, so the picker's model
            ' carries over from one opening to the next.
            Return _ValueModel
        End Get
        Set(value As String)
            _ValueModel = value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property Language() As String
        Set(value As String)
            _Language = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set(value As Boolean)
            _ValueSizeLong = value
            ' Each layout property re-runs SetSizeValue, which applies the sizes through
            ' ucControls.SetSizeValue.
            SetSizeValue()
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(value As Boolean)
            _ValueCaptionOnTop = value
            ' Turning caption-on-top off forces the free width back to 0. Turning it on hides the
            ' long text and forces the caption visible, because the two layouts exclude each
            ' other.
            If value = False Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionVisible = True
            End If
            SetSizeValue()
        End Set
    End Property
    <DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(value As Integer)
            ' The width is kept only when the caption is on top or hidden; otherwise it is forced
            ' to 0. For example, setting 120 while the caption sits beside the editor stores 0.
            ' Because of this, set the caption properties before ValueWidth.
            If _ValueCaptionOnTop Or _ValueCaptionVisible = False Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property




    <DefaultValue(False)>
    Public Property ValueManual() As Boolean
        Get
            Return _ValueManual
        End Get
        Set(value As Boolean)
            ' When set, text that matches no row is accepted as a free entry: Valid clears the ID
            ' and long text and reports success instead of showing an error.
            _ValueManual = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueAllowEmptyGrid() As Boolean
        Get
            Return _ValueAllowEmptyGrid
        End Get
        Set(value As Boolean)
            ' When False, PressCtrl on an empty row set shows an information message and moves on
            ' instead of opening the picker.
            _ValueAllowEmptyGrid = value
        End Set
    End Property

    <DefaultValue("Caption")>
    Public Property ValueCaption As String
        Get
            Return Me.lbHeader.Text
        End Get
        Set(value As String)
            Me.lbHeader.Text = value
        End Set
    End Property


    <DefaultValue(True)>
    Public Property ValueCaptionVisible As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(value As Boolean)
            _ValueCaptionVisible = value
            ' Showing the caption resets the free width to 0. Hiding it also hides the long text
            ' and clears caption-on-top. Together the three setters keep two rules: caption-on-top
            ' implies a visible caption, and a nonzero width exists only when the caption is on
            ' top or hidden.
            If _ValueCaptionVisible = True Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property


    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return Me.lbHeader.ToolTip
        End Get
        Set(value As String)
            Me.lbHeader.ToolTip = value
        End Set
    End Property


    <Browsable(False)>
    <DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(value As Boolean)
            ' A disabled control only changes font and input handling here: typing is refused,
            ' focus is pushed to the caption, and a double-click goes to SetPressOnBearbeiten
            ' instead of the picker.
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(value As Boolean)
            ' While the control is required, enabled and unlocked, and the text is empty,
            ' SetFontValue draws the caption bold and underlined.
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            ' A locked control is removed from the tab order, both as the user control and as the
            ' editor, and the editor is made read-only. ProcessTabKey and Validating also skip
            ' Valid while it is locked.
            _ValueLock = value
            CType(Me.txtValue.Parent, ucHelp).TabStop = Not _ValueLock
            Me.txtValue.TabStop = Not _ValueLock
            _ValueLock = _ValueLock
            Me.txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueAsComboBox() As Boolean
        Get
            Return _ValueAsComboBox
        End Get
        Set(value As Boolean)
            ' In combo mode typed characters, Ctrl+X and Ctrl+V are refused, and Delete or
            ' Backspace clears the whole value.
            _ValueAsComboBox = value
        End Set
    End Property
    <DefaultValue("")>
    Public Property Value() As String
        Get
            Return txtValue.Text
        End Get
        Set(value As String)
            ' The change is detected before assigning so that ValueEditChanged is raised only when
            ' the text really differs.
            Dim ei As Boolean = Not (txtValue.Text = value)
            Me.txtValue.Text = value
            ' An empty short value never keeps a stale ID or long text.
            If value = "" Then
                ValueID = ""
                ValueLong = ""
            End If
            SetFontValue()
            ' The editor shows the full text as a tooltip only when the text is wider than the
            ' editor.
            txtValue.ToolTip = IIf(txtValue.CalcBestSize.Width > txtValue.Width, value, "")
            If ei Then RaiseEvent ValueEditChanged()
        End Set
    End Property
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As ValueDataHelp
        Get
            ' Each read returns a new object, so changing its fields does not affect the control;
            ' assign it back instead.
            Return New ValueDataHelp(ValueID, Value, ValueLong)
        End Get
        Set(v As ValueDataHelp)
            ' Nothing clears all three parts. Value is assigned before ValueLong because the
            ' ValueLong setter blanks the long text while the short text is empty. An empty
            ' v.Value also clears the ID that was just set.
            If v Is Nothing Then
                ValueID = ""
                Value = ""
                ValueLong = ""
            Else
                ValueID = v.ValueID
                Value = v.Value
                ValueLong = v.ValueLong
            End If
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueQuickEntry() As Boolean
        Get
            Return _ValueQuickEntry
        End Get
        Set(value As Boolean)
            ' With quick entry on, Valid also matches typed text against the last column of each
            ' row, not only the short value.
            _ValueQuickEntry = value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property SkinName As String
        Set(value As String)
            _SkinName = value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValueError As String
        Set(value As String)
            ' Shows the given text through the DevExpress error provider attached to the editor.
            DxErrorProvider1.SetError(txtValue, value)
        End Set
    End Property

    Public Sub ValueCheck()
        If ValueID = "" Then
        End If
        ' Uses the plain typed-text mode in check-only form, so text that matches nothing is
        ' cleared instead of raising an error message.
        Valid(True)
    End Sub
    Public Sub ValueFillDefaultOne()
        ' Fills the control only when the row set has exactly one row; otherwise the current value
        ' stays.
        Valid(True, "FILLONLYONE")
    End Sub
    Public Sub ValueFillFirstOne()
        ' Always takes the first row when there is any row.
        Valid(True, "FILLFIRST")
    End Sub
    Public Sub ValueFillDefault()
        ' Takes the first row whose standard flag column is True. If the table has no such column,
        ' it takes the first row; if the column exists but no row is flagged, nothing changes.
        Valid(True, "FILLDEFAULT")
    End Sub

    Public Sub ValueFillByID(_valueID As String)
        ' The ID is set first and Valid then looks up its short and long text. If the ID does not
        ' match exactly one row, the ID is cleared.
        ValueID = _valueID
        Valid(True, "FILLBYID")
    End Sub

    Public Sub ValueFill(_valueID As String, _value As String, _valueLong As String)
        ' Assigns without any lookup or events. The order matters: an empty _value clears the ID
        ' again, and ValueLong is blanked while the short text is empty.
        ValueID = _valueID : Value = _value : ValueLong = _valueLong
    End Sub

    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(value As Boolean)
            ' Also decides whether the ID and typed-text lookups in Valid copy column 2 into the
            ' long text or leave it empty.
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property
    <DefaultValue("")>
    Public Property ValueID() As String
        Get
            ' The ID lives in the editor's Tag. A missing Tag is normalised to an empty string so
            ' callers never see Nothing.
            If txtValue.Tag Is Nothing Then txtValue.Tag = ""
            Return CStr(txtValue.Tag)
        End Get
        Set(value As String)
            txtValue.Tag = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueLong() As String
        Get
            ' While the short text is empty, the getter reports no long text and the setter forces
            ' it empty, so Value must be set before ValueLong.
            If txtValue.Text = "" Then
                Return ""
            Else
                Return txtValueLong.Text
            End If
        End Get
        Set(value As String)
            If txtValue.Text = "" Then
                txtValueLong.Text = ""
            Else
                txtValueLong.Text = value
            End If
            txtValueLong.ToolTip = txtValueLong.Text
        End Set
    End Property

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueCaptionVisible As Boolean = True
    Private _ValueManual As Boolean
    ''' <summary>
    ''' True once the user has typed, deleted or pasted. Valid uses it to decide whether an
    ''' unmatched entry raises an error message and whether an existing ID may be accepted without a
    ''' search. It is reset after a successful validation or a picker choice.
    ''' </summary>
    Private _ValueKeyPress As Boolean
    Private _ValueAllowEmptyGrid As Boolean
    ''' <summary>
    ''' While False, as initialised, Valid compares upper-cased text.
    ''' </summary>
    Private _ValueCaseSensitive As Boolean
    Private _ValueAsComboBox As Boolean
    Private _ValueQuickEntry As Boolean
    Private _ValuePressCtrlOK As String
    Private _col As New dtCollection
    Private _ValueModel As String = ""
    ''' <summary>
    ''' Set by KeyPress for Ctrl+C, Ctrl+X and Ctrl+V and cleared on every KeyDown. A Ctrl key
    ''' release opens the picker only when no such combination came in between.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' A key taken from ucKeyBoard.PressedKey when the editor loses focus. It is replayed with
    ''' SendKeys when the editor gets focus again.
    ''' </summary>
    Private strKeyBoard As String = ""
    ''' <summary>
    ''' Lock. 
    ''' </summary>
    Private _ValueLock As Boolean = False
    Private _ValueSizeLong As Boolean = False
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    ''' <summary>
    ''' Set after a successful normal Tab. The following Validating then tries to move focus to the
    ''' bSpeichern button.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    Private _SkinName As String
    Private _Language As String = ""


    Private _FormToolTip As ToolTipDelegate


    Private _FormCustString As CustStringDelegate


    Private _HelpSystem As HelpSystemDelegate


    ''' <summary>
    ''' Set by ValueCancel from inside a ValueChanged handler. Valid and PressCtrl clear it before
    ''' raising the event and read it afterwards to roll back the ID.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' Keeps Resize from running the layout again while ucControls.SetSizeValue is resizing this
    ''' control.
    ''' </summary>
    Private _isLayoutChanging As Boolean = False


    Sub New()
        InitializeComponent()

        Dim pName As String = Application.ProductName
        ' The context menu is attached for every product name except the two tested here.
        If pName <> "ObneZoSN" And pName <> "ObneZoBB" Then ExtendWithContextMenu()
    End Sub
    Private Sub ucHelp_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' The cached fonts are created by SetSizeValue and belong to this control.
        font_Value?.Dispose()
        font_Regular?.Dispose()
        font_Bold?.Dispose()
        font_Bold_underline?.Dispose()
        font_Underline?.Dispose()
    End Sub

    Private Sub ucHelp_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If _isLayoutChanging Then Exit Sub
        ' Example: with a scale factor of 1.5 the default free width is 105. An unset width gets
        ' that default, a width already set follows the control width, and a caption beside the
        ' editor forces 0.
        Dim f As Single = ucControls.getScaleFactor
        Dim imgWidth = 70 * f
        If _ValueCaptionOnTop Or _ValueCaptionVisible = False Then
            If _ValueWidth = 0 Then
                _ValueWidth = imgWidth
            Else
                _ValueWidth = Me.Width
            End If
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub

    Private Sub SetSizeValue()
        ' The long text is visible only when the caption is shown beside the editor and
        ' ValueLongVisible is on.
        Me.txtValueLong.Visible = (Not _ValueCaptionOnTop And _ValueCaptionVisible And _ValueLongVisible)
        ' An empty short value, or a long text that is empty or only the "..." placeholder, clears
        ' the long text.
        If txtValue.Text = "" Or txtValueLong.Text = "" Or txtValueLong.Text = "..." Then ValueLong = ""
        ' font_Value is the 8.25 pt editor font from ucControls. The four caption fonts are
        ' derived from it and rebuilt only when its size changes, so repeated layout calls reuse
        ' them.
        txtValue.Font = ucControls.GetOrUpdateFont(font_Value, txtValue.Font.Name, 8.25, FontStyle.Regular)
        If font_Regular Is Nothing OrElse font_Regular.Size <> font_Value.Size Then
            font_Regular = New Font(font_Value.Name, font_Value.Size, FontStyle.Regular)
            font_Bold = New Font(font_Value.Name, font_Value.Size, FontStyle.Bold)
            font_Bold_underline = New Font(font_Value.Name, font_Value.Size, FontStyle.Underline Or FontStyle.Bold)
            font_Underline = New Font(font_Value.Name, font_Value.Size, FontStyle.Underline)
        End If
        SetFontValue()
        ' The flag makes the Resize events raised by the layout call return at once instead of
        ' recursing.
        _isLayoutChanging = True
        ucControls.SetSizeValue(Me)
        _isLayoutChanging = False
    End Sub

    Dim font_Regular As Font
    Dim font_Bold As Font
    Dim font_Bold_underline As Font
    Dim font_Underline As Font
    Dim font_Value As Font

    Private Sub SetFontValue()
        ' The caption shows three states: regular when the control is disabled or locked, bold
        ' underlined when it is required and empty, and otherwise underlined.
        If _ValueEnabled = False Or _ValueLock Then
            lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(lbHeader, False)
        Else
            If _ValueRequired And txtValue.Text = "" Then
                lbHeader.Font = font_Bold_underline
                ucControls.SetRequiredFontStyle(lbHeader, True)
            Else
                lbHeader.Font = font_Underline
                ucControls.SetRequiredFontStyle(lbHeader, False)
            End If
        End If
        txtValueLong.Font = font_Regular
    End Sub


    ''' <summary>
    ''' Returning True without navigating keeps focus on the editor, which is how a failed
    ''' validation blocks Tab.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        Dim vok As Boolean = True
        If Not (_ValueLock) Then vok = Valid(False)
        ' txtValue.Parent is this control; the generated event field tells whether any
        ' ValuePressTab handler is attached.
        If CType(txtValue.Parent, ucHelp).ValuePressTabEvent IsNot Nothing Then
            If vok Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If vok Then
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                ' Marks a successful normal Tab for txtValue_Validating, which then calls
                ' SetFocusOnSpeichern.
                _bolPressTab = True
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses late binding on the form. It leaves focus alone when there is no enabled bSpeichern
    ''' button or when focus already landed in one of the listed input controls.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        If f.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If f.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub
        Dim a As Object = f.ActiveControl
        ' Walks down nested ActiveControl properties to the innermost focused control; it stops
        ' early when an object has no such property.
        Do
            If a.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
            If IsNothing(a.activecontrol) Then Exit Do
            a = a.activecontrol
        Loop
        Select Case a.GetType.Name
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                Exit Sub
        End Select
        f.Controls.Find("bSpeichern", True)(0).Focus()
    End Sub

    ''' <summary>
    ''' Runs on a double-click while the control is disabled, and only for the listed product names.
    ''' It finds the ribbon item collection through the container or the top-level form, or else
    ''' through ucControls.GetParentRibbon, and clicks the item named bbiBearbeiten.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim ribbonmanagitems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        Dim f As Object
        Select Case Application.ProductName
            Case "VallevelPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoMV", "ObneZoBB", "MidetorGenResDB", "VallevelPro NG PHA"
                f = Me.Parent.GetContainerControl()
                If f.GetType.BaseType.Name = "XtraUserControl" OrElse
                   f.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                    (f.GetType.BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For i As Integer = 0 To f.controls.count - 1
                        If f.controls(i).GetType.Name = "RibbonControl" Then
                            ribbonmanagitems = CType(f.controls(i).manager.items, DevExpress.XtraBars.Ribbon.RibbonBarItems) : Exit For
                        End If
                    Next
                Else
                    f = txtValue.TopLevelControl
                    If f.GetType.BaseType.Name = "RibbonForm" Then
                        ribbonmanagitems = CType(f.ribbon.manager.items, DevExpress.XtraBars.Ribbon.RibbonBarItems)
                    ElseIf Application.ProductName = "VallevelPro NG PHA" AndAlso f.GetType.BaseType.Name = "XtraForm" Then
                        f = Me.Parent.GetContainerControl()
                        If f.GetType.BaseType.Name = "RibbonForm" Then ribbonmanagitems = CType(f.ribbon.manager.items, DevExpress.XtraBars.Ribbon.RibbonBarItems)
                    End If
                End If
            Case Else
                Exit Sub
        End Select
        If ribbonmanagitems Is Nothing Then
            ' Try to get the ribbon control directly using ucControls function
            Dim ribbonControl = ucControls.GetParentRibbon(Me)
            If ribbonControl IsNot Nothing Then
                ribbonmanagitems = CType(ribbonControl.Manager.Items, DevExpress.XtraBars.Ribbon.RibbonBarItems)
            End If

            If ribbonmanagitems Is Nothing Then Exit Sub
        End If

        For i As Integer = 0 To ribbonmanagitems.Count - 1
            If ribbonmanagitems(i).Name = "bbiBearbeiten" Then
                ribbonmanagitems(i).PerformClick()
                ' The state is checked after the click. When the item became disabled and this
                ' control is now enabled and unlocked, focus is set later through BeginInvoke so
                ' it happens after the click has finished processing.
                If ribbonmanagitems(i).Enabled = False Then
                    If Not (_ValueEnabled And Not _ValueLock) Then Exit For
                    f.BeginInvoke(New Action(Sub()
                                                 txtValue.Focus()
                                             End Sub))
                    Exit For
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns whether the current entry is accepted. Action picks the mode: the FILL modes load
    ''' rows, ID resolves the Tag, and SHORT or empty resolves typed text. onlyCheck turns a failure
    ''' into clearing the text instead of an error message.
    ''' </summary>
    Private Function Valid(ByVal onlyCheck As Boolean, Optional Action As String = "") As Boolean
        Dim ok = False
        ' The snapshot uses the editor's OldEditValue as the previous short value and is compared
        ' with the ID after resolution to decide whether events fire.
        Dim ea As ValueEventArgs = New ValueEventArgs(ValueID, CStr(txtValue.OldEditValue), txtValueLong.Text)
        Dim oldValueID As String = ea.oldValueID
        Select Case Action
            Case "FILLBYID"
                ok = True
                Dim dt As DataTable = Checkdt()
                If dt.Rows.Count > 0 And ValueID <> "" Then
                    ' The filter quotes the ID only for string columns: ID 42 gives "ID = 42" on a
                    ' numeric column and "ID = '42'" on a string column.
                    Dim dr() As DataRow = dt.Select(String.Format("{0} = {1}", dt.Columns(0).ColumnName, IIf(dt.Columns(0).DataType.Name = "String", "'" & ValueID & "'", ValueID)))
                    If dr.Length = 1 Then
                        Value = CStr(dr(0)(1))
                        If dt.Columns.Count > 2 Then
                            ValueLong = CStr(dr(0)(2))
                        Else
                            ValueLong = ""
                        End If
                    Else
                        ValueID = ""
                    End If
                End If
                dt = Nothing
            Case "FILLDEFAULT", "FILLONLYONE", "FILLFIRST"
                ok = True
                Dim dt As DataTable = Checkdt()
                With dt
                    If .Rows.Count = 0 Then
                        ValueID = ""
                        Value = ""
                        ValueLong = ""
                    Else
                        Dim dr As DataRow = Nothing
                        Dim colname As String = ""
                        If .Columns.Contains("_STANDART") Then
                            colname = "_STANDART"
                        ElseIf .Columns.Contains("STANDART_") Then
                            colname = "STANDART_"
                        ElseIf .Columns.Contains("STANDART") Then
                            colname = "STANDART"
                        ElseIf .Columns.Contains("STANDARD") Then
                            colname = "STANDARD"
                        End If
                        If Action = "FILLFIRST" Then
                            dr = .Rows(0)
                        ElseIf Action = "FILLDEFAULT" AndAlso colname <> "" Then
                            ' A null flag counts as False. FirstOrDefault yields Nothing when no
                            ' row is flagged, and then nothing is assigned.
                            dr = .AsEnumerable().Select(Function(r) r).Where(Function(x) If(Not IsDBNull(x.Field(Of Boolean?)(colname)) AndAlso x.Field(Of Boolean?)(colname).HasValue, x.Field(Of Boolean?)(colname), False)).FirstOrDefault()
                        ElseIf Action = "FILLONLYONE" Then
                            If .Rows.Count = 1 Then
                                dr = .Rows(0)
                            End If
                        Else
                            dr = .Rows(0)
                        End If
                        If dr IsNot Nothing Then
                            ValueID = dr(0).ToString
                            Value = dr(1).ToString
                            If .Columns.Count > 2 Then
                                ValueLong = dr(2).ToString
                            Else
                                ValueLong = ""
                            End If
                        End If
                    End If
                End With
            Case "ID"
                ' An empty ID clears the text through the property descriptor and is accepted.
                If ValueID = "" Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    ok = True
                    Exit Select
                End If
                Dim dt As DataTable = Checkdt()
                If dt.Rows.Count > 0 Then
                    ' Unlike the FILLBYID filter, this one never quotes the ID; if several rows
                    ' match, the first one is used.
                    Dim dr() As DataRow = dt.Select(String.Format("{0} = {1}", dt.Columns(0).ColumnName, ValueID))
                    If dr.Length > 0 Then
                        Value = dr(0)(1).ToString
                        If _ValueLongVisible = True And dt.Columns.Count > 2 Then
                            ValueLong = dr(0)(2).ToString
                        Else
                            ValueLong = ""
                        End If
                        ok = True
                    End If
                End If
                dt = Nothing
            Case "SHORT", ""
                If Value = "" Then
                    ' Empty text is accepted at once and clears the whole value.
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    ok = True
                Else
                    Dim dt As DataTable = Checkdt()
                    If dt.Rows.Count > 0 Then
                        ' When the user has not typed and an ID exists, it is enough that the row
                        ' for that ID still has the same short text; the search below is skipped.
                        If Action = "" AndAlso (Not _ValueKeyPress And ValueID <> "") Then
                            Dim dra() As DataRow = Nothing
                            dra = dt.Select(String.Format("{0} = {1}", dt.Columns(0).ColumnName, IIf(dt.Columns(0).DataType.Name = "String", "'" & ValueID & "'", ValueID)))
                            ok = If(dra.Length = 0, False, dra(0)(1).ToString = txtValue.Text)
                        End If
                        If Not ok Then
                            ' On more than 100 rows, text made only of digits and spaces is looked
                            ' up with one exact Select on column 1 instead of a row-by-row scan.
                            ' For example, "123" on a numeric column gives the filter "[Kurz] =
                            ' 123" when the column is named Kurz.
                            If dt.Rows.Count > 100 Then
                                Dim onlyNumber As Boolean = True
                                For z As Integer = 1 To Len(Value)
                                    Select Case Mid(Value, z, 1)
                                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", " "
                                        Case Else : onlyNumber = False : Exit For
                                    End Select
                                Next
                                If onlyNumber Then
                                    Dim dra() As DataRow = Nothing
                                    dra = dt.Select(String.Format("[{0}] = {1}", dt.Columns(1).ColumnName, IIf(dt.Columns(1).DataType.Name = "String", "'" & Value & "'", Value)))
                                    ok = If(dra.Length = 0, False, dra(0)(1).ToString = txtValue.Text)
                                    If ok Then
                                        ValueID = dra(0)(0).ToString
                                        Value = dra(0)(1).ToString
                                        If _ValueLongVisible = True And dt.Columns.Count > 2 Then
                                            ValueLong = dra(0)(2).ToString
                                        Else
                                            ValueLong = ""
                                        End If
                                    End If
                                End If
                            End If
                            If Not ok Then
                                ' Linear scan for the first row whose short value, or with quick
                                ' entry its last column, equals the text. With the default
                                ' case-insensitive comparison, "abc" matches "ABC". The first
                                ' match copies that row's ID, its canonical short text and its
                                ' long text into the control.
                                For i As Integer = 0 To dt.Rows.Count - 1
                                    Dim IDunknwn As Boolean = False
                                    If IIf(_ValueCaseSensitive, dt.Rows(i)(1).ToString = Value, dt.Rows(i)(1).ToString.ToUpper = Value.ToUpper) Then
                                        IDunknwn = True

                                    ElseIf _ValueQuickEntry AndAlso IIf(_ValueCaseSensitive, dt.Rows(i)(dt.Columns.Count - 1).ToString = Value, dt.Rows(i)(dt.Columns.Count - 1).ToString.ToUpper = Value.ToUpper) Then
                                        IDunknwn = True

                                    Else
                                        IDunknwn = False
                                    End If

                                    If IDunknwn Then
                                        ValueID = dt.Rows(i)(0).ToString
                                        Value = dt.Rows(i)(1).ToString
                                        If _ValueLongVisible = True And dt.Columns.Count > 2 Then
                                            ValueLong = dt.Rows(i)(2).ToString
                                        Else
                                            ValueLong = ""
                                        End If
                                        ok = True
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                    End If
                    dt = Nothing
                End If
        End Select
        ' On failure a manual entry is accepted as free text, a check-only call clears the text,
        ' an entry the user typed raises an error message and returns False, and an untyped entry
        ' is accepted unchanged.
        If ok = False Then
            If _ValueManual Then
                ValueID = ""
                ValueLong = ""
                ' The dash marker never equals the now-empty ID, so the event block below always
                ' runs for a manual entry.
                ea = New ValueEventArgs("-----------------------------------", ea.oldValue, ea.oldValueLong)
                ok = True
            Else
                If onlyCheck Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    ok = True
                Else
                    If _ValueKeyPress = True Then
                        ucMssgBox.v("Der eingetragene Wert ist ungültig!" & vbCrLf &
                             "Oder: Es sind keine Werte auswählbar!" & IIf(lbHeader.Text = "", "", vbCrLf & "[" & lbHeader.Text & "]"), "", ucMssgBox.ucMssgBoxTyp.Fehler, "DE", "", 100)
                    Else
                        ok = True
                    End If
                End If
            End If
        Else
            ' A successful match ends the typed state, so the next validation can use the fast
            ' path by ID.
            _ValueKeyPress = False
        End If
        SetFontValue()
        ' Events fire when the ID changed, and always in the ID and SHORT modes used after
        ' ValuePressCtrl.
        If (ea.oldValueID <> ValueID Or Action = "ID" Or Action = "SHORT") And ok Then
            _ValueCancel = False
            ea.Cancel = False
            If CType(txtValue.Parent, ucHelp).ValueChangingEvent IsNot Nothing Then
                RaiseEvent ValueChanging(ea)
            End If
            ' A cancelled ValueChanging restores the ID, the short text and the long text.
            If ea.Cancel Then
                ValueID = oldValueID
                Value = ea.oldValue
                ValueLong = ea.oldValueLong
            Else
                If CType(txtValue.Parent, ucHelp).ValueChangedEvent IsNot Nothing Then
                    RaiseEvent ValueChanged()
                End If
                ' A ValueCancel call inside ValueChanged makes Valid return False and restores the
                ' ID and long text, while the typed short text stays in the editor.
                ok = Not (_ValueCancel)
                If Not ok Then
                    ValueID = oldValueID
                    ValueLong = ea.oldValueLong
                End If
            End If
        End If

        Return ok
    End Function
    Public Sub ValueCancel()
        ' Only has an effect when called from a ValueChanged handler, because Valid and PressCtrl
        ' reset the flag before raising that event.
        _ValueCancel = True
    End Sub
    ''' <summary>
    ''' Opens the selection. With a ValuePressCtrl handler the handler supplies the value and Valid
    ''' checks it; otherwise a GridHelp picker is shown over the row set.
    ''' </summary>
    Private Sub PressCtrl()
        If _ValueLock Or Not _ValueEnabled Then Exit Sub
        Dim ea As New ValueEventArgs(ValueID, Value, ValueLong)
        Dim dt As DataTable = Checkdt()
        If CType(txtValue.Parent, ucHelp).ValuePressCtrlEvent IsNot Nothing Then
            _ValuePressCtrlOK = "" : RaiseEvent ValuePressCtrl()
            ' Clearing the SQL drops the cached table, so the Valid call below works on whatever
            ' the ValueDataSource handler supplies next.
            If CType(txtValue.Parent, ucHelp).ValueDataSourceEvent IsNot Nothing Then
                valueDataTableSQL = ""
            End If
            Select Case _ValuePressCtrlOK
                Case "SHORT", "ID"
                    If _ValuePressCtrlOK = "SHORT" Then
                        Valid(True, "SHORT")
                    ElseIf _ValuePressCtrlOK = "ID" Then
                        Valid(True, "ID")
                    End If 'Es wird geprüft ob der ausgesuchte Wert sich von dem der Value von ValueID ableiten lässt.
                    _ValuePressCtrlOK = ""
                    ' A ValueCancel raised during Valid restores the old ID and returns focus to
                    ' the editor without moving on.
                    If _ValueCancel Then
                        ValueID = ea.oldValueID : txtValue.Focus() : Exit Sub
                    End If
                    ' Without a ValuePressEnter handler the control moves on with a simulated Tab.
                    If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                        txtValue.Focus() : SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                Case Else : Exit Sub
            End Select
        Else
            ' An empty row set shows an information message and moves on instead of opening an
            ' empty picker.
            If dt.Rows.Count = 0 And _ValueAllowEmptyGrid = False Then
                ucMssgBox.v("Die Auswahl enthält keine Werte.", "", ucMssgBox.ucMssgBoxTyp.Info, "DE", "", 100)
                If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}") : Exit Sub
                Else
                    RaiseEvent ValuePressEnter() : Exit Sub
                End If
            End If
            Dim ghelp As New GridHelp
            If _SkinName <> "" Then ghelp.SkinName = _SkinName
            ' The picker is placed using the top-level form's bounds and this control's screen
            ' position. It returns True only when the user picked a row, and the ID, short text
            ' and long text are taken from it.
            If ghelp.Run(_Language, lbHeader.Text, ValueID, dt, _ValueModel, Me.TopLevelControl.Left, Me.TopLevelControl.Top, Me.TopLevelControl.Height, Me.TopLevelControl.Width, Me.Parent.PointToScreen(Me.Location).X, Me.Parent.PointToScreen(Me.Location).Y, 100) Then
                txtValue.Focus()
                _ValueKeyPress = False
                ValueID = ghelp.ValueID
                Value = ghelp.Value
                ValueLong = ghelp.ValueLong


                Dim changeok As Boolean = True
                Dim f As Object = Me.TopLevelControl
                If ea.oldValueID <> ValueID Then
                    If CType(txtValue.Parent, ucHelp).ValueChangingEvent IsNot Nothing Then
                        RaiseEvent ValueChanging(ea)
                    End If
                    If ea.Cancel Then
                        ValueID = ea.oldValueID
                        Value = ea.oldValue
                        ValueLong = ea.oldValueLong
                        changeok = False
                    End If
                    If changeok AndAlso CType(txtValue.Parent, ucHelp).ValueChangedEvent IsNot Nothing Then
                        _ValueCancel = False
                        RaiseEvent ValueChanged()
                        ' Pending messages are processed before _ValueCancel is read, so a cancel
                        ' triggered inside the ValueChanged handler is seen.
                        Application.DoEvents()
                        changeok = Not _ValueCancel
                    End If
                End If
                ' The walk descends through nested user controls, stopping at one whose namespace
                ' has the tested prefix. It moves on only if this control is still the focused
                ' one, so a handler that moved focus is not overridden.
                If changeok = True Then
                    If f.ActiveControl IsNot Nothing Then
                        Dim c As Object = f.ActiveControl
                        While c.GetType.BaseType.Name = "XtraUserControl"
                            If c.GetType.Namespace.StartsWith("MidetorControlLib") Then Exit While
                            c = c.activecontrol
                        End While
                        If c.name = CType(txtValue.Parent, ucHelp).Name Then
                            If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                                SendKeys.Send("{TAB}")
                            Else
                                RaiseEvent ValuePressEnter()
                            End If
                        End If
                    End If
                Else
                    ' A cancelled change restores the old ID.
                    ValueID = ea.oldValueID
                End If
            End If
            ' The picker's model is kept even when the user cancelled, and the dialog is disposed
            ' in both cases.
            _ValueModel = ghelp.ValueModel
            ghelp.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' ValueDataSource is raised first so a handler can assign valueDataTable. The cached table
    ''' itself is returned and changed in place. A table without rows is filled from ValueColData:
    ''' for example, two collection items give columns ID, Kurz and Lang with two rows.
    ''' </summary>
    Private Function Checkdt() As DataTable
        If CType(txtValue.Parent, ucHelp).ValueDataSourceEvent IsNot Nothing Then
            RaiseEvent ValueDataSource()
        End If
        Dim dt As DataTable
        ' Without a cached table a new table is built on every call, so the collection rows are
        ' rebuilt each time.
        If _dt Is Nothing Then
            dt = New DataTable()
        Else
            dt = _dt
        End If
        If dt.Rows.Count = 0 Then
            For i As Integer = 0 To _col.Count - 1
                If i = 0 Then dt.Columns.Add("ID") : dt.Columns.Add("Kurz") : dt.Columns.Add("Lang")
                dt.Rows.Add()
                dt.Rows(i).Item("ID") = _col(i).ID
                dt.Rows(i).Item("Kurz") = _col(i).Value
                dt.Rows(i).Item("Lang") = _col(i).ValueLong
            Next
        End If
        Return dt
    End Function

    Private Sub txtValueLong_Click(sender As Object, e As EventArgs) Handles txtValueLong.Click
    End Sub

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles txtValue.DoubleClick
        ' A disabled control tries to switch the form into edit mode through the ribbon; otherwise
        ' the picker opens, and PressCtrl itself returns at once when locked.
        If _ValueEnabled = False Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        ' Only when no keyboard replay is pending; a disabled or locked control hands focus to the
        ' caption so the editor cannot be edited.
        If strKeyBoard = "" Then
            _bolPressTab = False
            If _ValueEnabled = False Or _ValueLock Then lbHeader.Focus()
        End If
    End Sub
    Private Sub txtValue_Gotfocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus
        ' Normal entry selects all text so typing replaces it. A pending key from ucKeyBoard is
        ' sent instead and then cleared.
        If strKeyBoard = "" Then
            If IsNothing(CType(sender, DevExpress.XtraEditors.TextEdit).TopLevelControl) Then
            Else
                Select Case Application.ProductName
                    Case "MidetorDispTrans", "MidetorMMKarton", "Submission", "ObneZo_Anlieferung", "MidetorNGMMKarton", "ObneZoHBF"

                    Case Else
                End Select
                _bolPressTab = False
                txtValue.SelectAll()
            End If
        Else
            SendKeys.Send(strKeyBoard) : strKeyBoard = ""
        End If
    End Sub


    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Enter validates the typed text and, when accepted, moves on by Tab or by raising
                ' ValuePressEnter.
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True : Exit Sub
                Dim ok As Boolean = True
                Dim isLocked As Boolean = _ValueLock
                If Not (isLocked) Then
                    e.Handled = True
                    ok = Valid(False)
                End If
                If ok Then
                    If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        If Not (isLocked) Then RaiseEvent ValuePressEnter()
                    End If
                End If
            ' Ctrl+C is allowed even when locked because it does not change the value. Ctrl+X and
            ' Ctrl+V are refused when locked, disabled or in combo mode, and they mark the text as
            ' typed.
            Case ChrW(3)
                bolPressCtrl = True
            Case ChrW(24)
                If _ValueLock Or Not _ValueEnabled Or _ValueAsComboBox Then e.Handled = True : Exit Sub
                bolPressCtrl = True
                _ValueKeyPress = True
            Case ChrW(22)
                If _ValueLock Or Not _ValueEnabled Or _ValueAsComboBox Then e.Handled = True : Exit Sub
                bolPressCtrl = True
                _ValueKeyPress = True
            Case Else
                If _ValueLock Or Not _ValueEnabled Or _ValueAsComboBox Then e.Handled = True : Exit Sub
                ' Backspace and other control characters skip ValueKeyPress, but unless handled
                ' they still mark the text as typed.
                If Asc(e.KeyChar) > 31 Then If CType(txtValue.Parent, ucHelp).ValueKeyPressEvent IsNot Nothing Then RaiseEvent ValueKeyPress(e)
                If e.Handled = False Then _ValueKeyPress = True : Exit Sub
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Every KeyDown clears the Ctrl-combination flag. For a Ctrl press followed by C, the
        ' KeyDown for C clears it, KeyPress code 3 sets it, and the Ctrl release sees it set and
        ' opens nothing.
        bolPressCtrl = False
        If e.KeyCode = Keys.Delete Then
            If _ValueLock Or Not _ValueEnabled Then e.Handled = True : Exit Sub
            ' In combo mode Delete clears the whole value. Otherwise it only marks the text as
            ' typed, since a Delete key produces no KeyPress.
            If _ValueAsComboBox Then
                e.Handled = True
                Value = ""
            Else
                _ValueKeyPress = True
            End If
        ElseIf e.KeyCode = Keys.Back Then
            If _ValueLock Or Not _ValueEnabled Then e.Handled = True : Exit Sub
            If _ValueAsComboBox Then
                e.Handled = True
                Value = ""
            End If
        End If
    End Sub
    Private Sub txtValue_KeyUP(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' A lone Ctrl press and release leaves the flag clear and opens the selection through
        ' PressCtrl.
        If bolPressCtrl = False AndAlso e.KeyCode = Keys.ControlKey Then
            If Not _ValueLock And _ValueEnabled Then PressCtrl() : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Occurs while focus try to change.
    ''' </summary>
    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles txtValue.Validating
        ' A locked control is never validated, so focus can always leave it.
        If _ValueLock Then Exit Sub
        If Valid(False) Then
            If _bolPressTab Then
                Dim f As Object = txtValue.TopLevelControl
                SetFocusOnSpeichern(f) : _bolPressTab = False
            End If
        Else
            ' Cancelling keeps focus in the editor. The mouse pointer is then moved onto the
            ' editor by adding up the locations along the parent chain, the form location, the
            ' editor location and an offset of 7, -8.
            e.Cancel = True
            Dim p As Point = Point.Empty
            Dim c As Object = Me
            While Not IsNothing(c.Parent)
                p = p + CType(c.location, Point)
                c = c.Parent
            End While
            Cursor.Position = Me.ParentForm.Location + p + txtValue.Location + New Point(7, -8)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' ValueEdit has changed.
    ''' </summary>
    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub


    Private Sub txtValue_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtValue.InvalidValue
        ' Blanks the editor's error text for an invalid value.
        e.ErrorText = ""
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        ' When ucKeyBoard reports a pressed key, focus is taken back so that the GotFocus handler
        ' can replay the key.
        strKeyBoard = ucKeyBoard.PressedKey
        If strKeyBoard <> "" Then
            MyClass.Focus()
        End If
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        ' Clicking the caption opens the selection just as a Ctrl release does.
        PressCtrl()
    End Sub

    Private Sub txtValue_MouseDown(sender As Object, e As MouseEventArgs) Handles txtValue.MouseDown
    End Sub

#Region "ContextMenu"

    ''' <summary>
    ''' Setup Contextmenu for Standartvalue. 
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        'Create Standartmenu 
        Dim menu As New ContextMenuStrip()
        ' ContextMenuOpening reaches CUT, COPY and PASTE by index 0 to 2, so this order must stay.
        ' The names are the keys used by ClickHandler.
        menu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})

        ' Check if the application name is "ObneZoNRW"
        If Application.ProductName = "ObneZoNRW" Then
            ' One product uses the system renderer instead of the default one.
            menu.RenderMode = ToolStripRenderMode.System
        End If

        ' Set event handlers
        AddHandler menu.Opening, AddressOf ContextMenuOpening
        ' The same menu serves the editor and the caption; the Opening handler tells them apart by
        ' the source control.
        AddHandler menu.ItemClicked, AddressOf ClickHandler
        'Set as ContextMenu
        Me.txtValue.ContextMenuStrip = menu
        Me.lbHeader.ContextMenuStrip = menu
    End Sub

    ''' <summary> 
    ''' Handling click event of ContextMenu. 
    ''' </summary>
    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Cut and paste are sent as key strokes to the focused control, so they go through
                ' the editor's own key handling.
                SendKeys.Send("^(x)")
            Case "COPY"
                Dim textToCopy As String
                ' Copies the selection, or the whole text when nothing is selected; empty text
                ' leaves the clipboard unchanged.
                textToCopy = If(Not String.IsNullOrEmpty(txtValue.SelectedText), txtValue.SelectedText, txtValue.Text)
                If Not String.IsNullOrEmpty(textToCopy) Then
                    Clipboard.SetText(textToCopy) ' Copy text to the clipboard
                End If

            Case "PASTE"
                ' Directly paste text from the clipboard into txtValue
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                ' The help delegate receives the caption text and is skipped when it is not set.
                _HelpSystem?.Invoke(Me, ValueCaption)
        End Select
    End Sub


    ''' <summary> 
    ''' Handling Opening event of Textbox-ContextMenu. 
    ''' </summary>
    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)

        ' For the caption only copy, when copying is allowed, and the delegate items can appear.
        ' The menu is cancelled when neither delegate is set.
        If sender.sourcecontrol.name = CType(Me.lbHeader, Control).Name Then
            lbHeader.ContextMenuStrip.Items(0).Visible = False
            lbHeader.ContextMenuStrip.Items(1).Visible = ucControls.AllowCopyContent
            lbHeader.ContextMenuStrip.Items(2).Visible = False
            lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible =
                     Not IsNothing(_FormToolTip)
            lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible =
             Not IsNothing(_FormCustString)
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then e.Cancel = True
            Exit Sub
        End If

        ' In the editor, cut and paste appear only when the control is enabled, and copy also
        ' appears when copying is generally allowed.
        txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
        txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse ucControls.AllowCopyContent
        txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled
        txtValue.ContextMenuStrip.Items("TOOLTIP").Visible =
                         Not IsNothing(_FormToolTip)
        txtValue.ContextMenuStrip.Items("CUST_STRING").Visible =
                        Not IsNothing(_FormCustString)
        'Check for items to disable
        If _ValueEnabled Then
            ' Cut and copy need a selection, paste needs clipboard text, and cut and paste are
            ' also disabled while the control is locked.
            Dim ni As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
            txtValue.ContextMenuStrip.Items(0).Enabled = Not ni And Not _ValueLock
            txtValue.ContextMenuStrip.Items(1).Enabled = Not ni

            Dim a As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
            txtValue.ContextMenuStrip.Items(2).Enabled = Not a And Not _ValueLock
        End If
        ' A disabled control without delegates opens no menu unless copying is generally allowed.
        If Not ucControls.AllowCopyContent Then
            If _ValueEnabled = False And
                (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then e.Cancel = True
        End If
    End Sub

#End Region

    Private Sub txtValueLong_Enter(sender As Object, e As EventArgs) Handles txtValueLong.Enter
        ' The long text is display-only for a disabled or locked control; focus goes to the
        ' caption.
        If _ValueEnabled = False Or _ValueLock Then lbHeader.Focus()
    End Sub

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        ' While the right button is dragged out of the editor, the mouse is captured so that the
        ' editor keeps receiving mouse events.
        If e.Button = MouseButtons.Right Then
            If Not txtValue.Capture Then
                ' Check if mouse is inside the textbox 
                If Not txtValue.DisplayRectangle.Contains(e.Location) Then
                    ' If the mouse is outside (on another control), capture it 
                    txtValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp

        ' Releasing any button ends the capture.
        txtValue.Capture = False
    End Sub

End Class
