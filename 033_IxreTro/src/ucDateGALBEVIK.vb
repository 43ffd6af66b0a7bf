' A date entry control built from a caption label, a text box that holds the date as dd.MM.yyyy,
' and a txtValueLong control that opens the GridDateGALBEVIK picker dialog. Key handlers limit
' what can be typed, and Validating checks and normalises the text before anything is committed.
' ValueChanged is raised only when the committed text differs from the snapshot kept in
' txtValue.Tag. The lock and enabled flags decide read-only behaviour through IsReadOnlyMode, and
' SetSizeValue rebuilds the layout whenever a property setter or Resize changes the layout fields.
' Enter and Tab raise the control's own events if a handler is attached; otherwise focus moves on,
' and after a plain Tab it may jump to a form's save button.
Imports System.ComponentModel

<System.ComponentModel.Designer(GetType(ucDateGALBEVIKDesigner))> _
Public Class ucDateGALBEVIK

    ''' <summary>
    ''' Raised from Valid, and only when the normalised text differs from the last committed text in
    ''' txtValue.Tag.
    ''' </summary>
    Event ValueChanged()
    ''' <summary>
    ''' When this has a handler, Enter and a picker confirmation raise it instead of sending a Tab
    ''' keystroke.
    ''' </summary>
    Event ValuePressEnter()
    ''' <summary>
    ''' When this has a handler, ProcessTabKey raises it and suppresses normal tab navigation.
    ''' </summary>
    Event ValuePressTab()


    'Properties
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueLock As Boolean = False
    Private _ValueWidth As Integer
    Private _ValueCaptionOnTop As Boolean = False
    ''' <summary>
    ''' Set by ProcessTabKey after standard tab navigation and read by the Validating handler to
    ''' decide whether to move focus to the save button; cleared whenever the text box is entered
    ''' again.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Set by KeyPress when a Ctrl chord character arrives and cleared on Ctrl KeyDown, so KeyUp of
    ''' Ctrl opens the picker only for a lone Ctrl tap: Ctrl down sets it False, the character 22
    ''' from Ctrl+V sets it True, and Ctrl up then does nothing.
    ''' </summary>
    Private bolPressCtrl As Boolean

    ''' <summary>
    ''' Keeps the unlocked background colour, because a locked box shows SystemColors.Control and
    ''' the colour must be restored on unlock.
    ''' </summary>
    Private _ValueBackColor As Color = SystemColors.Window

    <DefaultValue("Caption")> _
    Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal Value As String)
            lbHeader.Text = Value

        End Set
    End Property

    <DefaultValue("")> _
    Public Property ValueCaptionToolTip() As String
        Get
            Return ToolTipCaption.GetToolTip(lbHeader)
        End Get
        Set(ByVal value As String)
            ToolTipCaption.SetToolTip(lbHeader, value)
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            _ValueEnabled = Value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal Value As Boolean)
            _ValueCaptionOnTop = Value
            ' Side-by-side layout uses fixed widths, so the stored width is reset; with the
            ' caption on top both branches turn ValueLongVisible off and keep _ValueWidth
            ' unchanged.
            If _ValueCaptionOnTop = False Then
                _ValueWidth = 0
            Else
                If _ValueWidth = 0 And _ValueCaptionOnTop Then
                    _ValueWidth = 0
                    _ValueLongVisible = False
                Else
                    _ValueLongVisible = False
                End If
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal Value As Boolean)
            _ValueLongVisible = Value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal Value As Integer)
            ' A width is stored only for the caption-on-top layout; otherwise it is forced to 0
            ' and SetSizeValue applies the fixed side-by-side sizes.
            If _ValueCaptionOnTop Then
                _ValueWidth = Value
                SetSizeValue()
            Else
                _ValueWidth = 0
                SetSizeValue()
            End If
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal Value As Boolean)
            _ValueRequired = Value
            ' The caption turns red only when a value is required, the control is not locked and
            ' the box is empty; the same rule is reapplied after lock changes, value assignment
            ' and validation.
            lbHeader.ForeColor = CType(IIf(_ValueRequired And Not _ValueLock And txtValue.Text = "", Color.Red, Color.Black), System.Drawing.Color)
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' txtValue sits directly in this control, so its Parent is the control itself;
            ' clearing TabStop on both takes a locked control out of the tab order.
            CType(txtValue.Parent, ucDateGALBEVIK).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.BackColor = CType(IIf(_ValueLock = True, SystemColors.Control, _ValueBackColor), System.Drawing.Color)
            lbHeader.ForeColor = CType(IIf(_ValueRequired And Not _ValueLock And txtValue.Text = "", Color.Red, Color.Black), System.Drawing.Color)
            txtValueLong.Visible = _ValueEnabled And Not Value
        End Set
    End Property
    Public Property Value() As Object  'wird gebraucht
        Get
            Return txtValue.Text
        End Get
        Set(ByVal Value As Object)
            ' A string is split on dots as day.month.year: "5.3.2024" becomes DateSerial(2024, 3,
            ' 5) and then "05.03.2024". Fewer than three parts throws inside the Try and leaves
            ' the box empty, and out-of-range parts roll over in DateSerial, so "32.1.2024"
            ' becomes "01.02.2024".
            If Value.GetType().Name = "String" Then
                Try
                    Dim DateString() As String
                    DateString = Split(Value, ".")
                    txtValue.Text = Format(DateSerial(DateString(2), DateString(1), DateString(0)), "dd.MM.yyyy")
                Catch e As Exception
                    txtValue.Text = ""
                End Try
            Else
                Try
                    ' Any other type is read late-bound through year, month and day members, which
                    ' a Date supplies; a type without them ends in the Catch and an empty box.
                    txtValue.Text = Format(DateSerial(Value.year, Value.month, Value.day), "dd.MM.yyyy")
                Catch e As Exception
                    txtValue.Text = ""
                End Try
            End If
            ' Recording the assigned text as the committed snapshot means a value set in code
            ' never raises ValueChanged later in Valid.
            txtValue.Tag = txtValue.Text
            lbHeader.ForeColor = CType(IIf(_ValueRequired And Not _ValueLock And txtValue.Text = "", Color.Red, Color.Black), System.Drawing.Color)
        End Set
    End Property

    <DefaultValue(GetType(Color), "WindowText")> _
    Public Property ValueForeColor() As Color
        Get
            Return txtValue.ForeColor
        End Get
        Set(ByVal Value As Color)
            txtValue.ForeColor = Value
        End Set
    End Property

    <DefaultValue(GetType(Color), "Window")> _
    Public Property ValueBackColor() As Color
        Get
            Return _ValueBackColor
        End Get
        Set(ByVal Value As Color)
            _ValueBackColor = Value
            txtValue.BackColor = CType(IIf(_ValueLock = True, SystemColors.Control, _ValueBackColor), System.Drawing.Color)
        End Set
    End Property

    Public ReadOnly Property ValueDate() As Date
        Get
            Try
                ' Reads fixed positions of dd.MM.yyyy: "05.03.2024" gives day 05, month 03 and
                ' year 2024. An empty or malformed box makes CInt throw, and 1901-01-01 is
                ' returned instead.
                Return DateSerial(CInt(Mid(txtValue.Text, 7, 4)), CInt(Mid(txtValue.Text, 4, 2)), CInt(Mid(txtValue.Text, 1, 2)))
            Catch ex As Exception
                Return DateSerial(1901, 1, 1)
            End Try
        End Get
    End Property

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.Enter
        _bolPressTab = False
    End Sub

    ''' <summary>
    ''' The control counts as read-only when it is locked or disabled; digit and Backspace checks in
    ''' KeyPress test only the lock.
    ''' </summary>
    Private Function IsReadOnlyMode() As Boolean
        If _ValueLock Then
            Return True
        ElseIf _ValueEnabled = False Then
            Return True
        End If

        Return False
    End Function

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.GotFocus
        _bolPressTab = False
        txtValue.SelectAll()
    End Sub
    Private Sub txtValue_KeyPress(ByVal sender As Object, _
                                  ByVal e As KeyPressEventArgs) _
                                  Handles txtValue.KeyPress
        ' Enter is swallowed here because KeyDown already acts on it.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                e.Handled = True
            ' Digits are capped per segment. With no dot the day can have at most 2 digits; with
            ' one dot, at most 2 after it; with two dots, at most 4 for the year. The cap applies
            ' only when nothing is selected and the caret is after the last dot, so "12.03.2024"
            ' with the caret at the end rejects another digit.
            Case "0" To "9"
                If _ValueLock Then
                    e.Handled = True
                ElseIf InStr(txtValue.Text, ".") = 0 Then
                    If Len(txtValue.Text) = 2 And txtValue.SelectionLength = 0 Then
                        e.Handled = True
                    End If
                Else
                    If InStr(txtValue.Text, ".") = InStrRev(txtValue.Text, ".") Then
                        'Zwischen erstem und letztem Punkt
                        If Len(Mid(txtValue.Text, InStrRev(txtValue.Text, ".") + 1)) = 2 And txtValue.SelectionLength = 0 And txtValue.SelectionStart >= InStrRev(txtValue.Text, ".") Then
                            e.Handled = True
                        End If
                    Else
                        If Len(Mid(txtValue.Text, InStrRev(txtValue.Text, ".") + 1)) = 4 And txtValue.SelectionLength = 0 And txtValue.SelectionStart >= InStrRev(txtValue.Text, ".") Then
                            e.Handled = True
                        End If
                    End If
                End If
            Case ChrW(Keys.Back)
                If _ValueLock Then
                    e.Handled = True
                End If
            ' Character 3 (Ctrl+C) only copies, so it is let through even when the control is
            ' read-only.
            Case ChrW(Keys.Cancel)
                bolPressCtrl = True
            Case ChrW(24) 'Strg+X
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case ChrW(22) 'Strg+V
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            ' Any other character is turned into a dot and accepted only with the caret at index 1
            ' to 5. With no dot yet it is always accepted; with one dot it is refused if that dot
            ' sits right before or after the caret; with two dots it is refused. So "12" with the
            ' caret at 2 becomes "12.", and "12.03" with the caret at 5 becomes "12.03.".
            Case Else
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else

                    e.KeyChar = "."
                    Select Case txtValue.SelectionStart
                        Case 1 To 5
                            If InStr(txtValue.Text, ".") <> 0 Then
                                If InStr(txtValue.Text, ".") = InStrRev(txtValue.Text, ".") Then
                                    'Zwischen 1. und letztem Punkt
                                    If InStr(txtValue.Text, ".") = txtValue.SelectionStart Or _
                                       InStr(txtValue.Text, ".") = txtValue.SelectionStart + 1 Then
                                        e.Handled = True
                                    End If
                                Else
                                    e.Handled = True
                                End If
                            End If
                        Case Else
                            e.Handled = True
                    End Select
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object,
                                 ByVal e As KeyEventArgs) _
                                 Handles txtValue.KeyDown
        ' ValuePressEnterEvent is the delegate field behind the event, so Nothing means no handler
        ' and Enter falls back to a Tab keystroke. Delete, and Shift+Insert as paste, are blocked
        ' in read-only mode.
        Select Case e.KeyValue
            Case 13 'Enter
                If CType(txtValue.Parent, ucDateGALBEVIK).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Case 17  'Strg
                bolPressCtrl = False

            Case 46 'entf
                If IsReadOnlyMode() Then e.Handled = True
            Case 45 'Einfg
                If e.Shift AndAlso IsReadOnlyMode() Then e.Handled = True

        End Select

    End Sub
    Private Sub txtValue_KeyUp(ByVal sender As Object,
                                 ByVal e As KeyEventArgs) _
                                 Handles txtValue.KeyUp
        ' The picker opens only when Ctrl is released without any chord character having set the
        ' flag since Ctrl went down.
        If Not bolPressCtrl Then
            If e.KeyCode = Keys.ControlKey Then
                If Not IsReadOnlyMode() Then PressCtrl()
            End If
        End If
    End Sub

    Private Sub txtValue_Validating(ByVal sender As Object,
                                    ByVal e As CancelEventArgs) _
                                    Handles txtValue.Validating
        ' An invalid entry cancels validation so focus stays in the box. A valid one that was left
        ' by standard tab navigation sends focus on toward the save button.
        If Valid() Then
            If _bolPressTab Then
                SetFocusOnSpeichern(txtValue.TopLevelControl)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' An empty box is valid. Otherwise IsDate and CDate, which follow the current culture, accept
    ''' the text, and it is rewritten as dd.MM.yyyy, so "5.3.2024" becomes "05.03.2024" under a
    ''' day-first culture. Years must then lie between 1900 and 2500 inclusive. Each failure shows a
    ''' message box and exits with False before the change check below runs.
    ''' </summary>
    Private Function Valid() As Boolean
        Valid = False
        If txtValue.Text = "" Then
            Valid = True
        Else
            If Not IsDate(txtValue.Text) Then
                MsgBox("Der eingetragene Wert ist ungültig!" & _
                        vbCrLf & "Oder: Es sind keine Werte auswählbar!" & _
                    IIf(lbHeader.Text = "", "", vbCrLf & "[" & lbHeader.Text & "]"), MsgBoxStyle.Critical, "Fehlermeldung")
                Exit Function
            Else
                txtValue.Text = Format(CDate(txtValue.Text), "dd.MM.yyyy")
                If CInt(Mid(txtValue.Text, 7, 4)) < 1900 Then
                    MsgBox("Datum > 31.12.1899 können erfasst werden!", MsgBoxStyle.Critical, "Fehlermeldung")
                    Exit Function
                ElseIf CInt(Mid(txtValue.Text, 7, 4)) > 2500 Then
                    MsgBox("Datum < 31.12.2500 können erfasst werden!", MsgBoxStyle.Critical, "Fehlermeldung")
                    Exit Function
                Else
                    Valid = True
                End If
            End If
        End If

        If Valid Then
            ' Comparing against the Tag snapshot makes repeated validation of unchanged text
            ' silent.
            If txtValue.Tag <> txtValue.Text Then
                txtValue.Tag = txtValue.Text
                If CType(txtValue.Parent, ucDateGALBEVIK).ValueChangedEvent IsNot Nothing Then
                    RaiseEvent ValueChanged()
                End If
            End If
            lbHeader.ForeColor = CType(IIf(_ValueRequired And Not _ValueLock And txtValue.Text = "", Color.Red, Color.Black), System.Drawing.Color)
        End If
    End Function

    Private Sub txtValue_MouseDoubleClick(ByVal sender As Object,
                                          ByVal e As MouseEventArgs) _
                                          Handles txtValue.MouseDoubleClick
        ' A double-click opens the picker only while the box has focus and is not locked.
        If txtValue.Focused And Not _ValueLock Then PressCtrl()
    End Sub
    Private Sub PressCtrl()

        If IsReadOnlyMode() Then
            Return
        End If

        ' ReDim Preserve pads the split to three entries, so text like "12.03" leaves the year as
        ' Nothing. Integer.Parse then throws, and the picker starts on today's date.
        Dim d() As String = Split(txtValue.Text, ".")
        ReDim Preserve d(2)
        Try
            GridDateGALBEVIK.Datum = DateSerial(Integer.Parse(d(2)), CInt(d(1)), CInt(d(0)))
        Catch ex As Exception
            GridDateGALBEVIK.Datum = Today
        End Try
        ' On OK the picked date is written without touching Tag, so ValueChanged follows from
        ' Validating when focus leaves. Focus then moves on exactly as with Enter.
        If GridDateGALBEVIK.ShowDialog() = DialogResult.OK Then
            txtValue.Focus()
            txtValue.Text = Format(GridDateGALBEVIK.Datum, "dd.MM.yyyy")
            If CType(txtValue.Parent, ucDateGALBEVIK).ValuePressEnterEvent Is Nothing Then
                SendKeys.Send("{TAB}")
            Else
                RaiseEvent ValuePressEnter()
            End If
        End If
        GridDateGALBEVIK.Dispose()
    End Sub
    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.TextChanged

    End Sub

    Private Sub txtValueLong_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtValueLong.Click
        ' The flag is cleared first so a stale chord state cannot affect the next Ctrl release.
        bolPressCtrl = False
        PressCtrl()
    End Sub

    Private Sub ucdate_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' A caption-on-top width of 0 gets 70 as a default; any other width follows the control.
        ' Because SetSizeValue sets Width again, Resize fires once more. From 0 it sets 70, and
        ' the second pass reads Me.Width as 70, so the size settles.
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

    Private Sub SetSizeValue()
        ' Only the enabled and lock flags decide whether the picker control shows;
        ' ValueLongVisible changes only the overall width below.
        txtValueLong.Visible = _ValueEnabled And Not _ValueLock
        ' The caption-on-top layout is 40 high with the box under the label at y=20. The
        ' side-by-side layout is 20 high with a 100-wide label, a 70-wide box at x=100, and a
        ' total width of 340, or 190 when ValueLongVisible is off.
        If _ValueCaptionOnTop Then
            Height = 40
            Width = _ValueWidth
            txtValue.Left = 0
            txtValue.Top = 20
            txtValue.Width = _ValueWidth
            lbHeader.Width = _ValueWidth
        Else
            Height = 20
            If _ValueLongVisible Then
                Width = 340
            Else
                Width = 190
            End If
            txtValue.Left = 100
            txtValue.Top = 0
            txtValue.Width = 70
            lbHeader.Width = 100
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(pForward As Boolean) As Boolean

        ' Returning True reports the key as handled, so no focus move happens when a ValuePressTab
        ' handler exists. Otherwise base navigation runs, False is returned and the flag is set
        ' for the Validating handler.
        If CType(txtValue.Parent, ucDateGALBEVIK).ValuePressTabEvent IsNot Nothing Then
            RaiseEvent ValuePressTab()
            Return True
        Else
            MyBase.ProcessTabKey(pForward)
            ProcessTabKey = False
            _bolPressTab = True
        End If

    End Function

    Private Sub SetFocusOnSpeichern(ByRef pFormByRef As Object)
        ' Searches the whole form recursively for a control named bSpeichern, and quits if there
        ' is none or it is disabled.
        If pFormByRef.Controls.Find("bSpeichern", True).Length = 0 Then
            Exit Sub
        End If
        If pFormByRef.Controls.Find("bSpeichern", True)(0).Enabled = False Then
            Exit Sub
        Else
            Dim Target = pFormByRef.ActiveControl

            ' Walks the nested ActiveControl chain late-bound down to the innermost focused
            ' control. It stops the whole method if some level has no ActiveControl property, and
            ' stops the loop when a level's ActiveControl is Nothing.
            Do
                If Target.GetType.GetProperty("ActiveControl") Is Nothing Then
                    Exit Sub
                End If
                If IsNothing(Target.activecontrol) Then
                    Exit Do
                End If
                Target = Target.activecontrol
            Loop
            ' When the innermost focused control is one of these input control types, focus stays
            ' where it is; any other type hands focus to the save button.
            Select Case Target.GetType.Name
                Case "ucRTF",
              "ucDate",
              "ucNumber",
              "ucHelp",
              "ucText",
              "ucCheckbox",
              "ucRTFRLP",
              "ucDateGALBEVIK",
              "ucNumberGALBEVIK",
              "ucHelpGALBEVIK",
              "ucTextGALBEVIK",
              "ucCheckboxGALBEVIK"
                Case Else
                    pFormByRef.Controls.Find("bSpeichern", True)(0).Focus()
            End Select

        End If

    End Sub
End Class
