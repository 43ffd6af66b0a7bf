' A WinForms user control that pairs a caption label (lcCaption) with a DevExpress date editor
' (teValue) and implements the IMidetorControls contract. Property setters store their state in
' private fields and hand layout and font work to the shared MidetorControls helpers; those calls
' are skipped until the constructor has finished. Value turns its input into a date-only EditValue
' and records the shown text in teValue.Tag. On Validating, Valid() re-parses the text, and when
' it differs from Tag it raises ValueChanged, which a handler can veto by calling ValueCancel.
' Keyboard, mouse and context-menu handlers read _ValueEnabled and _ValueLock to block editing,
' and Enter becomes a Tab unless ValuePressEnter has a subscriber.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class MidetorDateEdit
    Implements IMidetorControls

    ''' <summary>
    ''' False until the constructor sets it after InitializeComponent, so setters run by designer
    ''' code during InitializeComponent return early from UpdateCaptionPosition, UpdateSizeMode and
    ''' SetFontValue.
    ''' </summary>
    Private ReadOnly _isInitialized As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard that is True only while MidetorControls.UpdateSizeMode runs. Nested
    ''' UpdateSizeMode calls return at once, and OnSizeChanged does not mistake the helper's own
    ''' resizing for a user change to the custom width.
    ''' </summary>
    Private _isUpdating As Boolean = False

    Private _valueEditorSize As MidetorEditorSize
    Private _valueCaptionPosition As MidetorCaptionPosition
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False
    Private _ValueCaption As String = "Caption"

    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Cleared on Enter and GotFocus; when it is True at a successful validation, focus is handed
    ''' to MidetorControls.SetFocusOnSpeichern and the flag is cleared again.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Veto flag for ValueChanged: Valid resets it to False before raising the event and reads it
    ''' afterwards, and ValueCancel sets it.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' The three delegates stay Nothing until the matching Set...Delegate method is called;
    ''' ContextMenuOpening hides their menu items while they are Nothing, and ClickHandler invokes
    ''' them.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

    Private _ValueLocParentControlName As String = ""
    Private _ValueLocCaptionStringId As Integer = -1

    ''' <summary>
    ''' Width used only when ValueEditorSize is Custom; choosing any other size resets it to 0, and
    ''' OnSizeChanged copies the actual Width into it while in Custom mode.
    ''' </summary>
    Private _valueCustomWidth As Integer = 0

    Public Sub New()
        InitializeComponent()

        _valueEditorSize = MidetorEditorSize.Normal
        _valueCaptionPosition = MidetorCaptionPosition.Left

        ' Set only after the size and caption fields hold their defaults, so the two Update calls
        ' at the end of the constructor are the first to actually lay out the control.
        _isInitialized = True

        MidetorControls.InitCommonProperties(Me)

        ' Opening recomputes item visibility each time the menu is shown, and ItemClicked
        ' dispatches on the clicked item's Name.
        Dim menu As ContextMenuStrip = MidetorControls.ExtendWithContextMenu()
        AddHandler menu.Opening, AddressOf ContextMenuOpening
        AddHandler menu.ItemClicked, AddressOf ClickHandler

        ' The same menu instance serves both label and editor; ContextMenuOpening tells them apart
        ' through the menu's SourceControl.
        teValue.ContextMenuStrip = menu
        lcCaption.ContextMenuStrip = menu

        UpdateSizeMode()
        UpdateCaptionPosition()
    End Sub
    ''' <summary>
    ''' Cut, copy and paste are simulated with SendKeys, so they act on whichever control has
    ''' keyboard focus. The remaining items pass this control plus either the parent form name or
    ''' the caption to the delegate.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As Object, e As ToolStripItemClickedEventArgs)

        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' Aufruf eines Delegates
                Me._FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                Me._FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                ' Aufruf eines Delegates
                Me._HelpSystem.Invoke(Me, Me.ValueCaption)
        End Select

    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' SourceControl is reached late-bound through the Object sender. When opened from the
        ' caption, the first three items (cut, copy, paste by position) are hidden and only the
        ' delegate items can show.
        If sender.sourcecontrol.name = Me.lcCaption.Name Then
            Me.lcCaption.ContextMenuStrip.Items.Item(0).Visible = False
            Me.lcCaption.ContextMenuStrip.Items.Item(1).Visible = False
            Me.lcCaption.ContextMenuStrip.Items.Item(2).Visible = False
            Me.lcCaption.ContextMenuStrip.Items.Item("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            Me.lcCaption.ContextMenuStrip.Items.Item("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            Me.lcCaption.ContextMenuStrip.Items.Item("HELP").Visible = Not IsNothing(_HelpSystem)

            ' Opening is cancelled when both the tooltip and custom-string delegates are Nothing,
            ' whether or not a help delegate is set.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If

            Return
        End If

        ' Items 0 to 2 are addressed by position and assumed to be cut, copy and paste in that
        ' order; all three are shown only while the field is enabled.
        Me.teValue.ContextMenuStrip.Items.Item(0).Visible = _ValueEnabled  '"Cut")
        Me.teValue.ContextMenuStrip.Items.Item(1).Visible = _ValueEnabled  '"Copy")
        Me.teValue.ContextMenuStrip.Items.Item(2).Visible = _ValueEnabled  '"Paste")

        Me.teValue.ContextMenuStrip.Items.Item("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        Me.teValue.ContextMenuStrip.Items.Item("CUST_STRING").Visible = Not IsNothing(_FormCustString)
        Me.teValue.ContextMenuStrip.Items.Item("HELP").Visible = Not IsNothing(_HelpSystem)

        ' Cut needs a selection and no lock, Copy needs only a selection, and Paste needs
        ' clipboard text and no lock. For example, a locked field with selected text shows Copy
        ' enabled while Cut and Paste are greyed out.
        If _ValueEnabled Then
            Dim bolSelection As Boolean = String.IsNullOrEmpty(Me.teValue.SelectedText)
            Me.teValue.ContextMenuStrip.Items.Item(0).Enabled = (Not bolSelection And Not _ValueLock)
            Me.teValue.ContextMenuStrip.Items.Item(1).Enabled = Not bolSelection
            Dim bolPaste As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
            Me.teValue.ContextMenuStrip.Items.Item(2).Enabled = (Not bolPaste And Not _ValueLock)
        End If

        ' A disabled editor with no tooltip or custom-string delegate would show no usable item,
        ' so the menu is not opened.
        If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Size, MinimumSize and MaximumSize are hidden from the property grid and from serialization,
    ''' so the control's dimensions come from ValueEditorSize, ValueCustomWidth and DefaultSize
    ''' instead of being stored by the designer.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MinimumSize As Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MaximumSize As Size
        Get
            Return MyBase.MaximumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MaximumSize = value
        End Set
    End Property
    ''' <summary>
    ''' The Browsable(False) attribute applies only to ValueEditChanged; the other events stay
    ''' visible in the designer.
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
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <DefaultValue(0)>
    Public Property ValueCaptionPosition As MidetorCaptionPosition Implements IMidetorControls.ValueCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(value As MidetorCaptionPosition)
            ' Setting the current value again does nothing; otherwise the caption is repositioned
            ' first and the size mode is then recomputed.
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
            ' The same SuperToolTip object is given to both the label and the editor, so hovering
            ' over either shows identical help.
            Me.lcCaption.SuperTip = value
            Me.teValue.SuperTip = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue("Caption")>
    Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
        Get
            Return _ValueCaption
        End Get
        Set(value As String)
            ' The field and the label text are kept in step; the HELP menu item passes this
            ' caption to the help delegate.
            _ValueCaption = value
            lcCaption.Text = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <DefaultValue(0)>
    Public Property ValueEditorSize As MidetorEditorSize Implements IMidetorControls.ValueEditorSize
        Get
            Return _valueEditorSize
        End Get
        Set(value As MidetorEditorSize)
            If _valueEditorSize = value Then Return
            _valueEditorSize = value
            ' Resetting ValueCustomWidth here does not trigger its own UpdateSizeMode, because
            ' _valueEditorSize is already non-Custom, so only the UpdateSizeMode call below runs.
            If Not value = MidetorEditorSize.Custom Then ValueCustomWidth = 0
            UpdateSizeMode()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    <DefaultValue(0)>
    Public Property ValueCustomWidth As Integer Implements IMidetorControls.ValueCustomWidth
        Get
            Return _valueCustomWidth
        End Get
        Set(value As Integer)
            If _valueCustomWidth = value Then Return
            _valueCustomWidth = value
            ' Outside Custom mode the width is only stored and takes effect once Custom is chosen.
            If _valueEditorSize = MidetorEditorSize.Custom Then UpdateSizeMode()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public ReadOnly Property Editor As System.Windows.Forms.Control Implements IMidetorControls.Editor
        Get
            Return Me.teValue
        End Get
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    Public ReadOnly Property Label As LabelControl Implements IMidetorControls.Label
        Get
            Return Me.lcCaption
        End Get
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue("")>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Get
            ' An empty editor gives Nothing; otherwise the value comes back as the date-only Date
            ' from ValueDate, not as text.
            If teValue.Text = "" Then Return Nothing
            Return ValueDate
        End Get
        Set(value As Object)
            Me.Value = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(False)>
    Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            _ValueLock = value

            ' A locked field leaves the tab order at both the control and the editor level and
            ' becomes read-only, and SetFontValue is called again.
            TabStop = Not _ValueLock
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
            ' Disabling does not set Control.Enabled; it only changes the font and clears the F4
            ' close-up key, and the key, mouse and menu handlers enforce the rest by reading
            ' _ValueEnabled.
            _ValueEnabled = value

            SetFontValue()
            If value Then
                teValue.Properties.CloseUpKey = New KeyShortcut(Keys.F4)
            Else
                teValue.Properties.CloseUpKey = New KeyShortcut()
            End If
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

    <Category("MidetorControlLib-DateEdit")>
    Public Property Value As Object
        Get
            ' The getter returns the displayed text as a String, while the setter accepts Nothing,
            ' DBNull, String or Date.
            Return teValue.Text
        End Get
        Set(value As Object)
            If IsNothing(value) OrElse IsDBNull(value) Then
                teValue.EditValue = Nothing
            ElseIf value.GetType().Name = "String" Then
                If value = "" Then
                    teValue.EditValue = Nothing
                Else
                    Try
                        ' Convert String date format to date - else the regional settings are unsed by the db-connection
                        ' and wrong dates are become
                        Dim strDate() As String = Split(value, ".")

                        teValue.EditValue = New Date(CInt(strDate(2)), CInt(strDate(1)), CInt(strDate(0)))
                    Catch ex As Exception
                        teValue.EditValue = Nothing
                    End Try
                End If
            ElseIf TypeOf (value) Is Date Then
                Dim dateValue As Date = CDate(value)

                ' Strip potential time information
                teValue.EditValue = New Date(dateValue.Year, dateValue.Month, dateValue.Day)
            Else
                ' Any other type, such as a number, clears the editor rather than being converted.
                teValue.EditValue = Nothing
            End If

            ' Tag holds the baseline text that Valid compares against, so setting Value from code
            ' never raises ValueChanged by itself.
            teValue.Tag = teValue.Text

            SetFontValue()

            ' The full text becomes the tooltip only when its best width is larger than the
            ' editor's width; otherwise the tooltip is cleared.
            teValue.ToolTip = IIf(teValue.CalcBestSize.Width > teValue.Width, teValue.Text, "")
        End Set
    End Property

    Public ReadOnly Property ValueDate As Date
        Get
            If IsNothing(teValue.EditValue) Then
                ' An empty editor yields the fixed DateSerial(1901, 1, 1) value instead of
                ' Nothing, so callers that need to detect emptiness should use ValueEdit.
                Return DateSerial(1901, 1, 1)
            End If

            ' EditValue is read late-bound and rebuilt with DateSerial, which drops any time part.
            Return DateSerial(teValue.EditValue.year, teValue.EditValue.month, teValue.EditValue.day)
        End Get
    End Property

    Public Sub SetToolTipDelegate(toolTip As ToolTipDelegate) Implements IMidetorControls.SetToolTipDelegate
        _FormToolTip = toolTip
    End Sub

    Public Sub SetCustStringDelegate(custString As CustStringDelegate) Implements IMidetorControls.SetCustStringDelegate
        _FormCustString = custString
    End Sub

    Public Sub SetHelpSystemDelegate(custString As HelpSystemDelegate) Implements IMidetorControls.SetHelpSystemDelegate
        _HelpSystem = custString
    End Sub

    ''' <summary>
    ''' Both update helpers return early until construction has finished and the editor exists.
    ''' </summary>
    Private Sub UpdateCaptionPosition()
        If Not _isInitialized Then Return
        If teValue Is Nothing Then Return

        MidetorControls.UpdateCaptionPosition(Me)
    End Sub

    Private Sub UpdateSizeMode()
        If Not _isInitialized Then Return
        If teValue Is Nothing Then Return
        If _isUpdating Then Return

        _isUpdating = True
        MidetorControls.UpdateSizeMode(Me)
        _isUpdating = False
    End Sub

    Private Sub SetFontValue()
        If Not _isInitialized Then Return
        If teValue Is Nothing Then Return

        ' This local hides the field of the same name; it is True when at least one handler is
        ' attached to ValuePressCtrl, and the font helper receives that flag.
        Dim bolPressCtrl As Boolean = ValuePressCtrlEvent IsNot Nothing

        MidetorControls.SetFontValue(Me, bolPressCtrl)
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)

        ' In Custom mode, a resize that did not come from UpdateSizeMode is written straight into
        ' the field, bypassing the setter so no new layout pass starts, and the property grid is
        ' then refreshed.
        If _valueEditorSize = MidetorEditorSize.Custom AndAlso Not _isUpdating AndAlso Width <> _valueCustomWidth Then
            _valueCustomWidth = Width
            RaisePropertyChanged(NameOf(ValueCustomWidth))
        End If
    End Sub

    Private Sub RaisePropertyChanged(propertyName As String)

        ' Outside the designer this does nothing; inside it, TypeDescriptor.Refresh makes the
        ' property grid show the width the user just dragged.
        If DesignMode Then
            ' Force to design view property grid for all selected control
            Dim host As IDesignerHost = GetService(GetType(IDesignerHost))
            If Not host Is Nothing Then
                Dim rootDesigner As IDesigner = host.GetDesigner(Me)
                If Not rootDesigner Is Nothing Then TypeDescriptor.Refresh(Me)
            End If
        End If
    End Sub

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(MidetorControls.GetBaseWidth, MidetorControls.GetBaseHeight)
        End Get
    End Property

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles teValue.DoubleClick
        ' A double-click on a disabled field is handed to MidetorControls.SetPressOnBearbeiten
        ' instead of opening the calendar; an enabled but locked field ignores it.
        If Not _ValueEnabled Then
            ' A disabled field passes double-clicks to MidetorControls.SetPressOnBearbeiten
            ' instead of opening the calendar.
            MidetorControls.SetPressOnBearbeiten(Me)
            Return
        End If

        If Not _ValueLock And _ValueEnabled Then teValue.ShowPopup()
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles teValue.Enter
        _bolPressTab = False

        ' A disabled or locked editor immediately passes focus to the caption label, so it never
        ' holds focus for typing.
        If Not _ValueEnabled Or _ValueLock Then lcCaption.Focus()
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles teValue.GotFocus
        _bolPressTab = False
        ' Selecting all on focus makes the first typed character replace the whole date.
        teValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles teValue.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(24) ' CTRL+X
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(22) ' CTRL+V
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            ' Ctrl+C has an empty case so copying still works in a locked or disabled field; every
            ' other character, including Return, Ctrl+X and Ctrl+V, is swallowed there.
            Case Chr(3) ' CTRL+C
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Return
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles teValue.KeyDown
        Select Case e.KeyValue
            ' The numeric-keypad plus and minus keys step the date by one day, rebuilt without a
            ' time part; in an empty editor the keys pass through unchanged.
            Case Keys.Add
                If Not IsNothing(teValue.EditValue) Then
                    teValue.EditValue = DateSerial(teValue.EditValue.year, teValue.EditValue.month, teValue.EditValue.day).AddDays(1)
                    e.Handled = True
                End If
            Case Keys.Subtract
                If Not IsNothing(teValue.EditValue) Then
                    teValue.EditValue = DateSerial(teValue.EditValue.year, teValue.EditValue.month, teValue.EditValue.day).AddDays(-1)
                    e.Handled = True
                End If
            Case Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Return
                End If

                ' While the calendar popup is open, Enter is left to the popup, and
                ' txtValue_Closed handles what follows.
                If teValue.IsPopupOpen Then Return

                ' With no ValuePressEnter subscriber, Enter behaves like Tab and moves focus to
                ' the next control.
                If ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()

                End If
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
                Return
        End Select
    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles teValue.KeyUp
        ' Releasing the Ctrl key opens the calendar popup when the field is editable.
        If (e.KeyCode = Keys.ControlKey) Then
            If Not _ValueLock And _ValueEnabled Then teValue.ShowPopup()
        End If
    End Sub

    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles teValue.Validating
        If Valid() Then
            If _bolPressTab Then
                MidetorControls.SetFocusOnSpeichern(Me)
                _bolPressTab = False
            End If
        Else
            ' Cancelling keeps focus in the editor until Valid succeeds, either through a value
            ' the handler accepts or through a change back to the baseline text.
            e.Cancel = True
        End If
    End Sub

    Private Function Valid() As Boolean
        Dim isValid As Boolean = True

        ' A value equal to the editor's MinValue is replaced by today's date before the text is
        ' parsed.
        If teValue.EditValue IsNot Nothing AndAlso teValue.EditValue = teValue.Properties.MinValue Then
            teValue.EditValue = Date.Today
        End If

        Dim strDate() As String = Split(teValue.Text, ".")

        ' Exactly three dot-separated parts (UBound of 2) rebuild the date; DateSerial rolls
        ' out-of-range parts over, so a month part of 13 becomes January of the following year.
        ' Any other part count clears the editor.
        If UBound(strDate) = 2 Then
            teValue.EditValue = DateSerial(CInt(strDate(2)), CInt(strDate(1)), CInt(strDate(0))) ' Year, Month, Day
        Else
            teValue.EditValue = Nothing
        End If

        ' ValueChanged fires only when the text differs from the baseline in Tag. When a handler
        ' calls ValueCancel, Tag keeps the old text, so the next validation raises the event
        ' again.
        If teValue.Tag <> teValue.Text Then
            _ValueCancel = False
            If Not ValueChangedEvent Is Nothing Then RaiseEvent ValueChanged()
            isValid = Not _ValueCancel
            If isValid Then teValue.Tag = teValue.Text
        End If

        SetFontValue()

        Return isValid
    End Function

    ''' <summary>
    ''' This takes effect only when called from a ValueChanged handler, because Valid resets the
    ''' flag just before raising the event.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lcCaption.Click
        If Not _ValueLock And _ValueEnabled Then teValue.ShowPopup()
    End Sub

    Private Sub txtValue_MouseMove(ByVal sender As Object, _
                                   ByVal e As System.Windows.Forms.MouseEventArgs) Handles teValue.MouseMove
        ' A right-button drag that leaves the editor's display rectangle captures the mouse so
        ' that the MouseUp still reaches the editor, and MouseUp releases the capture.
        If e.Button = MouseButtons.Right AndAlso teValue.Capture = False Then

            If teValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) = False Then

                teValue.Capture = True

            End If

        End If
    End Sub

    Private Sub txtValue_MouseUp(ByVal sender As Object,
                                 ByVal e As System.Windows.Forms.MouseEventArgs) Handles teValue.MouseUp
        teValue.Capture = False

    End Sub

    Private Sub txtValue_Closed(sender As Object, e As ClosedEventArgs) Handles teValue.Closed
        Select Case e.CloseMode
            ' Only a Normal close, in which a date was accepted, moves on; it then acts like the
            ' Enter key, either tabbing on or raising ValuePressEnter.
            Case PopupCloseMode.Normal
                ' Bei Enter wird der 1e Eintrag aus dem Kalender EndValue
                ' deswegen wird hier nur abgefangen, als würde in ein leeres Feld eingetragen werden
                If ValuePressEnterEvent Is Nothing Then
                    teValue.Focus()
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
        End Select
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles teValue.EditValueChanged
        ' This fires on every EditValue change, including those made from code through Value, the
        ' plus and minus keys and Valid's re-parsing, unlike ValueChanged, which fires only on
        ' validated text changes.
        RaiseEvent ValueEditChanged()
    End Sub
End Class
