' Wraps a DevExpress numeric editor (txtValue) and a caption label (lbHeader) in one user control
' that exposes its number as text, as a nullable Decimal or as a nullable Integer. A value typed
' by the user, or set through Value, passes through Valid. Valid normalizes the text to the mask
' built by MaskEdit, records the accepted text in txtValue.Tag and raises ValueChanging and
' ValueChanged when that text changes. Layout and caption fonts are recomputed through
' SetSizeValue and SetFontValue whenever a size, caption, lock or required property changes.
' Keyboard, double-click, context-menu and focus handlers share the flags bolPressCtrl,
' _bolPressTab and strKeyBoard to decide when to raise ValuePressCtrl, ValuePressEnter or
' ValuePressTab, or when to move focus elsewhere.
Imports System.ComponentModel

<Designer(GetType(ucNumberDesigner))>
<DefaultEvent("ValueChanged")>
Partial Public Class ucNumber
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' ValueEditChanged and ValueEditIntegerChanged fire on every EditValueChanged of the editor,
    ''' so they fire while the user types; ValueChanged fires only from Valid, after normalization,
    ''' when the text differs from the last accepted text.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged()
    Public Event ValueEditIntegerChanged()
    ''' <summary>
    ''' Raised before ValueChanged with the editor's previous value; a handler that sets Cancel
    ''' makes Valid restore that old value and suppresses ValueChanged.
    ''' </summary>
    Public Event ValueChanging(ByRef e As ValueEventArgs)
    Public Event ValueChanged()
    Public Event ValuePressEnter()
    ''' <summary>
    ''' When a handler is attached, ProcessTabKey raises this instead of letting the base class move
    ''' focus, passing the tab direction.
    ''' </summary>
    Public Event ValuePressTab(ByVal forward As Boolean)
    ''' <summary>
    ''' Raised by PressCtrl, which runs when Ctrl is released alone, when the editor is
    ''' double-clicked while enabled, or when the caption is clicked; it is never raised while the
    ''' control is locked or disabled.
    ''' </summary>
    Public Event ValuePressCtrl()

    ''' <summary>
    ''' Stores the callback that the TOOLTIP menu item invokes; the item is shown only while this
    ''' delegate is set, and the other two setters work the same way for CUST_STRING and HELP.
    ''' </summary>
    Public Sub ShowFormToolTip(ByVal compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub

    Public Sub ShowFormCustString(ByVal compare As CustStringDelegate)
        _FormCustString = compare
    End Sub

    Public Sub ShowHelpSystem(ByVal compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub

    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            ' The same tip is applied to the caption and to the editor, so hovering either shows
            ' it.
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property

    <DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal Value As String)
            lbHeader.Text = Value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal value As Boolean)
            ' Showing the caption beside the editor clears the explicit width, because the width
            ' is then left to the layout; hiding the caption also turns off the long field and
            ' caption-on-top.
            _ValueCaptionVisible = value
            If _ValueCaptionVisible Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property
    Private _ValueCaptionVisible As Boolean = True

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal Value As Boolean)
            ' Caption-on-top and a hidden caption are the only modes where ValueWidth is kept, so
            ' leaving caption-on-top resets it to 0; turning it on forces the caption visible.
            _ValueCaptionOnTop = Value
            If Not _ValueCaptionOnTop Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionVisible = True
            End If
            SetSizeValue()
        End Set
    End Property
    Private _ValueCaptionOnTop As Boolean = False

    <DefaultValue(0)>
    Public Property ValueWidth As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' An explicit width is accepted only when the caption is on top or hidden; with the
            ' caption beside the editor any value is stored as 0.
            If (_ValueCaptionOnTop = True) Or Not _ValueCaptionVisible Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property
    Private _ValueWidth As Integer = 0

    <DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set(ByVal Value As Boolean)
            _ValueSizeLong = Value
            SetSizeValue()
        End Set
    End Property
    Private _ValueSizeLong As Boolean = False

    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal Value As String)
            lbHeader.ToolTip = Value
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            _ValueEnabled = Value
            SetFontValue()
        End Set
    End Property
    Private _ValueEnabled As Boolean = True

    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal Value As Boolean)
            _ValueRequired = Value
            SetFontValue()
        End Set
    End Property
    Private _ValueRequired As Boolean

    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' Locking removes both this control and its editor from the tab order and makes the
            ' editor read-only; the cast assumes txtValue's parent is this ucNumber.
            DirectCast(txtValue.Parent, ucNumber).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property
    Private _ValueLock As Boolean = False

    <DefaultValue(10)>
    Public Property ValueSize() As Integer
        Get
            ' A stored size of 0 is reported and kept as 10, the same default as the field.
            If _ValueSize = Nothing Then
                _ValueSize = 10
            End If
            Return _ValueSize
        End Get
        Set(ByVal Value As Integer)
            _ValueSize = Value
            MaskEdit()
        End Set
    End Property
    Private _ValueSize As Integer = 10

    <DefaultValue(0)>
    Public Property ValueDecimal() As Integer
        Get
            Return _ValueDecimal
        End Get
        Set(ByVal Value As Integer)
            _ValueDecimal = Value
            MaskEdit()
        End Set
    End Property
    Private _ValueDecimal As Integer = 0

    <DefaultValue(1.0)>
    Public Property ValueSpin() As Double
        Get
            Return _ValueSpin
        End Get
        Set(ByVal value As Double)
            ' Step added or subtracted by the spin buttons in txtValue_Spin.
            _ValueSpin = value
        End Set
    End Property
    Private _ValueSpin As Double = 1

    <DefaultValue(False)>
    Public Property ValuePrefix() As Boolean
        Get
            Return _ValuePrefix
        End Get
        Set(ByVal Value As Boolean)
            _ValuePrefix = Value
            MaskEdit()
        End Set
    End Property
    Private _ValuePrefix As Boolean

    <DefaultValue(False)>
    Public Property ValueMinus() As Boolean
        Get
            Return _ValueMinus
        End Get
        Set(ByVal Value As Boolean)
            _ValueMinus = Value
            MaskEdit()
        End Set
    End Property
    Private _ValueMinus As Boolean

    <Browsable(False)>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As Nullable(Of Decimal)
        Get
            ' An empty text yields no value; otherwise the text is parsed with the current
            ' culture's decimal separator.
            If Value = "" Then
                Return New Nullable(Of Decimal)
            Else
                ' Formatting 0 as "0.0" and taking the second character gives the culture's
                ' decimal separator; the other separator character is replaced with it before
                ' CDec, e.g. "1.5" becomes "1,5" and then 1.5 in a culture that uses commas, and
                ' any other separator yields no value.
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    Case ","
                        Return CDec(Replace(Value, ".", ","))
                    Case "."
                        Return CDec(Replace(Value, ",", "."))
                    Case Else
                        Return New Nullable(Of Decimal)
                End Select
            End If
        End Get
        Set(value As Nullable(Of Decimal))
            If value.HasValue Then
                ' CStr formats with the current culture, and the Value setter then reformats the
                ' text through Valid(False), so programmatic sets never raise ValueChanged.
                Me.Value = CStr(value.Value)
            Else
                Me.Value = ""
            End If
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValueEditInteger() As Nullable(Of Integer)
        Get
            Dim num As Integer

            If ValueEdit.HasValue Then
                ' Only whole numbers that fit an Integer are returned: 3.0 gives 3, while 3.5 or
                ' 3000000000 give no value.
                If ValueEdit.Value = Decimal.Truncate(ValueEdit.Value) AndAlso Integer.TryParse(Decimal.Truncate(ValueEdit.Value).ToString, num) Then
                    Return num
                End If
            End If

            Return New Nullable(Of Integer)
        End Get
        Set(value As Nullable(Of Integer))
            Me.ValueEdit = If(Not value.HasValue, New Nullable(Of Decimal), CDec(value.Value))
        End Set
    End Property

    <DefaultValue("")>
    Public Property Value() As String
        Get
            Dim strThousand As String
            ' The getter returns the editor text through the implicit function result, with group
            ' separators removed when ValueThousandSeparator is on.
            Value = txtValue.Text
            If _ValueThousandSeparator AndAlso Value <> "" Then
                strThousand = Format(1000, "#,##0")
                ' Formatting 1000 with grouping gives a five-character string such as "1,000"
                ' whose second character is the group separator; a culture without grouping gives
                ' four characters and nothing is removed.
                If Len(strThousand) = 5 Then Value = Value.Replace(Mid(strThousand, 2, 1), "")
            End If
        End Get
        Set(ByVal value As String)
            txtValue.Text = value
            ' Valid(False) normalizes the text and stores it as the accepted baseline in Tag, so a
            ' later user edit is compared against it.
            Valid(False)
            ' The full text becomes the tooltip only when it is wider than the editor; otherwise
            ' the tooltip is cleared.
            txtValue.ToolTip = CStr(IIf(txtValue.CalcBestSize.Width > txtValue.Width, txtValue.Text, ""))
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueThousandSeparator() As Boolean
        Get
            Return _ValueThousandSeparator
        End Get
        Set(ByVal Value As Boolean)
            _ValueThousandSeparator = Value
            MaskEdit()
        End Set
    End Property
    Private _ValueThousandSeparator As Boolean

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles txtValue.DoubleClick
        ' A double-click on a disabled editor tries to trigger the host's "bbiBearbeiten" ribbon
        ' item; on an enabled editor it acts like a Ctrl press.
        If _ValueEnabled = False Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub

    Private Sub SetPressOnBearbeiten()
        Dim iItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        Dim frm As Object
        ' The ribbon lookup runs only for the product names listed in the Case; for any other
        ' product the double-click does nothing.
        Select Case Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB", "ObneZoBB"
                frm = Me.Parent.GetContainerControl()

                ' When the container is a user control or wizard page, or a ribbon form hosted
                ' inside the top-level form named F_MdiArbeitsbereich, the ribbon is searched
                ' among the container's direct child controls by type name.
                If frm.GetType.BaseType.Name = "XtraUserControl" _
                OrElse frm.GetType.BaseType.Name = "BaseWizzardPage" _
                OrElse (frm.GetType.BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then

                    For i As Integer = 0 To frm.controls.count - 1
                        If frm.controls(i).GetType.Name = "RibbonControl" Then
                            iItems = CType(frm.controls(i).manager.items, DevExpress.XtraBars.Ribbon.RibbonBarItems)
                            Exit For
                        End If
                    Next
                Else
                    ' Otherwise the ribbon is taken from the top-level form when that is a ribbon
                    ' form; these members are reached through late binding on Object.
                    frm = txtValue.TopLevelControl
                    If frm.GetType.BaseType.Name = "RibbonForm" Then
                        iItems = frm.ribbon.manager.items
                    Else
                        If Application.ProductName = "WinforstPro NG PHA" Then
                            If frm.GetType.BaseType.Name = "XtraForm" Then
                                frm = Me.Parent.GetContainerControl()
                                If frm.GetType.BaseType.Name = "RibbonForm" Then
                                    iItems = frm.ribbon.manager.items
                                End If
                            End If
                        End If
                    End If
                End If
                ' When none of the above found a ribbon, the parent chain is searched as a last
                ' resort, and without a ribbon the double-click has no effect.
                If iItems Is Nothing Then
                    Dim ribbon As DevExpress.XtraBars.Ribbon.RibbonControl
                    ribbon = ucControls.GetParentRibbon(Me)
                    If ribbon IsNot Nothing Then
                        iItems = ribbon.Manager.Items
                    End If
                End If

                If iItems Is Nothing Then
                    Return
                End If


                ' Items are matched by name; the loop stops only at a "bbiBearbeiten" item that is
                ' disabled after its click.
                For i As Integer = 0 To iItems.Count - 1
                    If iItems(i).Name = "bbiBearbeiten" Then
                        iItems(i).PerformClick()
                        If iItems(i).Enabled = False Then
                            If _ValueEnabled = True And _ValueLock = False Then
                                ' Focus is posted through BeginInvoke so it is set after the click
                                ' has been processed, and only if that click left this control
                                ' enabled and unlocked.
                                frm.BeginInvoke(New Action(Sub()
                                                               txtValue.Focus()
                                                           End Sub))
                            End If
                            Exit For
                        End If
                    End If
                Next i
        End Select
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus
        ' A key captured by LostFocus from ucKeyBoard is replayed into the editor on the next
        ' focus; otherwise the whole text is selected and the tab flag cleared.
        If strKeyBoard = "" Then
            Select Case Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
            End Select
            _bolPressTab = False
            txtValue.SelectAll()
        Else
            System.Windows.Forms.SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub

    Private strKeyBoard As String = ""

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                ' Enter is swallowed while locked or disabled; otherwise it reaches KeyDown's
                ' handling.
                If (_ValueLock Or Not _ValueEnabled) Then
                    e.Handled = True
                End If
            ' Chr(3), Chr(24) and Chr(22) are Ctrl+C, Ctrl+X and Ctrl+V; setting bolPressCtrl
            ' keeps the following Ctrl release in KeyUp from raising ValuePressCtrl.
            Case Chr(3) 'Copy
                bolPressCtrl = True
            Case Chr(24) ' Ctrl®
                If (_ValueLock Or Not _ValueEnabled) Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Chr(22) ' Ctrl®
                If (_ValueLock Or Not _ValueEnabled) Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Else
                If (_ValueLock Or Not _ValueEnabled) Then
                    e.Handled = True
                Else
                    ' Either '.' or ',' typed by the user is rewritten to the current decimal
                    ' separator (ASCII 44 is ',' and 46 is '.'), so both keys enter the local
                    ' separator.
                    Dim strDecimal As String = Mid(Format(0, "0.0"), 2, 1)
                    If e.KeyChar = "." And Asc(strDecimal) = 44 Then e.KeyChar = ","
                    If e.KeyChar = "," And Asc(strDecimal) = 46 Then e.KeyChar = "."
                End If
        End Select
    End Sub

    Private Sub txtValue_Spin(sender As Object, e As DevExpress.XtraEditors.Controls.SpinEventArgs) Handles txtValue.Spin
        ' An empty editor counts as 0 before stepping.
        If txtValue.Text = "" Then txtValue.Text = 0
        If e.IsSpinUp Then
            txtValue.Text = Convert.ToDouble(CType(txtValue.Text, Decimal)) + _ValueSpin
        ElseIf _ValueMinus OrElse CType(txtValue.Text, Decimal) <> 0 Then
            txtValue.Text = Convert.ToDouble(CType(txtValue.Text, Decimal)) - _ValueSpin
        End If
        ' Marking the event handled stops the editor's own spin logic, so only ValueSpin is
        ' applied.
        e.Handled = True
    End Sub

    Private bolPressCtrl As Boolean

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
        ' Every key down clears the copy/paste marker, so only a Ctrl released without an
        ' intervening C, X or V counts as a Ctrl press.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Is = Keys.Enter
                Select Case (_ValueLock Or Not _ValueEnabled)
                    Case True
                        e.Handled = True
                    Case False
                        ' Without a ValuePressEnter handler, Enter is turned into a Tab keystroke
                        ' so focus moves on; with a handler, the handler decides.
                        If DirectCast(txtValue.Parent, ucNumber).ValuePressEnterEvent Is Nothing Then
                            System.Windows.Forms.SendKeys.Send("{TAB}")
                        Else
                            RaiseEvent ValuePressEnter()
                        End If
                End Select
            ' Delete is blocked while locked or disabled, since the read-only state alone is not
            ' relied on here.
            Case Is = Keys.Delete
                Select Case (_ValueLock Or Not _ValueEnabled)
                    Case True
                        e.Handled = True
                End Select
        End Select
    End Sub

    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles txtValue.Validating
        ' Leaving the editor is never cancelled here, even when a ValueChanged handler calls
        ' ValueCancel; only ProcessTabKey uses Valid's result.
        e.Cancel = False
        Valid(True)
        ' _bolPressTab is set by ProcessTabKey after a default tab move; in that case focus may be
        ' moved to the form's "bSpeichern" button.
        If _bolPressTab Then
            Dim ff As Object
            ff = txtValue.TopLevelControl
            SetFocusOnSpeichern(ff)
            _bolPressTab = False
        End If
    End Sub

    Private Function Valid(ByVal bolChange As Boolean) As Boolean
        ' Returns False only when a ValueChanged handler called ValueCancel; bolChange False
        ' merely normalizes and records the baseline without raising events.
        Valid = True
        'WfpGenErlfoDe 29112019 korrigierte Übernahme
        If Strings.Right(txtValue.Text, 1) = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            txtValue.Text = Strings.Left(txtValue.Text, Len(txtValue.Text) - 1)
        End If
        'WfpGenErlfoDe 29112019 korrigierte Übernahme
        If IsNumeric(txtValue.Text) Then
            Try
                ' Numeric text is rewritten using the editor's display format; text that fails
                ' conversion or is not numeric is cleared, so the editor holds either a formatted
                ' number or "".
                txtValue.Text = txtValue.Properties.GetDisplayText(CType(Convert.ToDecimal(txtValue.Text), Decimal))
            Catch ex As Exception
                txtValue.Text = ""
            End Try
        Else
            txtValue.Text = ""
        End If
        SetFontValue()
        If Not bolChange Then
            ' Tag holds the last accepted text and is the reference for detecting a change on the
            ' next validation.
            txtValue.Tag = txtValue.Text
        ElseIf txtValue.Tag <> txtValue.Text Then
            ' The event carries the editor's previous edit value as text, which becomes the
            ' restored value if a handler cancels.
            Dim e As New ValueEventArgs(CStr(txtValue.OldEditValue))
            e.Cancel = False
            If DirectCast(txtValue.Parent, ucNumber).ValueChangingEvent IsNot Nothing Then
                RaiseEvent ValueChanging(e)
            End If
            ' The cancel flag is reset before ValueChanged, so only a ValueCancel call made during
            ' this ValueChanged counts.
            _ValueCancel = False
            If e.Cancel Then
                ' Restoring goes through the Value setter, which runs Valid(False) and resets Tag
                ' to the old text.
                Value = e.oldValue
            Else
                If DirectCast(txtValue.Parent, ucNumber).ValueChangedEvent IsNot Nothing Then
                    RaiseEvent ValueChanged()
                End If
                ' After a ValueCancel the Tag is left unchanged, so the next validation sees the
                ' same text as a change again.
                Valid = Not _ValueCancel
                If Valid Then txtValue.Tag = txtValue.Text
            End If
        End If
    End Function

    Private _ValueCancel As Boolean
    ''' <summary>
    ''' Meant to be called from a ValueChanged handler; it makes Valid return False, which keeps
    ''' focus on the editor when Tab is pressed.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()
        ' The event is raised only when the control is editable, matching the underlined caption
        ' that SetFontValue shows only when a handler exists.
        If Not _ValueLock And _ValueEnabled Then
            If DirectCast(txtValue.Parent, ucNumber).ValuePressCtrlEvent IsNot Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If
    End Sub

    Private _bolPressTab As Boolean = False

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        ' While a replayed key is pending, the editable-field preparation is skipped.
        If strKeyBoard = "" Then
            If CBool(Not _ValueEnabled Or _ValueLock) = False _
            AndAlso _ValueThousandSeparator Then
                Dim strThousand As String = Format(1000, "#,##0")
                ' Group separators are removed on entry so the user edits plain digits; Valid puts
                ' them back through the display format.
                If Len(strThousand) = 5 Then txtValue.Text = txtValue.Text.Replace(Mid(strThousand, 2, 1), "")
            End If
            _bolPressTab = False
            ' A disabled or locked editor immediately hands focus to the caption, so it cannot be
            ' typed into.
            If Not _ValueEnabled Or _ValueLock Then lbHeader.Focus()
        End If
    End Sub
#Region "Size"
    Private Sub ucNumber_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        'Can be called after loading WfpControlLibDirVer4: ucNumberGALBEVIK,  more often several times called in the layout designer
        If Not _isLayoutChanging Then
            Dim scale As Single
            scale = ucControls.getScaleFactor

            ' With the caption on top or hidden, an unset width defaults to 70 pixels times the
            ' screen scale (105 at a scale of 1.5), and a set width follows the control's current
            ' width; with the caption beside, the width stays 0.
            If _ValueCaptionOnTop = True Or Not _ValueCaptionVisible Then
                If _ValueWidth = 0 Then
                    _ValueWidth = 70 * scale
                Else
                    _ValueWidth = Me.Width
                End If
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End If
    End Sub

    Private Sub SetSizeValue()
        ' The editor font is reset to 8.25 pt regular and the long field is hidden before the
        ' layout is recomputed.
        txtValue.Font = ucControls.GetOrUpdateFont(font_Value, txtValue.Font.Name, 8.25, FontStyle.Regular)
        txtValueLong.Visible = False
        ' The four caption fonts are rebuilt only on first use or when the size changes, so
        ' SetFontValue can switch between them without creating fonts.
        If Me.font_Regular Is Nothing OrElse font_Regular.Size <> font_Value.Size Then
            font_Regular = New Font(font_Value.Name, font_Value.Size, FontStyle.Regular)
            font_Bold = New Font(font_Value.Name, font_Value.Size, FontStyle.Bold)
            font_Bold_underline = New Font(font_Value.Name, font_Value.Size, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New Font(font_Value.Name, font_Value.Size, FontStyle.Underline)
        End If
        SetFontValue()
        If Not _isLayoutChanging Then
            'Can be called before loading WfpControlLibDirVer4: ucNumberGALBEVIK,  more often several times called in the layout designer
            ucControls.SetSizeValue(Me)
            _isLayoutChanging = False
        End If
    End Sub
    Private _isLayoutChanging As Boolean = False

#End Region
#Region "Font"
    Private font_Value As Font
    Private font_Regular As Font
    Private font_Bold As Font
    Private font_Bold_underline As Font
    Private font_Underline As Font
    Private Sub SetFontValue()
        ' A disabled or locked control always shows a plain caption, with no required marking.
        If Not _ValueEnabled OrElse _ValueLock Then
            lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(lbHeader, False)
        Else
            ' An underlined caption marks that clicking it raises ValuePressCtrl; bold marks a
            ' required field that is still empty.
            If DirectCast(txtValue.Parent, ucNumber).ValuePressCtrlEvent Is Nothing Then
                If _ValueRequired And (txtValue.Text) = "" Then
                    lbHeader.Font = font_Bold
                    ucControls.SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Regular
                    ucControls.SetRequiredFontStyle(lbHeader, False)
                End If
            Else
                If _ValueRequired And (txtValue.Text) = "" Then
                    lbHeader.Font = font_Bold_underline
                    ucControls.SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Underline
                    ucControls.SetRequiredFontStyle(lbHeader, False)
                End If
            End If
        End If
        txtValueLong.Font = font_Regular
    End Sub
#End Region
    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtValue.KeyUp
        If Not bolPressCtrl Then
            ' &H11 is the Ctrl key code (Keys.ControlKey); a release counts only when no
            ' copy/cut/paste was typed during the press.
            If e.KeyCode = &H11 AndAlso Not _ValueLock And _ValueEnabled Then
                PressCtrl()
            End If
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolValid As Boolean = True
        ' A locked control skips validation and always tabs on; otherwise a change rejected
        ' through ValueCancel keeps focus here, because the method returns True without moving it.
        If Not _ValueLock Then bolValid = Valid(True)
        ' With a ValuePressTab handler, the handler gets the direction instead of the default
        ' focus move; without one, the base class moves focus and _bolPressTab is set for
        ' txtValue_Validating.
        Select Case DirectCast(txtValue.Parent, ucNumber).ValuePressTabEvent Is Nothing
            Case False
                If bolValid Then
                    RaiseEvent ValuePressTab(forward)
                    ProcessTabKey = True
                Else
                    _bolPressTab = False
                    ProcessTabKey = True
                End If
            Case True
                If bolValid Then
                    ProcessTabKey = MyBase.ProcessTabKey(forward)
                    _bolPressTab = True
                Else
                    _bolPressTab = False
                    ProcessTabKey = True
                End If
        End Select
    End Function

    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        ' Runs only when an enabled control named "bSpeichern" exists anywhere on the form.
        If f.Controls.Find("bSpeichern", True).Length <> 0 AndAlso f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then
            Dim FokusControl = f.ActiveControl
            ' The loop follows ActiveControl down through nested containers and returns without
            ' moving focus as soon as it reaches a control with no ActiveControl property; the
            ' type-name check runs only when a container's ActiveControl is Nothing.
            While True
                If FokusControl.GetType().GetProperty("ActiveControl") IsNot Nothing Then
                    If Not IsNothing(FokusControl.ActiveControl) Then
                        FokusControl = FokusControl.ActiveControl
                    Else
                        Exit While
                    End If
                Else
                    Return
                End If
            End While
            ' If the innermost focus is one of the listed input user controls, focus is left
            ' alone; any other control gives focus to "bSpeichern".
            Select Case FokusControl.GetType.Name
                Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser"
                Case "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                Case Else
                    f.Controls.Find("bSpeichern", True)(0).Focus()
            End Select
        End If

    End Sub

    Private Sub MaskEdit()
        Dim strLenThousand, strMaskThousand As String
        ' ValueSize must exceed ValueDecimal, since StrDup rejects a negative count. The integer
        ' part has ValueSize-ValueDecimal digits, the last always "0" and the others "0" with
        ' ValuePrefix or "#" without it; size 10 with 2 decimals gives "#######0".
        strLenThousand = StrDup(_ValueSize - _ValueDecimal - 1, IIf(_ValuePrefix, "0", "#")) & "0"
        If _ValueThousandSeparator Then
            strMaskThousand = ""
            ' Groups of three digits are cut from the right; "#######0" becomes "##0", then
            ' "###,##0", then "##,###,##0".
            For i = Len(strLenThousand) To 1 Step -3
                strMaskThousand = Mid(strLenThousand, IIf(i - 2 < 1, 1, i - 2), IIf(i - 2 < 1, i, 3)) & IIf(strMaskThousand = "", "", ",") & strMaskThousand
            Next
        Else
            strMaskThousand = strLenThousand
        End If
        ' The edit mask and the display format share the digit pattern, e.g. "##,###,##0.00"; the
        ' trailing ";" is added to the edit mask only when ValueMinus is False.
        txtValue.Properties.Mask.EditMask = strMaskThousand & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0") & IIf(_ValueMinus, "", ";")
        txtValue.Properties.DisplayFormat.FormatString = strMaskThousand & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0")

    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        ' Both events fire together on every editor change, whether or not the integer view
        ' actually changed.
        RaiseEvent ValueEditChanged()
        RaiseEvent ValueEditIntegerChanged()
    End Sub

    Private Sub txtValue_Validated(sender As Object, e As EventArgs) Handles txtValue.Validated
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        ' When ucKeyBoard reports a pressed key, focus is pulled back to this control so that
        ' txtValue_GotFocus can replay the key.
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then
            Me.Focus()
        End If
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        ' Clicking the caption acts like a Ctrl press.
        PressCtrl()
    End Sub

    Private _ValueLongVisible As Boolean = True
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

#Region "Create"

    Public Sub New()
        InitializeComponent()
        ' The context menu is not attached for the product names listed in the first Case.
        Select Case Application.ProductName
            Case "ObneZoSN", "ObneZoBB"

            Case Else
                ExtendWithContextMenu()
        End Select
        ' Applies the default mask, size 10 with no decimals, which gives the edit mask
        ' "#########0;".
        MaskEdit()
    End Sub
#End Region
#Region "Dispose"
    Private Sub ucNumber_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' The fonts and the context menu strip created by this control are released here.
        _cm?.Dispose()
        font_Value?.Dispose()
        font_Regular?.Dispose()
        font_Bold?.Dispose()
        font_Bold_underline?.Dispose()
        font_Underline?.Dispose()
    End Sub
#End Region

#Region "ContextMenuStrip"
    Private _cm As ContextMenuStrip

    Public Sub ExtendWithContextMenu()

        Dim cm As New ContextMenuStrip

        ' The item names are what ClickHandler and ContextMenuOpening match on; ContextMenuOpening
        ' also addresses the first three items by index, so CUT, COPY and PASTE must stay in this
        ' order.
        cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
        cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
        cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        cm.Items.Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})

        Dim strProduct As String = Application.ProductName
        If strProduct = "ObneZoNRW" Then
            cm.RenderMode = ToolStripRenderMode.System
        End If

        ' Any previous menu is disposed before the new one is stored, so repeated calls replace
        ' the menu rather than accumulate menus.
        _cm?.Dispose()
        _cm = cm

        'Always remember that clicks are handled by an eventhandler and we only need one to rule them all
        AddHandler cm.Opening, New CancelEventHandler(AddressOf ContextMenuOpening)
        AddHandler cm.ItemClicked, New ToolStripItemClickedEventHandler(AddressOf ClickHandler)

        'Set it as the contextmenu for everything in the UC
        CType(Me.txtValue, DevExpress.XtraEditors.BaseEdit).ContextMenuStrip = cm
        ' One menu serves both the editor and the caption; ContextMenuOpening tells them apart by
        ' the menu's source control.
        CType(Me.lbHeader, Control).ContextMenuStrip = cm
    End Sub

    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Cut and paste are sent as keystrokes to the focused editor, so they follow the
                ' editor's own read-only and mask rules.
                System.Windows.Forms.SendKeys.Send("^(x)")
            Case "COPY"
                ' Copy uses the selection if there is one, otherwise the whole text, and writes to
                ' the clipboard directly, so it also works on a read-only editor.
                Dim text As String = If(Not String.IsNullOrEmpty(txtValue.SelectedText), txtValue.SelectedText, txtValue.Text)
                If Not String.IsNullOrEmpty(text) Then
                    Clipboard.SetText(text)
                End If
            Case "PASTE"
                System.Windows.Forms.SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' These delegates are invoked without a null check; ContextMenuOpening hides each
                ' item while its delegate is unset.
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem.Invoke(Me, Me.ValueCaption)
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        ' The source control is read through late binding; on the caption, cut and paste are
        ' hidden and copy depends on ucControls.AllowCopyContent.
        If sender.sourcecontrol.name = lbHeader.Name Then
            lbHeader.ContextMenuStrip.Items(0).Visible = False
            lbHeader.ContextMenuStrip.Items(1).Visible = ucControls.AllowCopyContent
            lbHeader.ContextMenuStrip.Items(2).Visible = False
            lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            lbHeader.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)
            ' The caption's menu is cancelled when neither the tooltip nor the custom-string
            ' callback is set, even if a help callback exists.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If
        Else
            ' On the editor, cut, copy and paste are shown only while enabled, with copy also
            ' shown when ucControls.AllowCopyContent is set.
            txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
            txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse ucControls.AllowCopyContent
            txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled
            txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            txtValue.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)
            If _ValueEnabled Then
                Dim selectedTextEmpty As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
                ' Cut and copy need a selection; cut and paste are also disabled while locked, and
                ' paste needs text on the clipboard.
                txtValue.ContextMenuStrip.Items(0).Enabled = Not selectedTextEmpty And _ValueLock = False
                txtValue.ContextMenuStrip.Items(1).Enabled = Not selectedTextEmpty
                Dim clipboardTextEmpty As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
                txtValue.ContextMenuStrip.Items(2).Enabled = Not clipboardTextEmpty And _ValueLock = False
            End If
            If ucControls.AllowCopyContent = False Then
                ' A disabled editor without tooltip or custom-string callbacks opens no menu,
                ' unless copying is globally allowed.
                If _ValueEnabled = False And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                    e.Cancel = True
                End If

            End If
        End If
    End Sub

#End Region

#Region "MouseMove, MouseUp - Work around since ReadOnly =true does not send a MouseUp or MouseMove to the underlying control"
    Private Sub txtValue_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtValue.MouseMove
        ' Dragging with the right button outside the editor's display area captures the mouse, so
        ' the editor keeps receiving mouse events until MouseUp releases the capture.
        If e.Button = MouseButtons.Right AndAlso Not txtValue.Capture Then
            If Not txtValue.DisplayRectangle.Contains(e.X, e.Y) Then
                txtValue.Capture = True
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub
#End Region

End Class
