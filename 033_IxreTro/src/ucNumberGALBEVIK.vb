' A numeric input control pairs a caption label with a text box and keeps the text to a fixed
' number of integer and decimal digits. KeyPress filters each typed character against ValueSize,
' ValueDecimal and ValueMinus, while Valid rewrites the whole text with the culture's decimal and
' grouping marks whenever Value or ValueThousandSeparator is set or the box validates. The text
' box's Tag holds the last accepted text, so ValueChanged comes only from validation and only when
' the text differs from it. ValueLock and ValueEnabled together define read-only mode, and the
' Enter, Tab and Ctrl events are raised only when a handler is attached; otherwise Enter and Tab
' fall back to moving focus.
Imports System.ComponentModel

<Designer(GetType(ucNumberGALBEVIKDesigner))> _
Public Class ucNumberGALBEVIK

#Region "Events"

    ''' <summary>
    ''' Before raising, the code checks whether a handler is attached by testing the event's backing
    ''' field (ValueChangedEvent and so on) through txtValue's parent, which the cast requires to be
    ''' this control type.
    ''' </summary>
    Public Event ValueChanged()
    Public Event ValuePressEnter()
    Public Event ValuePressTab()
    Public Event ValuePressCtrl()

#End Region

#Region "Properties"

    ''' <summary>
    ''' False makes the control read-only through IsReadOnlyMode and hides txtValueLong, but does
    ''' not disable the text box itself.
    ''' </summary>
    Private _ValueEnabled As Boolean = True

    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueLock As Boolean = False
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    Private _ValueSizeLong As Boolean = False
    ''' <summary>
    ''' Set when a Ctrl key combination such as copy was typed, so that releasing Ctrl afterwards
    ''' does not raise ValuePressCtrl; every KeyDown clears it.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Set when Tab moved focus with no ValuePressTab handler; Validating then may send focus to
    ''' bSpeichern, and Enter or GotFocus clear it.
    ''' </summary>
    Private bolPressTab As Boolean = False
    Private _ValuePrefix As Boolean
    Private _ValueMinus As Boolean
    ''' <summary>
    ''' Total digit count including decimals, so the integer part may hold ValueSize minus
    ''' ValueDecimal digits.
    ''' </summary>
    Private _ValueSize As Integer = 10
    Private _ValueDecimal As Integer = 0
    Private _ValueThousandSeparator As Boolean = False
    ''' <summary>
    ''' Kept apart from the text box colour so that unlocking can restore it after ValueLock showed
    ''' the Control grey.
    ''' </summary>
    Private _ValueBackColor As Color = SystemColors.Window

    <DefaultValue(GetType(Color), "WindowText")>
    Public Property ValueForeColor() As Color
        Get
            Return txtValue.ForeColor
        End Get
        Set(ByVal value As Color)
            txtValue.ForeColor = value
        End Set
    End Property

    <DefaultValue(GetType(Color), "Window")>
    Public Property ValueBackColor() As Color
        Get
            Return _ValueBackColor
        End Get
        Set(ByVal value As Color)
            _ValueBackColor = value
            txtValue.BackColor = CType(IIf(_ValueLock, SystemColors.Control, _ValueBackColor), Color)
        End Set
    End Property

    <DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal value As String)
            lbHeader.Text = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(value As Boolean)
            _ValueCaptionOnTop = value

            ' Turning the caption off forces the width back to the single-row layout; turning it
            ' on hides the long part.
            If _ValueCaptionOnTop = False Then
                _ValueWidth = 0
            ElseIf _ValueWidth = 0 And _ValueCaptionOnTop = True Then
                _ValueWidth = 0
                _ValueLongVisible = False
            Else
                _ValueLongVisible = False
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
            ' The width is only honoured in the caption-on-top layout; in the single-row layout it
            ' stays 0.
            If _ValueCaptionOnTop = True Then
                _ValueWidth = value
                SetSizeValue()
            Else
                _ValueWidth = 0
                SetSizeValue()
            End If
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set(value As Boolean)
            _ValueSizeLong = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(value As Boolean)
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return ToolTipCaption.GetToolTip(lbHeader)
        End Get
        Set(ByVal value As String)
            ToolTipCaption.SetToolTip(lbHeader, value)
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            ' txtValueLong shows only when the control is enabled, the text box sits in the
            ' single-row position (left 100, top 0), and a ValuePressCtrl handler is attached.
            txtValueLong.Visible = value And txtValue.Left = 100 And txtValue.Top = 0 And CType(txtValue.Parent, ucNumberGALBEVIK).ValuePressCtrlEvent IsNot Nothing
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            ' The caption turns red only for a required, unlocked control whose text is empty.
            lbHeader.ForeColor = CType(IIf(_ValueRequired And _ValueLock = False And txtValue.Text = "", Color.Red, Color.Black), Color)
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' Locking removes both this control and the text box from the tab order.
            CType(txtValue.Parent, ucNumberGALBEVIK).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.BackColor = CType(IIf(_ValueLock, SystemColors.Control, _ValueBackColor), Color)
            lbHeader.ForeColor = CType(IIf(_ValueRequired And _ValueLock = False And txtValue.Text = "", Color.Red, Color.Black), Color)
        End Set
    End Property

    <DefaultValue(10)>
    Public Property ValueSize() As Integer
        Get
            ' A zero size falls back to 10 and is stored, but only when read through this getter;
            ' KeyPress and Valid read the field directly.
            If _ValueSize = 0 Then _ValueSize = 10
            Return _ValueSize
        End Get
        Set(ByVal value As Integer)
            _ValueSize = value
        End Set
    End Property

    <DefaultValue(0)>
    Public Property ValueDecimal() As Integer
        Get
            Return _ValueDecimal
        End Get
        Set(ByVal value As Integer)
            ' Like ValuePrefix and ValueMinus, the new setting is applied to the existing text
            ' only at the next Valid call.
            _ValueDecimal = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValuePrefix() As Boolean
        Get
            Return _ValuePrefix
        End Get
        Set(value As Boolean)
            ' With prefix on, the integer part is padded with zeros, e.g. ValueSize 5,
            ' ValueDecimal 0 turns 42 into 00042.
            _ValuePrefix = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueMinus() As Boolean
        Get
            Return _ValueMinus
        End Get
        Set(value As Boolean)
            _ValueMinus = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property Value() As String
        Get
            If _ValueThousandSeparator = True Then
                ' The grouping mark is taken as the second character of 1000 formatted with
                ' grouping under the current culture.
                Dim strSeparator As String = Mid(Format(1000, "###,##0"), 2, 1)
                If strSeparator <> "" Then
                    Return txtValue.Text.Replace(strSeparator, "")
                Else
                    Return txtValue.Text
                End If
            Else
                Return txtValue.Text
            End If
        End Get
        Set(ByVal value As String)
            txtValue.Text = value
            ' Valid(False) normalises the text and makes it the new baseline without raising
            ' ValueChanged.
            Valid(False)
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueThousandSeparator() As Boolean
        Get
            Return _ValueThousandSeparator
        End Get
        Set(ByVal value As Boolean)
            _ValueThousandSeparator = value
            ' Reformatting at once adds or strips the grouping marks in the existing text.
            Valid(False)
        End Set
    End Property

#End Region

#Region "Methods"

#Region "Private Methods"

    Private Sub txtValue_DoubleClick(sender As System.Object, e As System.EventArgs) Handles txtValue.DoubleClick
        If txtValue.Focused = True And _ValueLock = False Then
            PressCtrl()
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtValue.GotFocus
        bolPressTab = False
        ' Selecting everything on focus lets the first typed digit replace the whole value.
        txtValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            ' Copy is allowed even when read-only; the flag keeps the Ctrl release from raising
            ' ValuePressCtrl.
            Case Chr(3) 'Copy
                bolPressCtrl = True
            Case Chr(24) 'Cut
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            ' Ctrl+V is blocked only in read-only mode.
            Case Chr(22)
                If IsReadOnlyMode() Then
                    e.Handled = True
                    bolPressCtrl = True
                End If
            ' Enter is handled in KeyDown; swallowing the character here keeps it out of the text.
            Case Chr(13)
                e.Handled = True
            Case Else
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    Dim strSeparator As String = ""
                    If _ValueThousandSeparator = True Then strSeparator = Mid(Format(1000, "###,##0"), 2, 1)
                    ' The decimal mark is the second character of 0 formatted as 0.0 under the
                    ' current culture.
                    Dim strSeparatorComma As String = Mid(Format(0, "0.0"), 2, 1)
                    ' A typed period becomes a comma when the culture's decimal mark is a comma
                    ' and period is not the grouping mark in use, and the next line does the
                    ' reverse, so either key enters the decimal mark.
                    If strSeparator <> "." AndAlso e.KeyChar = "." And Asc(strSeparatorComma) = 44 Then e.KeyChar = ","
                    If strSeparator <> "," AndAlso e.KeyChar = "," And Asc(strSeparatorComma) = 46 Then e.KeyChar = "."
                    ' A minus is accepted only when negatives are allowed, the caret is at
                    ' position 0 and the text does not already start with one.
                    If e.KeyChar = "-" Then
                        If _ValueMinus Then
                            If (Strings.Left(Me.ActiveControl.Text, 1) = "-" And _
                                txtValue.SelectionStart = 0) Then e.Handled = True
                            If txtValue.SelectionStart <> 0 Then e.Handled = True
                        Else
                            e.Handled = True
                        End If
                    End If
                    Select Case e.KeyChar
                        Case Chr(13)
                        ' Backspace may not delete a decimal mark that has digits after it: in
                        ' 12,50 with the caret after the comma, SelectionStart 3 equals InStr's 3
                        ' and the key is swallowed, while in 12, the trailing mark may go. A
                        ' selection containing the mark is protected unless it is the whole text.
                        Case Chr(8)
                            If txtValue.SelectedText = "" Then
                                If (txtValue.SelectionStart = InStr(Me.ActiveControl.Text, strSeparatorComma) And Strings.Right(Me.ActiveControl.Text, 1) <> strSeparatorComma) Then e.Handled = True
                            Else
                                If (txtValue.SelectedText <> Me.ActiveControl.Text And InStr(txtValue.SelectedText, strSeparatorComma) > 0) Then e.Handled = True
                            End If
                        Case Else
                            ' When grouping is off, the XXXXX placeholder can never equal a single
                            ' character, so no grouping mark is accepted.
                            Dim bolDigit As Boolean = ((e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = strSeparatorComma Or e.KeyChar = "-" Or e.KeyChar = CStr(IIf(strSeparator = "", "XXXXX", strSeparator)))
                            If bolDigit Then
                                ' Clearing the selection first makes the typed character replace
                                ' it and lets the length checks below see the text without it.
                                txtValue.SelectedText = ""
                                If _ValueDecimal = 0 Then
                                    If e.KeyChar = strSeparatorComma Then
                                        e.Handled = True
                                    Else
                                        If e.KeyChar <> "-" Then
                                            ' Without decimals the digit count excludes minus and
                                            ' grouping marks, so at ValueSize digits further
                                            ' digits are refused.
                                            If Len(Me.ActiveControl.Text.Replace("-", "").Replace(CType(IIf(strSeparator = "", "XXXXX", strSeparator), String), "")) >= _ValueSize Then e.Handled = True
                                        End If
                                    End If
                                Else
                                    If e.KeyChar = strSeparatorComma Then
                                        If (InStr(Me.ActiveControl.Text, strSeparatorComma) > 0) Then e.Handled = True
                                        ' Digits to the right of the caret would become decimals,
                                        ' so too many of them refuse the mark: with ValueDecimal 2
                                        ' and text 12345, the caret at 3 leaves 45 and is allowed,
                                        ' the caret at 2 leaves 345 and is refused.
                                        If (Len(Mid(Me.ActiveControl.Text, txtValue.SelectionStart + 1)) > _ValueDecimal) Then e.Handled = True
                                        ' A leading decimal mark gets a zero before it, so ,5
                                        ' becomes 0,5 and -,5 becomes -0,5.
                                        If (txtValue.SelectionStart = 0 And Not e.Handled) Then
                                            Me.ActiveControl.Text = "0" + Me.ActiveControl.Text
                                            txtValue.SelectionStart = 1
                                        ElseIf (txtValue.SelectionStart = 1 And Strings.Left(Me.ActiveControl.Text, 1) = "-" And Not e.Handled) Then
                                            Me.ActiveControl.Text = "-0" + Mid(Me.ActiveControl.Text, 2)
                                            txtValue.SelectionStart = 2
                                        End If
                                    End If
                                    ' Without a decimal mark, once the integer digits reach
                                    ' ValueSize minus ValueDecimal only the mark or a minus may
                                    ' still be typed.
                                    If InStr(Me.ActiveControl.Text, strSeparatorComma) = 0 Then
                                        If Len(Me.ActiveControl.Text.Replace("-", "").Replace(CType(IIf(strSeparator = "", "XXXXX", strSeparator), String), "")) >= _ValueSize - _ValueDecimal Then
                                            If (strSeparatorComma <> e.KeyChar And e.KeyChar <> "-") Then e.Handled = True
                                        End If
                                    Else
                                        ' With the caret left of the mark, the mark's 1-based
                                        ' position in the cleaned text bounds the integer part:
                                        ' ValueSize 6, ValueDecimal 2 and 1234,5 put the mark at
                                        ' 5, above 4, so another digit is refused.
                                        If InStr(Me.ActiveControl.Text, strSeparatorComma) > txtValue.SelectionStart Then
                                            If e.KeyChar <> "-" Then
                                                If InStr(Me.ActiveControl.Text.Replace("-", "").Replace(CType(IIf(strSeparator = "", "XXXXX", strSeparator), String), ""), strSeparatorComma) > _ValueSize - _ValueDecimal Then e.Handled = True
                                            End If
                                        Else
                                            ' Right of the mark, 1,25 with ValueDecimal 2 already
                                            ' holds 2 decimals, so a third is refused.
                                            If Len(Mid(Me.ActiveControl.Text, InStr(Me.ActiveControl.Text, strSeparatorComma) + 1)) >= _ValueDecimal Then e.Handled = True
                                        End If
                                    End If
                                End If
                            Else
                                ' Letters and any other characters are always swallowed.
                                e.Handled = True
                            End If
                    End Select
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyDown
        ' Each key down clears the Ctrl flag, so pressing and releasing Ctrl alone reaches KeyUp
        ' with it still False.
        bolPressCtrl = False
        Select Case (e.KeyValue)

            Case Keys.Enter
                'Select Enter Key
                If CType(txtValue.Parent, ucNumberGALBEVIK).ValuePressEnterEvent Is Nothing Then
                    ' Without a ValuePressEnter handler, Enter moves focus on like Tab.
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Case Keys.Delete
                If IsReadOnlyMode() Then e.Handled = True
            Case Keys.Insert
                ' Shift+Insert pastes, so it is blocked in read-only mode like Delete.
                If e.Shift AndAlso IsReadOnlyMode() Then e.Handled = True
        End Select


    End Sub

    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        Valid(True)
        If bolPressTab Then
            ' The flag is cleared after use so a later validation not caused by Tab does not move
            ' focus again.
            SetFocusOnSpeichern(txtValue.TopLevelControl)
            bolPressTab = False
        End If
    End Sub
    ''' <summary>
    ''' Grouping marks are stripped, then text that is not numeric is cleared, a disallowed minus is
    ''' removed, and the text is rebuilt from a format string derived from the size settings.
    ''' </summary>
    Private Sub Valid(ByVal pChange As Boolean)
        Dim strSeparator As String = Mid(Format(1000, "###,##0"), 2, 1)
        Dim strSeparatorComma As String = Mid(Format(0, "0.0"), 2, 1)
        ' Grouping marks must go first or IsNumeric and the conversions below would see them.
        If _ValueThousandSeparator = True And strSeparator <> "" Then txtValue.Text = txtValue.Text.Replace(strSeparator, "")
        If txtValue.Text = "" Then

        ElseIf Not IsNumeric(txtValue.Text) Then
            txtValue.Text = ""
        Else
            If Not _ValueMinus And InStr(txtValue.Text, "-") > 0 Then
                txtValue.Text = Replace(txtValue.Text, "-", "")
            End If
            If _ValueDecimal = 0 And InStr(txtValue.Text, strSeparatorComma) > 0 Then
                ' Without decimals, the text is cut at the first decimal mark without rounding.
                txtValue.Text = Strings.Left(txtValue.Text, InStr(txtValue.Text, strSeparatorComma) - 1)
            End If
            ' An integer part longer than allowed clears the value: ValueSize 6, ValueDecimal 2
            ' and -12345,6 give Fix(Abs) 12345, Str returns it with a leading space, and the
            ' trimmed length 5 exceeds 4.
            If _ValueSize - _ValueDecimal < Len(Trim(Str(Fix(Math.Abs(CType(txtValue.Text, Double)))))) Then
                txtValue.Text = ""
            End If
            If txtValue.Text <> "" Then
                ' ValueSize 10, ValueDecimal 2 and no prefix give #######0, eight integer places;
                ' with the prefix the same places are all 0.
                Dim strFormat As String = StrDup(_ValueSize - _ValueDecimal - 1, IIf(_ValuePrefix = True, "0", "#")) & "0"
                If _ValueThousandSeparator = True Then
                    Dim strHelp As String = ""
                    ' Places are grouped in threes from the right, turning #######0 into
                    ' ##,###,##0.
                    While strFormat <> ""
                        strHelp = Strings.Right(strFormat, 3) & strHelp
                        If Len(strFormat) > 3 Then
                            strFormat = Strings.Left(strFormat, Len(strFormat) - 3)
                        Else
                            strFormat = ""
                        End If
                        If strFormat <> "" Then
                            strHelp = "," & strHelp
                        End If
                    End While
                    strFormat = strHelp
                End If
                ' The decimals are then appended, e.g. ##,###,##0.00; Format writes the culture's
                ' own marks for the comma and period.
                strFormat = strFormat & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0")
                txtValue.Text = Format(CType(txtValue.Text, Double), strFormat)
            End If
        End If
        lbHeader.ForeColor = CType(IIf(_ValueRequired And _ValueLock = False And txtValue.Text = "", Color.Red, Color.Black), Color)
        ' Programmatic updates only reset the Tag baseline; validation compares with it, so
        ' ValueChanged fires once per real change.
        If pChange = False Then
            txtValue.Tag = txtValue.Text
        ElseIf txtValue.Tag <> txtValue.Text Then
            txtValue.Tag = txtValue.Text
            If CType(txtValue.Parent, ucNumberGALBEVIK).ValueChangedEvent IsNot Nothing Then
                RaiseEvent ValueChanged()
            End If
        End If

    End Sub
    Private Sub PressCtrl()
        '-----------------------------------------
        'handles: From txtValue
        '-----------------------------------------

        If IsReadOnlyMode() Then Exit Sub
        ' Read-only mode suppresses the event entirely, whatever triggered it.
        If CType(txtValue.Parent, ucNumberGALBEVIK).ValuePressCtrlEvent IsNot Nothing Then RaiseEvent ValuePressCtrl()
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.Enter
        bolPressTab = False
    End Sub

    Private Function IsReadOnlyMode() As Boolean

        If _ValueLock Then Return True
        If _ValueEnabled = False Then Return True

        Return False

    End Function

    Private Sub txtValueLong_Click(sender As System.Object, e As System.EventArgs) Handles txtValueLong.Click
        PressCtrl()
    End Sub

    Private Sub ucNumber_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' With the caption on top, a zero width starts at 70 and any other width follows the
        ' control's current width.
        If _ValueCaptionOnTop Then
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

    ''' <summary>
    ''' Setting Me.Width or Me.Height raises Resize when the size changes, so the Resize handler and
    ''' this method may call each other until the size settles.
    ''' </summary>
    Private Sub SetSizeValue()
        If _ValueCaptionOnTop Then
            Me.Height = 40
            ' ValueSizeLong overrides the chosen width with 235 for both the control and the text
            ' box.
            Me.Width = CType(IIf(_ValueSizeLong, 235, _ValueWidth), Integer)
            txtValue.Left = 0
            txtValue.Top = 20
            txtValue.Width = CType(IIf(_ValueSizeLong, 235, _ValueWidth), Integer)
            lbHeader.Width = _ValueWidth
        Else
            Me.Height = 20
            ' In one row the 100-pixel caption sits left of the text box, and the control is 340
            ' wide with the long part shown, 170 without.
            Me.Width = CType(IIf(_ValueLongVisible, 340, 170), Integer)
            txtValue.Left = 100
            txtValue.Top = 0
            txtValue.Width = CType(IIf(_ValueSizeLong, 235, 70), Integer)
            lbHeader.Width = 100
        End If
    End Sub
    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyUp
        ' Ctrl released without any combination in between raises ValuePressCtrl through
        ' PressCtrl.
        If bolPressCtrl = False AndAlso e.KeyCode = Keys.ControlKey Then
            If _ValueLock = False Then PressCtrl()
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean
        ' An attached ValuePressTab handler consumes Tab completely, so focus stays put.
        If CType(txtValue.Parent, ucNumberGALBEVIK).ValuePressTabEvent IsNot Nothing Then
            RaiseEvent ValuePressTab()
            Return True
        Else
            ' Without a handler focus moves normally and the flag lets Validating consider
            ' bSpeichern.
            MyBase.ProcessTabKey(pForward)
            bolPressTab = True
            Return False
        End If
    End Function
    Private Sub SetFocusOnSpeichern(ByRef pFrmByRef As Object)
        ' Nothing happens unless the top-level control holds a control named bSpeichern that is
        ' enabled.
        If pFrmByRef.Controls.Find("bSpeichern", True).Length = 0 Then
            Exit Sub
        ElseIf pFrmByRef.Controls.Find("bSpeichern", True)(0).Enabled = False Then
            Exit Sub
        End If
        ' The loop follows ActiveControl down nested containers to the innermost active control;
        ' an object without such a property ends the search, and a null ActiveControl marks the
        ' last level.
        Dim latest As Object = pFrmByRef.ActiveControl
        While True
            If latest.GetType().GetProperty("ActiveControl") Is Nothing Then
                Exit Sub
            Else
                If IsNothing(latest.activecontrol) Then
                    Exit While
                Else
                    latest = latest.activecontrol
                End If
            End If
        End While
        ' Focus goes to bSpeichern only when the control Tab landed on is not one of the listed
        ' input control types.
        Select Case latest.GetType.Name
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                'Do Nothing
            Case Else
                pFrmByRef.Controls.Find("bSpeichern", True)(0).Focus()
        End Select
    End Sub

#End Region

#End Region

End Class
