' A numeric input control pairing a caption label (lcCaption) with a DevExpress text editor
' (teValue), whose edit mask and display format are built from the size, decimal, leading-zero,
' sign and thousands-separator settings. Text from the Value setter or from user input passes
' through Valid, which trims a trailing decimal separator, reformats numeric text with the
' editor's display format or clears it, and, when change detection is requested, compares against
' the last accepted text kept in teValue.Tag before raising ValueChanging and ValueChanged.
' Keyboard handlers block editing while locked or disabled, swap '.' and ',' to the culture's
' decimal separator, and forward Enter, Tab and Ctrl presses to the host through events. Layout,
' fonts and the shared context menu are handled by MidetorControls helpers, which run only after
' the constructor sets _isInitialized.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils

Partial Public Class MidetorNumberEdit
    Implements IMidetorControls

    ''' <summary>
    ''' Stays False until the constructor assigns it after InitializeComponent, so any setter that
    ''' runs during InitializeComponent skips the layout and font helpers guarded by this flag.
    ''' </summary>
    Private ReadOnly _isInitialized As Boolean = False
    Private _valueEditorSize As MidetorEditorSize
    Private _valueCaptionPosition As MidetorCaptionPosition

    'Properties
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False
    Private _ValueCaption As String = "Caption"
    Private _ValuePrefix As Boolean
    Private _ValueMinus As Boolean
    ''' <summary>
    ''' Total digit count for the mask; MaskEdit uses _ValueSize - _ValueDecimal - 1 integer
    ''' placeholders plus one mandatory "0", so it must stay greater than _ValueDecimal.
    ''' </summary>
    Private _ValueSize As Integer = 10
    Private _ValueDecimal As Integer = 0

    Private _ValueThousandSeparator As Boolean = False

    ''' <summary>
    ''' Set by KeyPress for Ctrl+C, Ctrl+X and Ctrl+V and cleared on every KeyDown, so the Ctrl
    ''' release that ends a clipboard shortcut does not also raise ValuePressCtrl in KeyUp.
    ''' </summary>
    Private bolPressCtrl As Boolean

    ' Kennzeichen ob TAB gedrückt wurde
    Private _bolPressTab As Boolean = False

    'X12X
    Private _ValueCancel As Boolean 'X12X

    ' Hier Anpassungen für die Programme
    ' Delegate für Tooltip mit Formularname
    Private _FormToolTip As ToolTipDelegate
    ' Delegate für Kundenspezifisches Anzeige-Formular mit Formularnname
    Private _FormCustString As CustStringDelegate
    ' Delegate für Hilfe System
    Private _HelpSystem As HelpSystemDelegate

    Private _ValueLocParentControlName As String = ""
    Private _ValueLocCaptionStringId As Integer = -1

    ''' <summary>
    ''' The argument is ByRef so a handler can set Cancel on the same ValueEventArgs that Valid
    ''' inspects after raising the event.
    ''' </summary>
    Public Delegate Sub ValueChangingEventHandler(ByRef e As ValueEventArgs)

    ' Events für Int Value, bei Datum z.B. Value als Date Format
    <Browsable(False)>
    Public Event ValueEditIntegerChanged() 'X28X
    ''' <summary>
    ''' Raised on every edit from EditValueChanged, together with ValueEditIntegerChanged, unlike
    ''' ValueChanged, which fires only after validation finds a changed value.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged() Implements IMidetorControls.ValueEditChanged
    Public Event ValueChanged() Implements IMidetorControls.ValueChanged
    Public Event ValueChanging As ValueChangingEventHandler
    Public Event ValuePressCtrl() Implements IMidetorControls.ValuePressCtrl
    Public Event ValuePressEnter() Implements IMidetorControls.ValuePressEnter
    Public Event ValuePressTab(Forward As Boolean) Implements IMidetorControls.ValuePressTab
    Public Event ValueKeyPress As IMidetorControls.ValueKeyPressEventHandler Implements IMidetorControls.ValueKeyPress

    ''' <summary>
    ''' InitializeComponent must run first so teValue and lcCaption exist before defaults are set
    ''' and the flag is raised; only then do the shared helpers and the mask setup run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _valueEditorSize = MidetorEditorSize.Normal
        _valueCaptionPosition = MidetorCaptionPosition.Left
        _isInitialized = True
        MidetorControls.InitCommonProperties(Me)
        ' Kontextmenü für Editor und Beschriftung
        Dim contextMenu As ContextMenuStrip = MidetorControls.ExtendWithContextMenu()
        ' One ContextMenuStrip instance serves both the editor and the caption, so
        ' ContextMenuOpening decides by the source control which items to show.
        AddHandler contextMenu.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf ClickHandler
        teValue.ContextMenuStrip = contextMenu
        lcCaption.ContextMenuStrip = contextMenu
        ' Builds the initial mask from the field defaults (10 digits, no decimals) before the size
        ' and caption layout are computed.
        MaskEdit()
        UpdateSizeMode()
        UpdateCaptionPosition()
    End Sub

    <DefaultValue(0)>
    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition As MidetorCaptionPosition Implements IMidetorControls.ValueCaptionPosition
        Set(value As MidetorCaptionPosition)
            ' Only an actual change re-runs the caption placement and size layout.
            If _valueCaptionPosition <> value Then
                _valueCaptionPosition = value
                UpdateCaptionPosition()
                UpdateSizeMode()
            End If
        End Set
        Get
            Return _valueCaptionPosition
        End Get
    End Property

    <DefaultValue("")>
    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public WriteOnly Property ValueSuperTip As SuperToolTip Implements IMidetorControls.ValueSuperTip
        Set(value As SuperToolTip)
            ' The same tooltip object is assigned to both caption and editor, so hovering either
            ' shows it.
            lcCaption.SuperTip = value
            teValue.SuperTip = value
        End Set
    End Property

    <DefaultValue("Caption")>
    <Category("MidetorControlLib")>
    Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
        Set(value As String)
            _ValueCaption = value
            lcCaption.Text = value
        End Set
        Get
            Return _ValueCaption
        End Get
    End Property

    <DefaultValue(0)>
    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize As MidetorEditorSize Implements IMidetorControls.ValueEditorSize
        Set(value As MidetorEditorSize)
            If _valueEditorSize <> value Then
                _valueEditorSize = value
                UpdateSizeMode()
            End If
        End Set
        Get
            Return _valueEditorSize
        End Get
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public ReadOnly Property Editor As System.Windows.Forms.Control Implements IMidetorControls.Editor
        Get
            Return teValue
        End Get
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public ReadOnly Property Label As DevExpress.XtraEditors.LabelControl Implements IMidetorControls.Label
        Get
            Return lcCaption
        End Get
    End Property

    <DefaultValue("")>
    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As Object Implements IMidetorControls.ValueEdit
        Set(ByVal value As Object)
            ' Nothing and DBNull both become an empty Value; any other object is converted to its
            ' string form and then validated by the Value setter.
            If value Is Nothing OrElse IsDBNull(value) Then
                Me.Value = ""
            Else
                Me.Value = CType(value, String)
            End If
        End Set
        Get
            If Me.Value = "" Then
                Return Nothing
            Else
                ' Detects the culture's decimal separator by formatting 0 as "0.0" and taking the
                ' middle character, converts the other separator to it, then parses with CDec; for
                ' example, with a comma culture, "12.5" becomes "12,5" and returns 12.5D, and a
                ' culture whose separator is neither character yields Nothing.
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    Case ","
                        Return CDec(Replace(Me.Value, ".", ","))
                    Case "."
                        Return CDec(Replace(Me.Value, ",", "."))
                    Case Else
                        Return Nothing
                End Select
            End If
        End Get
    End Property

    <DefaultValue(False)>
    <Category("MidetorControlLib")>
    Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Set(value As Boolean)
            _ValueLock = value
            ' Locking also takes the control and the editor out of the tab order, besides making
            ' the editor read-only.
            MyBase.TabStop = Not _ValueLock
            teValue.TabStop = Not _ValueLock
            teValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
        Get
            Return _ValueLock
        End Get
    End Property

    <DefaultValue(False)>
    <Category("MidetorControlLib")>
    Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Set(value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
        Get
            Return _ValueRequired
        End Get
    End Property

    <DefaultValue(True)>
    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Set(value As Boolean)
            ' Only the flag and the font change here; the editor stays enabled, and the key
            ' handlers and context menu consult this flag to refuse edits.
            _ValueEnabled = value
            SetFontValue()
        End Set
        Get
            Return _ValueEnabled
        End Get
    End Property

    Private _valueCustomWidth As Integer = 0
    <DefaultValue(0)>
    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth As Integer Implements IMidetorControls.ValueCustomWidth
        Get
            Return _valueCustomWidth
        End Get
        Set(value As Integer)
            ' A changed width re-runs the size layout, which reads this value through the
            ' interface.
            If _valueCustomWidth <> value Then
                _valueCustomWidth = value
                UpdateSizeMode()
            End If
        End Set
    End Property

    <DefaultValue("")>
    <Category("MidetorControlLib")>
    Public Property ValueCaptionToolTip As String Implements IMidetorControls.ValueCaptionToolTip
        Set(value As String)
            lcCaption.ToolTip = value
        End Set
        Get
            Return lcCaption.ToolTip
        End Get
    End Property


    Public Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        ' The clipboard items synthesize the standard shortcuts with SendKeys, so they act on
        ' whichever control currently has focus.
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' The delegate items are invoked directly; ContextMenuOpening hides each one when
                ' its delegate is Nothing.
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem.Invoke(Me, Me.ValueCaption)
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        ' The sender is accessed late-bound as the ContextMenuStrip; its SourceControl name tells
        ' whether the menu was opened on the caption or on the editor.
        If sender.sourcecontrol.name = lcCaption.Name Then
            ' The first three items, which are cut, copy and paste going by the ClickHandler
            ' names, are hidden by index for the caption because a label has no editable text.
            DirectCast(lcCaption.ContextMenuStrip, ToolStrip).Items(0).Visible = False
            DirectCast(lcCaption.ContextMenuStrip, ToolStrip).Items(1).Visible = False
            DirectCast(lcCaption.ContextMenuStrip, ToolStrip).Items(2).Visible = False
            DirectCast(lcCaption.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(Me._FormToolTip)
            DirectCast(lcCaption.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(Me._FormCustString)
            DirectCast(lcCaption.ContextMenuStrip, ToolStrip).Items("HELP").Visible = Not IsNothing(Me._HelpSystem)

            ' With neither the tooltip nor the customer-string delegate set, the caption menu is
            ' cancelled, even if a help delegate is present.
            If IsNothing(Me._FormToolTip) AndAlso IsNothing(Me._FormCustString) Then
                e.Cancel = True
            End If
        Else
            ' The clipboard items appear on the editor only while the control is enabled.
            DirectCast(teValue.ContextMenuStrip, ToolStrip).Items(0).Visible = Me._ValueEnabled
            DirectCast(teValue.ContextMenuStrip, ToolStrip).Items(1).Visible = Me._ValueEnabled
            DirectCast(teValue.ContextMenuStrip, ToolStrip).Items(2).Visible = Me._ValueEnabled
            DirectCast(teValue.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(Me._FormToolTip)
            DirectCast(teValue.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(Me._FormCustString)
            DirectCast(teValue.ContextMenuStrip, ToolStrip).Items("HELP").Visible = Not IsNothing(Me._HelpSystem)

            If Me._ValueEnabled Then
                ' IsTextSelected is True when the selection is empty, so Not IsTextSelected means
                ' text is selected; cut and paste additionally require the control to be unlocked,
                ' and paste requires text on the clipboard.
                Dim IsTextSelected As Boolean = String.IsNullOrEmpty(teValue.SelectedText)
                DirectCast(teValue.ContextMenuStrip, ToolStrip).Items(0).Enabled = Not IsTextSelected And Not Me._ValueLock
                DirectCast(teValue.ContextMenuStrip, ToolStrip).Items(1).Enabled = Not IsTextSelected
                Dim IsTextInClipboard As Boolean = String.IsNullOrEmpty(Clipboard.GetText)
                DirectCast(teValue.ContextMenuStrip, ToolStrip).Items(2).Enabled = Not IsTextInClipboard And Not Me._ValueLock
            End If

            ' A disabled editor with neither the tooltip nor the customer-string delegate would
            ' show an empty menu, so opening is cancelled.
            If Not Me._ValueEnabled And (IsNothing(Me._FormToolTip) AndAlso IsNothing(Me._FormCustString)) Then
                ' Für Vergleichsmodus 27.05.2019
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shadowed and hidden from the property grid and from designer serialization, so the size is
    ''' not written into form code; reads and writes go straight to the base control.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Shadows Property Size() As System.Drawing.Size
        Set(ByVal value As System.Drawing.Size)
            MyBase.Size = value
        End Set
        Get
            Size = MyBase.Size
        End Get
    End Property


    ''' <summary>
    ''' Hidden from the designer in the same way as Size and forwarded to the base.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MinimumSize() As System.Drawing.Size
        Set(ByVal value As System.Drawing.Size)
            MyBase.MinimumSize = value
        End Set
        Get
            Return MyBase.MinimumSize
        End Get
    End Property


    ''' <summary>
    ''' Hidden from the designer in the same way as Size and forwarded to the base.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MaximumSize() As System.Drawing.Size
        Set(ByVal value As System.Drawing.Size)
            MyBase.MaximumSize = value
        End Set
        Get
            Return MyBase.MaximumSize
        End Get
    End Property


    <System.ComponentModel.DefaultValue("")>
    <System.ComponentModel.Category("MidetorControlLib")>
    <System.ComponentModel.Browsable(False)>
    Public Property ValueLocParentControlName() As String Implements IMidetorControls.ValueLocParentControlName
        Get
            Return _ValueLocParentControlName
        End Get
        Set(ByVal value As String)
            _ValueLocParentControlName = value
        End Set
    End Property

    <DefaultValue(-1)>
    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public Property ValueLocCaptionStringId As Integer Implements IMidetorControls.ValueLocCaptionStringId
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set(value As Integer)
            _ValueLocCaptionStringId = value
        End Set
    End Property

    <DefaultValue("")>
    <Category("MidetorControlLib-NumberEdit")>
    Public Property Value() As String
        Set(ByVal value As String)
            ' Valid(False) reformats the new text and records it in Tag as the baseline without
            ' raising change events, so programmatic assignment never fires ValueChanging or
            ' ValueChanged.
            teValue.Text = value
            Valid(False)
            ' When the formatted text is wider than the editor, the full text becomes the editor's
            ' tooltip; otherwise the tooltip is cleared.
            teValue.ToolTip = If(teValue.CalcBestSize.Width > teValue.Width, teValue.Text, "")
        End Set
        Get
            Dim back As String = teValue.Text
            ' 21.01.2021 we also replace thousands separator here for value get
            ' 30.08.2022 don't convert empty string because it's not a number that we could format
            If _ValueThousandSeparator AndAlso back <> "" Then
                ' Finds the group separator by formatting 1000 with "#,##0": a five-character
                ' result such as "1.000" puts the separator at position 2, so "1.234,50" is
                ' returned as "1234,50"; any other length leaves the text unchanged.
                Dim checkStr As String = Format(1000, "#,##0")
                If Len(checkStr) = 5 Then
                    Dim sep As String = Mid(checkStr, 2, 1)
                    back = back.Replace(sep, "")
                End If
            End If
            Return back
        End Get
    End Property

    <System.ComponentModel.Category("MidetorControlLib-NumberEdit")>
    <System.ComponentModel.DefaultValue(10)>
    Public Property ValueSize() As Integer
        Get
            ' A stored 0 is read as 10 and written back, so the getter never reports 0.
            If _ValueSize = 0 Then _ValueSize = 10
            Return _ValueSize
        End Get
        Set(ByVal value As Integer)
            ' Every setting that affects the mask rebuilds it at once through MaskEdit.
            _ValueSize = value
            Call Me.MaskEdit()
        End Set
    End Property

    <System.ComponentModel.Category("MidetorControlLib-NumberEdit")>
    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueDecimal() As Integer
        Get
            ' Returns the value by assigning to the property name.
            ValueDecimal = _ValueDecimal
        End Get
        Set(ByVal value As Integer)
            _ValueDecimal = value
            Call Me.MaskEdit()
        End Set
    End Property

    <System.ComponentModel.Category("MidetorControlLib-NumberEdit")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValuePrefix() As Boolean
        Get
            Return _ValuePrefix
        End Get
        Set(ByVal value As Boolean)
            _ValuePrefix = value
            Call Me.MaskEdit()
        End Set
    End Property

    <System.ComponentModel.Category("MidetorControlLib-NumberEdit")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueMinus() As Boolean
        Get
            ValueMinus = _ValueMinus
        End Get
        Set(ByVal value As Boolean)
            _ValueMinus = value
            Call Me.MaskEdit()
        End Set
    End Property

    <System.ComponentModel.Category("MidetorControlLib-NumberEdit")>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueThousandSeparator() As Boolean
        Get
            ValueThousandSeparator = _ValueThousandSeparator
        End Get
        Set(ByVal value As Boolean)
            _ValueThousandSeparator = value
            Call Me.MaskEdit()
        End Set
    End Property

    'X07X begin
    Public Sub SetToolTipDelegate(ByVal toolTip As ToolTipDelegate) Implements IMidetorControls.SetToolTipDelegate
        ' The three setters store host callbacks; a Nothing argument hides the matching
        ' context-menu item again.
        _FormToolTip = toolTip
    End Sub
    Public Sub SetCustStringDelegate(ByVal custString As CustStringDelegate) Implements IMidetorControls.SetCustStringDelegate
        _FormCustString = custString
    End Sub
    Public Sub SetHelpSystemDelegate(ByVal custString As HelpSystemDelegate) Implements IMidetorControls.SetHelpSystemDelegate
        _HelpSystem = custString
    End Sub

    'X07X end

    Private Sub UpdateCaptionPosition()
        ' Only when Control is initialized
        If _isInitialized AndAlso teValue IsNot Nothing Then
            ' Both layout helpers receive the whole control and read its properties through the
            ' interface.
            MidetorControls.UpdateCaptionPosition(Me)
        End If
    End Sub

    Private Sub UpdateSizeMode()
        ' Only when Control is initialized
        If _isInitialized AndAlso teValue IsNot Nothing Then
            MidetorControls.UpdateSizeMode(Me)
        End If
    End Sub

    ''' <summary>
    ''' The font helper also receives whether a ValuePressCtrl handler is attached, so the styling
    ''' can depend on whether Ctrl or a click does anything.
    ''' </summary>
    Private Sub SetFontValue()
        ' Only when Control is initialized
        If _isInitialized AndAlso teValue IsNot Nothing Then
            'X10X begin
            Dim pressCtrl As Boolean = ValuePressCtrlEvent IsNot Nothing
            MidetorControls.SetFontValue(Me, pressCtrl)
            'X10X end
        End If
    End Sub

    ''' <summary>
    ''' Setzt die Editbreite auf den Wert im Designer
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property DefaultSize As System.Drawing.Size
        Get
            ' The designer's initial size comes from the shared base width and height, so all
            ' controls of the library start with the same dimensions.
            Return New System.Drawing.Size(MidetorControls.GetBaseWidth, MidetorControls.GetBaseHeight)
        End Get
    End Property

    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles teValue.DoubleClick
        'X05X begin
        If Not (_ValueEnabled) Then
            ' On a disabled control, a double click goes to the shared helper instead of raising
            ' ValuePressCtrl.
            MidetorControls.SetPressOnBearbeiten(Me)
            Exit Sub
        End If
        'X05X end
        'X10X begin
        PressCtrl()
        'X10X end
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles teValue.GotFocus
        Dim programName As String = Application.ProductName
        Select Case programName
            Case "MidetorDispTrans",
                 "MidetorMMKarton",
                 "Submission",
                 "ObneZo_Anlieferung",
                 "MidetorNGMMKarton"
            Case "ObneZoHBF"
        End Select
        ' Each new focus clears the pending Tab flag and selects the whole text, so typing
        ' replaces the old value.
        _bolPressTab = False
        teValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles teValue.KeyPress
        Select Case e.KeyChar
            ' Enter is swallowed while locked or disabled; otherwise KeyDown has already dealt
            ' with it.
            Case Chr(13) 'Enter
                If _ValueLock Or Not (_ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                End If
            ' Copy stays allowed while locked or disabled because it does not change the value.
            Case Chr(3) 'Strg+C Für Kopieren
                bolPressCtrl = True
                Exit Sub
            Case Chr(24) 'Strg+X für Ausschneiden
                If _ValueLock Or Not (_ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                Else
                    bolPressCtrl = True
                End If
            Case Chr(22) 'Strg+V für Einfügen
                If _ValueLock Or Not (_ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                Else
                    bolPressCtrl = True
                End If
            Case Else
                If _ValueLock Or Not (_ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                End If
                ' Typed '.' and ',' are mapped to the culture's decimal separator (character codes
                ' 44 and 46 are ',' and '.'); in a comma culture, typing "3.5" produces "3,5".
                Dim decimalSeparator As String = Mid(Format(0, "0.0"), 2, 1)
                If (CStr(e.KeyChar) = "." And Asc(decimalSeparator) = 44) Then
                    e.KeyChar = ","c
                End If
                If (CStr(e.KeyChar) = "," And Asc(decimalSeparator) = 46) Then
                    e.KeyChar = "."c
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles teValue.KeyDown
        ' Every key down resets the clipboard flag, which KeyPress for the same keystroke may set
        ' again before KeyUp runs.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case 13 'Enter
                If _ValueLock Or Not (_ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                Else
                    ' Without a ValuePressEnter handler, Enter is turned into a Tab so focus moves
                    ' on; with one, the host decides.
                    If ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        'X11X begin
                        RaiseEvent ValuePressEnter()
                        'X11X end
                    End If
                End If
            ' Delete is swallowed while locked or disabled, because KeyPress does not see it.
            Case 46 'Entf
                If _ValueLock Or Not (_ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                End If
            Case Else
        End Select
    End Sub

    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles teValue.Validating
        ' Focus is never held here; Valid(True) may instead restore the old text when a
        ' ValueChanging handler cancels.
        e.Cancel = False
        Valid(True)
        ' dbm-437
        If _bolPressTab Then
            ' A Tab handled by ProcessTabKey leaves _bolPressTab set, which asks the shared helper
            ' to move focus to the save action and then clears the flag.
            MidetorControls.SetFocusOnSpeichern(Me)
            _bolPressTab = False
        End If
    End Sub

    Private Function Valid(bolChange As Boolean) As Boolean
        Dim back As Boolean = True

        ' Korrektur bei Punkt am Ende
        If Strings.Right(Me.teValue.Text, 1) = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            Me.teValue.Text = Strings.Left(Me.teValue.Text, Len(Me.teValue.Text) - 1)
        End If

        ' Numeric text is reformatted through the editor's display format; for example "1234,5"
        ' with format "##,###,##0.00" in a German-style culture shows "1.234,50". Text that is not
        ' numeric, or that overflows Decimal, is cleared.
        If IsNumeric(teValue.Text) Then
            Try
                teValue.Text = Me.teValue.Properties.GetDisplayText(Convert.ToDecimal(teValue.Text))
            Catch ex As Exception
                teValue.Text = ""
            End Try
        Else
            teValue.Text = ""
        End If
        Call SetFontValue()
        ' Without change detection, the reformatted text simply becomes the new baseline in Tag.
        If Not bolChange Then
            teValue.Tag = teValue.Text
        Else
            ' Tag holds the last accepted text; if it was never set, VB treats Nothing as an empty
            ' string, so any non-empty text counts as a change.
            If teValue.Tag <> teValue.Text Then
                Dim fehler As ValueEventArgs = New ValueEventArgs(CStr(teValue.Tag))
                fehler.Cancel = False
                If ValueChangingEvent IsNot Nothing Then
                    RaiseEvent ValueChanging(fehler)
                End If
                ' Cleared before ValueChanged is raised, so only a ValueCancel call made by a
                ' handler during this raise can reject the change.
                _ValueCancel = False
                If fehler.Cancel Then
                    ' A cancelled change restores the old text through the Value setter, which
                    ' reruns Valid(False) and resets the baseline; the function still returns
                    ' True.
                    Value = fehler.oldValue
                Else
                    If ValueChangedEvent IsNot Nothing Then
                        RaiseEvent ValueChanged()
                    End If
                    ' A handler that called ValueCancel keeps the new text on screen but leaves
                    ' the baseline unchanged and makes Valid return False, which ProcessTabKey
                    ' uses to hold focus.
                    back = Not _ValueCancel
                    If back Then teValue.Tag = teValue.Text
                End If
            End If
        End If
        Return back
    End Function

    ''' <summary>
    ''' Meant to be called from a ValueChanged handler while Valid is running, as the flag is reset
    ''' before each raise.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()
        ' ValuePressCtrl fires only while editable and only if someone subscribed; the double
        ' click, the caption click and a bare Ctrl release all come through here.
        If Not (_ValueLock) And _ValueEnabled Then
            If ValuePressCtrlEvent IsNot Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles teValue.Enter
        ' 21.01.2021 remove thousands separator at edit begin
        If _ValueThousandSeparator Then
            ' On entering the editor, the group separator (found with the same 1000-format check
            ' as the Value getter) is removed so the user edits plain digits; Valid adds it back
            ' when the value is reformatted.
            Dim checkStr As String = Format(1000, "#,##0")
            If Len(checkStr) = 5 Then
                Dim sep As String = Mid(checkStr, 2, 1)
                teValue.Text = teValue.Text.Replace(sep, "")
            End If
        End If
        ' 21.01.2021 remove thousands separator at edit end
        _bolPressTab = False
        ' A disabled or locked editor passes focus to the caption, so the text cannot be edited by
        ' keyboard.
        If Not (_ValueEnabled) Or _ValueLock Then lcCaption.Focus()
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles teValue.KeyUp
        ' Only a Ctrl release that was not part of a clipboard shortcut, on an editable control,
        ' raises ValuePressCtrl.
        If Not (bolPressCtrl) AndAlso e.KeyCode = Keys.ControlKey AndAlso (Not (_ValueLock) And _ValueEnabled) Then
            PressCtrl()
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        Dim back As Boolean
        Dim isValid As Boolean = True

        ' A locked control skips validation and counts as valid, since its text cannot have been
        ' edited.
        If Not _ValueLock Then
            isValid = Valid(True)
        End If

        ' When the host handles Tab, focus does not move here: a valid value raises ValuePressTab,
        ' an invalid one clears the Tab flag, and both cases return True to consume the key.
        If ValuePressTabEvent IsNot Nothing Then
            If isValid Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        End If

        ' Without a host handler, a valid value lets the base class move focus and sets the Tab
        ' flag that Validating reads; an invalid value consumes the key and keeps focus.
        If isValid Then
            back = MyBase.ProcessTabKey(forward)
            _bolPressTab = True
            Return back
        End If

        _bolPressTab = False
        Return True
    End Function

#Region "Maskedit"
    ''' <summary>
    ''' Builds the edit mask and the display format from the settings. With ValueSize 10,
    ''' ValueDecimal 2, ValuePrefix False and thousands on: sParam is "#######0"; the loop takes
    ''' groups of three from the right, "##0", then "###", then the remaining "##", giving
    ''' "##,###,##0", and the final mask "##,###,##0.00;". With ValuePrefix True, "0" placeholders
    ''' force leading zeros.
    ''' </summary>
    Private Sub MaskEdit()
        Dim sParam As String = "", sBack As String = ""

        'Maskierung aufbauen
        sParam = StrDup(_ValueSize - _ValueDecimal - 1, IIf(_ValuePrefix, "0", "#")) & "0"

        'Tausendertrennzeichen
        If _ValueThousandSeparator Then
            ' The loop walks from the end in steps of 3; when fewer than three characters remain,
            ' Mid starts at 1 with length i, so a leading partial group is kept intact.
            For i As Integer = Len(sParam) To 1 Step -3
                sBack = Mid(sParam, CType(IIf(i - 2 < 1, 1, i - 2), Integer), CType(IIf(i - 2 < 1, i, 3), Integer)) & IIf(sBack = "", "", ",") & sBack
            Next
        Else
            sBack = sParam
        End If

        ' When ValueMinus is False, only the edit mask gets a trailing ';', leaving an empty
        ' negative section, which DevExpress numeric masks use to refuse a minus sign; the display
        ' format never gets it.
        teValue.Properties.Mask.EditMask = sBack & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0") & IIf(_ValueMinus, "", ";")
        teValue.Properties.DisplayFormat.FormatString = sBack & IIf(_ValueDecimal = 0, "", ".") & (StrDup(_ValueDecimal, "0"))
    End Sub
#End Region

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles teValue.EditValueChanged
        ' Both events fire on every keystroke-level change, before any validation or formatting.
        RaiseEvent ValueEditChanged()
        RaiseEvent ValueEditIntegerChanged() 'X28X
    End Sub

    ''' <summary>
    ''' Clicking the caption behaves like a double click on an enabled editor and may raise
    ''' ValuePressCtrl.
    ''' </summary>
    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lcCaption.Click
        'X10X begin
        PressCtrl()
        'X10X end
    End Sub

    ''' <summary>
    ''' While the right button is held and the pointer leaves the editor's display area, the editor
    ''' captures the mouse so that it still receives the release.
    ''' </summary>
    Private Sub txtValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles teValue.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Not (teValue.Capture) Then
                If Not (teValue.DisplayRectangle.Contains(New Point(e.X, e.Y))) Then
                    teValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles teValue.MouseUp
        ' Any mouse release ends the capture taken during a right-button drag.
        teValue.Capture = False
    End Sub
End Class
