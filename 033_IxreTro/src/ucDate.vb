' A date field made of a caption label (lbHeader), a popup date editor (txtValue) and a detail box
' (txtValueLong), with size and fonts scaled by ValueZoom. The Value setter loads the editor from
' day.month.year text or from any object with year, month and day members, and stores the shown
' text in Tag as the accepted baseline. On Tab or Validating, Valid re-parses the text, raises
' ValueChanged when it differs from Tag, and lets a handler veto the change through ValueCancel.
' Property setters call SetSizeValue, which lays out the parts, rebuilds fonts and ends in
' SetFontValue, so the caption style always follows the enabled, lock and required flags. Enter,
' Tab and a normal popup close either raise ValuePressEnter or ValuePressTab for a subscriber or
' move focus themselves, and strKeyBoard carries a key from ucKeyBoard across a focus loss.
Imports System.ComponentModel
Imports DevExpress.XtraEditors

<Designer(GetType(ucDateDesigner)), DefaultEvent("ValueChanged")> _
Public Class ucDate
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Callback set through ShowFormCustString and invoked by the CUST_STRING menu item with this
    ''' control, its Name and the parent form name; ClickHandler ignores the Boolean it returns.
    ''' </summary>
    Public Delegate Function FormCustString(ByVal Ctrl As Object, ByVal valueName As String, ByVal form As String) As Boolean
    ''' <summary>
    ''' Callback set through ShowFormToolTip and invoked by the TOOLTIP menu item with this
    ''' control's Name and the parent form name; its result is ignored.
    ''' </summary>
    Public Delegate Function FormToolTip(ByVal valueName As String, ByVal form As String) As Boolean

    ''' <summary>
    ''' Raised only from Valid, and only when the editor text differs from the last accepted text in
    ''' Tag; a handler can call ValueCancel to reject the change and keep focus in the field.
    ''' </summary>
    Public Event ValueChanged()
    ''' <summary>
    ''' When this event has a subscriber, Enter in a closed editor and a normal popup close raise
    ''' it; with no subscriber the control sends a Tab keystroke instead.
    ''' </summary>
    Public Event ValuePressEnter()
    ''' <summary>
    ''' When subscribed, ProcessTabKey raises this after a successful validation and swallows the
    ''' Tab, so the subscriber is responsible for moving focus.
    ''' </summary>
    Public Event ValuePressTab(ByVal forward As Boolean)

    Dim _ValueEnabled As Boolean = True
    Dim _ValueRequired As Boolean
    Dim _ValueLongVisible As Boolean = True
    Dim _ValueCaptionVisible As Boolean = True
    Dim _ValueLock As Boolean = False
    ''' <summary>
    ''' Reset to False just before ValueChanged is raised and set to True by ValueCancel; Valid
    ''' returns its negation.
    ''' </summary>
    Dim _ValueCancel As Boolean
    ''' <summary>
    ''' Kept as an explicit width only while the caption is on top or hidden; in the side-by-side
    ''' layout it stays 0 and SetSizeValue computes the width from the zoom.
    ''' </summary>
    Dim _ValueWidth As Integer
    Dim _ValueCaptionOnTop As Boolean = False
    ''' <summary>
    ''' Set by ProcessTabKey when a normal Tab passes validation and read by the Validating handler
    ''' to try moving focus to the save button; Enter and GotFocus clear it.
    ''' </summary>
    Dim _bolPressTab As Boolean = False
    Dim _ValueZoom As Integer = 100

    ''' <summary>
    ''' Key string returned by ucKeyBoard.PressedKey when the editor loses focus; while it is not
    ''' empty, Enter skips its logic and GotFocus replays the key with SendKeys and then clears it.
    ''' </summary>
    Private strKeyBoard As String

    Private _FormToolTip As FormToolTip
    Private _FormCustString As FormCustString

    ''' <summary>
    ''' The four caption fonts are built together in SetSizeValue and replaced only when the zoomed
    ''' caption size changes; until the first layout pass they are Nothing.
    ''' </summary>
    Private font_Regular As Drawing.Font
    Private font_Bold As Drawing.Font
    Private font_Bold_underline As Drawing.Font
    Private font_Underline As Drawing.Font
    ''' <summary>
    ''' Each SetSizeValue pass replaces these two and disposes the previous instances only after the
    ''' editor appearances point to the new ones.
    ''' </summary>
    Private font_Value As Drawing.Font
    Private font_Dropdown As Drawing.Font

    ''' <summary>
    ''' Storing a callback here makes the TOOLTIP item visible the next time the context menu opens.
    ''' </summary>
    Public Sub ShowFormToolTip(ByVal pFTT As FormToolTip)
        _FormToolTip = pFTT
    End Sub

    Public Sub ShowFormCustString(ByVal pFCS As FormCustString)
        _FormCustString = pFCS
    End Sub

    ''' <summary>
    ''' Write-only; the same super tip is shown on both the caption and the editor.
    ''' </summary>
    <Browsable(False), _
     DefaultValue("")> _
    Public WriteOnly Property ValueSuperTip() As DevExpress.Utils.SuperToolTip
        Set(ByVal value As DevExpress.Utils.SuperToolTip)
            Me.lbHeader.SuperTip = value
            Me.txtValue.SuperTip = value
        End Set
    End Property

    <DefaultValue("Caption")> _
    Public Property ValueCaption() As String
        Get
            Return Me.lbHeader.Text
        End Get
        Set(ByVal value As String)
            Me.lbHeader.Text = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal value As Boolean)
            _ValueCaptionVisible = value

            ' Showing the caption returns to the side-by-side layout with a computed width, while
            ' hiding it also clears the long and on-top flags, so set this before ValueWidth or
            ' the width is dropped.
            If (_ValueCaptionVisible = True) Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionOnTop = False
            End If

            SetSizeValue()
        End Set
    End Property

    <DefaultValue("")> _
    Public Property ValueCaptionToolTip() As String
        Get
            Return Me.lbHeader.ToolTip
        End Get
        Set(ByVal value As String)
            Me.lbHeader.ToolTip = value
        End Set
    End Property

    <DefaultValue(100)> _
    Public Property ValueZoom() As Integer
        Get
            Return _ValueZoom
        End Get
        Set(ByVal value As Integer)
            ' A zoom of 60 or less, where the scaled heights are no longer positive, falls back to 100.
            _ValueZoom = IIf(value <= 60, 100, value)
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True), _
     Browsable(False)> _
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            ' SetFontValue runs first so the caption drops or regains its underline along with the
            ' new state.
            SetFontValue()
            If (value = True) Then
                ' F4 opens and closes the calendar only while the field is enabled.
                Me.txtValue.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
            Else
                ' An empty shortcut leaves no key bound to the popup while disabled.
                Me.txtValue.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut
            End If

        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            _ValueCaptionOnTop = value

            ' Turning on-top off discards any explicit width; turning it on forces the caption
            ' visible and the detail box off, so the order of property assignments matters.
            If (_ValueCaptionOnTop = False) Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionVisible = True
            End If

            SetSizeValue()

        End Set
    End Property

    <DefaultValue(0)> _
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' An explicit width is accepted only in the on-top or caption-hidden layouts; in the
            ' side-by-side layout any value becomes 0.
            If (_ValueCaptionOnTop = True Or _ValueCaptionVisible = False) Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            ' Only matters in the side-by-side layout at zoom 100, where it selects the wide fixed
            ' width that leaves room for the detail box.
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            ' Through SetFontValue the caption becomes bold and underlined only while the field is
            ' required, editable and empty.
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' Both the control and the inner editor lose their tab stop, so a locked field is
            ' skipped by Tab navigation; the cast needs txtValue to sit directly on this control.
            CType(Me.txtValue.Parent, ucDate).TabStop = Not _ValueLock
            Me.txtValue.TabStop = Not _ValueLock
            Me.txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the displayed text, not a Date; use ValueDate for a typed value.
    ''' </summary>
    Public Property Value() As Object
        Get
            Value = Me.txtValue.Text
        End Get

        Set(ByVal value As Object)
            ' Nothing and DBNull both clear the editor.
            If IsNothing(value) OrElse IsDBNull(value) Then
                Me.txtValue.EditValue = Nothing
            Else
                ' A string is read as day.month.year: the first part is the day, the second the
                ' month and the third the year; fewer than three parts or non-numeric parts throw
                ' and clear the editor.
                If value.GetType.Name = "String" Then
                    If value = "" Then
                        Me.txtValue.EditValue = Nothing
                    Else
                        Try
                            Dim arr As String() = Split(CStr(value), ".")
                            Me.txtValue.EditValue = New Date(CInt(arr(2)), CInt(arr(1)), CInt(arr(0)))
                        Catch ex As Exception
                            Me.txtValue.EditValue = Nothing
                        End Try
                    End If
                Else
                    Try
                        ' Any other object is read late-bound through its year, month and day
                        ' members, which drops a time of day; an object without them ends in the
                        ' catch and clears the editor.
                        Me.txtValue.EditValue = New Date(value.year, value.month, value.day)
                    Catch ex As Exception
                        Me.txtValue.EditValue = Nothing
                    End Try
                End If

            End If

            ' Tag holds the accepted text that Valid compares against, so setting Value
            ' programmatically never raises ValueChanged by itself.
            Me.txtValue.Tag = Me.txtValue.Text
            SetFontValue()

            ' The full value becomes the tooltip only when the text needs more room than the
            ' editor's current width.
            Me.txtValue.ToolTip = IIf(Me.txtValue.CalcBestSize().Width > Me.txtValue.Width, value, "")

        End Set

    End Property

    ReadOnly Property ValueDate() As Date
        Get
            ' An empty editor yields a fixed fallback date from DateSerial rather than Nothing, so
            ' callers detect empty by comparing with that date.
            If IsNothing(Me.txtValue.EditValue) Then
                Return DateSerial(1901, 1, 1)
            Else
                Return DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.month, Me.txtValue.EditValue.day)
            End If
        End Get
    End Property

    Private Sub txtValue_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtValue.ButtonClick

    End Sub

    Private Sub txtValue_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles txtValue.CloseUp
        ' The listed product names never reopen ucKeyBoard after the calendar closes.
        Select Case Application.ProductName
            Case "WfpDispTrans", "WfpMMKarton", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                Exit Sub
        End Select

        ' ucKeyBoard is started again only in zoomed mode, matching GotFocus.
        If _ValueZoom <> 100 Then
            ucKeyBoard.Run(Me)
        End If
    End Sub

    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        ' A double click on a disabled field asks the host to switch into edit mode instead of
        ' opening the calendar.
        If Not _ValueEnabled Then
            '... keine Veränderung zulassen
            SetPressOnBearbeiten()

        Else
            If Not _ValueLock And _ValueEnabled Then
                ' ucKeyBoard is closed before the calendar opens only when zoomed in.
                If _ValueZoom > 100 Then
                    ucKeyBoard.Close()
                End If
                Me.txtValue.ShowPopup()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Active only for the listed product names; it finds the ribbon item collection of the
    ''' surrounding form and clicks the item named bbiBearbeiten.
    ''' </summary>
    Private Sub SetPressOnBearbeiten() '... wenn enabled=false, Bearbeiten einschalten
        Select Case Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
            Case Else
                Exit Sub
        End Select

        Dim cItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        ' The nearest container is checked first: a user control, a wizard page, or a ribbon form
        ' hosting the named work-area form, whose RibbonControl child supplies the items.
        Dim objControl As Object = Me.Parent.GetContainerControl
        If objControl.GetType.BaseType.Name = "XtraUserControl" OrElse objControl.GetType.BaseType.Name = "BaseWizzardPage" OrElse _
            (objControl.GetType.BaseType.Name = "RibbonForm" AndAlso Me.txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso Me.txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
            ' objControl is Userform
            For i As Integer = 0 To objControl.controls.count - 1
                If objControl.controls(i).GetType().Name = "RibbonControl" Then
                    cItems = objControl.controls(i).manager.items
                    Exit For
                End If
            Next
        Else
            ' objControl is RibbonForm
            objControl = Me.txtValue.TopLevelControl
            ' Otherwise the top-level form is used when it is a ribbon form; one listed product
            ' also tries the container when the top level is a plain XtraForm.
            If objControl.GetType.BaseType.Name = "RibbonForm" Then
                cItems = objControl.ribbon.manager.items
            ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso objControl.GetType.BaseType.Name = "XtraForm" Then
                objControl = Me.Parent.GetContainerControl
                If objControl.GetType.BaseType.Name = "RibbonForm" Then
                    cItems = objControl.ribbon.manager.items
                End If
            End If
        End If

        ' ucControls.GetParentRibbon is the last resort; with no ribbon found nothing is clicked.
        If cItems Is Nothing Then
            Dim mr As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
            If Not mr Is Nothing Then
                cItems = mr.Manager.Items
            End If
            If cItems Is Nothing Then
                Exit Sub
            End If
        End If

        For i = 0 To cItems.count - 1
            If cItems(i).Name = "bbiBearbeiten" Then
                cItems(i).PerformClick()
                ' The loop stops only once the clicked item has become disabled; focus returns to
                ' the editor only if this field is then enabled and unlocked.
                If cItems(i).Enabled = False Then
                    If _ValueEnabled And Not _ValueLock Then
                        ' BeginInvoke defers the focus call until the click has been processed.
                        objControl.BeginInvoke(New Action(Sub() Me.txtValue.Focus()))
                    End If
                    Exit For
                End If
            End If
        Next

    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        ' While a replayed key is pending, Enter must not undo the state that GotFocus restores.
        If strKeyBoard <> "" Then Exit Sub

        _bolPressTab = False

        ' In the GALBEVIK product a read-only field keeps focus so its text can be selected and copied;
        ' elsewhere focus moves to the caption.
        If GALBEVIKCopyContent() Then

        ElseIf Not _ValueEnabled Or _ValueLock Then
            ' wegen mögl. Rechtsklick Copy
            lbHeader.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Runs ucKeyBoard in zoomed mode except for the listed product names, and selects all text so
    ''' typing replaces the date.
    ''' </summary>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then
            Select Case Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                Case Else
                    If _ValueZoom <> 100 Then
                        ucKeyBoard.Run(Me)
                    End If
            End Select

            _bolPressTab = False

            Me.txtValue.SelectAll()
        Else
            'DevExpress hat beim XtraGrid-Popupfenster den Focus-Event deaktiviert. 
            'Um jetzt dennoch erneut einen aktiven Focus in der XtraGrid zu erzeugen, muss Ein- oder Ausgabe erfolgen. 
            'Hier wird der Tastendruck von KeyBoard (siehe LostFocus) eingesetzt.
            SendKeys.Send(strKeyBoard)
            ' Cleared after one replay so the next focus change behaves normally.
            strKeyBoard = ""
        End If
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        ' On a locked or disabled field every typed character is swallowed except ChrW(3), Ctrl+C,
        ' which passes so copying still works; Ctrl+X (24) and Ctrl+V (22) are blocked like the
        ' rest.
        Select Case e.KeyChar
            Case vbCr
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(3)
            Case ChrW(24)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case ChrW(22)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown

        ' Key values 107 and 109 are the numeric keypad plus and minus keys, which step the date
        ' by one day.
        Select Case e.KeyValue
            Case 107 ' "+"
                If Not IsNothing(Me.txtValue.EditValue) Then
                    ' DateSerial rebuilds the date without its time part before a day is added; an
                    ' empty editor is left unchanged and the key is not handled.
                    Me.txtValue.EditValue = DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.month, Me.txtValue.EditValue.day).AddDays(1)
                    e.Handled = True
                End If
            Case 109 ' "-"
                If Not IsNothing(Me.txtValue.EditValue) Then
                    Me.txtValue.EditValue = DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.month, Me.txtValue.EditValue.day).AddDays(-1)
                    e.Handled = True
                End If
            ' Enter is swallowed when the field cannot be edited; otherwise, with the calendar
            ' closed, it either moves on by Tab or raises ValuePressEnter, and an open calendar
            ' handles Enter itself.
            Case 13 'CR
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    If Not CType(Me.txtValue, PopupBaseEdit).IsPopupOpen Then
                        If IsNothing(CType(Me.txtValue.Parent, ucDate).ValuePressEnterEvent) Then
                            SendKeys.Send("{TAB}")
                        Else
                            '... Textfeld ohne Aenderungen. Verlassen mit <Enter>
                            RaiseEvent ValuePressEnter()
                        End If
                    End If
                End If
            ' Delete is blocked on a locked or disabled field, as in KeyPress.
            Case 46 'Del-Taste
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' Releasing Ctrl on an editable field closes ucKeyBoard and opens the calendar.
        If e.KeyCode = Keys.ControlKey AndAlso Not _ValueLock And _ValueEnabled Then
            ucKeyBoard.Close()
            Me.txtValue.ShowPopup()
        End If
    End Sub

    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating

        ' A rejected change cancels validation, which keeps focus in the editor.
        If Valid() Then
            ' Only a normal Tab that passed ProcessTabKey continues to the save-button check, and
            ' the flag is used once.
            If _bolPressTab Then
                Call SetFocusOnSpeichern(Me.txtValue.TopLevelControl)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Normalises the editor from its text, raises ValueChanged when the text differs from Tag, and
    ''' returns False only when a handler called ValueCancel.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim STR_Array As String()

        Valid = True

        ' An edit value equal to the editor's MinValue is replaced with today's date before the
        ' text is parsed.
        If Me.txtValue.EditValue = Me.txtValue.Properties.MinValue Then
            Me.txtValue.EditValue = System.DateTime.Today
        End If

        STR_Array = Split(Me.txtValue.Text, ".")
        If UBound(STR_Array) = 2 Then
            ' DateSerial rolls out-of-range parts over, so a month part of 13 becomes January of
            ' the following year.
            Me.txtValue.EditValue = DateSerial(CInt(STR_Array(2)), CInt(STR_Array(1)), CInt(STR_Array(0)))
        Else
            ' Text that does not split into exactly three parts clears the editor.
            Me.txtValue.EditValue = Nothing
        End If

        ' After normalisation, the comparison uses the re-parsed text, so typing a different
        ' spelling of the same date still counts as a change.
        If Me.txtValue.Tag <> Me.txtValue.Text Then
            'ValueChanged
            _ValueCancel = False
            ' The compiler-generated ValueChangedEvent field is Nothing when no handler is
            ' attached, in which case the change is accepted without raising the event.
            If Not CType(Me.txtValue.Parent, ucDate).ValueChangedEvent Is Nothing Then
                RaiseEvent ValueChanged()
            End If
            Valid = Not _ValueCancel
            If Valid Then
                ' Tag moves only on acceptance, so a vetoed change is compared again on the next
                ' validation.
                Me.txtValue.Tag = Me.txtValue.Text
            End If
        End If
        ' The required-style caption depends on whether the text is now empty.
        SetFontValue()
    End Function

    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub ucdate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' In the on-top and caption-hidden layouts the current width becomes the explicit width,
        ' defaulting to 70 when none was set; the side-by-side layout always resets it to 0.
        If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
            ' Textbreite
            If _ValueWidth = 0 Then
                _ValueWidth = 70
            Else
                _ValueWidth = Me.Width
            End If
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub

    Private Sub SetSizeValue()
        If _ValueCaptionOnTop Then
            ' Heights grow by 2.5 per zoom step: at zoom 120 the control is 40*(1+2.5*0.2)=60 high
            ' and the editor fills the lower half from top 30.
            Me.Height = 40 * (1 + ((2.5) * (_ValueZoom - 100) / 100))
            Me.Width = _ValueWidth
            Me.txtValue.Left = 0
            Me.txtValue.Top = Me.Height / 2
            Me.txtValue.Height = Me.Height / 2
            Me.txtValue.Width = _ValueWidth
            lbHeader.Width = _ValueWidth
        Else
            ' vertikal zentriert
            If Not _ValueCaptionVisible Then
                ' With no caption the editor fills the whole control at the single-row height, 20
                ' at zoom 100.
                Me.Height = 20 * (1 + ((2.5) * (_ValueZoom - 100) / 100))
                Me.Width = _ValueWidth
                Me.txtValue.Left = 0
                Me.txtValue.Top = 0
                Me.txtValue.Height = Me.Height
                Me.txtValue.Width = _ValueWidth
                lbHeader.Width = _ValueWidth
            Else
                Me.Height = 20 * (1 + ((2.5) * (_ValueZoom - 100) / 100))
                ' At zoom 120 the height is 20*1.5=30, the caption width 100*(1+1.35*0.2)=127 and
                ' the editor width 70*1.2=84.
                Me.lbHeader.Width = 100 * (1 + ((1.35) * (_ValueZoom - 100) / 100))
                Me.lbHeader.Height = Me.Height - 5
                Me.txtValue.Height = Me.Height
                Me.txtValue.Left = lbHeader.Width
                Me.txtValue.Top = 0
                Me.txtValue.Width = 70 * (1 + (((_ValueZoom - 100) / 100)))
                ' Any zoom other than 100, or a hidden detail box, shrinks the control to caption
                ' plus editor, 127+84=211 at zoom 120.
                If _ValueCaptionOnTop Or Not _ValueCaptionVisible Or _ValueZoom <> 100 Or Not _ValueLongVisible Then
                    Me.Width = lbHeader.Width + txtValue.Width
                Else
                    ' At zoom 100 with the detail box on the control is 340 wide.
                    Me.Width = 340 * (1 + ((_ValueZoom - 100) / 100))
                End If

                ' Detailinfo
                Me.txtValueLong.Height = Me.Height
                Me.txtValueLong.Top = 0
                Me.txtValueLong.Left = lbHeader.Width + txtValue.Width
                ' The detail box takes the rest less one pixel: at zoom 100 it starts at 170 and
                ' is 340-1-170=169 wide.
                Me.txtValueLong.Width = Me.Width - 1 - Me.txtValueLong.Left
            End If
        End If

        '... Font
        ' Caption size grows by 1.3 per zoom step. SetFontValue gives the caption and the detail
        ' label their fonts in this size.
        Dim sngHeaderSize As Single = CSng(8.25 * (1 + ((1.3) * (_ValueZoom - 100) / 100)))
        ' The calendar font triples outside zoom 100: 8.25 at 100, 8.25*1.2*3=29.7 at 120.
        Dim fontDropdown As New Drawing.Font(txtValue.Font.Name, (8.25 * _ValueZoom / 100) * IIf(_ValueZoom = 100, 1, 3))
        Dim fontOldValue As Drawing.Font = font_Value
        Dim fontOldDropdown As Drawing.Font = font_Dropdown
        font_Dropdown = fontDropdown

        ' The editor font grows by 1.7 per zoom step, 8.25*1.34=11.055 at zoom 120, and serves the
        ' normal, disabled, focused and read-only appearances.
        font_Value = New Drawing.Font(txtValue.Font.Name, 8.25 * (1 + ((1.7) * (_ValueZoom - 100) / 100)))
        Me.txtValue.Properties.Appearance.Font = font_Value
        Me.txtValue.Properties.AppearanceDisabled.Font = Me.txtValue.Properties.Appearance.Font
        Me.txtValue.Properties.AppearanceDropDown.Font = fontDropdown
        Me.txtValue.Properties.AppearanceDropDownHeader.Font = fontDropdown
        Me.txtValue.Properties.AppearanceDropDownHeaderHighlight.Font = fontDropdown
        Me.txtValue.Properties.AppearanceDropDownHighlight.Font = fontDropdown
        Me.txtValue.Properties.AppearanceFocused.Font = Me.txtValue.Properties.Appearance.Font
        Me.txtValue.Properties.AppearanceReadOnly.Font = Me.txtValue.Properties.Appearance.Font
        Me.txtValue.Properties.AppearanceWeekNumber.Font = fontDropdown

        ' The detail box is laid out above but hidden on every pass.
        Me.txtValueLong.Visible = False

        ' Above zoom 100 the calendar switches to the touch layout.
        If _ValueZoom > 100 Then
            Me.txtValue.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.TouchUI
        Else
            Me.txtValue.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Default
        End If

        ' At zoom 120 the caption size is 8.25*1.26=10.395; the fonts are rebuilt only when this
        ' size differs from the current regular font.
        If font_Regular Is Nothing OrElse Not font_Regular.Size = sngHeaderSize Then
            font_Regular = New System.Drawing.Font(txtValue.Font.Name, sngHeaderSize, Drawing.FontStyle.Regular)
            font_Bold = New System.Drawing.Font(txtValue.Font.Name, sngHeaderSize, Drawing.FontStyle.Bold)
            font_Bold_underline = New System.Drawing.Font(txtValue.Font.Name, sngHeaderSize, Drawing.FontStyle.Bold Or Drawing.FontStyle.Underline)
            font_Underline = New System.Drawing.Font(txtValue.Font.Name, sngHeaderSize, Drawing.FontStyle.Underline)
        End If
        SetFontValue()
        ' Disposal comes after SetFontValue so no appearance still points at a disposed font.
        If fontOldValue IsNot Nothing Then fontOldValue.Dispose()
        If fontOldDropdown IsNot Nothing Then fontOldDropdown.Dispose()
    End Sub

    Private Sub SetFontValue()
        ' A disabled or locked field shows a regular caption; an editable one is underlined, and
        ' bold as well while required and empty, with ucControls.SetRequiredFontStyle told which
        ' case applies.
        If Not _ValueEnabled Or _ValueLock Then
            Me.lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(lbHeader, False)
        Else
            If _ValueRequired And Me.txtValue.Text = "" Then
                Me.lbHeader.Font = font_Bold_underline
                ucControls.SetRequiredFontStyle(lbHeader, True)
            Else
                Me.lbHeader.Font = font_Underline
                ucControls.SetRequiredFontStyle(lbHeader, False)
            End If
        End If
        ' The detail box always uses the regular caption font.
        Me.txtValueLong.Font = font_Regular
    End Sub

    ''' <summary>
    ''' Validation runs only when the field is not locked, and a failed validation swallows the Tab
    ''' so focus stays.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean
        Dim RaiseTabEvent As Boolean = True
        If Not _ValueLock Then
            RaiseTabEvent = Valid()
        End If

        ' With a ValuePressTab subscriber the Tab is always consumed and left to the subscriber to
        ' act on.
        If Not CType(Me.txtValue.Parent, ucDate).ValuePressTabEvent Is Nothing Then
            If RaiseTabEvent Then
                RaiseEvent ValuePressTab(pForward)
                Return True
            End If
            _bolPressTab = False
            Return True
        Else
            If RaiseTabEvent Then
                ' The flag tells the following Validating pass that focus is leaving by Tab, so it
                ' may jump to the save button.
                _bolPressTab = True
                ProcessTabKey = MyBase.ProcessTabKey(pForward)
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Focuses the control named bSpeichern when it exists and is enabled, unless the innermost
    ''' active control of the form is one of the listed input field types.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef pForm As Object)
        If pForm.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub

        If pForm.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub

        Dim objSearch As Object
        objSearch = pForm.ActiveControl
        Do
            ' Any object in the chain without an ActiveControl property ends the search with no
            ' focus change.
            If objSearch.GetType().GetProperty("ActiveControl") Is Nothing Then
                Exit Sub
            End If

            ' The loop descends through nested containers until it reaches a control with no
            ' active child.
            If IsNothing(objSearch.activecontrol) Then
                Exit Do
            Else
                objSearch = objSearch.activecontrol
            End If
        Loop

        Select Case objSearch.GetType.Name
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", _
                "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                Exit Sub
        End Select

        ' Reached only when focus has landed outside the listed field types, so Tab from the last
        ' field moves to the save button.
        pForm.Controls.Find("bSpeichern", True)(0).Focus()
    End Sub

    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHeader.Click
        ' A click on the caption of an editable field closes ucKeyBoard and opens the calendar.
        If Not _ValueLock And _ValueEnabled Then
            ucKeyBoard.Close()
            Me.txtValue.ShowPopup()
        End If
    End Sub

    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        ' A pending key from ucKeyBoard pulls focus back to this control so GotFocus can replay
        ' it.
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then Me.Focus()
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both branches add the context menu, so every product gets it.
        Select Case Application.ProductName
            Case "ObneZoSN", "ObneZoBB", "ObneZoMV", "WfpGenResDB"
                ExtendWithContextMenu()
            Case Else
                ExtendWithContextMenu()
        End Select

        ' Two listed product names use a DateTime input mask on the editor.
        Select Case Application.ProductName
            Case "ObneZoMV", "WfpGenResDB"
                Me.txtValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' The same menu instance serves the editor and the caption; ContextMenuOpening addresses the
    ''' first three items by position, so CUT, COPY and PASTE must stay in that order.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim ctxMenu As New ContextMenuStrip()
        ' Item texts come from C_LocStrings by key; the item Names are the keys ClickHandler
        ' matches.
        Dim strings As New C_LocStrings
        ctxMenu.Items.Add(New ToolStripMenuItem() With {.Text = strings.GetString("CUT"), .Name = "CUT"})
        ctxMenu.Items.Add(New ToolStripMenuItem() With {.Text = strings.GetString("COPY"), .Name = "COPY"})
        ctxMenu.Items.Add(New ToolStripMenuItem() With {.Text = strings.GetString("PASTE"), .Name = "PASTE"})
        ctxMenu.Items.Add(New ToolStripMenuItem() With {.Text = strings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        ctxMenu.Items.Add(New ToolStripMenuItem() With {.Text = strings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        Select Case Application.ProductName
            Case "ObneZoNRW"
                ctxMenu.RenderMode = ToolStripRenderMode.System
        End Select
        AddHandler ctxMenu.Opening, AddressOf ContextMenuOpening
        AddHandler ctxMenu.ItemClicked, AddressOf ClickHandler

        Me.txtValue.ContextMenuStrip = ctxMenu
        Me.lbHeader.ContextMenuStrip = ctxMenu
    End Sub

    ''' <summary>
    ''' Cut, copy and paste are sent as keyboard shortcuts to whichever control has focus.
    ''' </summary>
    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT" 'cut
                SendKeys.Send("^(x)")
            Case "COPY"
                'copy
                SendKeys.Send("^(c)")
            Case "PASTE"
                'paste
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' Reached only when the callback is set, since ContextMenuOpening hides this item
                ' otherwise.
                Me._FormToolTip.Invoke(Me.Name, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                Me._FormCustString.Invoke(Me, Me.Name, ucControls.GetParentFormName(Me))
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As ComponentModel.CancelEventArgs)

        ' On the caption only copy (GALBEVIK only) and the callback items can show, and the menu is
        ' cancelled when no callback is set.
        Select Case sender.sourcecontrol.name
            Case Me.lbHeader.Name
                ' Cut and paste are always hidden on the caption.
                DirectCast(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = False '  wegen Lock
                DirectCast(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = GALBEVIKCopyContent()
                DirectCast(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = False
                DirectCast(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(Me._FormToolTip)
                DirectCast(Me.lbHeader.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(Me._FormCustString)
                If IsNothing(Me._FormToolTip) AndAlso IsNothing(Me._FormCustString) Then
                    e.Cancel = True
                End If

            Case Else
                DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = _ValueEnabled
                ' On the editor, cut and paste need an enabled field; copy also shows on a
                ' disabled field in the product that allows copying.
                DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent()
                DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = _ValueEnabled
                DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(Me._FormToolTip)
                DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(Me._FormCustString)
                If _ValueEnabled Then
                    Dim value As String = txtValue.SelectedText
                    Dim isNullOrEmpty As Boolean = String.IsNullOrEmpty(value)
                    ' Cut and copy need a selection, and paste needs text on the clipboard; cut
                    ' and paste are also disabled while locked.
                    DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Enabled = Not isNullOrEmpty And Not _ValueLock
                    DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Enabled = Not isNullOrEmpty
                    Dim clipBoardValue As String = Clipboard.GetText()
                    Dim isNullOrEmpty2 As Boolean = String.IsNullOrEmpty(clipBoardValue)
                    DirectCast(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Enabled = Not isNullOrEmpty2 And Not _ValueLock
                End If
                ' In GALBEVIK the menu is never cancelled, so copy stays reachable on read-only fields.
                If GALBEVIKCopyContent() Then Exit Sub
                ' A disabled field with neither callback has nothing to offer, so the menu is
                ' cancelled.
                If Not _ValueEnabled And (IsNothing(Me._FormToolTip) AndAlso IsNothing(Me._FormCustString)) Then
                    e.Cancel = True
                End If
        End Select

    End Sub

    ''' <summary>
    ''' True only for one listed product name, which keeps read-only fields focusable and copyable.
    ''' </summary>
    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
        End Select
        Return False
    End Function

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        ' A right-button drag that leaves the editor captures the mouse so the editor keeps
        ' receiving mouse events until the button is released.
        If e.Button = MouseButtons.Right AndAlso
           txtValue.Capture = False AndAlso
           Not txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
            txtValue.Capture = True
        End If

    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        ' Capture is released on every button release.
        txtValue.Capture = False
    End Sub

    Private Sub txtValue_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles txtValue.Closed
        Select Case e.CloseMode
            ' Only a normal close, such as picking a date, moves on; other close modes leave focus
            ' where it is.
            Case PopupCloseMode.Normal
                If IsNothing(CType(Me.txtValue.Parent, ucDate).ValuePressEnterEvent) Then
                    ' Focus returns to the editor first, so the Tab keystroke leaves from this
                    ' field.
                    Me.txtValue.Focus()
                    SendKeys.Send("{TAB}")
                Else
                    '... Textfeld ohne Aenderungen. Verlassen mit <Enter>
                    RaiseEvent ValuePressEnter()
                End If
        End Select
    End Sub

End Class
