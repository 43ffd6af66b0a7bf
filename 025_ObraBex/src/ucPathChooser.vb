' A DevExpress user control that pairs a caption label (lbHeader) with a text editor (txtValue)
' for picking a file or folder path. Double-clicking the editor, clicking the caption, or pressing
' and releasing Ctrl alone opens an OpenFileDialog or the folder browser dlgBrowse and writes the
' chosen path into the editor. Every layout or state property ends by calling SetSizeValue. That
' method restyles the caption font, and it resizes the parts only in design mode. Enter and Tab
' either move focus normally or raise ValuePressEnter/ValuePressTab when a handler is attached,
' and leaving by Tab may jump to a button named bSpeichern. A shared context menu offers cut, copy
' and paste, plus tooltip, text and help entries that call delegates registered through the Show*
' methods.
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon

Public Class ucPathChooser

    Public Event ValuePressEnter()
    Public Event ValuePressCtrl()
    Public Event ValuePressTab(forward As Boolean)

    ''' <summary>
    ''' Registers the callback for the TOOLTIP menu entry; ContextMenuOpening shows that entry only
    ''' while this field is set.
    ''' </summary>
    Public Sub ShowFormToolTip(compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub
    Dim _FormToolTip As ToolTipDelegate
    ''' <summary>
    ''' Registers the callback for the CUST_STRING menu entry, which ContextMenuOpening likewise
    ''' shows only while this field is set.
    ''' </summary>
    Public Sub ShowFormCustString(compare As CustStringDelegate)
        _FormCustString = compare
    End Sub
    Dim _FormCustString As CustStringDelegate
    ''' <summary>
    ''' Registers the HELP callback; ClickHandler invokes it with ?. so an unset callback makes HELP
    ''' do nothing, and ContextMenuOpening never hides that entry.
    ''' </summary>
    Public Sub ShowHelpSystem(compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub
    Dim _HelpSystem As HelpSystemDelegate

    ''' <summary>
    ''' Puts the same SuperToolTip on both the caption and the editor, so hovering either part shows
    ''' it.
    ''' </summary>
    <DefaultValue("")>
    <System.ComponentModel.Browsable(False)>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            _ValueCaptionOnTop = value
            If _ValueCaptionOnTop Then _ValueCaptionVisible = True
            SetSizeValue()
        End Set
    End Property
    Private _ValueCaptionOnTop As Boolean = False
    ''' <summary>
    ''' Chooses which dialog PressCtrl opens: the file dialog when True, the folder browser
    ''' dlgBrowse when False.
    ''' </summary>
    <DefaultValue(False)>
    Public Property ValueFileDialog() As Boolean
        Get
            Return _ValueFileDialog
        End Get
        Set(ByVal value As Boolean)
            _ValueFileDialog = value
            SetSizeValue()
        End Set
    End Property
    Private _ValueFileDialog As Boolean = False
    ''' <summary>
    ''' An extension fragment used to build the file dialog filter, e.g. ".pdf" gives "Datei
    ''' (.pdf)|*.pdf"; it is hidden from designer serialization, so it must be set in code.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueFileDialogFilter() As String
        Get
            Return _ValueFileDialogFilter
        End Get
        Set(ByVal value As String)
            _ValueFileDialogFilter = value
        End Set
    End Property
    Private _ValueFileDialogFilter As String = ""
    <DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal value As Integer)
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property
    Private _ValueWidth As Integer = 0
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
            _ValueCaptionVisible = value
            If Not _ValueCaptionVisible Then _ValueCaptionOnTop = False
            SetSizeValue()
        End Set
    End Property
    Private _ValueCaptionVisible As Boolean = True
    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal value As String)
            lbHeader.ToolTip = value
        End Set
    End Property

    ''' <summary>
    ''' When False, entering the editor pushes focus to the caption, a double-click goes to
    ''' SetPressOnBearbeiten instead of a dialog, PressCtrl does nothing, and the caption uses the
    ''' regular font.
    ''' </summary>
    <DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetSizeValue()
        End Set
    End Property
    Private _ValueEnabled As Boolean = True
    ''' <summary>
    ''' While True and the editor is empty, SetSizeValue draws the caption bold and underlined;
    ''' EditValueChanged reapplies this as the text changes.
    ''' </summary>
    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetSizeValue()
        End Set
    End Property
    Private _ValueRequired As Boolean
    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            CType(txtValue.Parent, ucPathChooser).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            _ValueLock = _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetSizeValue()
        End Set
    End Property
    Private _ValueLock As Boolean = False

    <DefaultValue("")>
    Public Property Value() As String
        Get
            Return txtValue.Text
        End Get
        Set(ByVal value As String)
            txtValue.Text = IIf(String.IsNullOrEmpty(value), "", value)
            SetSizeValue()
            txtValue.ToolTip = IIf(txtValue.CalcBestSize.Width > txtValue.Width, value, "")
        End Set
    End Property

    ''' <summary>
    ''' A disabled control cannot open a dialog, so the double-click is handed to
    ''' SetPressOnBearbeiten instead.
    ''' </summary>
    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles txtValue.DoubleClick
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
            Exit Sub
        End If
        PressCtrl()
    End Sub
    ''' <summary>
    ''' Only for a fixed list of application product names, this looks for a ribbon item named
    ''' bbiBearbeiten and clicks it. It finds the item collection either through a RibbonControl on
    ''' the container or through the top-level ribbon form, matching types only by their base type
    ''' names.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Select Case Application.ProductName
            Case "VallevelPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "VallevelPro NG PHA", "WfpGenResDB"
                Dim bars As RibbonBarItems = Nothing
                ' Late-bound Object, so the controls, ribbon and manager members below are
                ' resolved at run time by name.
                Dim parentForm As Object = Me.Parent.GetContainerControl
                If parentForm.GetType.BaseType.Name = "XtraUserControl" OrElse parentForm.GetType.BaseType.Name = "BaseWizzardPage" _
                   OrElse (parentForm.GetType.BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    ' Takes the item collection of the first RibbonControl found among the
                    ' container's direct child controls.
                    For i As Integer = 0 To parentForm.controls.count - 1
                        If parentForm.controls(i).GetType.Name = "RibbonControl" Then
                            bars = parentForm.controls(i).manager.items
                            Exit For
                        End If
                    Next
                Else
                    ' Otherwise falls back to the top-level form's own ribbon; one product name
                    ' also retries with the container when the top-level form is a plain XtraForm.
                    parentForm = txtValue.TopLevelControl
                    If parentForm.GetType.BaseType.Name = "RibbonForm" Then
                        bars = parentForm.ribbon.manager.items
                    ElseIf Application.ProductName = "VallevelPro NG PHA" AndAlso parentForm.GetType.BaseType.Name = "XtraForm" Then
                        parentForm = Me.Parent.GetContainerControl
                        If parentForm.GetType.BaseType.Name = "RibbonForm" Then
                            bars = parentForm.ribbon.manager.items
                        End If
                    End If
                End If
                ' When no ribbon was found, bars stays Nothing and the double-click has no effect.
                If Not bars Is Nothing Then
                    For i As Integer = 0 To bars.Count - 1
                        If bars.Item(i).Name = "bbiBearbeiten" Then
                            bars.Item(i).PerformClick()
                            ' If the item is disabled after the click, the editor gets focus only
                            ' when enabled and unlocked. BeginInvoke delays that focus call until
                            ' the current message has been processed.
                            If Not bars.Item(i).Enabled Then
                                If _ValueEnabled And Not _ValueLock Then
                                    parentForm.BeginInvoke(Sub() Me.txtValue.Focus())
                                    Exit Sub
                                Else
                                    Exit Sub
                                End If
                            End If
                        End If
                    Next
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Clears the Tab flag so a stale Tab press is not acted on later; when disabled, focus moves
    ''' straight to the caption so the editor cannot be edited.
    ''' </summary>
    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        _bolPressTab = False
        If Not _ValueEnabled Then lbHeader.Focus()
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus
        Select Case Application.ProductName
            Case "WfpDispTrans", "WfpMMKarton", "WfpNGMMKarton", "ObneZoHBF"
        End Select
        _bolPressTab = False
        ' Selecting the whole path lets a new value replace it by typing.
        txtValue.SelectAll()
    End Sub

    ''' <summary>
    ''' Set when a Ctrl shortcut character was typed, so releasing Ctrl afterwards does not open the
    ''' dialog; KeyDown resets it on every key press.
    ''' </summary>
    Private bolPressCtrl As Boolean
    Private Sub txtValue_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        ' Enter either simulates Tab when no ValuePressEnter handler is attached, or raises the
        ' event unless the control is locked. The keystroke is marked handled only when the
        ' control is unlocked.
        If e.KeyChar = CChar(ChrW(Keys.Enter)) Then
            Dim bolPressEnter As Boolean = True
            If Not _ValueLock Then e.Handled = True
            If bolPressEnter Then
                ' The event's backing delegate field is Nothing while no handler is attached.
                If CType(txtValue.Parent, ucPathChooser).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    If Not _ValueLock Then RaiseEvent ValuePressEnter()
                End If
            End If
            Exit Sub
        End If
        ' Ctrl+C, Ctrl+X and Ctrl+V arrive as the control characters 3, 24 and 22. While locked,
        ' every typed character except copy is swallowed.
        Select Case e.KeyChar
            Case ChrW(&H3) 'ctrl c
                bolPressCtrl = True
            Case ChrW(&H18) 'ctrl x
                If _ValueLock Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case ChrW(&H16) 'ctrl v
                If _ValueLock Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Else
                If _ValueLock Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Delete does not produce a KeyPress character, so it is blocked here while locked.
    ''' </summary>
    Private Sub txtValue_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        If e.KeyCode = Keys.Delete Then
            If _ValueLock Then
                e.Handled = True
            End If
        End If
        bolPressCtrl = False
    End Sub

    ''' <summary>
    ''' Ctrl pressed and released alone goes through KeyDown (flag False) and KeyUp, which opens the
    ''' dialog. Ctrl+C goes through KeyDown, then KeyPress sets the flag, so KeyUp on Ctrl does
    ''' nothing.
    ''' </summary>
    Private Sub txtValue_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        If (Not bolPressCtrl) Then
            If e.KeyCode = Keys.ControlKey Then
                PressCtrl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Set by ProcessTabKey when normal Tab handling ran, read by Validating, and cleared on Enter
    ''' and GotFocus.
    ''' </summary>
    Private _bolPressTab As Boolean = False

    ''' <summary>
    ''' After leaving by Tab, an unlocked control tries to move focus to the bSpeichern button, then
    ''' clears the flag so this happens only once per Tab.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        If Not _ValueLock AndAlso _bolPressTab Then
            SetFocusOnSpeichern(txtValue.TopLevelControl)
            _bolPressTab = False
        End If
    End Sub
    ''' <summary>
    ''' Does nothing when locked or disabled. The file dialog starts in the current path's directory
    ''' and is disposed after use. The designer-owned folder browser is reused and starts at the
    ''' current text.
    ''' </summary>
    Private Sub PressCtrl()
        If Not _ValueLock And _ValueEnabled Then
            If ValueFileDialog Then
                Dim Dlg As New OpenFileDialog
                If Value <> "" Then
                    Dlg.InitialDirectory = IO.Path.GetDirectoryName(Value)
                End If
                If ValueFileDialogFilter <> "" Then
                    Dlg.Filter = "Datei (" & ValueFileDialogFilter & ")|" & "*" & ValueFileDialogFilter
                End If
                If Dlg.ShowDialog = vbOK Then
                    ' The text is written directly rather than through Value, so the overflow
                    ' tooltip is not refreshed, but EditValueChanged still restyles the caption.
                    txtValue.Text = Dlg.FileName
                End If
                Dlg.Dispose()
            Else
                If Value <> "" Then
                    dlgBrowse.SelectedPath = txtValue.Text
                End If
                If dlgBrowse.ShowDialog() = vbOK Then
                    txtValue.Text = dlgBrowse.SelectedPath
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Records the control's width when the caption is on top or hidden, so the design-mode layout
    ''' keeps the size the user gave it; otherwise the width is stored as 0.
    ''' </summary>
    Private Sub ucPathChooser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
            _ValueWidth = MyBase.Width
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub
    ''' <summary>
    ''' Cached fonts passed to ucControls.GetOrUpdateFont and disposed together when the control is
    ''' disposed.
    ''' </summary>
    Dim font_Value As Font
    Dim font_Regular As Font
    Dim font_Bold_underline As Font
    Dim font_Underline As Font
    ''' <summary>
    ''' Font priority: disabled or locked gives regular; required and empty gives bold and
    ''' underlined; anything else gives underlined. All fonts use the editor's font name at size
    ''' 8.25. Positions and sizes change only in design mode.
    ''' </summary>
    Private Sub SetSizeValue()

        txtValue.Font = ucControls.GetOrUpdateFont(font_Value, txtValue.Font.Name, 8.25, 0)
        If Not _ValueEnabled Or _ValueLock Then
            lbHeader.Font = ucControls.GetOrUpdateFont(font_Regular, font_Value.Name, font_Value.Size, 0)
        ElseIf _ValueRequired And txtValue.Text = "" Then
            lbHeader.Font = ucControls.GetOrUpdateFont(font_Bold_underline, font_Value.Name, font_Value.Size, FontStyle.Bold + FontStyle.Underline)
        Else
            lbHeader.Font = ucControls.GetOrUpdateFont(font_Underline, font_Value.Name, font_Value.Size, FontStyle.Underline)
        End If
        If MyBase.DesignMode Then
            ' With the caption on top the height is 40 and the editor fills the lower half (Top
            ' 20, Height 20); a stored width of 0 gives 360.
            If _ValueCaptionOnTop Then
                MyBase.Height = 40
                MyBase.Width = IIf(_ValueWidth = 0, 360, _ValueWidth)
                txtValue.Left = 0
                txtValue.Top = MyBase.Height / 2
                txtValue.Height = MyBase.Height / 2
                txtValue.Width = MyBase.Width
                lbHeader.Width = MyBase.Width
            ElseIf Not _ValueCaptionVisible Then
                MyBase.Height = 20
                MyBase.Width = IIf(_ValueWidth = 0, 360, _ValueWidth)
                txtValue.Left = 0
                txtValue.Top = 0
                txtValue.Height = MyBase.Height
                txtValue.Width = MyBase.Width
                lbHeader.Width = MyBase.Width
            Else
                MyBase.Height = 20
                lbHeader.Width = 130
                lbHeader.Height = MyBase.Height - 5
                txtValue.Height = MyBase.Height
                txtValue.Left = lbHeader.Width
                txtValue.Top = 0
                txtValue.Width = 230
                If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                    MyBase.Width = lbHeader.Width + txtValue.Width
                Else
                    MyBase.Width = 360
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Without a ValuePressTab handler, normal Tab navigation runs and the flag is set so
    ''' Validating can jump to the save button. Otherwise the event is raised and the key is
    ''' reported as handled.
    ''' </summary>
    Protected Overloads Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        If CType(txtValue.Parent, ucPathChooser).ValuePressTabEvent Is Nothing Then
            ProcessTabKey = MyBase.ProcessTabKey(forward)
            _bolPressTab = True
        Else
            RaiseEvent ValuePressTab(forward)
            ProcessTabKey = True
        End If
    End Function
    ''' <summary>
    ''' Searches the whole form tree for bSpeichern and acts only if that button is enabled. It then
    ''' follows ActiveControl down to the innermost focused control. Focus stays put if that
    ''' control's type is in the listed input controls, or if some level has no ActiveControl
    ''' property; otherwise the button gets focus.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef frm)
        If (frm.Controls.Find("bSpeichern", True).Length <> 0) Then
            If Not frm.Controls.Find("bSpeichern", True)(0).Enabled = False Then
                Dim SourceControl As Object = frm.ActiveControl
                Do
                    If Not SourceControl.GetType.GetProperty("ActiveControl") Is Nothing Then
                        If Not IsNothing(SourceControl.activecontrol) Then
                            SourceControl = SourceControl.activecontrol
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Sub
                    End If
                Loop
                Select Case SourceControl.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        '32.882 Speicherbutton nach Verlassen per Focus direkt anspringen
                        frm.Controls.Find("bSpeichern", True)(0).Focus()
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clearing the error text keeps the editor from showing an error message for an invalid value.
    ''' </summary>
    Private Sub txtValue_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtValue.InvalidValue
        e.ErrorText = ""
    End Sub
    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        ' The caption style follows the text, so a required field loses its bold caption once filled.
        SetSizeValue()
    End Sub
    ''' <summary>
    ''' Clicking the caption opens the same dialog as a double-click, subject to the same lock and
    ''' enabled checks in PressCtrl.
    ''' </summary>
    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub

    ''' <summary>
    ''' The context menu is attached after InitializeComponent because it needs txtValue and
    ''' lbHeader to exist.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

        ExtendWithContextMenu()

    End Sub

    ''' <summary>
    ''' Releases the cached fonts; ?. skips any that SetSizeValue never created.
    ''' </summary>
    Private Sub ucPathChooser_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        font_Value?.Dispose()
        font_Regular?.Dispose()
        font_Bold_underline?.Dispose()
        font_Underline?.Dispose()
    End Sub
    ''' <summary>
    ''' One menu is shared by the caption and the editor. The first three items must stay cut, copy
    ''' and paste, because ContextMenuOpening addresses them by index.
    ''' </summary>
    Public Sub ExtendWithContextMenu()

        Dim cm As New ContextMenuStrip()
        With cm.Items
            .Add(New ToolStripMenuItem() With {.Text = "Ausschneiden", .Name = "CUT"})
            .Add(New ToolStripMenuItem() With {.Text = "Kopieren", .Name = "COPY"})
            .Add(New ToolStripMenuItem() With {.Text = "Einfügen", .Name = "PASTE"})
            .Add(New ToolStripMenuItem() With {.Text = "ToolTip Editieren$", .Name = "TOOLTIP"})
            .Add(New ToolStripMenuItem() With {.Text = "Texte Editieren$", .Name = "CUST_STRING"})
            .Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})
        End With
        cm.RenderMode = ToolStripRenderMode.System
        AddHandler cm.Opening, AddressOf ContextMenuOpening
        AddHandler cm.ItemClicked, AddressOf ClickHandler
        Me.txtValue.ContextMenuStrip = cm
        Me.lbHeader.ContextMenuStrip = cm
    End Sub

    ''' <summary>
    ''' Cut and paste send keystrokes to the focused control, so the KeyPress lock rules also apply
    ''' to them. Copy takes the selection, or the whole text when nothing is selected, and leaves
    ''' the clipboard untouched when the text is empty.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")

            Case "COPY"
                Dim tmpText As String = If(Not String.IsNullOrEmpty(Me.txtValue.SelectedText), Me.txtValue.SelectedText, Me.txtValue.Text)
                If Not String.IsNullOrEmpty(tmpText) Then Clipboard.SetText(tmpText)

            Case "PASTE"
                SendKeys.Send("^(v)")

            ' The callback receives this control and a name: the container's name when the
            ' container's parent is a WidgetContainer, otherwise the parent form's name.
            Case "TOOLTIP"
                _FormToolTip.Invoke(Me, If(Not IsNothing(CObj(Me.Parent.GetContainerControl).parent) AndAlso CObj(Me.Parent.GetContainerControl).parent.GetType.Name = "WidgetContainer", CObj(Me.Parent.GetContainerControl).name, Me.ParentForm.Name))

            Case "CUST_STRING"
                _FormCustString.Invoke(Me, If(Not IsNothing(CObj(Me.Parent.GetContainerControl).parent) AndAlso CObj(Me.Parent.GetContainerControl).parent.GetType.Name = "WidgetContainer", CObj(Me.Parent.GetContainerControl).name, Me.ParentForm.Name))

            Case "HELP"
                _HelpSystem?.Invoke(Me, Me.ValueCaption)

        End Select
    End Sub

    ''' <summary>
    ''' For the caption, the edit items are hidden and the menu is cancelled when neither callback
    ''' is set. For the editor, the edit items show only when enabled. Cut then needs a selection
    ''' and no lock, copy needs a selection, and paste needs clipboard text and no lock.
    ''' </summary>
    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As CancelEventArgs)

        'cutoption is disabled when there's no textselected at the sourcecontrol
        If sender.sourcecontrol.name = lbHeader.Name Then
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = False
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = False
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = False
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If
        Else
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = _ValueEnabled
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = _ValueEnabled
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = _ValueEnabled
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

            If _ValueEnabled Then
                Dim selectednull As Boolean = String.IsNullOrEmpty(Me.txtValue.SelectedText)
                CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Enabled = Not selectednull And Not _ValueLock

                CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Enabled = Not selectednull

                Dim clipboardEmpty As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
                CType(Me.txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Enabled = Not clipboardEmpty And Not _ValueLock
            End If

            ' A disabled editor with neither callback set gets no menu at all, even though the
            ' HELP entry exists.
            If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If

        End If

    End Sub

End Class
