Imports System.ComponentModel
Imports DevExpress.Utils

<DesignerAttribute(GetType(ObraBex.ucHelpDesigner))>
<DefaultEvent("ValueChanged")>
Partial Public Class ucHelp

    Public Sub ShowFormToolTip(compare As ToolTipDelegate)
        _formToolTip = compare
    End Sub

    Public Sub ShowFormCustString(compare As CustStringDelegate)
        _formCustString = compare
    End Sub

    Public Sub ShowHelpSystem(compare As HelpSystemDelegate)
        _helpSystem = compare
    End Sub

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValueSuperTip() As SuperToolTip
        Set(value As SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public Property valueDataTableSQL() As String
        Get
            Return _valueDataTableSQL
        End Get
        Set(ByVal value As String)
            _valueDataTableSQL = value
            ' Clearing the SQL also drops the cached table.
            If value = "" Then
                _dt = Nothing
            End If
        End Set
    End Property

    <Browsable(False), DefaultValue(GetType(DataTable), "Nothing")>
    Public Property valueDataTable() As DataTable
        Get
            Return _dt
        End Get
        Set(ByVal value As DataTable)
            'check if isNothing. DefaultValue functions in a way that when the page is reloaded, this setter is called with a null value
            If Not IsNothing(value) Then
                If _valueDataTableSQL = "" Then
                    MsgBox("use WinforstPro.DataLogicLayer.C_Data.uchSQL for fill " +
                           Me.Name)
                    Exit Property
                End If
                _dt = value
            End If
        End Set
    End Property

    <Description("A collection containing information about each rows."),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ValueColData() As dtCollection
        Get
            Return _col
        End Get
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValuePressCtrlOK() As String
        Set(ByVal value As String)
            _ValuePressCtrlOK = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public Property ValueModel() As String
        Get
            Return _ValueModel
        End Get
        Set(ByVal value As String)
            _ValueModel = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property Language() As String
        Set(ByVal value As String)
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
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(value As Boolean)
            ' Caption on top forces the caption visible and the long text hidden. Turning it off
            ' resets ValueWidth so the layout derives it.
            _ValueCaptionOnTop = value
            If _ValueCaptionOnTop = False Then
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
            ' An explicit width is kept only when the caption is on top or hidden; otherwise it is
            ' reset to 0.
            If _ValueCaptionOnTop = True Or _ValueCaptionVisible = False Then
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
        Set(ByVal value As Boolean)
            _ValueManual = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueAllowEmptyGrid() As Boolean
        Get
            Return _ValueAllowEmptyGrid
        End Get
        Set(ByVal value As Boolean)
            _ValueAllowEmptyGrid = value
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

    <DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal value As Boolean)
            ' Hiding the caption also hides the long text and clears caption-on-top, so the two
            ' flags never conflict.
            _ValueCaptionVisible = value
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
            Return lbHeader.ToolTip
        End Get
        Set(ByVal value As String)
            lbHeader.ToolTip = value
        End Set
    End Property

    <Browsable(False), DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' Txt value's parent is this control, so the control and its editor both drop out of
            ' the tab order when locked.
            CType(txtValue.Parent, ucHelp).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            _ValueLock = _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueAsComboBox() As Boolean
        Get
            Return _ValueAsComboBox
        End Get
        Set(ByVal value As Boolean)
            _ValueAsComboBox = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property Value() As String
        Get
            Return txtValue.Text
        End Get
        Set(value As String)
            ' Clearing the short text also clears ID and long text. Set ID and long text after the
            ' short text; ValueFill and ValueEdit keep that order.
            Dim blChanged As Boolean = False
            If txtValue.Text <> value Then
                blChanged = True
            End If
            txtValue.Text = value
            If value = "" Then
                ValueID = ""
                ValueLong = ""
            End If
            SetFontValue()
            ' The tooltip shows the full text only when it does not fit the box.
            txtValue.ToolTip = IIf(txtValue.CalcBestSize.Width > txtValue.Width, value, "")
            If blChanged Then
                RaiseEvent ValueEditChanged()
            End If
        End Set
    End Property

    <Browsable(False),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As ValueDataHelp
        Get
            Dim prop As New ValueDataHelp(ValueID, Value, ValueLong)
            Return prop
        End Get
        Set(value As ValueDataHelp)
            If value Is Nothing Then
                ValueID = ""
                Me.Value = ""
                ValueLong = ""
            Else
                ValueID = value.ValueID
                Me.Value = value.Value
                ValueLong = value.ValueLong
            End If
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueQuickEntry() As Boolean
        Get
            Return _ValueQuickEntry
        End Get
        Set(ByVal value As Boolean)
            _ValueQuickEntry = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property SkinName() As String
        Set(ByVal value As String)
            _SkinName = value
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValueError() As String
        Set(ByVal value As String)
            DxErrorProvider1.SetError(txtValue, value)
        End Set
    End Property

    Public Sub ValueCheck()
        Dim _valueID As String = ValueID
        Valid(True, "")
    End Sub

    Public Sub ValueFillDefaultOne()
        Valid(True, "FILLONLYONE")
    End Sub

    Public Sub ValueFillFirstOne()
        Valid(True, "FILLFIRST")
    End Sub

    Public Sub ValueFillDefault()
        Valid(True, "FILLDEFAULT")
    End Sub

    Public Sub ValueFillByID(ByVal _valueID As String)
        ValueID = _valueID
        Valid(True, "FILLBYID")
    End Sub

    Public Sub ValueFill(ByVal _valueID As String, ByVal _value As String, ByVal _valueLong As String)
        ValueID = _valueID
        Value = _value
        ValueLong = _valueLong
    End Sub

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
    Public Property ValueID() As String
        Get
            ' The ID is stored in the editor's Tag; Nothing reads as "".
            If txtValue.Tag Is Nothing Then
                txtValue.Tag = ""
            End If
            Return CType(txtValue.Tag, String)
        End Get
        Set(ByVal value As String)
            txtValue.Tag = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueLong() As String
        Get
            ' With an empty short text the long text always reads and writes as "".
            If txtValue.Text = "" Then
                Return ""
            Else
                Return txtValueLong.Text
            End If
        End Get
        Set(ByVal value As String)
            If txtValue.Text = "" Then
                txtValueLong.Text = ""
            Else
                txtValueLong.Text = value
            End If
            txtValueLong.ToolTip = txtValueLong.Text
        End Set
    End Property

    ''' <summary>
    ''' When disabled, a double-click triggers the edit ribbon button instead of the selection.
    ''' </summary>
    Private Sub txtValue_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
            Exit Sub
        End If
        PressCtrl()
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        ' While a key captured at LostFocus is pending, focus handling is left to GotFocus.
        If strKeyBoard <> "" Then Exit Sub
        _bolPressTab = False
        ' Locked or disabled editors pass the focus to the caption, unless GALBEVIKCopyContent
        ' allows copying from them.
        If Not GALBEVIKCopyContent AndAlso (Not _ValueEnabled OrElse _ValueLock) Then
            lbHeader.Focus()
        End If
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then
            If Not IsNothing(CType(sender, DevExpress.XtraEditors.TextEdit).TopLevelControl) Then
                Select Case Application.ProductName
                    Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                    Case Else
                End Select
                _bolPressTab = False
                txtValue.SelectAll()
                Exit Sub
            End If
        Else
            ' A key captured at LostFocus from ucKeyBoard.PressedKey is replayed once, then
            ' cleared.
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case ControlChars.Cr
                ' Enter is swallowed when locked or disabled; otherwise it is kept out of the
                ' editor and validates.
                If _ValueLock OrElse (Not _ValueEnabled) Then
                    e.Handled = True
                    Exit Sub
                End If
                Dim validValue As Boolean = True
                If Not _ValueLock Then
                    e.Handled = True
                    validValue = Valid(False, "")
                End If
                If validValue Then
                    ' Without a ValuePressEnter handler, Enter behaves like Tab.
                    If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                        Exit Sub
                    End If
                    If Not _ValueLock Then
                        RaiseEvent ValuePressEnter()
                        Exit Sub
                    End If
                    Exit Sub
                End If
                Exit Sub

            Case ChrW(3)     'CtrlC
                bolPressCtrl = True
                Exit Sub

            ' Cut and paste change the text, so they mark it as typed and force a full lookup on
            ' validation.
            Case ChrW(24)     'CtrlX
                If _ValueLock OrElse (Not _ValueEnabled) OrElse _ValueAsComboBox Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                    _ValueKeyPress = True
                End If
                Exit Sub

            Case ChrW(22)  'CtrlV
                If _ValueLock OrElse (Not _ValueEnabled) OrElse _ValueAsComboBox Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                    _ValueKeyPress = True
                End If
                Exit Sub

            ' In combo mode, when locked or when disabled, typing is blocked and the value can
            ' only come from the selection. Printable keys (code above 31) go to the host first. A
            ' host that sets Handled rejects the key, and then it does not count as typed.
            Case Else
                If _ValueLock OrElse (Not _ValueEnabled) OrElse _ValueAsComboBox Then
                    e.Handled = True
                Else
                    If Asc(e.KeyChar) > 31 Then
                        If CType(txtValue.Parent, ucHelp).ValueKeyPressEvent IsNot Nothing Then
                            RaiseEvent ValueKeyPress(e)
                        End If
                    End If
                    If Not e.Handled Then
                        _ValueKeyPress = True
                    End If
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Every key down clears the flag. Ctrl+C, X and V set it again in KeyPress, so releasing
        ' Ctrl after such a shortcut does not open the selection.
        bolPressCtrl = False

        ' Delete raises no KeyPress, so the typed flag is set here. Backspace raises KeyPress with
        ' char 8 and is flagged there. In combo mode both clear the whole value instead of editing
        ' it.
        If e.KeyCode = Keys.Delete Then  'Entf
            If _ValueLock OrElse (Not _ValueEnabled) Then
                e.Handled = True
                Exit Sub
            End If
            If _ValueAsComboBox Then
                e.Handled = True
                Value = ""
            Else
                _ValueKeyPress = True
            End If

        ElseIf e.KeyCode = Keys.Back Then
            If _ValueLock OrElse (Not _ValueEnabled) Then
                e.Handled = True
                Exit Sub
            End If
            If _ValueAsComboBox Then
                e.Handled = True
                Value = ""
            End If
        End If
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' Pressing and releasing Ctrl alone opens the selection, as a double-click does.
        If bolPressCtrl = False Then
            If e.KeyCode = Keys.ControlKey Then
                If _ValueLock = False And _ValueEnabled Then
                    PressCtrl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locked values are never validated.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        If _ValueLock Then Exit Sub
        If Valid(False, "") Then
            ' ProcessTabKey set this after a successful Tab. Once the value is valid, focus may
            ' jump to the save button.
            If _bolPressTab Then
                Dim f As Object = txtValue.TopLevelControl
                SetFocusOnSpeichern(f)
                _bolPressTab = False
                Exit Sub
            End If
        Else
            Dim p As Point
            ' Cancelling keeps the focus in the editor, and the mouse cursor is moved near the
            ' editor.
            e.Cancel = True
            p = Me.Location
            Dim o As Object = Me
            Do Until IsNothing(o.Parent)
                p += CType(o.location, Point)
                o = o.Parent
            Loop
            Cursor.Position = Me.ParentForm.Location + p + txtValue.Location + New Point(7, -8)
            Application.DoEvents()
        End If
    End Sub

    ''' <summary>
    ''' Central lookup. Action "" checks the text in the box. "SHORT" does the same lookup but
    ''' always raises the change events. "ID" resolves from ValueID. The FILL actions pick a row
    ''' themselves. Column 0 is always the ID, column 1 the short code, column 2 the long text, and
    ''' the last column the quick-entry key. Returns True when the value is accepted or cleared and
    ''' not cancelled.
    ''' </summary>
    Private Function Valid(ByVal onlyCheck As Boolean, ByVal Action As String) As Boolean
        Dim CheckOK As Boolean = False
        Dim i As Integer, bolOK As Boolean

        ' Snapshot before any change, used for cancel and for detecting an ID change. The short
        ' part comes from the editor's previous edit value, not the current text.
        Dim args As ValueEventArgs = New ValueEventArgs(ValueID, txtValue.OldEditValue, txtValueLong.Text)
        Select Case Action
            Case "FILLBYID"
                CheckOK = True
                Dim strFilter As String
                Dim dtR() As DataRow
                Dim dt As DataTable = Checkdt()
                ' Exactly one matching row fills short and long text. Zero or several matches
                ' clear only ValueID, leaving the text unchanged.
                If dt.Rows.Count > 0 And ValueID <> "" Then
                    strFilter = String.Format("{0} = {1}", dt.Columns(0).ColumnName, ValueID)
                    dtR = dt.Select(strFilter)
                    If dtR.Length = 1 Then
                        Value = dtR(0)(1)
                        If dt.Columns.Count > 2 Then
                            ValueLong = dtR(0)(2)
                        Else
                            ValueLong = ""
                        End If
                    Else
                        ValueID = ""
                    End If
                End If
                dt = Nothing

            Case "FILLDEFAULT", "FILLONLYONE", "FILLFIRST"
                CheckOK = True
                Dim dt As DataTable = Checkdt()
                If dt.Rows.Count = 0 Then
                    ValueID = ""
                    Value = ""
                    ValueLong = ""
                Else
                    Dim StandardColumn As String = ""
                    Dim dtR As DataRow = Nothing
                    ' The first of these column names that exists is used as the default marker.
                    If dt.Columns.Contains("_STANDART") Then
                        StandardColumn = "_STANDART"
                    ElseIf dt.Columns.Contains("STANDART_") Then
                        StandardColumn = "STANDART_"
                    ElseIf dt.Columns.Contains("STANDART") Then
                        StandardColumn = "STANDART"
                    ElseIf dt.Columns.Contains("STANDARD") Then
                        StandardColumn = "STANDARD"
                    End If
                    ' FILLONLYONE fills only when there is exactly one row. FILLDEFAULT without
                    ' any standard column falls to the last branch and takes the first row.
                    If Action = "FILLFIRST" Then
                        dtR = dt.Rows.Item(0)
                    ElseIf Action = "FILLDEFAULT" AndAlso Not StandardColumn = "" Then
                        ' Only rows whose standard column is True qualify; DBNull and null count
                        ' as False. If none qualifies, dtR stays Nothing and no field is changed.
                        dtR = dt.AsEnumerable().Select(Function(r) r).Where(Function(x) If(Not IsDBNull(x.Field(Of Boolean?)(StandardColumn)) AndAlso x.Field(Of Boolean?)(StandardColumn).HasValue, x.Field(Of Boolean?)(StandardColumn), False)).FirstOrDefault()
                    ElseIf Action = "FILLONLYONE" Then
                        If dt.Rows.Count = 1 Then
                            dtR = dt.Rows.Item(0)
                        End If
                    Else
                        dtR = dt.Rows.Item(0)
                    End If
                    If Not dtR Is Nothing Then
                        ValueID = dtR.Item(0).ToString
                        Value = dtR.Item(1).ToString
                        If dt.Columns.Count > 2 Then
                            ValueLong = dtR.Item(2).ToString
                        Else
                            ValueLong = ""
                        End If
                    End If
                End If
                dt = Nothing

            Case "ID"
                If ValueID = "" Then
                    ' The clear goes through the property descriptor, so listeners registered on
                    ' it are notified, unlike a direct assignment.
                    TypeDescriptor.GetProperties(Me).Item("Value").SetValue(Me, "")
                    CheckOK = True
                Else
                    Dim strFilter As String
                    Dim dtR() As DataRow
                    Dim dt As DataTable = Checkdt()

                    ' With an empty table CheckOK stays False, and the failure handling below
                    ' decides.
                    If dt.Rows.Count > 0 Then
                        strFilter = String.Format("{0} = {1}", dt.Columns(0).ColumnName, ValueID)
                        dtR = dt.Select(strFilter)

                        Value = dtR(0)(1).ToString
                        If _ValueLongVisible And dt.Columns.Count > 2 Then
                            ValueLong = dtR(0)(2).ToString
                        Else
                            ValueLong = ""
                        End If
                        CheckOK = True
                    End If
                    dt = Nothing
                End If

            Case "", "SHORT"
                If Value = "" Then
                    TypeDescriptor.GetProperties(Me).Item("Value").SetValue(Me, "")
                    CheckOK = True
                Else
                    Dim strFilter As String
                    Dim dtR() As DataRow
                    Dim dt As DataTable = Checkdt()
                    If dt.Rows.Count > 0 Then
                        ' Shortcut when the text was not typed and an ID is known. The row for
                        ' that ID must exist and its short code must equal the text exactly. A
                        ' String ID column is quoted in the filter; any other type is inserted as
                        ' is.
                        If Action = "" AndAlso Not _ValueKeyPress And ValueID <> "" Then
                            strFilter = String.Format("{0} = {1}",
                                                      dt.Columns(0).ColumnName, IIf(dt.Columns(0).DataType.Name = "String",
                                                                                    "'" & ValueID & "'",
                                                                                    ValueID))
                            dtR = dt.Select(strFilter)
                            If dtR.Length < 1 Then
                                CheckOK = False
                            ElseIf dtR(0)(1).ToString <> txtValue.Text Then
                                CheckOK = False
                            Else
                                CheckOK = True
                            End If
                        End If
                        If CheckOK = False Then
                            ' For tables over 100 rows, a value of only digits and spaces (e.g.
                            ' "12 3", not "A1") is looked up by a Select filter on the short
                            ' column instead of a row scan. Only such values are placed in the
                            ' filter. Empty values never reach here.
                            If dt.Rows.Count > 100 Then
                                bolOK = True

                                For i = 1 To Len(Value)
                                    Select Case Mid(Value, i, 1)
                                        Case "0"
                                        Case "1"
                                        Case "2"
                                        Case "3"
                                        Case "4"
                                        Case "5"
                                        Case "6"
                                        Case "7"
                                        Case "8"
                                        Case "9"
                                        Case " "
                                        Case Else
                                            bolOK = False
                                            Exit For
                                    End Select
                                Next

                                If bolOK Then
                                    strFilter = String.Format("[{0}] = {1}", dt.Columns(1).ColumnName, IIf(dt.Columns(1).DataType.Name = "String", "'" & Value & "'", Value))
                                    dtR = dt.Select(strFilter)
                                    If dtR.Length < 1 Then
                                        CheckOK = False
                                    ElseIf dtR(0)(1).ToString <> txtValue.Text Then
                                        CheckOK = False
                                    Else
                                        CheckOK = True
                                        ValueID = dtR(0)(0).ToString
                                        Value = dtR(0)(1).ToString
                                        If _ValueLongVisible And dt.Columns.Count > 2 Then
                                            ValueLong = dtR(0)(2).ToString
                                        Else
                                            ValueLong = ""
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' Linear scan; the first match wins and later duplicates are ignored. With
                        ' _ValueCaseSensitive False, both sides are upper-cased. ValueQuickEntry
                        ' also matches the last column; in a two-column table that is the short
                        ' code itself.
                        If CheckOK = False Then
                            For i = 0 To dt.Rows.Count - 1
                                bolOK = False

                                If IIf(_ValueCaseSensitive, dt.Rows(i)(1).ToString = Value, dt.Rows(i)(1).ToString.ToUpper = Value.ToUpper) Then
                                    bolOK = True
                                ElseIf _ValueQuickEntry AndAlso IIf(
                                        _ValueCaseSensitive,
                                        dt.Rows(i)(dt.Columns.Count - 1).ToString = Value,
                                        dt.Rows(i)(dt.Columns.Count - 1).ToString.ToUpper = Value.ToUpper
                                       ) Then
                                    bolOK = True
                                Else
                                    bolOK = False
                                End If
                                If bolOK Then
                                    ValueID = dt.Rows(i)(0).ToString
                                    Value = dt.Rows(i)(1).ToString
                                    If _ValueLongVisible And dt.Columns.Count > 2 Then
                                        ValueLong = dt.Rows(i)(2).ToString
                                    Else
                                        ValueLong = ""
                                    End If
                                    CheckOK = True
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    dt = Nothing
                End If
        End Select
        ' When no match is found: with ValueManual the typed text is kept as free text and ID and
        ' long text are cleared. The old ID in args is replaced by a dash marker so the comparison
        ' below always sees a changed ID and the change events still fire. Without ValueManual,
        ' onlyCheck clears the value silently. A value the user did not type is accepted as it
        ' stands. A typed value shows the error box and returns False, so Validating keeps the
        ' focus.
        If CheckOK = False Then
            If _ValueManual Then
                ValueID = ""
                ValueLong = ""
                args = New ValueEventArgs("-----------------------------------", args.oldValue, args.oldValueLong)
                CheckOK = True
            Else
                If onlyCheck Then
                    TypeDescriptor.GetProperties(Me).Item("Value").SetValue(Me, "")
                    CheckOK = True
                Else
                    If Not _ValueKeyPress Then
                        CheckOK = True
                    Else
                        ucMssgBox.v("Der eingetragene Wert ist ungültig!" & vbCrLf & "Oder: Es sind keine Werte auswählbar!" & IIf(lbHeader.Text = "", "", vbCrLf & "[" & lbHeader.Text & "]"), "", ucMssgBox.ucMssgBoxTyp.Fehler, "DE", "", 100)
                    End If
                End If
            End If
        Else
            ' After a match the text counts as no longer typed, so the next check may take the ID
            ' shortcut.
            _ValueKeyPress = False
        End If
        SetFontValue()
        ' Change events fire only when the ID actually changed, or always for the "ID" and "SHORT"
        ' actions. A ValueChanging handler that sets Cancel restores all three old values. A
        ' ValueChanged handler that calls ValueCancel makes this return False and restores ID and
        ' long text, but the short text stays as entered.
        If (args.oldValueID <> ValueID Or Action = "ID" Or Action = "SHORT") And CheckOK Then
            ' Reset before raising, so a cancel left over from an earlier change does not apply to
            ' this one.
            _ValueCancel = False
            args.Cancel = False
            If CType(txtValue.Parent, ucHelp).ValueChangingEvent IsNot Nothing Then
                RaiseEvent ValueChanging(args)
            End If
            If args.Cancel Then
                ValueID = args.oldValueID
                Value = args.oldValue
                ValueLong = args.oldValueLong
            Else

                If CType(txtValue.Parent, ucHelp).ValueChangedEvent IsNot Nothing Then
                    RaiseEvent ValueChanged()
                End If
                CheckOK = Not _ValueCancel
                If Not CheckOK Then
                    ValueID = args.oldValueID
                    ValueLong = args.oldValueLong
                End If
            End If
        End If

        Return CheckOK
    End Function

    ''' <summary>
    ''' Call from a ValueChanged handler; the flag is read right after that event returns.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    ''' <summary>
    ''' Two modes. If the host handles ValuePressCtrl, it supplies the value itself and sets
    ''' ValuePressCtrlOK to "SHORT" or "ID" to request validation. Otherwise the built-in selection
    ''' grid opens.
    ''' </summary>
    Private Sub PressCtrl()
        If Not _ValueLock And _ValueEnabled Then
            Dim args = New ValueEventArgs(ValueID, Value, ValueLong)
            Dim dt As DataTable = Checkdt()
            If CType(txtValue.Parent, ucHelp).ValuePressCtrlEvent IsNot Nothing Then
                ' Cleared before raising, so an answer from an earlier call is not reused.
                Me._ValuePressCtrlOK = ""
                RaiseEvent ValuePressCtrl()
                If CType(txtValue.Parent, ucHelp).ValueDataSourceEvent IsNot Nothing Then
                    ' Drops the cached table, so the next Checkdt gets its rows from the
                    ' ValueDataSource handler again.
                    valueDataTableSQL = ""
                End If

                If _ValuePressCtrlOK = "SHORT" OrElse _ValuePressCtrlOK = "ID" Then

                    If _ValuePressCtrlOK = "SHORT" Then
                        Valid(True, "SHORT")
                    ElseIf _ValuePressCtrlOK = "ID" Then
                        Valid(True, "ID")
                    End If
                    _ValuePressCtrlOK = ""
                    ' A ValueChanged handler cancelled the change: the old ID is restored and the
                    ' focus stays here.
                    If _ValueCancel Then
                        ValueID = args.oldValueID
                        txtValue.Focus()
                    ElseIf CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                        txtValue.Focus()
                        SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                End If
            Else
                ' An empty list normally shows a message and moves on as if Enter were pressed;
                ' ValueAllowEmptyGrid opens the grid anyway.
                If dt.Rows.Count = 0 And Not _ValueAllowEmptyGrid Then
                    ucMssgBox.v("Die Auswahl enthält keine Werte.", "", ucMssgBox.ucMssgBoxTyp.Info, "DE", "", 100)
                    If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                    Exit Sub
                End If
                Dim grid As New GridHelp

                If _SkinName <> "" Then
                    grid.SkinName = _SkinName
                End If

                ' True only when a row was chosen; the grid's position arguments place it relative
                ' to the form and this control.
                If grid.Run(_Language,
                            lbHeader.Text, ValueID, dt, _ValueModel, TopLevelControl.Left, TopLevelControl.Top,
                            TopLevelControl.Height, TopLevelControl.Width, Me.Parent.PointToScreen(Me.Location).X,
                            Me.Parent.PointToScreen(Me.Location).Y, 100) Then
                    txtValue.Focus()
                    _ValueKeyPress = False
                    ValueID = grid.ValueID
                    Value = grid.Value
                    ValueLong = grid.ValueLong

                    Dim argsOK = True
                    Dim f As Object = TopLevelControl
                    ' Events fire only when the chosen ID differs from the one before opening.
                    If args.oldValueID <> ValueID Then
                        If CType(txtValue.Parent, ucHelp).ValueChangingEvent IsNot Nothing Then
                            RaiseEvent ValueChanging(args)
                        End If
                        If CType(txtValue.Parent, ucHelp).ValueChangedEvent IsNot Nothing Then
                            _ValueCancel = False
                            RaiseEvent ValueChanged()
                            Application.DoEvents()
                            argsOK = Not _ValueCancel
                        End If
                    End If
                    If argsOK Then

                        ' Descends through nested XtraUserControl containers to the innermost
                        ' focused control, stopping at controls from a WfpControlLib namespace.
                        ' Focus only advances if that control is still this one, so nothing more
                        ' happens if a handler already moved the focus.
                        If f.ActiveControl IsNot Nothing Then
                            Dim activeCtrl As Object = f.ActiveControl
                            Do Until activeCtrl.GetType().BaseType.Name <> "XtraUserControl"
                                If activeCtrl.GetType().Namespace.StartsWith("WfpControlLib") Then Exit Do
                                activeCtrl = activeCtrl.activecontrol
                            Loop
                            If activeCtrl.name = CType(txtValue.Parent, ucHelp).Name Then
                                If CType(txtValue.Parent, ucHelp).ValuePressEnterEvent Is Nothing Then
                                    SendKeys.Send("{TAB}")
                                Else
                                    RaiseEvent ValuePressEnter()
                                End If
                            End If
                        End If
                    Else
                        ValueID = args.oldValueID
                    End If
                End If
                ' The model chosen in the grid is kept for the next opening, even when nothing was
                ' selected.
                _ValueModel = grid.ValueModel
                grid.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raises ValueDataSource on every call, so the host can set valueDataTable first. With no
    ''' table or an empty one, a table with columns ID, Kurz and Lang is built from ValueColData. If
    ''' that collection is empty too, the table has no columns and no rows, and callers test
    ''' Rows.Count first.
    ''' </summary>
    Private Function Checkdt() As DataTable
        Dim dt As DataTable
        If CType(txtValue.Parent, ucHelp).ValueDataSourceEvent IsNot Nothing Then
            RaiseEvent ValueDataSource()
        End If

        If _dt Is Nothing Then
            dt = New DataTable()
        Else
            dt = _dt
        End If
        If dt.Rows.Count = 0 Then
            For i = 0 To _col.Count - 1
                If i = 0 Then
                    dt.Columns.Add("ID")
                    dt.Columns.Add("Kurz")
                    dt.Columns.Add("Lang")
                End If
                dt.Rows.Add()
                dt.Rows(i).Item("ID") = _col(i).ID
                dt.Rows(i).Item("Kurz") = _col(i).Value
                dt.Rows(i).Item("Lang") = _col(i).ValueLong
            Next
        End If
        Return dt
    End Function
    Private Sub txtValueLong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValueLong.Click

    End Sub

    ''' <summary>
    ''' The flag stops the resize raised by ucControls.SetSizeValue from re-entering. With a width
    ''' of 0 the default is 70 times the scale factor; at a scale of 1.25, 87.5 rounds to 88.
    ''' Otherwise the width follows the control.
    ''' </summary>
    Private Sub ucHelp_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Not _isLayoutChanging Then
            Dim val As Single
            val = ucControls.getScaleFactor

            If _ValueCaptionOnTop = True Or _ValueCaptionVisible = False Then
                If _ValueWidth = 0 Then
                    _ValueWidth = 70 * val
                Else
                    _ValueWidth = Me.Width
                End If
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End If
    End Sub

    ''' <summary>
    ''' The long text is hidden when the caption is on top, the caption is hidden, or
    ''' ValueLongVisible is False. The "..." check clears the designer's placeholder text.
    ''' </summary>
    Private Sub SetSizeValue()
        txtValueLong.Visible = IIf(_ValueCaptionOnTop = True, False, _ValueCaptionVisible) And _ValueLongVisible

        If (txtValue.Text = "" Or txtValueLong.Text = "" Or txtValueLong.Text = "...") Then ValueLong = ""

        txtValue.Font = New Font(txtValue.Font.Name, 8.25)
        txtValueLong.Font = New Font(txtValue.Font.Name, 8.25)
        lbHeader.Font = New Font(txtValue.Font.Name, 8.25)

        ' Styled fonts are rebuilt only when the size changes, not on every layout pass.
        If font_Regular Is Nothing OrElse (font_Regular.Size <> lbHeader.Font.Size) Then
            font_Regular = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Regular)
            font_Bold = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold)
            font_Bold_underline = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Underline)
        End If

        SetFontValue()


        _isLayoutChanging = True
        ucControls.SetSizeValue(Me)
        _isLayoutChanging = False
        Exit Sub

    End Sub

    ''' <summary>
    ''' Header style: regular when disabled or locked, bold underlined when required and empty,
    ''' underlined otherwise.
    ''' </summary>
    Private Sub SetFontValue()
        If Not (_ValueEnabled) OrElse _ValueLock Then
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
    ''' Validates before the Tab is processed, unless locked. If the host handles ValuePressTab, the
    ''' Tab is consumed and the host moves the focus. Returning True on failure consumes the Tab, so
    ''' the focus stays.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim CheckOK = True
        If _ValueLock = False Then CheckOK = Valid(False, "")
        If CType(txtValue.Parent, ucHelp).ValuePressTabEvent IsNot Nothing Then
            If CheckOK Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If CheckOK Then
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
            Else
                _bolPressTab = False
                Return True
            End If
        End If

    End Function

    ''' <summary>
    ''' Searches all nested controls for "bSpeichern" and focuses it only if it is enabled. Focus is
    ''' left alone when the innermost active control is one of the listed input controls, or a level
    ''' has no ActiveControl property.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        If f.Controls.Find("bSpeichern", True).Length <> 0 Then   '(.. ,True) ist SearchAllControl
            If f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then
                Dim actC = f.ActiveControl
                Do
                    If actC.GetType().GetProperty("ActiveControl") Is Nothing Then Exit Sub
                    If IsNothing(actC.activecontrol) Then Exit Do
                    actC = actC.activecontrol
                Loop
                Select Case actC.GetType().Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox",
                         "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK",
                         "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        f.Controls.Find("bSpeichern", True)(0).Focus()
                End Select
            End If
        End If

    End Sub

    ''' <summary>
    ''' Snapshot of the values before a change; only Cancel is writable by handlers.
    ''' </summary>
    Public Class ValueEventArgs
        Private ReadOnly _oldValueID As String = ""
        Private ReadOnly _oldValue As String = ""
        Private ReadOnly _oldValueLong As String = ""
        Private _Cancel As Boolean = False

        Public Sub New(ByVal pOldValueID As String, ByVal pOldValue As String, ByVal pOldValuelong As String)
            _oldValueID = pOldValueID
            _oldValue = pOldValue
            _oldValueLong = pOldValuelong
        End Sub

        Public ReadOnly Property oldValueID() As String
            Get
                Return _oldValueID
            End Get
        End Property

        Public ReadOnly Property oldValue() As String
            Get
                Return _oldValue
            End Get
        End Property

        Public ReadOnly Property oldValueLong() As String
            Get
                Return _oldValueLong
            End Get
        End Property

        Public Property Cancel() As Boolean
            Get
                Return _Cancel
            End Get
            Set(value As Boolean)
                _Cancel = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Runs only for the listed application names. Looks for the ribbon of the hosting container or
    ''' form, or falls back to ucControls.GetParentRibbon, then clicks the item named
    ''' "bbiBearbeiten".
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim items As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        Dim containerControl As Object
        Select Case Application.ProductName
            Case "WinforstPro NG"
            Case "ObneZoSN"
            Case "ObneZoHBF", "ObneZoBB"
            Case "ObneZoMV"
            Case "WinforstPro NG PHA"
            Case "WfpGenResDB"
            Case Else
                Exit Sub
        End Select
        containerControl = Me.Parent.GetContainerControl()

        If containerControl.GetType().BaseType.Name = "XtraUserControl" OrElse
             containerControl.GetType().BaseType.Name = "BaseWizzardPage" OrElse
             (containerControl.GetType().BaseType.Name = "RibbonForm" AndAlso
             txtValue.TopLevelControl.GetType().BaseType.Name = "XtraForm" AndAlso
             txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
            For i As Integer = 0 To containerControl.controls.count - 1
                If containerControl.controls(i).GetType().Name = "RibbonControl" Then
                    items = containerControl.controls(i).manager.items
                    Exit For
                End If
            Next
        Else
            containerControl = txtValue.TopLevelControl
            If containerControl.GetType().BaseType.Name = "RibbonForm" Then
                items = containerControl.ribbon.manager.items
            ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso
                containerControl.GetType().BaseType.Name = "XtraForm" Then
                containerControl = Me.Parent.GetContainerControl()
                If containerControl.GetType().BaseType.Name = "RibbonForm" Then
                    items = containerControl.ribbon.manager.items
                End If
            End If
        End If

        If items Is Nothing Then
            Dim ribbon As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
            If ribbon IsNot Nothing Then
                items = ribbon.Manager.Items
            End If
            If items Is Nothing Then Exit Sub
        End If

        For Index As Integer = 0 To items.Count - 1
            If items.Item(Index).Name = "bbiBearbeiten" Then
                items.Item(Index).PerformClick()
                If Not items.Item(Index).Enabled Then
                    If _ValueEnabled And Not _ValueLock Then
                        ' Queued with BeginInvoke, so the focus is set after the click has been
                        ' processed.
                        containerControl.BeginInvoke(New Action(Sub()
                                                                    txtValue.Focus()
                                                                End Sub))
                    End If
                    Exit Sub
                End If
            End If
        Next
    End Sub

    Private Sub txtValue_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtValue.InvalidValue
        e.ErrorText = ""
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        strKeyBoard = ucKeyBoard.PressedKey
        If strKeyBoard <> "" Then
            Focus()
        End If
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub

    Private Sub txtValue_MouseDown(sender As Object, e As MouseEventArgs) Handles txtValue.MouseDown
    End Sub

    Public Sub New()
        MyBase.New
        InitializeComponent()
        Select Case Application.ProductName
            Case "ObneZoSN", "ObneZoBB"
            Case Else
                ExtendWithContextMenu()
        End Select
    End Sub

    Public Sub ExtendWithContextMenu()
        Dim menu = New System.Windows.Forms.ContextMenuStrip()
        menu.Items.Add(New System.Windows.Forms.ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
        menu.Items.Add(New System.Windows.Forms.ToolStripMenuItem() With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
        menu.Items.Add(New System.Windows.Forms.ToolStripMenuItem() With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        menu.Items.Add(New System.Windows.Forms.ToolStripMenuItem() With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        menu.Items.Add(New System.Windows.Forms.ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        menu.Items.Add(New System.Windows.Forms.ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})
        Select Case Application.ProductName
            Case "ObneZoJALVOTRA"
                menu.RenderMode = ToolStripRenderMode.System
        End Select
        AddHandler menu.Opening, AddressOf ContextMenuOpening
        AddHandler menu.ItemClicked, AddressOf ClickHandler
        txtValue.ContextMenuStrip = menu
        lbHeader.ContextMenuStrip = menu
    End Sub

    ''' <summary>
    ''' Cut, copy and paste are sent as keystrokes, so they pass through the same KeyPress rules for
    ''' lock and combo mode as typed shortcuts.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                _formToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _formCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _helpSystem.Invoke(Me, ValueCaption)
        End Select
    End Sub

    ''' <summary>
    ''' Items 0, 1 and 2 are CUT, COPY and PASTE by the order they are added in
    ''' ExtendWithContextMenu. Reordering that list breaks these index lookups. The caption menu
    ''' never offers cut or paste and is suppressed when neither delegate is set.
    ''' </summary>
    Public Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If sender.sourcecontrol.name = lbHeader.Name Then
            lbHeader.ContextMenuStrip.Items.Item(0).Visible = False
            lbHeader.ContextMenuStrip.Items.Item(1).Visible = GALBEVIKCopyContent

            lbHeader.ContextMenuStrip.Items.Item(2).Visible = False
            lbHeader.ContextMenuStrip.Items.Item("TOOLTIP").Visible = Not IsNothing(_formToolTip)
            lbHeader.ContextMenuStrip.Items.Item("CUST_STRING").Visible = Not IsNothing(_formCustString)

            If IsNothing(_formToolTip) AndAlso IsNothing(_formCustString) Then
                e.Cancel = True
            End If
        Else
            txtValue.ContextMenuStrip.Items.Item(0).Visible = _ValueEnabled
            txtValue.ContextMenuStrip.Items.Item(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent
            txtValue.ContextMenuStrip.Items.Item(2).Visible = _ValueEnabled
            txtValue.ContextMenuStrip.Items.Item("TOOLTIP").Visible = Not IsNothing(_formToolTip)
            txtValue.ContextMenuStrip.Items.Item("CUST_STRING").Visible = Not IsNothing(_formCustString)

            If _ValueEnabled Then
                ' Cut and copy need a selection. Paste needs text on the clipboard. Cut and paste
                ' are also off when locked.
                Dim cutCopy As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
                txtValue.ContextMenuStrip.Items.Item(0).Enabled = Not cutCopy And Not _ValueLock
                txtValue.ContextMenuStrip.Items.Item(1).Enabled = Not cutCopy
                Dim paste As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
                txtValue.ContextMenuStrip.Items.Item(2).Enabled = Not paste And Not _ValueLock
            End If
            If Not GALBEVIKCopyContent AndAlso
                Not _ValueEnabled And (IsNothing(_formToolTip) AndAlso IsNothing(_formCustString)) Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private ReadOnly Property GALBEVIKCopyContent As Boolean
        Get
            Select Case Application.ProductName
                Case "WinforstProGALBEVIK"
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    Private Sub txtValueLong_Enter(sender As Object, e As EventArgs) Handles txtValueLong.Enter
        If Not GALBEVIKCopyContent AndAlso (Not _ValueEnabled OrElse _ValueLock) Then
            lbHeader.Focus()
        End If
    End Sub

#Region " getaggter Button (Maus) "

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove

        ' Holds mouse capture while the middle button drags outside the editor; MouseUp releases
        ' it.
        If e.Button = Windows.Forms.MouseButtons.Middle AndAlso Not txtValue.Capture AndAlso Not txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
            txtValue.Capture = True
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub

#End Region

End Class
