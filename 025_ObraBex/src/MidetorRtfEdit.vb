Imports System.ComponentModel
Imports DevExpress.Utils.Layout
Imports DevExpress.Utils

Public Class MidetorRtfEdit
    Implements IMidetorControls

    Private ReadOnly _isInitialized As Boolean = False

    Private _valueSize As MidetorEditorSize

    <Category("MidetorControlLib"), Browsable(False), DefaultValue(MidetorEditorSize.Custom), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize() As MidetorEditorSize
        Get
            Return _valueSize
        End Get
        Set(ByVal value As MidetorEditorSize)
            If _valueSize = value Then Exit Property
            _valueSize = value
            UpdateSizeMode()
        End Set
    End Property

    Private _valueCaptionPosition As MidetorCaptionPosition

    <Category("MidetorControlLib"), Browsable(True), DefaultValue(MidetorCaptionPosition.Top), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition() As MidetorCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(ByVal value As MidetorCaptionPosition)
            If _valueCaptionPosition = value Then Exit Property
            ' Left and InlineCaption are stored as Top. The early exit compares the requested
            ' value, so asking for Left while already Top still rebuilds the layout.
            Select Case value
                Case MidetorCaptionPosition.Left, MidetorCaptionPosition.InlineCaption
                    _valueCaptionPosition = MidetorCaptionPosition.Top
                Case Else
                    _valueCaptionPosition = value
            End Select
            UpdateCaptionPosition()
            UpdateSizeMode()
        End Set
    End Property

    <Category("MidetorControlLib"), Browsable(False), DefaultValue("")>
    WriteOnly Property ValueSuperTip As SuperToolTip
        Set(ByVal value As SuperToolTip)
            meValue.SuperTip = value
            ' The editor and the caption show the same SuperTip.
            lcCaption.SuperTip = value
        End Set
    End Property

    Private _ValueCaption As String = "Caption"
    <Category("MidetorControlLib"), DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return _ValueCaption
        End Get
        Set(ByVal value As String)
            _ValueCaption = value
            lcCaption.Text = value
        End Set
    End Property

    <Category("MidetorControlLib"), Browsable(True), DefaultValue(0), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth() As Integer
        Get
            Return 0
        End Get
        Set(value As Integer)
        End Set
    End Property

    Private _valueKeyboardDisabled As Boolean = False
    <Category("MidetorControlLib"), Browsable(True), DefaultValue(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueKeyboardDisabled() As Boolean
        Get
            Return _valueKeyboardDisabled
        End Get
        Set(ByVal value As Boolean)
            _valueKeyboardDisabled = value
        End Set
    End Property

    <Category("MidetorControlLib"), Browsable(False)>
    Public ReadOnly Property Editor() As DevExpress.XtraEditors.BaseControl
        Get
            Return meValue
        End Get
    End Property

    <Category("MidetorControlLib"), Browsable(False)>
    Public ReadOnly Property Label() As DevExpress.XtraEditors.LabelControl
        Get
            Return Nothing
        End Get
    End Property

    <Category("MidetorControlLib"), DefaultValue(""), Browsable(False),
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As Object Implements IMidetorControls.ValueEdit
        Get
            Return Value
        End Get
        Set(ByVal Value As Object)
            ' Writing ValueEdit goes through Value and so also resets the accepted text.
            Me.Value = Value
        End Set
    End Property

    Private _ValueLock As Boolean = False
    <Category("MidetorControlLib"), DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' Locking takes the control, the editor and the caption out of the tab order and makes
            ' the editor read-only.
            MyBase.TabStop = Not _ValueLock
            meValue.TabStop = Not _ValueLock
            lcCaption.TabStop = Not _ValueLock

            meValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    Private _ValueRequired As Boolean
    <Category("MidetorControlLib"), DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    Private _ValueEnabled As Boolean = True
    <Category("MidetorControlLib"), Browsable(False), DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            _ValueEnabled = Value
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib"), DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return meValue.ToolTip
        End Get
        Set(ByVal value As String)
            meValue.ToolTip = value
        End Set
    End Property

    Private _ValueLocParentControlName As String = ""
    <Category("MidetorControlLib"), Browsable(False), DefaultValue("")>
    Public Property ValueLocParentControlName() As String Implements IMidetorControls.ValueLocParentControlName
        Get
            Return _ValueLocParentControlName
        End Get
        Set(ByVal Value As String)
            _ValueLocParentControlName = Value
        End Set
    End Property

    Private _ValueLocCaptionStringId As Int32 = -1
    <Category("MidetorControlLib"), Browsable(False), DefaultValue(-1)>
    Public Property ValueLocCaptionStringId() As Int32 Implements IMidetorControls.ValueLocCaptionStringId
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set(ByVal Value As Integer)
            _ValueLocCaptionStringId = Value
        End Set
    End Property

    <Category("MidetorControlLib-RtfEdit"), DefaultValue("")>
    Public Property Value() As String
        Get
            Return meValue.Text
        End Get
        Set(ByVal newValue As String)
            meValue.Text = newValue
            ' Setting Value also moves Tag, so text assigned in code never counts as a user change
            ' in Valid.
            meValue.Tag = newValue
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib-RtfEdit"), DefaultValue(0)>
    Public Property ValueMaxLenght() As Integer
        Get
            Return meValue.Properties.MaxLength
        End Get
        Set(ByVal newValue As Integer)
            meValue.Properties.MaxLength = newValue
        End Set
    End Property

#Region "Delegates"
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate


    Public Sub SetToolTipDelegate(ByVal toolTip As ToolTipDelegate)
        _FormToolTip = toolTip
    End Sub

    Public Sub SetCustStringDelegate(ByVal custString As CustStringDelegate)
        _FormCustString = custString
    End Sub

    Public Sub SetHelpSystemDelegate(ByVal custString As HelpSystemDelegate)
        _HelpSystem = custString
    End Sub

#End Region

#Region "Caption position and size"
    Private Sub UpdateCaptionPosition()
        ' _isInitialized is False until the constructor has run InitializeComponent, so property
        ' setters called during designer setup skip the rebuild.
        If _isInitialized AndAlso meValue IsNot Nothing Then

            ' Rows, columns and both controls are removed first so repeated calls never add
            ' duplicates.
            tpLayout.Rows.Clear()
            tpLayout.Columns.Clear()

            tpLayout.Controls.Remove(Me.lcCaption)
            tpLayout.Controls.Remove(Me.meValue)

            lcCaption.Visible = False
            meValue.Visible = False

            tpLayout.Columns.AddRange(New TablePanelColumn() {
                    New TablePanelColumn(TablePanelEntityStyle.Relative, 50)})

            Select Case ValueCaptionPosition

                Case MidetorCaptionPosition.NoCaption
                    ' Without a caption a single fixed row of 50 holds only the editor.
                    tpLayout.Rows.AddRange(New TablePanelRow() {
                           New TablePanelRow(TablePanelEntityStyle.Absolute, 50)}) 'meValue

                    meValue.Visible = True
                    tpLayout.Controls.Add(Me.meValue)

                    tpLayout.SetRow(Me.meValue, 0)
                    tpLayout.SetColumn(Me.meValue, 0)

                Case Else
                    ' With a caption there are two fixed rows: 30 for the caption, 26 for the
                    ' editor.
                    tpLayout.Rows.AddRange(New TablePanelRow() _
                                            {New TablePanelRow(TablePanelEntityStyle.Absolute, 30), 'lcCaption
                                             New TablePanelRow(TablePanelEntityStyle.Absolute, 26)}) 'meValue

                    lcCaption.Visible = True
                    tpLayout.Controls.Add(Me.lcCaption)

                    tpLayout.SetRow(Me.lcCaption, 0)
                    tpLayout.SetColumn(Me.lcCaption, 0)

                    meValue.Visible = True
                    tpLayout.Controls.Add(Me.meValue)

                    tpLayout.SetRow(Me.meValue, 1)
                    tpLayout.SetColumn(Me.meValue, 0)
            End Select
        End If
    End Sub

    Private Sub UpdateSizeMode()
        If Not _isInitialized Then Exit Sub
        Dim multipleLineEdit = meValue
    End Sub
#End Region

    Public Sub New()

        InitializeComponent()

        _valueSize = MidetorEditorSize.Custom
        _valueCaptionPosition = MidetorCaptionPosition.Top
        _isInitialized = True
        Call MidetorControls.InitCommonProperties(Me)

        'Kontextmen etwas anpassen
        Dim ctxMenuStrip = MidetorControls.ExtendWithContextMenu
        AddHandler ctxMenuStrip.Opening, AddressOf ContextMenuOpening
        AddHandler DirectCast(ctxMenuStrip, ToolStrip).ItemClicked, AddressOf ClickHandler
        meValue.ContextMenuStrip = ctxMenuStrip
        ' These run after _isInitialized is True so their guards pass and the layout is built from
        ' the Top default.
        Call UpdateSizeMode()
        Call UpdateCaptionPosition()
    End Sub

    Public Sub ContextMenuOpening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Cut, copy and paste are found by position, so this depends on ExtendWithContextMenu
        ' putting them first in that order. The other items are found by name, and ClickHandler
        ' matches the same names.
        meValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled 'CUT
        meValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse ucControls.AllowCopyContent 'COPY
        meValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled 'PASTE
        meValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        meValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
        meValue.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

        If _ValueEnabled Then
            ' textNotEmpty is True when nothing is selected, so "Not textNotEmpty" means a
            ' selection exists.
            Dim textNotEmpty = String.IsNullOrEmpty(meValue.SelectedText)
            meValue.ContextMenuStrip.Items(0).Enabled = (Not textNotEmpty And Not _ValueLock) 'CUT
            meValue.ContextMenuStrip.Items(1).Enabled = Not textNotEmpty 'COPY
            ' Clipboard.GetText returns an empty string for non-text content, so paste stays
            ' disabled then.
            Dim clipBoardEmpty = String.IsNullOrEmpty(Clipboard.GetText)
            meValue.ContextMenuStrip.Items(2).Enabled = (Not clipBoardEmpty And Not _ValueLock) 'PASTE

        ElseIf ucControls.AllowCopyContent Then
            ' When disabled, copy depends on the whole text, because ClickHandler copies all of it
            ' when nothing is selected.
            meValue.ContextMenuStrip.Items(1).Enabled = Not String.IsNullOrEmpty(meValue.Text)
        End If

        If Not ucControls.AllowCopyContent Then
            ' The menu is suppressed only if neither the tooltip nor the custom-string delegate is
            ' set; a help delegate alone does not keep it open.
            If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If
        End If
    End Sub
    Public Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Cut and paste are sent as keystrokes, so they go through KeyPress and the paste
                ' filter in IsCorrect like typed keys.
                SendKeys.Send("^(x)")
            Case "COPY"
                Dim edit = meValue
                ' With no selection the whole text is copied. Empty content leaves the clipboard
                ' untouched.
                Dim content = If(String.IsNullOrEmpty(edit.SelectedText), edit.Text, edit.SelectedText)
                If String.IsNullOrEmpty(content) Then Exit Sub
                Clipboard.SetText(content)
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                _FormToolTip(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem(Me, Me.ValueCaption)
        End Select
    End Sub

    'Eignisse für Kommunikation mit Controlefeldern 'Benötigt von ControlsInstall
    <Browsable(False)>
    Public Event ValueEditChanged() Implements IMidetorControls.ValueEditChanged
    Public Event ValueChanged() Implements IMidetorControls.ValueChanged
    Public Event ValuePressCtrl(ByVal Value() As String) Implements IMidetorControls.ValuePressCtrl
    Public Event ValuePressEnter() Implements IMidetorControls.ValuePressEnter
    Public Event ValuePressTab(ByVal forward As Boolean) Implements IMidetorControls.ValuePressTab
    Public Event ValueKeyPress(ByVal Value As Char) Implements IMidetorControls.ValueKeyPress

    'Eignisse intern...
    Private bolPressCtrl As Boolean
    Private _bolPressTab As Boolean = False

    Private _ValueCancel As Boolean
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

#Region "Handles"

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles meValue.DoubleClick
        If Not _ValueEnabled Then MidetorControls.SetPressOnBearbeiten(Me)
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles meValue.Enter
        _bolPressTab = False
        ' A disabled or locked editor hands focus straight to its parent, the layout panel, so the
        ' caret never rests in it.
        If Not _ValueEnabled Or _ValueLock Then
            CType(meValue.Parent, Control).Focus()
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles meValue.GotFocus
        _bolPressTab = False
    End Sub

    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        Dim tabEnabled = True
        Dim locked = _ValueLock
        ' With a ValuePressTab subscriber, Tab is consumed and the subscriber decides where focus
        ' goes; base navigation does not run.
        If ValuePressTabEvent IsNot Nothing Then
            Dim result As Boolean
            If tabEnabled Then
                RaiseEvent ValuePressTab(forward)
                result = True
            Else
                _bolPressTab = False
                result = True
            End If
            Return result
        End If

        If tabEnabled Then
            Dim handled = MyBase.ProcessTabKey(forward)
            ' The flag is set after base navigation and cleared again on Enter and GotFocus.
            ' Validating reads it to tell a Tab exit from other ways of leaving.
            _bolPressTab = True
            Return handled
        End If

        _bolPressTab = False
        Return True
    End Function

    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles meValue.Validating
        ' SetFocusOnSpeichern runs only after a Tab exit. The flag is reset so a later exit by
        ' mouse does not repeat it.
        If _bolPressTab Then
            MidetorControls.SetFocusOnSpeichern(Me)
            _bolPressTab = False
        End If

        SetFontValue()
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles meValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles meValue.MouseMove
        ' While the right button is held outside the display area, the mouse is captured so
        ' MouseUp still reaches the editor and releases it.
        If e.Button = MouseButtons.Right AndAlso Not meValue.Capture Then
            If Not meValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                meValue.Capture = True
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles meValue.MouseUp
        meValue.Capture = False
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles meValue.KeyPress
        ' When locked or disabled, every key starts out handled. The cases below reopen Enter,
        ' Ctrl+X and Ctrl+V only when the editor is editable.
        If _ValueLock Or Not _ValueEnabled Then e.Handled = True

        Select Case e.KeyChar
            Case ChrW(13) 'Nur Rtf-Boxen können mehrzeilig sein
                If Not _ValueLock And _ValueEnabled Then Exit Sub
                e.Handled = True
            Case ChrW(24)
                If Not _ValueLock And _ValueEnabled Then Exit Sub
                e.Handled = True
            Case ChrW(22) 'Paste 
                If Not _ValueLock And _ValueEnabled Then Exit Sub
                e.Handled = True
            ' Ctrl+C keeps the Handled value from the first line and skips the character check.
            Case ChrW(3)
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                End If

                e.Handled = Not IsCorrect(e.KeyChar)
        End Select
    End Sub

    ''' <summary>
    ''' Characters are filtered only when Application.ProductName is the single name listed below;
    ''' any other product accepts every character.
    ''' </summary>
    Private Function IsCorrect(ByVal Value As String) As Boolean
        Dim bolCorrect = True
        Select Case Application.ProductName
            Case "ObneZoNRW"
                ' Enter, Backspace, Ctrl+C and Ctrl+X pass without a check.
                If Value <> Convert.ToChar(Keys.Enter) AndAlso 'Enter
                   Value <> Convert.ToChar(Keys.Back) AndAlso 'Löschen
                   Value <> Convert.ToChar(ChrW(3)) AndAlso 'Copy
                   Value <> Convert.ToChar(ChrW(24)) Then 'Cut
                    Dim permittedCharacters = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789ÄÖÜäöüß°^1!" & Chr(34) & "§$%&/()=?{[]}\*+~'#-_:.;,|@€" & " "
                    If Value = Convert.ToChar(ChrW(22)) Then 'Paste
                        ' An empty clipboard passes this check unchanged. CR and LF are not in the
                        ' permitted list, so any multi-line clipboard text takes the rewrite path
                        ' even when its other characters are allowed.
                        If Not Clipboard.GetText.All(Function(c) permittedCharacters.Contains(c)) Then
                            Dim originalString = Clipboard.GetText
                            Value = originalString
                            Dim sanitizedString = ""
                            ' The rewrite keeps CR and LF, turns each tab into a space and drops
                            ' every other character that is not permitted, e.g. "A" Tab "É1"
                            ' becomes "A 1". The clipboard itself is overwritten, so the pasted
                            ' text and later pastes elsewhere see the reduced text.
                            For index1 = 1 To Len(Value)
                                Select Case Mid(Value, index1, 1)
                                    Case Chr(10), Chr(13)
                                        sanitizedString += Mid(Value, index1, 1)
                                    Case Chr(9) 'Tab 2 Space
                                        sanitizedString += " "
                                    Case Else
                                        If permittedCharacters.Contains(Mid(Value, index1, 1)) Then
                                            sanitizedString += Mid(Value, index1, 1)
                                        End If
                                End Select
                            Next
                            ' If nothing is left, the paste key is swallowed and the clipboard
                            ' keeps its original text.
                            If sanitizedString = "" Then
                                bolCorrect = False
                            Else
                                Clipboard.SetText(sanitizedString)
                            End If
                        End If
                    Else
                        bolCorrect = permittedCharacters.Contains(Value)
                    End If
                End If
        End Select

        Return bolCorrect

    End Function

    Private Sub ucRTF_Validating(sender As Object, e As CancelEventArgs) Handles MyBase.Validating
        If Me.Valid Then
            If _bolPressTab Then
                MidetorControls.SetFocusOnSpeichern(Me)
                _bolPressTab = False
            End If
        Else
            ' Cancelling keeps focus in the control for as long as a ValueChanged handler rejects
            ' the text.
            e.Cancel = True
        End If
    End Sub
#End Region

    Private Function Valid() As Boolean
        Dim bolValid As Boolean = True

        ' Tag holds the last accepted text. ValueChanged fires only when the text differs from it,
        ' and only when a handler is attached; with no handler a change is always accepted.
        If meValue.Tag <> meValue.Text Then
            ' The flag is cleared before raising, so a veto from an earlier round cannot reject
            ' this one. A handler rejects the change by calling ValueCancel; Tag then keeps the
            ' old text, and the next Validating raises the event again.
            _ValueCancel = False
            If ValueChangedEvent IsNot Nothing Then RaiseEvent ValueChanged()
            bolValid = Not _ValueCancel
            If bolValid Then meValue.Tag = meValue.Text
        End If

        SetFontValue()
        Return bolValid
    End Function

    Private Sub SetFontValue()
        If Not _isInitialized OrElse meValue Is Nothing Then Exit Sub
        If ValuePressCtrlEvent IsNot Nothing Then
        End If
    End Sub

    Protected Overrides ReadOnly Property DefaultSize As System.Drawing.Size
        Get
            ' The default height is four base heights; the width is the long base width.
            Return New Drawing.Size(MidetorControls.GetBaseWidthLong, 4 * MidetorControls.GetBaseHeight)
        End Get
    End Property
End Class
