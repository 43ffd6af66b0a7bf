' A date input control pairs a caption label (lbHeader) with a DevExpress date editor (txtValue)
' and a hidden long-text box (txtValueLong). Layout and state setters feed into SetSizeValue and
' SetFontValue, which pick cached fonts and pass sizing to ucControls. Key, popup and validation
' handlers turn Enter, Tab, numpad plus and minus and Ctrl into focus moves, date steps and
' events. Valid re-reads the dot-separated text and raises ValueChanged only when the text differs
' from the baseline kept in txtValue.Tag; a handler can reject the edit through ValueCancel. A
' context menu built in the constructor offers clipboard actions and calls delegates supplied by
' the host.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports System.Windows.Forms

<Designer(GetType(ucDateDesigner)), DefaultEvent("ValueChanged")>
Partial Public Class ucDate
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fires on every EditValueChanged of the editor, including while typing. ValueChanged, by
    ''' contrast, fires only from Valid once the text differs from the Tag baseline.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged()
    Public Event ValueChanged()
    ''' <summary>
    ''' Raised on Enter, or when the popup closes normally, but only if a handler is attached.
    ''' Without a handler the control sends a Tab keystroke instead.
    ''' </summary>
    Public Event ValuePressEnter()
    ''' <summary>
    ''' When a handler is attached, ProcessTabKey consumes the Tab and leaves navigation to the
    ''' handler; forward is False for Shift+Tab.
    ''' </summary>
    Public Event ValuePressTab(forward As Boolean)

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueCaptionVisible As Boolean = True
    ''' <summary>
    ''' Holds a key reported by ucKeyBoard at LostFocus. GotFocus replays it once with SendKeys.
    ''' While it is non-empty, Enter and GotFocus skip their normal reset and select-all steps.
    ''' </summary>
    Private strKeyBoard As String = ""
    Private _ValueLock As Boolean = False
    ''' <summary>
    ''' Cleared right before Valid raises ValueChanged; ValueCancel sets it from inside a handler to
    ''' reject the edit.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' Stays at 0 in the side-by-side layout. It holds a real width only when the caption is on top
    ''' or hidden; in that case the first Resize sets it to 70 times the scale factor.
    ''' </summary>
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    ''' <summary>
    ''' Set after a successful base Tab navigation so that the Validating that follows may move
    ''' focus to bSpeichern. It is cleared on Enter, on GotFocus and on failed validation.
    ''' </summary>
    Private _bolPressTab As Boolean = False

    ' Funktionsvariable fuer RightClick
    Private _FormToolTip As ToolTipDelegate
    ''' <summary>
    ''' Neither the context menu item handler nor ClickHandler checks these two delegates for
    ''' Nothing. Only the Opening handler hides their menu entries when they are unset.
    ''' </summary>
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

    Private _isLayoutChanging As Boolean = False  ' Schutz vor rekursiven Aufrufen
    Private font_TxtValue, font_DropDown As Font

    ''' <summary>
    ''' Built in SetSizeValue and rebuilt only when the editor font size changes. SetFontValue picks
    ''' one of them for the caption to show the field's state, and ucDate_Disposed releases them.
    ''' </summary>
    Private font_Regular, font_Bold, font_Bold_underline, font_Underline As Font

    Private _contextMenu As ContextMenuStrip

    ''' <summary>
    ''' Registers the host callback behind the TOOLTIP menu entry. The entry is shown only once this
    ''' has been set.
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


    ''' <summary>
    ''' The same SuperToolTip goes to the caption and the editor, so hovering over either shows it.
    ''' </summary>
    <Browsable(False)> _
    <DefaultValue("")> _
    Public WriteOnly Property ValueSuperTip As SuperToolTip
        Set(value As SuperToolTip)
            Me.lbHeader.SuperTip = value
            Me.txtValue.SuperTip = value
        End Set
    End Property

    <DefaultValue("Caption")> _
    Public Property ValueCaption As String
        Get
            Return Me.lbHeader.Text
        End Get
        Set(value As String)
            Me.lbHeader.Text = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ValueCaptionVisible As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(value As Boolean)
            ' Caption settings are coupled. Showing the caption resets the custom width to 0.
            ' Hiding it also turns off the long text and the caption-on-top layout.
            Me._ValueCaptionVisible = value
            If Me._ValueCaptionVisible Then
                Me._ValueWidth = 0
            Else
                Me._ValueLongVisible = False
                Me._ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue("")> _
    Public Property ValueCaptionToolTip As String
        Get
            Return Me.lbHeader.ToolTip
        End Get
        Set(value As String)
            Me.lbHeader.ToolTip = value
        End Set
    End Property

    <Browsable(False)> _
    <DefaultValue(True)> _
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(value As Boolean)
            ' Enabling restores F4 as the key that opens and closes the calendar. Disabling
            ' assigns an empty shortcut, so the popup cannot be opened from the keyboard.
            Me._ValueEnabled = value
            Me.SetFontValue()
            If value Then
                Me.txtValue.Properties.CloseUpKey = New KeyShortcut(Keys.F4)
            Else
                Me.txtValue.Properties.CloseUpKey = New KeyShortcut()
            End If
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueCaptionOnTop As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(value As Boolean)
            ' Putting the caption on top forces it visible and turns off the long text. Leaving
            ' on-top mode drops the custom width.
            Me._ValueCaptionOnTop = value
            If Not Me._ValueCaptionOnTop Then
                Me._ValueWidth = 0
            Else
                Me._ValueLongVisible = False
                Me._ValueCaptionVisible = True
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property ValueWidth As Integer
        Get
            Return _ValueWidth
        End Get
        Set(value As Integer)
            ' The width is kept only when the caption is on top or hidden. For example, with a
            ' visible caption beside the editor, setting ValueWidth to 120 stores 0.
            If Me._ValueCaptionOnTop Or Not Me._ValueCaptionVisible Then
                Me._ValueWidth = value
            Else
                Me._ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ValueLongVisible As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(value As Boolean)
            Me._ValueLongVisible = value
            Me.SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueRequired As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(value As Boolean)
            Me._ValueRequired = value
            Me.SetFontValue()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            Me._ValueLock = value
            ' Assumes txtValue sits directly on this ucDate, so its Parent is Me. Locking takes
            ' both the user control and the editor out of the tab order and makes the editor
            ' read-only.
            CType(Me.txtValue.Parent, ucDate).TabStop = Not Me._ValueLock
            Me.txtValue.TabStop = Not Me._ValueLock
            Me.txtValue.Properties.ReadOnly = Me._ValueLock
            Me.SetFontValue()
        End Set
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property ValueEdit As Date?
        Get
            ' An empty editor yields Nothing instead of ValueDate's fixed fallback date.
            If Me.txtValue.Text = "" Then
                Return Nothing
            Else
                Return Me.ValueDate
            End If
        End Get
        Set(value As Date?)
            ' Goes through the Value setter, so Nothing clears the editor and the Tag baseline is
            ' refreshed.
            Me.Value = value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Value As Object
        Get
            ' Returns the displayed text, not a Date. The setter, however, accepts Nothing,
            ' DBNull, a String or a Date.
            Return Me.txtValue.Text
        End Get
        Set(value As Object)
            If IsNothing(value) OrElse IsDBNull(value) Then
                Me.txtValue.EditValue = Nothing
            ElseIf value.GetType.Name = "String" Then
                If value = "" Then
                    Me.txtValue.EditValue = Nothing
                Else
                    ' String input is split on dots and read as day, month and year, from parts 0,
                    ' 1 and 2. Any exception while building the date leaves the editor empty.
                    Try
                        Dim str = Split(value, ".")
                        Me.txtValue.EditValue = New Date(str(2), str(1), str(0))
                    Catch ex As Exception
                        Me.txtValue.EditValue = Nothing
                    End Try
                End If
            ElseIf TypeOf value Is Date Then
                Dim d As Date = value
                ' Only the calendar day is kept; any time portion of the incoming value is
                ' dropped.
                Me.txtValue.EditValue = New Date(d.Year, d.Month, d.Day)
            Else
                Me.txtValue.EditValue = Nothing
            End If

            ' Stores the new text as the baseline that Valid compares against. Because of this, a
            ' value set in code does not raise ValueChanged at the next validation.
            Me.txtValue.Tag = Me.txtValue.Text
            Me.SetFontValue()
            ' The tooltip shows the assigned value only when the text is wider than the editor;
            ' otherwise it is cleared.
            Me.txtValue.ToolTip = IIf(Me.txtValue.CalcBestSize.Width > Me.txtValue.Width, value, "")
        End Set
    End Property

    Public ReadOnly Property ValueDate As Date
        Get
            If IsNothing(Me.txtValue.EditValue) Then
                ' An empty editor returns a fixed fallback date instead of failing, so callers of
                ' ValueDate always get a Date.
                Return DateSerial(1901, 01, 01)
            Else
                ' EditValue is read late-bound. Rebuilding it with DateSerial drops any time part.
                Return DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.Month, Me.txtValue.EditValue.Day)
            End If
        End Get
    End Property

    Private Sub txtValue_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtValue.ButtonClick
    End Sub

    Private Sub txtValue_CloseUp(sender As System.Object, e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles txtValue.CloseUp
        Select Case Application.ProductName
            Case "WfpDispTrans"
            Case "WfpMMKarton"
            Case "ObneZo_Anlieferung"
            Case "WfpNGMMKarton"
            Case "ObneZoHBF"
        End Select
    End Sub

    ''' <summary>
    ''' On a disabled field, a double-click tries to switch the surrounding form into edit mode
    ''' instead of opening the popup.
    ''' </summary>
    Private Sub txtValue_DoubleClick(sender As System.Object, e As System.EventArgs) Handles txtValue.DoubleClick
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
            Exit Sub
        End If
        If Not _ValueLock And _ValueEnabled Then
            Me.txtValue.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Runs only for the product names in the first Case; all other products leave at once. It
    ''' finds the ribbon bar items, clicks the one named bbiBearbeiten and may then refocus the
    ''' editor.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim fBarItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        Dim fParent
        Select Case Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
                fParent = Me.Parent.GetContainerControl()
                ' If the container is a user control or a wizard page, or is a ribbon form inside
                ' the F_MdiArbeitsbereich top-level form, the items come from a RibbonControl
                ' among the container's direct children. Otherwise they come from the top-level
                ' ribbon form. For one product, an XtraForm top level makes it look again at the
                ' container.
                If fParent.GetType.BaseType.Name = "XtraUserControl" OrElse fParent.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                    (fParent.GetType.BaseType.Name = "RibbonForm" AndAlso Me.txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
                    Me.txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For i As Integer = 0 To fParent.controls.count - 1
                        If fParent.controls(i).GetType.Name = "RibbonControl" Then
                            fBarItems = fParent.controls(i).manager.items
                            Exit For
                        End If
                    Next
                Else
                    fParent = Me.txtValue.TopLevelControl
                    If fParent.GetType.BaseType.Name = "RibbonForm" Then
                        fBarItems = fParent.ribbon.manager.items
                    ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso fParent.GetType.BaseType.Name = "XtraForm" Then
                        fParent = Me.Parent.GetContainerControl()
                        If fParent.GetType.BaseType.Name = "RibbonForm" Then
                            fBarItems = fParent.ribbon.manager.items
                        End If
                    End If
                End If
            Case Else
                Exit Sub
        End Select

        If fBarItems Is Nothing Then
            ' If the product-specific search found nothing, the nearest parent ribbon is tried
            ' before giving up.
            Dim fRibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
            If fRibbonControl Is Nothing = False Then fBarItems = fRibbonControl.Manager.Items
            If fBarItems Is Nothing Then Exit Sub
        End If

        For i = 0 To fBarItems.Count - 1
            If fBarItems.Item(i).Name = "bbiBearbeiten" Then
                fBarItems.Item(i).PerformClick()
                ' If the item is disabled after the click and this field is now enabled and
                ' unlocked, focus goes back to the editor. BeginInvoke delays this until the
                ' click's own processing is done.
                If Not fBarItems.Item(i).Enabled Then
                    If Not (_ValueEnabled And Not _ValueLock) Then Exit For
                    fParent.BeginInvoke(New Action(Sub()
                                                       Me.txtValue.Focus()
                                                   End Sub))
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Private Sub txtValue_Enter(sender As System.Object, e As System.EventArgs) Handles txtValue.Enter
        ' Applies only when no replayed key is pending. A disabled or locked editor hands focus to
        ' the caption label so it cannot be typed into.
        If Me.strKeyBoard = "" Then
            _bolPressTab = False
            If Not _ValueEnabled Or _ValueLock Then
                Me.lbHeader.Focus()
            End If
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtValue.GotFocus
        If Me.strKeyBoard = "" Then
            Select Case Application.ProductName
                Case "WfpDispTrans"
                Case "WfpMMKarton"
                Case "ObneZo_Anlieferung"
                Case "WfpNGMMKarton"
                Case "ObneZoHBF"
            End Select
            _bolPressTab = False
            ' Selecting all the text lets the first keystroke replace the whole date.
            Me.txtValue.SelectAll()
        Else
            ' Sends the key that ucKeyBoard reported at LostFocus, then clears it so it is
            ' replayed only once.
            sendkeys.send(Me.strKeyBoard)
            Me.strKeyBoard = ""
        End If

    End Sub


    Private Sub txtValue_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        ' When the field is locked or disabled, every character is swallowed, including Enter and
        ' the cut and paste control characters. Only code 3 always gets through.
        Select Case e.KeyChar
            Case vbCr
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(24)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(22)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(3)
                'Mir scheint, dass ctrl-c sonst nicht geht!
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        Select Case e.KeyValue
            ' With the popup closed, Enter either raises ValuePressEnter, if a handler exists, or
            ' sends Tab to move on. With the popup open, the editor handles Enter itself.
            Case Keys.Return
                If (_ValueLock Or Not _ValueEnabled) Then
                    e.Handled = True
                ElseIf Not Me.txtValue.IsPopupOpen Then
                    ' ValuePressEnterEvent is the backing delegate field that VB creates for the
                    ' event; Nothing means no handler is attached.
                    If Not DirectCast(Me.txtValue.Parent, ucDate).ValuePressEnterEvent Is Nothing Then
                        RaiseEvent ValuePressEnter()
                    Else
                        sendkeys.send("{TAB}")
                    End If
                End If
            ' Numpad plus and minus step the date by one day, with AddDays crossing month and year
            ' ends; for example, stepping forward from the last day of a month gives the 1st of
            ' the next. An empty editor is left alone and the key is not marked handled.
            Case Keys.Add
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                ElseIf Not IsNothing(Me.txtValue.EditValue) Then
                    Me.txtValue.EditValue = DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.Month, Me.txtValue.EditValue.Day).AddDays(1)
                    e.Handled = True
                End If
            Case Keys.Subtract
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                ElseIf Not IsNothing(Me.txtValue.EditValue) Then
                    Me.txtValue.EditValue = DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.Month, Me.txtValue.EditValue.Day).AddDays(-1)
                    e.Handled = True
                End If
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' Releasing Ctrl closes the on-screen keyboard and opens the calendar popup, but only on
        ' an enabled, unlocked field.
        If e.KeyCode = Keys.ControlKey Then
            If Not _ValueLock And _ValueEnabled Then
                ucKeyBoard.Close()
                Me.txtValue.ShowPopup()
            End If
        End If
    End Sub

    ''' <summary>
    ''' If validation fails, the focus change is cancelled and the user stays in the field. If it
    ''' succeeds right after a base Tab navigation, focus may jump to bSpeichern.
    ''' </summary>
    Private Sub txtValue_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        If Me.Valid() Then
            If _bolPressTab Then
                SetFocusOnSpeichern(Me.txtValue.TopLevelControl)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    Private Function Valid() As Boolean
        Valid = True
        ' A value equal to the editor's MinValue is replaced by today before the text is re-read.
        If Me.txtValue.EditValue = Me.txtValue.Properties.MinValue Then Me.txtValue.EditValue = Date.Today
        ' The displayed text is read again. Exactly three dot-separated parts become a date
        ' through DateSerial, which rolls over out-of-range parts, for example day 32 into the
        ' next month. Any other part count empties the editor.
        Dim str = Split(Me.txtValue.Text, ".")
        If UBound(str) = 2 Then
            Me.txtValue.EditValue = DateSerial(str(2), str(1), str(0))
        Else
            Me.txtValue.EditValue = Nothing
        End If
        ' ValueChanged fires only when the text differs from the Tag baseline. If a handler calls
        ' ValueCancel, Valid returns False and Tag stays as it was, so the next validation raises
        ' the event again.
        If Me.txtValue.Tag <> Me.txtValue.Text Then
            _ValueCancel = False
            If Not CType(Me.txtValue.Parent, ucDate).ValueChangedEvent Is Nothing Then RaiseEvent ValueChanged()
            Valid = Not _ValueCancel
            If Valid Then Me.txtValue.Tag = Me.txtValue.Text
        End If
        Me.SetFontValue()
    End Function

    ''' <summary>
    ''' Takes effect only when called from a ValueChanged handler during Valid, because Valid clears
    ''' the flag before raising the event.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub ucdate_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Skips resize events caused by ucControls.SetSizeValue itself, which runs while
        ' _isLayoutChanging is True.
        If _isLayoutChanging Then Exit Sub

        Dim scaleFactor = ucControls.getScaleFactor

        ' With the caption on top or hidden, the first resize sets the default width; for example,
        ' a scale factor of 1.5 gives 105. Later resizes take the control's current width. The
        ' side-by-side layout always keeps 0.
        If Me._ValueCaptionOnTop Or Not Me._ValueCaptionVisible Then
            If Me._ValueWidth = 0 Then
                ' --------- Ersten Aufruf setzt Default-Grösse ---------
                Me._ValueWidth = 70 * scaleFactor
            Else
                Me._ValueWidth = Me.Width
            End If
        Else
            Me._ValueWidth = 0
        End If
        Me.SetSizeValue()
    End Sub

    Private Sub SetSizeValue()
        ' The editor's font name is kept but the size is fixed at 8.25 pt; the cached font fields
        ' are handed to ucControls.GetOrUpdateFont.
        Dim fontTxtValue = ucControls.GetOrUpdateFont(font_TxtValue, Me.txtValue.Font.Name, CSng(8.25), FontStyle.Regular)
        Dim fontDropDown = ucControls.GetOrUpdateFont(font_DropDown, Me.txtValue.Font.Name, CSng(8.25), FontStyle.Regular)

        Me.txtValue.Properties.Appearance.Font = fontTxtValue
        Me.txtValue.Properties.AppearanceDisabled.Font = fontTxtValue
        Me.txtValue.Properties.AppearanceDropDown.Font = fontDropDown
        Me.txtValue.Properties.AppearanceDropDownHeader.Font = fontDropDown
        Me.txtValue.Properties.AppearanceDropDownHeaderHighlight.Font = fontDropDown
        Me.txtValue.Properties.AppearanceDropDownHighlight.Font = fontDropDown
        Me.txtValue.Properties.AppearanceFocused.Font = fontTxtValue
        Me.txtValue.Properties.AppearanceReadOnly.Font = fontTxtValue
        Me.txtValue.Properties.AppearanceWeekNumber.Font = fontDropDown

        ' The long-text box is hidden here regardless of ValueLongVisible.
        Me.txtValueLong.Visible = False
        Me.txtValue.Properties.CalendarView = CalendarView.Default

        ' --------- Schriftarten dauerhaft erzeugen ----------------
        If IsNothing(Me.font_Regular) OrElse Me.font_Regular.Size <> fontTxtValue.Size Then
            ' Rebuilt only when the size has changed, so repeated layout passes reuse the same
            ' four fonts.
            Me.font_Regular = New Drawing.Font(fontTxtValue.Name, fontTxtValue.Size, FontStyle.Regular)
            Me.font_Bold = New Drawing.Font(fontTxtValue.Name, fontTxtValue.Size, FontStyle.Bold)
            Me.font_Bold_underline = New Drawing.Font(fontTxtValue.Name, fontTxtValue.Size, FontStyle.Bold Or FontStyle.Underline)
            Me.font_Underline = New Drawing.Font(fontTxtValue.Name, fontTxtValue.Size, FontStyle.Underline)
        End If

        ' Must run after the fonts above exist, because SetFontValue assigns them to the caption.
        SetFontValue()

        ' The flag makes ucdate_Resize return at once while the layout code resizes this control.
        _isLayoutChanging = True
        ucControls.SetSizeValue(Me)
        _isLayoutChanging = False

    End Sub

    Private Sub SetFontValue()
        ' The caption style shows the state. Disabled or locked gives a regular caption. Required
        ' and empty gives bold underlined with required styling. Any other state gives an
        ' underlined caption, which the click handler uses to open the popup.
        If Not Me._ValueEnabled Or Me._ValueLock Then
            Me.lbHeader.Font = Me.font_Regular
            ucControls.SetRequiredFontStyle(Me.lbHeader, False)
        ElseIf Me._ValueRequired And Me.txtValue.Text = "" Then
            Me.lbHeader.Font = Me.font_Bold_underline
            ucControls.SetRequiredFontStyle(Me.lbHeader, True)
        Else
            Me.lbHeader.Font = Me.font_Underline
            ucControls.SetRequiredFontStyle(Me.lbHeader, False)
        End If
        Me.txtValueLong.Font = Me.font_Regular
    End Sub

    'Behandeln der Tab Taste
    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        ' A locked field skips validation, so Tab always leaves it.
        Dim valid As Boolean = True
        If Not _ValueLock Then
            valid = Me.Valid
        End If
        ' With a ValuePressTab handler, Tab is always consumed by returning True. Without one, the
        ' base navigation runs and _bolPressTab is set for the Validating that follows; a failed
        ' validation also consumes the key.
        If Not CType(Me.txtValue.Parent, ucDate).ValuePressTabEvent Is Nothing Then
            If valid Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If valid Then
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Follows the ActiveControl chain down to the innermost focused control through reflection,
    ''' and stops if an object in the chain lacks that property. If the chain ends on one of the
    ''' listed input controls, focus stays where it is. Otherwise the first enabled control named
    ''' bSpeichern gets focus.
    ''' </summary>
    Private Shared Sub SetFocusOnSpeichern(ByRef f)
        If Not f.Controls.Find("bSpeichern", True).Length = 0 Then
            If Not f.Controls.Find("bSpeichern", True)(0).Enabled = False Then
                Dim ControlW = f.ActiveControl
                Do
                    Dim parentObject = ControlW.GetType.GetProperty("ActiveControl")
                    If parentObject Is Nothing Then Exit Sub
                    If IsNothing(ControlW.activecontrol) Then Exit Do
                    ControlW = ControlW.activecontrol
                Loop
                Select Case ControlW.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        f.Controls.Find("bSpeichern", True)(0).Focus()
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking the caption opens the calendar, the same way releasing Ctrl does.
    ''' </summary>
    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        If Not _ValueLock And _ValueEnabled Then
            ucKeyBoard.Close()
            Me.txtValue.ShowPopup()
        End If
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As System.EventArgs) Handles txtValue.LostFocus
        ' If ucKeyBoard reports a pressed key, this control takes focus back so that GotFocus can
        ' replay the key into the editor.
        Me.strKeyBoard = ucKeyBoard.PressedKey
        If Me.strKeyBoard <> "" Then Me.Focus()
    End Sub


    Public Sub New()
        Me.InitializeComponent()
        ' Some product names get no context menu at all. Two of them also switch the editor to a
        ' DateTime mask.
        Select Case Application.ProductName
            Case "ObneZoSN", "ObneZoBB", "ObneZoMV", "WfpGenResDB"
            Case Else
                ExtendWithContextMenu()
        End Select

        Select Case Application.ProductName
            Case "ObneZoMV", "WfpGenResDB"
                Me.txtValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        End Select


    End Sub

    ''' <summary>
    ''' Releases the fonts and context menu that this control created itself.
    ''' </summary>
    Private Sub ucDate_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        font_TxtValue?.Dispose()
        font_DropDown?.Dispose()

        font_Regular?.Dispose()
        font_Bold?.Dispose()
        font_Bold_underline?.Dispose()
        font_Underline?.Dispose()

        _contextMenu?.Dispose()
    End Sub


    Public Sub ExtendWithContextMenu()
        Dim contextMenu As New ContextMenuStrip
        _contextMenu = contextMenu
        ' The item order matters: ContextMenuOpening addresses cut, copy and paste by index 0 to
        ' 2, and the other entries by name.
        contextMenu.Items.Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("CUT"),
                .Name = "CUT"})
        contextMenu.Items.Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("COPY"),
                .Name = "COPY"})
        contextMenu.Items.Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("PASTE"),
                .Name = "PASTE"})
        contextMenu.Items.Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("TOOLTIP"),
                .Name = "TOOLTIP"})
        contextMenu.Items.Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("CUST_STRING"),
                .Name = "CUST_STRING"})
        contextMenu.Items.Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("HELP"),
                .Name = "HELP"})
        Select Case Application.ProductName
            Case "ObneZoNRW"
                contextMenu.RenderMode = ToolStripRenderMode.System
        End Select

        ' Architekturprinzip: Handler auf dem eigenen ContextMenu. Der Handler kümmert sich nicht um das
        '                     Freigabehandling, sondern ruft die entsprechenden Nachbardienste auf.
        AddHandler contextMenu.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf ClickHandler

        ' fuer alle Text-Edit-Controls
        Me.txtValue.ContextMenuStrip = contextMenu
        ' The editor and the label share one menu; ContextMenuOpening tells them apart by
        ' SourceControl.
        Me.lbHeader.ContextMenuStrip = contextMenu
    End Sub

    Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Cut and paste send keystrokes to the focused control. Copy writes the selection,
                ' or the whole text when nothing is selected, straight to the clipboard, so it
                ' also works on read-only editors.
                sendkeys.send("^(x)")
            Case "COPY"
                Dim strKopieren = If(Not String.IsNullOrEmpty(Me.txtValue.SelectedText), Me.txtValue.SelectedText, Me.txtValue.Text)
                If Not String.IsNullOrEmpty(strKopieren) Then Clipboard.SetText(strKopieren)
            Case "PASTE"
                sendkeys.send("^(v)")
            Case "TOOLTIP"
                ' The control and its parent form name are passed on. This entry is visible only
                ' when the delegate has been registered.
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                ' Help receives the caption text; nothing happens when no help delegate is set.
                _HelpSystem?.Invoke(Me, Me.ValueCaption)
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' Opened on the label, the menu shows no cut or paste, and shows copy only when ucControls
        ' allows it globally. Without a tooltip or custom-string delegate, opening is cancelled.
        If sender.sourcecontrol.name = Me.lbHeader.Name Then
            CType(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = False 'CUT option
            CType(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = ucControls.AllowCopyContent 'COPY option
            CType(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = False 'PASTE option
            CType(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True  ' Notwendig, wenn einzelnes Menupunkte abgeschaltet werden, um Crash zu vermeiden.
                Exit Sub
            End If
        Else
            ' Eintraege aktivieren
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = Me._ValueEnabled 'CUT option
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = Me._ValueEnabled OrElse ucControls.AllowCopyContent 'COPY option
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = Me._ValueEnabled 'PASTE option
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

            ' On an enabled field, cut needs a selection and an unlocked field, copy needs a
            ' selection, and paste needs text on the clipboard and an unlocked field.
            If _ValueEnabled Then
                Dim noSelection = String.IsNullOrEmpty(Me.txtValue.SelectedText)
                CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Enabled = Not noSelection And Not _ValueLock 'CUT option
                CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Enabled = Not noSelection 'COPY option

                Dim clipboardEmpty = String.IsNullOrEmpty(System.Windows.Forms.Clipboard.GetText)
                CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Enabled = Not clipboardEmpty And Not _ValueLock 'PASTE option
            End If

            ' Bei Disabled wird das Context-Menu nur geöffnet, wenn eine Tooltip-Funktion oder eine Zwischenablage-Funktion vorliegen
            If Not ucControls.AllowCopyContent Then
                ' Disabled fields without copy permission open the menu only if a tooltip or
                ' custom-string delegate exists.
                If Not _ValueEnabled Then
                    If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                        e.Cancel = True  ' Notwendig, wenn einzelnes Menupunkte abgeschaltet werden, um Crash zu vermeiden.
                        Exit Sub
                    End If
                End If
            End If


        End If

    End Sub

    Private Sub txtValue_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseMove
        ' A right-drag that leaves the editor's area captures the mouse, so the MouseUp still
        ' arrives here and releases the capture.
        If e.Button = System.Windows.Forms.MouseButtons.Right AndAlso Not Me.txtValue.Capture Then
            If Not Me.txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                Me.txtValue.Capture = True
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseUp
        Me.txtValue.Capture = False
    End Sub

    Private Sub txtValue_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles txtValue.Closed
        ' A normal close, meaning a date was picked, moves on as Enter does. Other close modes do
        ' nothing.
        Select Case e.CloseMode
            Case PopupCloseMode.Normal
                If CType(Me.txtValue.Parent, ucDate).ValuePressEnterEvent Is Nothing Then
                    Me.txtValue.Focus()
                    sendkeys.send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Case Else
        End Select

    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        ' Passes every edit value change straight on, without running validation.
        RaiseEvent ValueEditChanged()
    End Sub
End Class
