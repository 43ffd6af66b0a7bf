Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

<Designer(GetType(ucTextDesigner)), DefaultEvent("ValueChanged")>
Public Class ucText
    'Event Handling für ValueEditChanged
    <Browsable(False)>
    Public Event ValueEditChanged()
    'Event Handling für ValueChanged
    Public Event ValueChanged()
    'Event Handling für ValuePressCtrl
    Public Event ValuePressCtrl()
    'Event Handling für ValuePressEnter
    Public Event ValuePressEnter()
    'Event Handling für ValuePressTab
    Public Event ValuePressTab(forward As Boolean)
    'Event Handling für ValueKeyPress
    Public Event ValueKeyPress(ByRef e As KeyPressEventArgs)

    Dim _ValueEnabled As Boolean = True
    Dim _ValueRequired As Boolean
    Dim _ValueCaptionVisible As Boolean = True
    Dim _ValueLongVisible As Boolean = True
    Dim bolPressCtrl As Boolean
    Dim strKeyBoard As String = ""
    Dim _bolPressTab As Boolean = False

    Dim _ValueLock As Boolean = False
    Dim _ValueWidth As Integer = 0
    Dim _ValueCaptionOnTop As Boolean = False
    Dim _ValueSizeLong As Boolean = False
    Dim _ValueCancel As Boolean
    Dim _FormToolTip As ToolTipDelegate
    Dim _FormCustString As CustStringDelegate
    Dim _HelpSystem As HelpSystemDelegate
    Dim _isLayoutChanging As Boolean = False

    Public Sub ShowFormToolTip(compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub
    Public Sub ShowFormCustString(compare As CustStringDelegate)
        _FormCustString = compare
    End Sub
    Public Sub ShowHelpSystem(compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As SuperToolTip
        Set(value As SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property
    Public Sub New()
        ' Dieser Aufruf ist zum Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Select Case Application.ProductName
            ' The listed product names get no context menu.
            Case "ObneZoSN", "ObneZoBB"

            Case Else
                ExtendWithContextMenu()
        End Select

    End Sub
    Public Sub ExtendWithContextMenu()
        Dim cms As New ContextMenuStrip
        cms.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
        cms.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
        cms.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        cms.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        cms.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        cms.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})
        Select Case Application.ProductName
            Case "ObneZoNRW"
                cms.RenderMode = ToolStripRenderMode.System
            Case Else
        End Select
        AddHandler cms.Opening, AddressOf ContextMenuOpening
        AddHandler cms.ItemClicked, AddressOf ClickHandler
        txtValue.ContextMenuStrip = cms
        lbHeader.ContextMenuStrip = cms
    End Sub

    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Clipboard actions are sent as keystrokes, so they act on whichever control
                ' currently has focus.
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' TOOLTIP and CUST_STRING are shown only when their delegates are set, so these
                ' calls run only after ShowFormToolTip or ShowFormCustString.
                _FormToolTip(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem(Me, ValueCaption)
            Case "CUST_STRING"
                _FormCustString(Me, ucControls.GetParentFormName(Me))
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        ' The label and the text box share one menu. SourceControl tells them apart. Items 0 to 2
        ' are cut, copy and paste by position, so the order in ExtendWithContextMenu must not
        ' change.
        If sender.sourcecontrol.name = lbHeader.Name Then
            CType(lbHeader.ContextMenuStrip, ToolStrip).Items(0).Visible = False
            CType(lbHeader.ContextMenuStrip, ToolStrip).Items(1).Visible = GALBEVIKCopyContent()
            CType(lbHeader.ContextMenuStrip, ToolStrip).Items(2).Visible = False

            CType(lbHeader.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(lbHeader.ContextMenuStrip, ToolStrip).Items("HELP").Visible = True
            CType(lbHeader.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            ' The caption menu is suppressed when neither the tooltip nor the custom-string
            ' delegate is set, even though Help is visible.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If
        Else
            CType(txtValue.ContextMenuStrip, ToolStrip).Items(0).Visible = _ValueEnabled
            CType(txtValue.ContextMenuStrip, ToolStrip).Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent()
            CType(txtValue.ContextMenuStrip, ToolStrip).Items(2).Visible = _ValueEnabled

            CType(txtValue.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(txtValue.ContextMenuStrip, ToolStrip).Items("HELP").Visible = True
            CType(txtValue.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            If _ValueEnabled Then
                Dim selected As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
                ' Cut needs a selection and an unlocked field. Paste needs text on the clipboard
                ' and an unlocked field.
                CType(txtValue.ContextMenuStrip, ToolStrip).Items(0).Enabled = Not selected And Not _ValueLock
                CType(txtValue.ContextMenuStrip, ToolStrip).Items(1).Enabled = Not selected
                Dim empty As Boolean = String.IsNullOrEmpty(Clipboard.GetText)
                CType(txtValue.ContextMenuStrip, ToolStrip).Items(2).Enabled = Not empty And Not _ValueLock
            End If
            'Keine Copy bei GALBEVIK
            If Not GALBEVIKCopyContent() Then
                ' A disabled field with no tooltip or custom-string delegate shows no menu, unless
                ' GALBEVIKCopyContent is true.
                If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' This is true only for the one listed product name. It keeps copy available on read-only
    ''' fields and stops focus being moved away from them.
    ''' </summary>
    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "VallevelProGALBEVIK"
                'Datenweitergabe für Bearbeiten möglich?
                Return True
            Case Else
                Return False
        End Select
    End Function

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal Value As Boolean)
            ' Caption on top forces the caption visible and hides the long label. Turning it off
            ' puts the width back to 0 for automatic sizing.
            _ValueCaptionOnTop = Value
            If Not _ValueCaptionOnTop Then
                _ValueWidth = 0
            Else
                _ValueCaptionVisible = True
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
        Set(ByVal Value As Integer)
            ' A fixed width is kept only with the caption on top or hidden. Beside a visible
            ' caption it is always 0.
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = Value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <Browsable(False), DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            _ValueEnabled = Value
            SetFontValue()
        End Set
    End Property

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

    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' Locking takes both the user control and the box out of the tab order and makes the
            ' editor read-only.
            CType(Me.txtValue.Parent, ucText).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            CType(Me.txtValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItem).ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <DefaultValue(32767)>
    Public Property ValueMaxLenght() As Integer
        Get
            Return txtValue.Properties.MaxLength
        End Get
        Set(ByVal Value As Integer)
            txtValue.Properties.MaxLength = Value
        End Set
    End Property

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

    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal Value As Boolean)
            _ValueLongVisible = Value
            SetSizeValue()
        End Set
    End Property

    <Browsable(False), DefaultValue("")>
    Public WriteOnly Property valuePasswordChar() As String
        Set(ByVal Value As String)
            txtValue.Properties.PasswordChar = CChar(Value)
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
        Set(ByVal Value As Boolean)
            _ValueCaptionVisible = Value
            ' A visible caption returns the width to 0. A hidden caption turns off caption-on-top
            ' and the long label.
            If _ValueCaptionVisible Then
                _ValueWidth = 0
            Else
                _ValueCaptionOnTop = False
                _ValueLongVisible = False
            End If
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

    <DefaultValue("")>
    Public Property Value() As String

        Get
            Return txtValue.Text
        End Get

        Set(ByVal Value As String)
            txtValue.Text = Value
            ' Setting Value also sets Tag, so text set from code is treated as already accepted
            ' and does not raise ValueChanged on the next validation.
            txtValue.Tag = Value
            SetFontValue()
            ' The full text becomes the tooltip only when it is wider than the box, where it would
            ' be cut off.
            txtValue.ToolTip = CStr(IIf(txtValue.CalcBestSize.Width > txtValue.Width, Value, ""))
        End Set

    End Property
    ''' <summary>
    ''' This reads and writes through Value but is hidden from designer serialization, so only Value
    ''' is stored in forms.
    ''' </summary>
    <DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As String
        Get
            Return CType(Me, ucText).Value
        End Get
        Set(ByVal Value As String)
            CType(Me, ucText).Value = Value
        End Set
    End Property

    ''' <summary>
    ''' A read-only field starts editing through the host's edit command. An enabled field raises
    ''' the same ValuePressCtrl as releasing Ctrl.
    ''' </summary>
    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.DoubleClick
        If _ValueEnabled = False Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub

    'übertragen aus ucCheckbox, da allgemeiner Standard
    Private Sub SetPressOnBearbeiten()
        ' This looks for a ribbon item named bbiBearbeiten and clicks it. It is used only for the
        ' listed product names; all others leave at once.
        Dim lstItem As RibbonBarItems = Nothing
        Dim parentForm, rControl As Object

        Select Case Application.ProductName
            Case "VallevelPro NG",
                    "ObneZoSN",
                    "ObneZoHBF",
                    "ObneZoBB",
                    "ObneZoMV",
                    "VallevelPro NG PHA",
                    "MidetorGenResDB"

                parentForm = Me.Parent.GetContainerControl
                ' Inside a user control, a wizard page, or a ribbon form hosted in
                ' F_MdiArbeitsbereich, only the container's direct children are searched for a
                ' RibbonControl. Otherwise the top-level ribbon form's ribbon is used.
                If parentForm.GetType.BaseType.Name = "XtraUserControl" _
                    OrElse parentForm.GetType.BaseType.Name = "BaseWizzardPage" _
                    OrElse (parentForm.GetType.BaseType.Name = "RibbonForm" AndAlso
                    CType(txtValue.TopLevelControl, Object).GetType.BaseType.Name = "XtraForm" AndAlso
                    txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For li2009 As Integer = 0 To parentForm.controls.count - 1
                        If parentForm.controls(li2009).GetType.Name = "RibbonControl" Then
                            rControl = parentForm.controls(li2009)
                            lstItem = rControl.manager.items
                            Exit For
                        End If
                    Next li2009
                Else
                    parentForm = Me.txtValue.TopLevelControl
                    If parentForm.GetType.BaseType.Name = "RibbonForm" Then
                        lstItem = parentForm.ribbon.manager.items
                    ElseIf Application.ProductName = "VallevelPro NG PHA" AndAlso parentForm.GetType.BaseType.Name = "XtraForm" Then
                        parentForm = Me.Parent.GetContainerControl
                        If parentForm.GetType.BaseType.Name = "RibbonForm" Then
                            lstItem = parentForm.ribbon.manager.items
                        End If
                    End If
                End If

            Case Else
                Exit Sub
        End Select

        ' This is the fallback when neither container search found a ribbon. Without a ribbon,
        ' nothing is clicked.
        If lstItem Is Nothing Then
            Dim rib = ucControls.GetParentRibbon(Me)
            If rib IsNot Nothing Then
                lstItem = rib.Manager.Items
            End If
            If lstItem Is Nothing Then
                Exit Sub
            End If
        End If

        For li2009 As Integer = 0 To lstItem.Count - 1
            If lstItem.Item(li2009).Name = "bbiBearbeiten" Then
                lstItem(li2009).PerformClick()
                ' A disabled item after the click means edit mode was entered. Focus is queued
                ' with BeginInvoke so it runs after the click has finished. While the item stays
                ' enabled, the loop keeps looking for further matches.
                If Not lstItem(li2009).Enabled Then
                    If _ValueEnabled And Not _ValueLock Then
                        'Fokus setzen auf den tab => Change beim LostFocus
                        parentForm.BeginInvoke(New Action(Sub() txtValue.Focus()))
                    End If
                    Exit For
                End If
            End If
        Next li2009

    End Sub

    ''' <summary>
    ''' strKeyBoard holds a key taken from ucKeyBoard when focus was lost. On regaining focus it is
    ''' replayed into the box and cleared, instead of selecting all text.
    ''' </summary>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then
            Dim frmParentForm As Control
            frmParentForm = CType(sender, DevExpress.XtraEditors.TextEdit).TopLevelControl
            If Not IsNothing(frmParentForm) Then
                Select Case Application.ProductName
                    Case "MidetorDispTrans", "MidetorMMKarton", "Submission", "ObneZo_Anlieferung",
                            "MidetorNGMMKarton", "ObneZoHBF"
                End Select
                _bolPressTab = False
                txtValue.SelectAll()
            End If
        Else
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtValue.KeyPress

        Select Case e.KeyChar
            Case Chr(13) 'Enter
                If _ValueLock = True Or _ValueEnabled = False Then
                    e.Handled = True
                    Return
                End If
            Case Chr(3) 'strg+c
                bolPressCtrl = True
            Case Chr(24) 'strg+x
                If _ValueLock = True Or _ValueEnabled = False Then
                    e.Handled = True
                    Return
                End If
                bolPressCtrl = True
            Case Chr(22) 'strg+v
                If _ValueLock = True Or _ValueEnabled = False Then
                    e.Handled = True
                    Return
                End If
                bolPressCtrl = True
            Case Else
                If _ValueLock = True Or _ValueEnabled = False Then
                    e.Handled = True
                    Return
                End If
                ' Only printable characters (code above 31) are passed on. e is ByRef, so a
                ' handler can set Handled to reject the character.
                If Asc(CChar(e.KeyChar)) > 31 Then
                    ' txtValue.Parent is this ucText, because the designer adds txtValue to
                    ' Me.Controls. Re-parenting txtValue would make this cast fail here and in the
                    ' other event checks.
                    If CType(txtValue.Parent, ucText).ValueKeyPressEvent IsNot Nothing Then
                        RaiseEvent ValueKeyPress(e)
                    End If
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyDown
        ' Every key down clears the flag. KeyPress sets it again for Ctrl+C/X/V, so releasing Ctrl
        ' after a clipboard shortcut does not raise ValuePressCtrl.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Enter
                If _ValueLock = True Or _ValueEnabled = False Then
                    e.Handled = True
                    Return
                End If
                If CType(txtValue.Parent, ucText).ValuePressEnterEvent Is Nothing Then
                    ' With no ValuePressEnter handler, Enter behaves like Tab.
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Case Keys.Delete
                If _ValueLock = True Or _ValueEnabled = False Then
                    e.Handled = True
                    Return
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyUp
        ' Only a Ctrl press and release with no shortcut key in between reaches PressCtrl.
        If bolPressCtrl Then Return
        If e.KeyCode = Keys.ControlKey AndAlso (Not _ValueLock And _ValueEnabled) Then
            PressCtrl()
        End If
    End Sub

    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtValue.Validating
        If Not Valid() Then
            e.Cancel = True
        Else
            ' _bolPressTab is cleared in Enter and GotFocus, so this branch runs only after a tab
            ' handled by ProcessTabKey.
            If _bolPressTab Then
                Dim btnRef As Object = txtValue.TopLevelControl
                '20110211
                SetFocusOnSpeichern(btnRef)
                _bolPressTab = False
            End If
        End If
    End Sub

    Private Function Valid() As Boolean
        Dim bolValid As Boolean = True
        ' Tag holds the last accepted text. ValueChanged is raised only when the text differs from
        ' it, so leaving the field unchanged never raises the event.
        If txtValue.Tag <> txtValue.Text Then
            ' This is reset before raising, so a cancel from an earlier round cannot reject this
            ' one. A ValueChanged handler calls ValueCancel to refuse the new text.
            _ValueCancel = False
            'Validating: "User" Code (Changing)
            If CType(txtValue.Parent, ucText).ValueChangedEvent IsNot Nothing Then
                RaiseEvent ValueChanged()
            End If
            'Validating: "Control" Code (Changed)
            bolValid = Not _ValueCancel
            If bolValid = True Then
                ' Tag is moved on only when the change is accepted. A refused text stays different
                ' from Tag, so the next validation raises ValueChanged again.
                txtValue.Tag = txtValue.Text
            End If
        End If
        SetFontValue()
        Return bolValid
    End Function

    ''' <summary>
    ''' Call this from a ValueChanged handler to reject the new text and keep focus in the field.
    ''' </summary>
    Sub ValueCancel()
        _ValueCancel = True
    End Sub

    ' Wie bei Enter muss der Schalter hier umgelegt werden
    Private Sub PressCtrl()
        If _ValueLock = True Or _ValueEnabled = False Then Exit Sub
        If CType(txtValue.Parent, ucText).ValuePressCtrlEvent IsNot Nothing Then
            RaiseEvent ValuePressCtrl()
        End If
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.TextChanged
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.Enter

        If strKeyBoard = "" Then
            _bolPressTab = False
            ' A disabled or locked field passes focus on to the caption, so its text cannot be
            ' edited. When GALBEVIKCopyContent is true, focus stays so the text can still be selected
            ' and copied.
            If Not GALBEVIKCopyContent() Then _
                If Not _ValueEnabled Or _ValueLock Then lbHeader.Focus()
        End If
    End Sub

    Private Sub ucText_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        ' The guard is needed because ucControls.SetSizeValue resizes this control, which would
        ' call this handler again.
        If Not _isLayoutChanging Then
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                If _ValueWidth = 0 Then
                    ' The first resize gives 70 scaled pixels, for example 70 × 1.25 = 87.5, which
                    ' CInt rounds to 88. Later resizes take the whole control width.
                    _ValueWidth = CInt(70 * ucControls.getScaleFactor)
                Else
                    _ValueWidth = Width
                End If
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End If
    End Sub

    '20080327: Fonts entfernt, da Probleme im 64-Bit Betrieb
    '20110915:  font_bold_underline hinzugefügt
    Dim font_Regular As System.Drawing.Font
    Dim font_Bold As System.Drawing.Font
    Dim font_Bold_underline As System.Drawing.Font
    Dim font_Underline As System.Drawing.Font
    Private Sub SetSizeValue()
        txtValue.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25!)
        txtValueLong.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25!)
        lbHeader.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25!)
        txtValueLong.Visible = False

        ' The style fonts are rebuilt only when the caption size changes, so SetFontValue reuses
        ' them instead of creating fonts on every call.
        If font_Regular Is Nothing OrElse font_Regular.Size <> lbHeader.Font.Size Then
            font_Regular = New System.Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Regular)
            font_Bold = New System.Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold)
            font_Bold_underline = New System.Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New System.Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Underline)
        End If
        SetFontValue()

        _isLayoutChanging = True
        ucControls.SetSizeValue(Me)
        _isLayoutChanging = False
    End Sub
    ''' <summary>
    ''' This relies on the fonts cached by SetSizeValue. A disabled or locked caption is always
    ''' regular. A required field that is empty is shown bold.
    ''' </summary>
    Private Sub SetFontValue()
        If _ValueEnabled = False OrElse _ValueLock = True Then
            lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(lbHeader, False)
        Else
            ' An underline marks a caption that raises ValuePressCtrl when clicked, because a
            ' handler exists.
            If CType(txtValue.Parent, ucText).ValuePressCtrlEvent Is Nothing Then
                If _ValueRequired = True And txtValue.Text = "" Then
                    lbHeader.Font = font_Bold
                    ucControls.SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Regular
                    ucControls.SetRequiredFontStyle(lbHeader, False)
                End If
            ElseIf _ValueRequired = True And txtValue.Text = "" Then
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
    ''' A locked field skips validation. If a ValuePressTab handler exists, the tab is consumed and
    ''' the handler decides where focus goes. Otherwise the base moves focus. Failed validation
    ''' returns True so focus stays put.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolValid As Boolean = True
        If Not _ValueLock Then
            bolValid = Valid()
        End If
        If CType(txtValue.Parent, ucText).ValuePressTabEvent IsNot Nothing Then
            If bolValid Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If bolValid Then
                Dim result As Boolean = MyBase.ProcessTabKey(forward)
                ' The flag is set only after the base call has moved focus. The next successful
                ' Validating then uses it to send focus to the save button.
                _bolPressTab = True
                Return result
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function

    '20110211:  Focus auf Speichern setzen
    '20120319:  sonst springt der Cursor nach dem Focus auf Lbl(Header) auch danach, wo man dann Eingaben streaming macht
    Private Sub SetFocusOnSpeichern(ByRef f)
        ' This searches the whole form tree for a control named bSpeichern. Focus moves there only
        ' when it is enabled and the innermost active control is not one of the listed input
        ' controls.
        If f.Controls.Find("bSpeichern", True).Length <> 0 Then
            If f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then
                Dim currentControl = f.ActiveControl
                ' This walks nested ActiveControl chains down to the innermost focused control. It
                ' is late bound, so a level without an ActiveControl property ends the sub without
                ' moving focus.
                Do
                    If currentControl.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
                    If IsNothing(currentControl.activecontrol) Then Exit Do
                    currentControl = currentControl.activecontrol
                Loop

                Select Case currentControl.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText",
                     "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK",
                     "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                        'nichts tun, passt...
                    Case Else
                        f.Controls.Find("bSpeichern", True)(0).Focus()
                End Select
            End If
        End If
    End Sub

    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        ' If ucKeyBoard reports a pending key, focus is pulled back so GotFocus can replay it.
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then
            Focus()
        End If
    End Sub

    ''' <summary>
    ''' When the left button is dragged outside the box, the mouse is captured so the selection
    ''' continues. MouseUp releases it.
    ''' </summary>
    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        ' linke Maustaste gedrückt?
        If e.Button = MouseButtons.Left Then
            ' Maus noch nicht gefangen?
            If Not txtValue.Capture Then
                ' hat der Benutzer die Maus aus dem Fenster gezogen?
                If Not Me.txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                    ' capturen
                    txtValue.Capture = True
                Else
                    ' don't do anything.
                    Return
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub

End Class
