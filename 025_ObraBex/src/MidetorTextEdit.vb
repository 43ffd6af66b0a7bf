' Pairs a caption label with a DevExpress TextEdit and implements IMidetorControls, so the shared
' MidetorControls helpers can lay the control out, size it and style its font. Text comes in
' through Value, which also stores the committed text in the editor's Tag. On validation or Tab,
' Valid compares Tag with the current text and raises ValueChanged, and a handler can reject the
' change by calling ValueCancel. Keyboard handlers turn Enter, a lone Ctrl press and Tab into the
' ValuePressEnter, ValuePressCtrl and ValuePressTab events, and block editing while ValueLock is
' set or ValueEnabled is false. One context menu is shared by the label and the editor. Its
' tooltip, customer-string and help entries appear only after the matching delegates are supplied.
Imports System.ComponentModel
Imports System.ComponentModel.Design

Public Class MidetorTextEdit
    Implements IMidetorControls
    ''' <summary>
    ''' Guards UpdateCaptionPosition, UpdateSizeMode and SetFontValue, so property setters that run
    ''' before the constructor finishes (for example from InitializeComponent) skip the shared
    ''' helpers. It becomes True only in the constructor, after InitializeComponent has run.
    ''' </summary>
    Private ReadOnly _isInitialized As Boolean = False
    ''' <summary>
    ''' Re-entrancy flag for UpdateSizeMode. While it is set, the resize caused by the helper does
    ''' not start another layout pass. OnSizeChanged also does not copy the width back into
    ''' _valueCustomWidth.
    ''' </summary>
    Private _isUpdating As Boolean = False
    Private _valueEditorSize As ObraBex.MidetorEditorSize
    Private _valueCaptionPosition As MidetorCaptionPosition

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False

    ''' <summary>
    ''' Caption des Labels
    ''' </summary>
    ''' <remarks></remarks>
    Private _ValueCaption As String = "Caption"

    ''' <summary>
    ''' Set by KeyPress for the Ctrl+C, Ctrl+X and Ctrl+V characters and cleared on every KeyDown. A
    ''' Ctrl KeyUp therefore counts as a plain Ctrl press only when no shortcut letter was typed
    ''' with it.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Set after base Tab navigation in ProcessTabKey and consumed by a later successful
    ''' Validating, which then calls SetFocusOnSpeichern. It is cleared on focus entry, on GotFocus
    ''' and on failed validation.
    ''' </summary>
    Private _bolPressTab As Boolean = False


    ''' <summary>
    ''' Veto flag for a text change. Valid clears it before raising ValueChanged, and a handler sets
    ''' it through ValueCancel to reject the new text.
    ''' </summary>
    Private _ValueCancel As Boolean

    ''' <summary>
    ''' Delegates supplied by the host. While one is Nothing, its context-menu entry stays hidden,
    ''' which is why ClickHandler can invoke them without a Nothing check.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

    Private _ValueLocParentControlName As String = ""
    Private _ValueLocCaptionStringId As Integer = -1
    ''' <summary>
    ''' Width used only while ValueEditorSize is Custom. The ValueEditorSize setter resets it to 0
    ''' whenever another size is chosen.
    ''' </summary>
    Private _valueCustomWidth As Integer = 0

#Region "Common Properties"
    ''' <summary>
    ''' The order matters. InitializeComponent creates teValue and lcCaption, the defaults are set,
    ''' and only then is _isInitialized raised so the later Update calls take effect. Layout runs
    ''' last, so it sees the final defaults.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _valueEditorSize = MidetorEditorSize.Long
        _valueCaptionPosition = MidetorCaptionPosition.Left
        _isInitialized = True
        MidetorControls.InitCommonProperties(Me)
        ' Neu: ContextMenuStrip einmal erstellen und zuweisen
        Dim contextMenu = MidetorControls.ExtendWithContextMenu()
        AddHandler contextMenu.Opening, AddressOf Me.ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf Me.ClickHandler
        ' Label and editor share one strip, so ContextMenuOpening sets visibility again on each
        ' opening instead of relying on what the previous opening left.
        Me.teValue.ContextMenuStrip = contextMenu
        Me.lcCaption.ContextMenuStrip = contextMenu

        UpdateSizeMode()
        UpdateCaptionPosition()
    End Sub


    ''' <summary>
    ''' Items are matched by their Name, so ExtendWithContextMenu must create items with exactly
    ''' these names. The clipboard entries send shortcuts to the focused control. Cut and paste
    ''' therefore pass through teValue_KeyPress, which blocks them while the editor is locked or
    ''' disabled.
    ''' </summary>
    Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' The delegate receives this control and the name of its parent form. It is not
                ' checked for Nothing because its entry is hidden when no delegate is set.
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"

                ' Help is looked up by the current caption text, not by the form name.
                _HelpSystem.Invoke(Me, ValueCaption)


        End Select
    End Sub

    ''' <summary>
    ''' The sender is the strip. Its late-bound SourceControl tells whether the right-click was on
    ''' the label or on the editor. The first three items are treated as cut, copy and paste by
    ''' position, so ExtendWithContextMenu must place them first.
    ''' </summary>
    Sub ContextMenuOpening(sender As Object, e As ComponentModel.CancelEventArgs)


        ' The label holds no editable text, so the clipboard entries are always hidden on it.
        If sender.sourcecontrol.name = Me.lcCaption.Name Then
            Me.lcCaption.ContextMenuStrip.Items(0).Visible = False
            Me.lcCaption.ContextMenuStrip.Items(1).Visible = False
            Me.lcCaption.ContextMenuStrip.Items(2).Visible = False

            Me.lcCaption.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            Me.lcCaption.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            Me.lcCaption.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

            ' The label menu opens only if a tooltip or customer-string delegate is set. The help
            ' delegate is not considered in this check.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If

        Else
            ' On the editor, the clipboard entries are shown only while ValueEnabled is true.
            Me.teValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
            Me.teValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled
            Me.teValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled

            Me.teValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            Me.teValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            Me.teValue.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

            If _ValueEnabled Then
                ' True when nothing is selected. For example, with "abc" selected the value is
                ' False: copy is enabled, and cut is enabled unless the editor is locked. Copy
                ' stays available when locked because it does not change the text.
                Dim _bIsTextSelected = String.IsNullOrEmpty(Me.teValue.SelectedText)
                Me.teValue.ContextMenuStrip.Items(0).Enabled = Not _bIsTextSelected And Not _ValueLock
                Me.teValue.ContextMenuStrip.Items(1).Enabled = Not _bIsTextSelected


                ' Paste needs text on the clipboard and an unlocked editor. With an empty
                ' clipboard or ValueLock set, the entry stays visible but disabled.
                Dim _bIsClbEmpty = String.IsNullOrEmpty(System.Windows.Forms.Clipboard.GetText)
                Me.teValue.ContextMenuStrip.Items(2).Enabled = Not _bIsClbEmpty And Not _ValueLock
            End If

            ' A disabled editor without a tooltip or customer-string delegate would show no useful
            ' entries, so opening is cancelled.
            If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Size, MinimumSize and MaximumSize are shadowed only to hide them from the property grid and
    ''' designer serialization. The values pass straight through to the base class. The actual size
    ''' is set by UpdateSizeMode from ValueEditorSize and ValueCaptionPosition.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set
            MyBase.Size = Value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MinimumSize As Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set
            MyBase.MinimumSize = Value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MaximumSize As Size
        Get
            Return MyBase.MaximumSize
        End Get
        Set
            MyBase.MaximumSize = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Several handlers test the implicit ...Event backing fields to see whether anyone is
    ''' subscribed, and this changes behaviour. Without a ValuePressEnter subscriber, Enter acts as
    ''' Tab. Without a ValuePressTab subscriber, Tab moves focus normally.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged As IMidetorControls.ValueEditChangedEventHandler Implements IMidetorControls.ValueEditChanged
    Public Event ValueChanged As IMidetorControls.ValueChangedEventHandler Implements IMidetorControls.ValueChanged
    Public Event ValuePressCtrl As IMidetorControls.ValuePressCtrlEventHandler Implements IMidetorControls.ValuePressCtrl
    Public Event ValuePressEnter As IMidetorControls.ValuePressEnterEventHandler Implements IMidetorControls.ValuePressEnter
    Public Event ValuePressTab As IMidetorControls.ValuePressTabEventHandler Implements IMidetorControls.ValuePressTab
    Public Event ValueKeyPress As IMidetorControls.ValueKeyPressEventHandler Implements IMidetorControls.ValueKeyPress

    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DefaultValue(MidetorCaptionPosition.Left)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition As MidetorCaptionPosition Implements IMidetorControls.ValueCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(value As MidetorCaptionPosition)
            ' The early return skips layout when the value is unchanged. The caption is
            ' repositioned before the size pass, so sizing runs on the new caption placement.
            If _valueCaptionPosition = value Then Return
            _valueCaptionPosition = value
            UpdateCaptionPosition()
            UpdateSizeMode()
        End Set
    End Property


    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip Implements IMidetorControls.ValueSuperTip
        Set(value As DevExpress.Utils.SuperToolTip)
            ' The same tip is set on label and editor, so hovering over either shows it.
            lcCaption.SuperTip = value
            teValue.SuperTip = value
        End Set
    End Property


    <Category("MidetorControlLib")>
    <DefaultValue("Caption")>
    Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
        Get
            Return _ValueCaption
        End Get
        Set(value As String)
            ' The stored caption is also the key passed to the help delegate in ClickHandler.
            _ValueCaption = value
            lcCaption.Text = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DefaultValue(MidetorEditorSize.Long)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize As MidetorEditorSize Implements IMidetorControls.ValueEditorSize
        Get
            Return _valueEditorSize
        End Get
        Set(value As ObraBex.MidetorEditorSize)
            If _valueEditorSize = value Then Return
            _valueEditorSize = value
            ' Leaving Custom clears the custom width. Because _valueEditorSize is no longer
            ' Custom, the ValueCustomWidth setter does not lay out, so only the call below runs.
            ' For example, Custom at 250 switched to Long leaves width 0 and one UpdateSizeMode
            ' call.
            If value <> MidetorEditorSize.Custom Then ValueCustomWidth = 0
            UpdateSizeMode()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DefaultValue(0)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth As Integer Implements IMidetorControls.ValueCustomWidth
        Get
            Return _valueCustomWidth
        End Get
        Set(value As Integer)
            ' A width set while another size is active is only stored. It takes effect once Custom
            ' is selected.
            If _valueCustomWidth = value Then Return
            _valueCustomWidth = value
            ' Nur aktualisieren, wenn Size.Custom aktiv ist
            If _valueEditorSize = MidetorEditorSize.Custom Then
                UpdateSizeMode()
            End If
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public ReadOnly Property Editor As System.Windows.Forms.Control Implements IMidetorControls.Editor
        Get
            ' Exposed so the shared helpers can position and style the inner editor and label.
            Return Me.teValue
        End Get
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public ReadOnly Property Label As DevExpress.XtraEditors.LabelControl Implements IMidetorControls.Label
        Get
            Return Me.lcCaption
        End Get
    End Property


    <Category("MidetorControlLib")>
    <DefaultValue("")>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Get
            ' Bridges the interface's Object-typed value to the String Value. The setter converts
            ' with CType, so an Integer 5 becomes "5", and a value that cannot convert to String
            ' throws InvalidCastException.
            Return Value
        End Get
        Set(newValue As Object)
            Value = CType(newValue, String)
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(False)>
    Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            ' Locking removes the control from the tab order and makes the editor read-only, but
            ' does not disable it, so text can still be selected and copied.
            _ValueLock = value
            MyBase.TabStop = Not _ValueLock
            teValue.TabStop = Not _ValueLock
            teValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(False)>
    Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Get
            Return _ValueRequired
        End Get
        Set(value As Boolean)
            ' Required only changes font styling, through SetFontValue. There is no validation
            ' rule for it here.
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue(True)>
    Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Get
            Return _ValueEnabled
        End Get
        Set(value As Boolean)
            ' ValueEnabled does not touch the Enabled property. It is enforced by the key
            ' handlers, txtValue_Enter and the menu logic, so a double-click still arrives and
            ' goes to SetPressOnBearbeiten.
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue("")>
    Public Property ValueCaptionToolTip As String Implements IMidetorControls.ValueCaptionToolTip
        Get
            Return lcCaption.ToolTip
        End Get
        Set(value As String)
            lcCaption.ToolTip = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue("")>
    Public Property ValueLocParentControlName As String Implements IMidetorControls.ValueLocParentControlName
        Get
            Return _ValueLocParentControlName
        End Get
        Set(value As String)
            _ValueLocParentControlName = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue(-1)>
    Public Property ValueLocCaptionStringId As Integer Implements IMidetorControls.ValueLocCaptionStringId
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set(value As Integer)
            _ValueLocCaptionStringId = value
        End Set
    End Property


    ''' <summary>
    ''' Text im TextBox
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib-TextEdit")>
    <DefaultValue("")>
    Public Property Value As String
        Get
            Return teValue.Text
        End Get
        Set(ByVal strText As String)
            ' Setting Text and Tag together marks the text as committed. The next Valid then finds
            ' no difference, so assigning Value from code never raises ValueChanged.
            teValue.Text = strText
            teValue.Tag = strText
            SetFontValue()
            ' The full text is shown as a tooltip only if it does not fit. For example, text
            ' needing 300 px in a 200 px editor gets the tooltip, while short text clears it.
            teValue.ToolTip = If(teValue.CalcBestSize.Width > teValue.Width, strText, "")
        End Set
    End Property




    <Category("MidetorControlLib-TextEdit")>
    <DefaultValue(32767)>
    Public Property ValueMaxLenght As Integer
        Get
            Dim iLen As Integer
            ' Reads MaxLength straight from the editor properties. 32767 is only the declared
            ' designer default.
            iLen = teValue.Properties.MaxLength

            Return iLen
        End Get
        Set(ByVal iLen As Integer)



            teValue.Properties.MaxLength = iLen
        End Set
    End Property

    <Category("MidetorControlLib-TextEdit")>
    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property valuePasswordChar As String
        Set(value As String)
            ' The string is passed directly to the editor's PasswordChar. The property is
            ' write-only and hidden from the grid.
            Me.teValue.Properties.PasswordChar = value
        End Set
    End Property


    ''' <summary>
    ''' Nutzt den Delegate zur Ermittlung des ToolTips oder der kundeneigenen Stings
    ''' </summary>
    ''' <param name="toolTip"></param>
    ''' <remarks></remarks>
    Public Sub SetToolTipDelegate(ByVal toolTip As ToolTipDelegate) Implements IMidetorControls.SetToolTipDelegate
        ' Storing a delegate makes the TOOLTIP entry visible the next time the menu opens. Passing
        ' Nothing hides it again.
        _FormToolTip = toolTip
    End Sub
    ''' <summary>
    ''' Nutzt den Delegate zur Ermittlung des ToolTips oder der kundeneigenen Stings
    ''' </summary>
    ''' <param name="custString"></param>
    ''' <remarks></remarks>
    Public Sub SetCustStringDelegate(ByVal custString As CustStringDelegate) Implements IMidetorControls.SetCustStringDelegate
        _FormCustString = custString
    End Sub


    ''' <summary>
    ''' The parameter is named custString but carries the help delegate that ClickHandler invokes
    ''' with the caption.
    ''' </summary>
    Public Sub SetHelpSystemDelegate(ByVal custString As HelpSystemDelegate) Implements IMidetorControls.SetHelpSystemDelegate
        _HelpSystem = custString
    End Sub


    Private Sub UpdateCaptionPosition()
        ' The Nothing check covers calls made before InitializeComponent has created teValue.
        If _isInitialized AndAlso Me.teValue IsNot Nothing Then
            MidetorControls.UpdateCaptionPosition(Me)
        End If
    End Sub
    Private Sub UpdateSizeMode()
        If Not _isInitialized OrElse _isUpdating OrElse Me.teValue Is Nothing Then Exit Sub
        _isUpdating = True

        MidetorControls.UpdateSizeMode(Me)

        _isUpdating = False
    End Sub

    Private Sub SetFontValue()
        If _isInitialized AndAlso Me.teValue IsNot Nothing Then
            ' Subscriber state is read on each call. A ValuePressCtrl handler attached later is
            ' reflected only at the next change to Value, lock, required or enabled, or at the
            ' next validation.
            Dim isBreakpointAble = ValuePressCtrlEvent IsNot Nothing
            MidetorControls.SetFontValue(Me, isBreakpointAble)
        End If
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' In Custom mode, a resize not caused by UpdateSizeMode, such as dragging in the designer
        ' from 250 to 310, is written into the field. Writing the field rather than the property
        ' avoids another layout pass.
        If _valueEditorSize = MidetorEditorSize.Custom AndAlso Not _isUpdating AndAlso Me.Width <> _valueCustomWidth Then
            _valueCustomWidth = Me.Width
            RaisePropertyChanged()
        End If
    End Sub

    Private Sub RaisePropertyChanged()
        ' Refreshes only in design mode with an attached designer, so the property grid reads the
        ' new ValueCustomWidth again.
        If Me.DesignMode Then
            Dim ds As IDesignerHost = TryCast(GetService(GetType(IDesignerHost)), IDesignerHost)
            If ds IsNot Nothing AndAlso ds.GetDesigner(Me) IsNot Nothing Then
                TypeDescriptor.Refresh(Me)
            End If
        End If
    End Sub


    Protected Overrides ReadOnly Property DefaultSize As System.Drawing.Size
        Get
            ' The default size matches the Long editor size that the constructor selects.
            Return New Size(MidetorControls.GetBaseWidthLong, MidetorControls.GetBaseHeight)
        End Get
    End Property




    Protected Overrides Sub OnLoad(e As System.EventArgs)
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>
    ''' A disabled editor hands a double-click to SetPressOnBearbeiten. An enabled one treats it
    ''' like a Ctrl press, and PressCtrl still checks the lock.
    ''' </summary>
    Private Sub teValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles teValue.DoubleClick
        If Not _ValueEnabled Then
            MidetorControls.SetPressOnBearbeiten(Me)
        Else
            PressCtrl()
        End If
    End Sub



    Private Sub teValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles teValue.GotFocus
        Dim txtEdit As DevExpress.XtraEditors.TextEdit = DirectCast(sender, DevExpress.XtraEditors.TextEdit)

        ' Runs only once the control sits under a top-level control.
        If Not IsNothing(txtEdit.TopLevelControl) Then
            Select Case Application.ProductName
                Case "MidetorDispTrans", "MidetorMMKarton", "Submission", "ObneZo_Anlieferung", "MidetorNGMMKarton"
                Case "ObneZoHBF"
            End Select

            ' Focus arriving by any route discards a pending Tab flag, and all text is selected,
            ' so typing replaces it.
            _bolPressTab = False
            teValue.SelectAll()


        End If
    End Sub


    Private Sub teValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles teValue.KeyPress
        ' Ctrl shortcuts arrive as control characters 3, 24 and 22. Copy is always allowed, while
        ' cut and paste are swallowed when the editor is locked or disabled. Setting bolPressCtrl
        ' tells KeyUp that this Ctrl was part of a shortcut.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
                Exit Sub
            Case ChrW(3) 'CTRL+C
                bolPressCtrl = True
                Exit Sub
            Case ChrW(24) 'CTRL+X
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
                Exit Sub
            Case ChrW(22) 'CTRL+V
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
                Exit Sub
        End Select

        ' Every other character is swallowed while locked or disabled, including Backspace, which
        ' arrives as character 8.
        If _ValueLock Or Not _ValueEnabled Then
            e.Handled = True
            Exit Sub
        End If

        ' Only printable characters are forwarded. For example, 'A' (65) raises ValueKeyPress and
        ' Backspace (8) does not. Handlers get the same event args and can set Handled to reject
        ' the key.
        If Asc(e.KeyChar) > 31 AndAlso ValueKeyPressEvent IsNot Nothing Then
            RaiseEvent ValueKeyPress(e)
        End If
    End Sub


    Private Sub teValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles teValue.KeyDown
        ' KeyDown precedes KeyPress for each key. For Ctrl+C the sequence is: Ctrl down resets the
        ' flag, C down resets it, and KeyPress for character 3 sets it. The final Ctrl KeyUp then
        ' sees it set.
        bolPressCtrl = False

        Select Case e.KeyValue
            Case &HD 'Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                End If

                ' Without a subscriber, Enter moves on like Tab, which leads through ProcessTabKey
                ' and validation.
                If ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            ' Delete produces no KeyPress, so it must be blocked here.
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                End If
        End Select
    End Sub


    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles teValue.KeyUp
        ' Pressing and releasing Ctrl alone leaves the flag False and calls PressCtrl. Ctrl+V sets
        ' the flag, so nothing is raised.
        If Not bolPressCtrl Then
            If e.KeyCode = Keys.ControlKey Then
                If Not _ValueLock And _ValueEnabled Then
                    PressCtrl()
                End If
            End If
        End If
    End Sub


    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles teValue.Validating

        ' A rejected value cancels validation, which keeps focus in the editor.
        If Valid() Then
            If _bolPressTab Then
                MidetorControls.SetFocusOnSpeichern(Me)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True

        End If
    End Sub

    ''' <summary>
    ''' Returns True when the text is accepted, with Tag holding the last committed text. For
    ''' example, with Tag "A" and Text "B", ValueChanged is raised. Without a veto, Tag becomes "B"
    ''' and the result is True. With ValueCancel, Tag stays "A", the result is False, and the next
    ''' validation raises the event again.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim bolInvalid As Boolean = True

        If teValue.Tag <> teValue.Text Then
            _ValueCancel = False

            If Not ValueChangedEvent Is Nothing Then
                RaiseEvent ValueChanged()
            End If

            bolInvalid = Not _ValueCancel

            If bolInvalid Then teValue.Tag = teValue.Text
        End If

        SetFontValue()

        Return bolInvalid
    End Function

    ''' <summary>
    ''' Takes effect only when called during a ValueChanged handler, because Valid clears the flag
    ''' just before raising the event.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()

        ' This is the single gate for Ctrl release, double-click and caption click.
        If Not _ValueLock And _ValueEnabled Then
            If Not ValuePressCtrlEvent Is Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles teValue.Enter
        _bolPressTab = False

        ' A disabled or locked editor tries to pass focus on to the caption label.
        If Not _ValueEnabled Or _ValueLock Then
            lcCaption.Focus()

        End If
    End Sub

    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolValid As Boolean = True
        ' A locked editor skips validation, so Tab always counts as valid there.
        If Not _ValueLock Then bolValid = Valid()

        ' With a ValuePressTab subscriber, Tab is consumed and the handler decides where to go. In
        ' either branch, a rejected value returns True, so the key is swallowed and focus stays
        ' put.
        If ValuePressTabEvent IsNot Nothing Then
            If bolValid Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If bolValid Then
                Dim returnValue = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
                Return returnValue
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function

    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lcCaption.Click
        ' Clicking the caption counts as a Ctrl press.
        PressCtrl()
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles teValue.EditValueChanged
        ' Fires on every edit, unlike ValueChanged, which fires only when the text is committed
        ' during validation.
        RaiseEvent ValueEditChanged()
    End Sub


    'Checks that we're right-clicking and are still in the Text Area of Textbox1 ensuring 
    'that we're not just dragging inside the TextBox after Right clicking somewhere in 
    'the middle of the TextBox.
    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles teValue.MouseMove

        ' Capture is taken only once, when a right-button drag leaves the display area, so the
        ' editor keeps receiving mouse messages until the button is released.
        If (e.Button = Windows.Forms.MouseButtons.Right) AndAlso Not Me.teValue.Capture Then

            If Not Me.teValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then

                Me.teValue.Capture = True

            End If

        End If

    End Sub


    'Unset Mouse Capture
    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles teValue.MouseUp
        ' Any button release ends the capture taken in MouseMove.
        Me.teValue.Capture = False
    End Sub

End Class
