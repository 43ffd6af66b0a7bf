' A composite input control for choosing a coded value: a short text box (txtValue) whose entry is
' matched against a lookup table of ID, short and long columns, a long-text box beside it, and a
' caption label. Host code supplies the table through valueDataTable (after setting
' valueDataTableSQL), through the ValueColData collection, or on demand in a ValueDataSource
' handler, and DtCheck merges these sources into one table each time a lookup runs. Typed entries
' are checked by Valid on Enter or when focus leaves. Releasing Ctrl alone, double-clicking the
' box or clicking the long text opens a selection grid through PressCtrl, or hands that job to a
' ValuePressCtrl handler. Lock, enabled and required state and the caption layout are kept in
' fields that the setters re-read, so header colour, the "..." placeholder and tab behaviour
' follow them.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.CompilerServices

<DesignerAttribute(GetType(ucHelpGALBEVIKDesigner))>
Public Class ucHelpGALBEVIK
    Inherits UserControl

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#Region "Construktor"
#Region "Event"
    ''' <summary>
    ''' Each event is raised only when a handler is attached; the code tests the hidden backing
    ''' delegates (ValuePressEnterEvent and so on) and falls back to built-in behaviour, such as
    ''' sending Tab or showing a message box, when none is attached.
    ''' </summary>
    Public Event ValuePressEnter()
    Public Event ValuePressCtrl()
    Public Event ValueDataSource()
    Public Event ValueChanged()
    Public Event ValuePressTab()
    Public Event ValueEmptyGrid()
    ''' <summary>
    ''' Raised from the advanced grid dialog with the dialog form and its grid control, so a host
    ''' can adjust them before they are shown.
    ''' </summary>
    Public Event ValueGridHelpShowing As OnGridHelpShowing
#End Region

#Region "Member"
    ''' <summary>
    ''' Lookup table set through valueDataTable. DtCheck uses it directly, so rows it adds from
    ''' colDt land in this same table.
    ''' </summary>
    Private dTable As DataTable
    Private _valueDataTableSQL As String
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueManual As Boolean
    Private _ValueKeyPress As Boolean
    ''' <summary>
    ''' When True, PressCtrl still opens the grid on a table with no rows instead of reporting an
    ''' empty selection.
    ''' </summary>
    Private _ValueAllowEmptyGrid As Boolean
    Private _ValueLock As Boolean = False
    Private _ValueAdvancedGridHelp As Boolean = False

    Private _ValueSizeLong As Boolean = False
    Private _ValueWidth As Integer
    Private _ValueCaptionOnTop As Boolean = False
    Private _ValueBackColor As Color = SystemColors.Window
    ''' <summary>
    ''' Set by ProcessTabKey and cleared on Enter or GotFocus. txtValue_Validating reads it to
    ''' decide whether focus should jump to the bSpeichern button.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Decides between exact and upper-cased comparison when Valid searches the short column. Being
    ''' ReadOnly, it keeps its default False unless set in a constructor.
    ''' </summary>
    Private ReadOnly _ValueCaseSensitive As Boolean
    Private _ValueModel As String
    Private _ValuePressCtrlOK As String
    ''' <summary>
    ''' Design-time rows used by DtCheck whenever the supplied table has no rows.
    ''' </summary>
    Private ReadOnly colDt As New dtCollection
#End Region

#End Region

#Region "Eigenschaften"
    ''' <summary>
    ''' Content serialization makes the designer write out the collection's items rather than
    ''' replace the collection object.
    ''' </summary>
    <Description("A collection containing information about each rows.")>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ValueColData As dtCollection
        Get
            Return colDt
        End Get
    End Property

    <Browsable(False)>
    <DefaultValue("")>
    Public Property valueDataTableSQL As String
        Get
            Return _valueDataTableSQL
        End Get
        Set
            ' Clearing the SQL text also drops any table already stored, so the two stay in step.
            _valueDataTableSQL = value
            If value = "" Then
                dTable = Nothing
            End If
        End Set
    End Property

    <Browsable(False)>
    <DefaultValue(GetType(dataTable), "Nothing")>
    Public Property valueDataTable As dataTable
        Get
            Return dTable
        End Get
        Set
            ' Nothing is silently ignored. A non-empty table is stored only after
            ' valueDataTableSQL has been set; otherwise a message box is shown and the table is
            ' discarded.
            If Not IsNothing(value) Then
                If _valueDataTableSQL = "" Then
                    MsgBox("use C_Data.uchSQL for fill " & Name)
                Else
                    dTable = value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' A ValuePressCtrl handler writes "SHORT" or "ID" here to tell PressCtrl which field it has
    ''' filled and how Valid should resolve it.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValuePressCtrlOK As String
        Set
            _ValuePressCtrlOK = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed into the grid dialogs and overwritten with what they return after each built-in grid
    ''' run.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue("")>
    Public Property ValueModel As String
        Get
            Return _ValueModel
        End Get
        Set
            _ValueModel = Value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueSizeLong As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set
            _ValueSizeLong = Value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set
            _ValueCaptionOnTop = Value
            ' With the caption on top, the long text is hidden and only txtValue is shown beneath
            ' the caption. Turning it off resets the stored width to 0 so SetSizeValue uses the
            ' fixed side-by-side layout.
            txtValueLong.Visible = Not Value
            If Not _ValueCaptionOnTop Then
                _ValueWidth = 0
            ElseIf _ValueWidth = 0 And _ValueCaptionOnTop Then
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(0)>
    Public Property ValueWidth As Integer
        Get
            Return _ValueWidth
        End Get
        Set
            ' A width is kept only in caption-on-top layout; in the side-by-side layout it is
            ' forced back to 0.
            If _ValueCaptionOnTop Then
                _ValueWidth = Value
                SetSizeValue()
            Else
                _ValueWidth = 0
                SetSizeValue()
            End If
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueManual As Boolean
        Get
            Return _ValueManual
        End Get
        Set
            _ValueManual = Value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueAllowEmptyGrid As Boolean
        Get
            Return _ValueAllowEmptyGrid
        End Get
        Set
            _ValueAllowEmptyGrid = Value
        End Set
    End Property

    <DefaultValue("Caption")>
    Public Property ValueCaption As String
        Get
            Return lbHeader.Text
        End Get
        Set
            lbHeader.Text = Value
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueCaptionToolTip As String
        Get
            Return ToolTipCaption.GetToolTip(lbHeader)
        End Get
        Set
            ToolTipCaption.SetToolTip(lbHeader, Value)
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set
            _ValueEnabled = value
            ' Underlined blue long text marks it as clickable, since txtValueLong_Click opens the
            ' grid; locked or disabled controls show it as plain text.
            If _ValueLock = True Or _ValueEnabled = False Then
                txtValueLong.Font = New Font(txtValueLong.Font.FontFamily, txtValueLong.Font.Size, FontStyle.Regular)
                txtValueLong.ForeColor = SystemColors.WindowText
            Else
                txtValueLong.Font = New Font(txtValueLong.Font.FontFamily, txtValueLong.Font.Size, FontStyle.Underline)
                txtValueLong.ForeColor = Color.Blue
            End If
            ' Reassigning ValueLong lets its setter swap the "..." placeholder in or out for the
            ' new enabled state.
            If txtValue.Text = "" Or txtValueLong.Text = "" Or txtValueLong.Text = "..." Then
                ValueLong = ""
            End If
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired As Boolean
        Get
            Return _ValueRequired
        End Get
        Set
            _ValueRequired = Value
            ' The caption turns red only for a required, unlocked and empty control. Locking or
            ' filling the value turns it black again.
            lbHeader.ForeColor = IIf(_ValueRequired And _ValueLock = False And txtValue.Text = "",
                                     Color.Red, Color.Black)
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set
            _ValueLock = Value
            ' The cast requires txtValue to sit directly on this control. A locked control is
            ' skipped in the tab order at both the control and text-box level.
            DirectCast(txtValue.Parent, ucHelpGALBEVIK).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            _ValueLock = Value
            txtValue.BackColor = IIf(_ValueLock = True, SystemColors.Control, _ValueBackColor)
            lbHeader.ForeColor = IIf(_ValueRequired And _ValueLock = False And txtValue.Text = "",
                                     Color.Red, Color.Black)
            If _ValueLock = True Or _ValueEnabled = False Then
                txtValueLong.Font = New Font(txtValueLong.Font.FontFamily, txtValueLong.Font.Size, FontStyle.Regular)
                txtValueLong.ForeColor = SystemColors.WindowText
            Else
                txtValueLong.Font = New Font(txtValueLong.Font.FontFamily, txtValueLong.Font.Size, FontStyle.Underline)
                txtValueLong.ForeColor = Color.Blue
            End If
            If txtValue.Text = "" Or txtValueLong.Text = "" Or txtValueLong.Text = "..." Then
                ValueLong = ""
            End If
        End Set
    End Property

    <DefaultValue("")>
    Public Property Value As String
        Get
            Return txtValue.Text
        End Get
        Set
            txtValue.Text = Value
            ' Snapshot of the value set by code. ValueChaos compares the current text with it to
            ' tell whether the user has edited the box since.
            ValueChaos1 = txtValue.Text
            ' Emptying the short value also clears the ID and the long text, so no stale key
            ' survives.
            If Value = "" Then
                ValueID = ""
                ValueLong = ""
            End If
            lbHeader.ForeColor = IIf(_ValueRequired And _ValueLock = False And txtValue.Text = "",
                                             Color.Red, Color.Black)
        End Set
    End Property

    <DefaultValue(False)>
    Public ReadOnly Property ValueChaos As Boolean
        Get
            ' True when either text box differs from the last value written by code. For example,
            ' after Value = "A" the user types "B", and this returns True until Value is set
            ' again.
            Return (txtValue.Text <> ValueChaos1) Or (txtValueLong.Text <> ValueChaos2)
        End Get
    End Property

    <DefaultValue(GetType(Color), "WindowText")>
    Public Property ValueForeColor As Color
        Get
            Return txtValue.ForeColor
        End Get
        Set
            txtValue.ForeColor = Value
        End Set
    End Property

    <DefaultValue(GetType(Color), "Window")>
    Public Property ValueBackColor As Color
        Get
            Return _ValueBackColor
        End Get
        Set
            _ValueBackColor = Value
            txtValue.BackColor = IIf(_ValueLock = True, SystemColors.Control, _ValueBackColor)
        End Set
    End Property

    ''' <summary>
    ''' Silent check: an entry that cannot be resolved is cleared instead of reported.
    ''' </summary>
    Public Sub ValueCheck()
        Valid(True, "")
    End Sub

    ''' <summary>
    ''' Loads the first row of the current lookup table as ID, short and long value, or clears all
    ''' three when the table is empty.
    ''' </summary>
    Public Sub ValueFillDefault()
        Valid(True, "FILLDEFAULT")
    End Sub

    <DefaultValue(False)>
    Public Property ValueUseAdvancedGridHelp As Boolean
        Get
            Return _ValueAdvancedGridHelp
        End Get
        Set
            _ValueAdvancedGridHelp = Value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueLongVisible As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set
            _ValueLongVisible = Value
        End Set
    End Property

#End Region

#Region "Eigenschaften mit Schreibschutz"

    <DefaultValue("")>
    Public Property ValueID As String
        Get
            ' Tag is used as storage for the ID. A missing tag is normalised to "" so callers
            ' never receive Nothing.
            If txtValue.Tag Is Nothing Then
                txtValue.Tag = ""
            End If
            Return CStr(txtValue.Tag)
        End Get
        Set
            txtValue.Tag = Value
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueLong As String
        Get
            Return txtValueLong.Text
        End Get
        Set(Value As String)
            ' With an empty short value, the long box shows "..." as an invitation to pick when
            ' editable, and stays blank when locked or disabled.
            If txtValue.Text = "" Then
                If _ValueLock = True Or _ValueEnabled = False Then
                    txtValueLong.Text = ""
                Else
                    txtValueLong.Text = "..."
                End If
            Else
                ' A locked or disabled control never keeps the placeholder. For example, ValueLong
                ' = "..." on a locked control with txtValue "X" becomes "".
                If (_ValueLock = True Or _ValueEnabled = False) And Value = "..." Then
                    Value = ""
                End If
                ' An editable control with a short value but no long text shows "..." instead of
                ' blank.
                txtValueLong.Text = CStr(IIf(Value = "" And _ValueLock = False And _ValueEnabled = True, "...", Value))
            End If
            ValueChaos2 = txtValueLong.Text
        End Set
    End Property
#End Region

#Region "Methoden"
    ''' <summary>
    ''' ValueChaos1 holds the short text and ValueChaos2 the long text, as last written through the
    ''' Value and ValueLong setters.
    ''' </summary>
    Private ValueChaos1 As String
    Private ValueChaos2 As String

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.Enter
        _bolPressTab = False
    End Sub

    ''' <summary>
    ''' Common test for the key handlers and PressCtrl: typing, deleting, pasting and opening the
    ''' grid are blocked while locked or disabled.
    ''' </summary>
    Private Function IsReadOnlyMode() As Boolean
        ' Prüfen ob das Control gesperrt ist
        If _ValueLock Then
            Return True
        End If

        ' Prüfen ob das Control deaktiviert ist
        If Not _ValueEnabled Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Selecting all on focus lets the next keystroke replace the whole entry.
    ''' </summary>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.GotFocus
        _bolPressTab = False
        txtValue.SelectAll()
    End Sub

    ''' <summary>
    ''' Any key that changes text sets _ValueKeyPress, which makes Valid search the table again and
    ''' complain on a mismatch instead of accepting the existing ID.
    ''' </summary>
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            ' Enter validates first. Only on success does focus move on, by a simulated Tab when
            ' no ValuePressEnter handler exists, or by raising the event for an unlocked control.
            Case ChrW(Keys.Return)
                Dim bolOK = True

                If Not _ValueLock Then
                    e.Handled = True
                    bolOK = Valid(False, "")
                End If

                If bolOK Then
                    If DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        If Not _ValueLock Then RaiseEvent ValuePressEnter()
                    End If
                End If
            ' Ctrl+C copies only; setting bolPressCtrl stops the following Ctrl release from
            ' opening the grid.
            Case ChrW(3)
                bolPressCtrl = True
            ' Ctrl+X, and below it Ctrl+V, change the text: blocked when read-only, otherwise they
            ' mark a key press and suppress the Ctrl-release grid.
            Case ChrW(24)
                ' Schreibzugriff prüfen mit IsReadOnlyMode() via neuer Hilfsfunktion
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                    _ValueKeyPress = True
                End If
            Case ChrW(22)
                ' Schreibzugriff prüfen mit IsReadOnlyMode() via neuer Hilfsfunktion
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                    _ValueKeyPress = True
                End If
            Case Else
                ' Schreibzugriff prüfen mit IsReadOnlyMode() via neuer Hilfsfunktion
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    _ValueKeyPress = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Delete is blocked when read-only, and Shift+Insert is blocked as a paste.
    ''' </summary>
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyDown
        If e.KeyCode = Keys.Delete Then
            If IsReadOnlyMode() Then
                e.Handled = True
            Else
                _ValueKeyPress = True
            End If
        End If
        If e.KeyCode = Keys.Insert AndAlso e.Shift AndAlso IsReadOnlyMode() Then e.Handled = True
        ' Every key down clears the flag. For Ctrl+C the order is KeyDown(Ctrl) False, KeyDown(C)
        ' False, KeyPress(3) True, then KeyUp(Ctrl) sees True and does nothing. Ctrl pressed and
        ' released alone leaves it False, so KeyUp opens the grid.
        bolPressCtrl = False
    End Sub

    ''' <summary>
    ''' Opening the grid on Ctrl release, not Ctrl press, lets Ctrl combinations be used without
    ''' triggering it.
    ''' </summary>
    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyUp
        If bolPressCtrl = False AndAlso e.KeyCode = Keys.ControlKey Then
            ' Schreibzugriff mit IsReadOnlyMode() prüfen
            If Not IsReadOnlyMode() Then
                PressCtrl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps focus in the box until the entry is valid or cleared. A locked control is
    ''' never validated.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtValue.Validating
        If Not _ValueLock Then
            If Valid(False, "") Then
                If _bolPressTab Then
                    ' After a valid entry left with Tab, focus may jump straight to the form's
                    ' bSpeichern button.
                    SetFocusOnSpeichern(txtValue.TopLevelControl)
                    _bolPressTab = False
                End If
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' pAction chooses the lookup: "FILLDEFAULT" takes the first row, "ID" resolves from ValueID,
    ''' and "" or "SHORT" resolves from the typed short text. pOnlyCheck chooses between clearing
    ''' and showing a message when nothing matches. The column order ID, short, long from DtCheck is
    ''' assumed throughout.
    ''' </summary>
    Private Function Valid(pOnlyCheck As Boolean, pAction As String) As Boolean
        Dim bolOK As Boolean = False
        Dim intI As Integer, strOLD As String = ValueID
        Select Case pAction
            ' Always counts as success, even on an empty table.
            Case "FILLDEFAULT"
                bolOK = True 'Da hier externe Aktion
                Dim dtColItem As DataTable = DtCheck()
                If dtColItem.Rows.Count = 0 Then
                    ValueID = ""
                    Value = ""
                    ValueLong = ""
                Else
                    ValueID = dtColItem.Rows(0)(0).ToString
                    Value = dtColItem.Rows(0)(1).ToString
                    If dtColItem.Columns.Count > 2 Then
                        ValueLong = dtColItem.Rows(0)(2).ToString
                    Else
                        ValueLong = ""
                    End If
                End If

                dtColItem = Nothing
            ' Going through the property descriptor runs the Value setter, which also clears
            ' ValueID and ValueLong.
            Case "ID"
                If ValueID = "" Then
                    'Leer
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    bolOK = True
                Else
                    Dim dtColItem As DataTable = DtCheck()
                    If dtColItem.Rows.Count > 0 Then
                        ' ValueID is inserted as a quoted literal, which the DataTable expression
                        ' converts to the column type.
                        Dim row() As DataRow = dtColItem.Select(dtColItem.Columns(0).ColumnName & " = '" & ValueID.Replace("'", "''") & "'")
                        If row.Length > 0 Then
                            Value = row(0)(1).ToString
                            If _ValueLongVisible = True And dtColItem.Columns.Count > 2 Then
                                ValueLong = row(0)(2).ToString
                            Else
                                ValueLong = ""
                            End If
                            bolOK = True
                        End If
                    End If
                    dtColItem = Nothing
                End If
            ' For "", an untyped entry whose stored ID still points at a row with the same short
            ' text is accepted as already chosen, without scanning.
            Case "", "SHORT"
                If Value = "" Then
                    'Leer
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    bolOK = True
                Else
                    Dim dtColItem As DataTable = DtCheck()
                    If dtColItem.Rows.Count > 0 Then
                        If pAction = "" Then
                            If _ValueKeyPress = False And ValueID <> "" Then
                                Dim row() As DataRow = dtColItem.Select(dtColItem.Columns(0).ColumnName & " = '" & ValueID.Replace("'", "''") & "'")
                                bolOK = row.Length <> 0 AndAlso row(0)(1).ToString = txtValue.Text 'Bereits ausgewählt 
                            End If
                        End If
                        If bolOK = False Then
                            'Alle durchsuchen
                            For intI = 0 To dtColItem.Rows.Count - 1
                                ' The first row whose short column matches wins, and Value is
                                ' rewritten with the table's spelling. For example, typed "abc"
                                ' matching a row "ABC" becomes "ABC" when the comparison is not
                                ' case-sensitive.
                                If CBool(IIf(_ValueCaseSensitive, dtColItem.Rows(intI)(1).ToString = Value, (dtColItem.Rows(intI)(1).ToString.ToUpper = Value.ToUpper))) Then
                                    ValueID = dtColItem.Rows(intI)(0).ToString
                                    Value = dtColItem.Rows(intI)(1).ToString
                                    If _ValueLongVisible = True And dtColItem.Columns.Count > 2 Then
                                        ValueLong = dtColItem.Rows(intI)(2).ToString
                                    Else
                                        ValueLong = ""
                                    End If
                                    bolOK = True
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    dtColItem = Nothing
                End If
        End Select
        ' No match: manual mode accepts free text without an ID, a silent check clears the entry,
        ' an entry not typed by the user is left alone, and a typed one gets an error message and
        ' stays invalid.
        If Not bolOK Then
            If _ValueManual = True Then
                'Zulassen
                ValueID = ""
                ValueLong = ""
                ' A placeholder unlike any ID, so the comparison below sees a change from the now
                ' empty ValueID and raises ValueChanged.
                strOLD = "-----------------------------------"
                bolOK = True
            Else
                If pOnlyCheck Then
                    TypeDescriptor.GetProperties(Me)("Value").SetValue(Me, "")
                    bolOK = True
                Else
                    If _ValueKeyPress = False Then
                        bolOK = True
                    Else
                        MsgBox("Der eingetragene Wert ist ungültig!" & vbCrLf _
                                   & "Oder: Es sind keine Werte auswählbar!" &
                               IIf(lbHeader.Text = "", "", vbCrLf & "[" & lbHeader.Text & "]"), vbOKOnly + vbCritical,
                               "Fehlermeldung")
                    End If
                End If
            End If
        Else
            _ValueKeyPress = False
        End If

        lbHeader.ForeColor = IIf(_ValueRequired And _ValueLock = False And Value = "",
                                     Color.Red, Color.Black)

        ' ValueChanged fires when the ID moved, and always after an "ID" or "SHORT" resolution
        ' requested by a ValuePressCtrl handler, but only when the check succeeded.
        If (strOLD <> ValueID Or pAction = "ID" Or pAction = "SHORT") And bolOK Then
            If Not DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValueChangedEvent Is Nothing Then RaiseEvent ValueChanged()
        End If
        Return bolOK
    End Function

    Private Sub txtValue_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles txtValue.MouseDoubleClick
        If txtValue.Focused And Not _ValueLock Then
            PressCtrl()
        End If
    End Sub

    Private bolPressCtrl As Boolean

    ''' <summary>
    ''' Opens the selection for the current table. An empty table is reported or handed to
    ''' ValueEmptyGrid and focus moves on. A ValuePressCtrl handler replaces the built-in grid;
    ''' otherwise one of two grid dialogs runs and its choice is written back.
    ''' </summary>
    Private Sub PressCtrl()
        If IsReadOnlyMode() Then
            Exit Sub
        End If

        Dim strOLD As String = ValueID

        Dim dtColItem As DataTable = DtCheck()
        ' An empty table reaches the grid only when empty grids are allowed and no ValueEmptyGrid
        ' handler is attached.
        If dtColItem.Rows.Count = 0 AndAlso (_ValueAllowEmptyGrid = False OrElse DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValueEmptyGridEvent IsNot Nothing) Then
            If DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValueEmptyGridEvent Is Nothing Then
                MsgBox("Die Auswahl enthält keine Werte.", vbInformation, "Infomeldung")
            Else
                RaiseEvent ValueEmptyGrid()
            End If
            If DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValuePressEnterEvent Is Nothing Then
                SendKeys.Send("{TAB}")
            Else
                RaiseEvent ValuePressEnter()
            End If
        Else
            'Grid Help aufrufen
            If Not DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValuePressCtrlEvent Is Nothing Then
                ' The handler must set ValuePressCtrlOK during the event. Any value other than
                ' "SHORT" or "ID" leaves the control untouched.
                _ValuePressCtrlOK = ""
                RaiseEvent ValuePressCtrl()
                Select Case _ValuePressCtrlOK
                    Case "SHORT", "ID"
                        If _ValuePressCtrlOK = "SHORT" Then
                            Valid(True, "SHORT")
                        ElseIf _ValuePressCtrlOK = "ID" Then
                            Valid(True, "ID")
                        End If
                        _ValuePressCtrlOK = ""
                        If DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValuePressEnterEvent Is Nothing Then
                            txtValue.Focus()
                            SendKeys.Send("{TAB}")
                        Else
                            RaiseEvent ValuePressEnter()
                        End If
                End Select
            Else
                ' These stay empty when the dialog returns False, so nothing is applied below.
                Dim strValueID As String = ""
                Dim strValue As String = ""
                Dim strValueLong As String = ""
                Dim strValueModel As String = ""

                If _ValueAdvancedGridHelp Then
                    Dim frmGridHelp As New GridHelpGALBEVIKRibbon
                    ' Forwards the dialog's showing event to this control's ValueGridHelpShowing
                    ' subscribers.
                    AddHandler frmGridHelp._ValueGridHelpShowing,
                        Sub(frm As Form, gc As DevExpress.XtraGrid.GridControl)
                            RaiseEvent ValueGridHelpShowing(frm, gc)
                        End Sub
                    Dim bolOK As Boolean = frmGridHelp.Run(Me, lbHeader.Text, ValueID, dtColItem, _ValueModel)
                    If bolOK Then
                        strValueID = frmGridHelp.ValueID
                        strValue = frmGridHelp.Value
                        strValueLong = frmGridHelp.ValueLong
                        strValueModel = frmGridHelp.ValueModel
                    End If
                    frmGridHelp.Dispose()
                Else
                    ' The simple dialog gets the top-level form's bounds and this control's screen
                    ' position so it can place itself.
                    Dim bolOK As Boolean = GridHelpGALBEVIK.Run(lbHeader.Text, ValueID, dtColItem, _ValueModel, Me.TopLevelControl.Left, Me.TopLevelControl.Top, Me.TopLevelControl.Height, Me.TopLevelControl.Width, Me.Parent.PointToScreen(Me.Location).X, Me.Parent.PointToScreen(Me.Location).Y)
                    If bolOK = True Then
                        strValueID = GridHelpGALBEVIK.ValueID
                        strValue = GridHelpGALBEVIK.Value
                        strValueLong = GridHelpGALBEVIK.ValueLong
                        strValueModel = GridHelpGALBEVIK.ValueModel
                    End If
                End If

                ' A selection is applied only when it carries an ID; focus returns to txtValue
                ' first.
                If strValueID <> "" Then
                    txtValue.Focus()
                    _ValueKeyPress = False
                    ' The edit snapshots are restored after the setters run, so a grid choice
                    ' still counts as a user change. For example, with snapshot "A", picking "B"
                    ' leaves ValueChaos True.
                    Dim strChaos1 = ValueChaos1
                    Dim strChaos2 = ValueChaos2
                    ValueID = strValueID
                    Value = strValue
                    If _ValueLongVisible = True Then
                        ValueLong = strValueLong
                    End If
                    ValueChaos1 = strChaos1
                    ValueChaos2 = strChaos2

                    If strOLD <> ValueID Then
                        If Not DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValueChangedEvent Is Nothing Then
                            RaiseEvent ValueChanged()
                        End If
                    End If

                    If DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                End If

                ' Runs whether or not something was chosen, so a cancelled dialog leaves
                ' _ValueModel as "".
                _ValueModel = strValueModel
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the table that Valid and PressCtrl read: columns 0, 1 and 2 are ID, short and long
    ''' text.
    ''' </summary>
    Private Function DtCheck() As DataTable
        ' Raised first so a handler can load or replace valueDataTable before it is read.
        If Not (DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValueDataSourceEvent Is Nothing) Then RaiseEvent ValueDataSource()
        Dim dtColItem As DataTable
        If dTable Is Nothing Then
            dtColItem = New DataTable
        Else
            dtColItem = dTable
        End If
        ' Rows come from colDt only when the table has none, so a filled table always takes
        ' precedence.
        If dtColItem.Rows.Count = 0 Then
            For i As Integer = 0 To colDt.Count - 1
                ' Columns are added once, before the first item, so an empty colDt leaves a table
                ' with no columns.
                If i = 0 Then
                    dtColItem.Columns.Add("ID")
                    dtColItem.Columns.Add("Kurz")
                    dtColItem.Columns.Add("Lang")
                End If
                dtColItem.Rows.Add()
                dtColItem.Rows(i)("ID") = colDt(i).ID
                dtColItem.Rows(i)("Kurz") = colDt(i).Value
                dtColItem.Rows(i)("Lang") = colDt(i).ValueLong
            Next
        End If
        Return dtColItem
    End Function

    Private Sub txtValueLong_Click(ByVal sender As Object, ByVal e As EventArgs) Handles txtValueLong.Click
        'Standard Ctrl auslösen
        If txtValueLong.Focused And Not _ValueLock Then
            PressCtrl()
        End If
    End Sub

    Private Sub txtValueLong_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValueLong.Enter
        'Nur enabled Prüfung
        If Not _ValueEnabled Then
            lbHeader.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With the caption on top, the first resize seeds a width of 70, and later resizes adopt the
    ''' control's own width. The side-by-side layout ignores any width.
    ''' </summary>
    Private Sub ucHelp_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        If _ValueCaptionOnTop Then
            If _ValueWidth = 0 Then
                'Ist erster Aufruf
                _ValueWidth = 70
            Else
                _ValueWidth = Width
            End If
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub

    ''' <summary>
    ''' Caption on top: 40 pixels high, caption over the box, both as wide as _ValueWidth, or 235
    ''' when long. Side by side: 20 by 340, with the caption in the first 100 pixels.
    ''' </summary>
    Private Sub SetSizeValue()
        If _ValueCaptionOnTop Then
            Height = 40
            Width = CInt(IIf(_ValueSizeLong, 235, _ValueWidth))
            txtValue.Left = 0
            txtValue.Top = 20
            txtValue.Width = CInt(IIf(_ValueSizeLong, 235, _ValueWidth))
            lbHeader.Width = _ValueWidth
        Else
            Height = 20
            Width = 340
            txtValue.Left = 100
            txtValue.Top = 0
            ' In the short side-by-side layout txtValue spans 100 to 170, and txtValueLong starts
            ' at 170 right after it.
            txtValue.Width = CInt(IIf(_ValueSizeLong, 225, 70))
            txtValueLong.Left = CInt(IIf(_ValueSizeLong, 320, 170))
            lbHeader.Width = 100
        End If
    End Sub

    ''' <summary>
    ''' Without a ValuePressTab handler, Tab moves focus normally and marks _bolPressTab for the
    ''' validation step. With a handler, the event replaces navigation and the key counts as
    ''' handled.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        'Help speziell
        If DirectCast(txtValue.Parent, ucHelpGALBEVIK).ValuePressTabEvent Is Nothing Then
            MyBase.ProcessTabKey(forward)
            ProcessTabKey = False
            _bolPressTab = True
        Else
            RaiseEvent ValuePressTab()
            ProcessTabKey = True
        End If
    End Function

    ''' <summary>
    ''' f is late bound as Object, so the Controls and ActiveControl calls resolve at run time.
    ''' Nothing happens unless the form contains an enabled control named bSpeichern.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        If f.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If f.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub
        Dim control = f.ActiveControl
        ' Follows ActiveControl down through nested containers to the innermost focused control,
        ' stopping early when a level has no such property.
        Do
            ' Überprüfen, ob das aktive Control eine Eigenschaft ActiveControl hat.
            If control.GetType().GetProperty("ActiveControl") Is Nothing Then
                Exit Sub
            End If

            ' Wenn es kein weiteren Controls mehr hat, brechen wir ab.
            If IsNothing(control.activecontrol) Then
                Exit Do
            End If

            control = control.activecontrol
        Loop

        ' When the focus ended up in another of these input controls, it stays there; otherwise it
        ' moves to bSpeichern.
        Select Case control.GetType().Name
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                'nothing for this
            Case Else
                f.Controls.Find("bSpeichern", True)(0).Focus()
        End Select
    End Sub

#End Region

End Class
