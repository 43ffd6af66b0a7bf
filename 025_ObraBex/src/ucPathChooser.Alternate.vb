' A DevExpress user control that pairs a caption label with a text editor holding a file or folder
' path. Double-clicking the editor, clicking the caption, or tapping Ctrl on its own opens an
' OpenFileDialog or the dlgBrowse folder browser, depending on ValueFileDialog, and writes the
' chosen path into the editor. Most property setters store a backing field and then call
' SetSizeValue, which restyles the caption font and, only in design mode, lays out the caption and
' editor. The key handlers share bolPressCtrl and _bolPressTab: the first tells a bare Ctrl tap
' from a shortcut, and the second moves focus to a save button after Tab. A context menu built in
' the constructor offers clipboard actions plus tooltip, text and help callbacks, which callers
' register through the Show* methods.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Public Class ucPathChooser

    Inherits XtraUserControl

    ''' <summary>
    ''' Raised on Enter only when a handler is attached and the value is not locked; with no handler
    ''' attached, Enter is turned into Tab instead.
    ''' </summary>
    Public Event ValuePressEnter()
    Public Event ValuePressCtrl()
    ''' <summary>
    ''' When a handler is attached, ProcessTabKey raises this instead of moving focus itself, and
    ''' reports the key as handled.
    ''' </summary>
    Public Event ValuePressTab(ByVal forward As Boolean)

    ''' <summary>
    ''' The Show* methods only store callbacks. The context menu shows the tooltip and text items
    ''' only while the matching callback is set, and HELP is invoked only when its callback is not
    ''' Nothing.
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

    <DefaultValue("")>
    <Browsable(False)>
    Public WriteOnly Property ValueSuperTip As SuperToolTip
        Set(value As SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop As Boolean
        Get
            ValueCaptionOnTop = _ValueCaptionOnTop
        End Get
        Set(value As Boolean)
            _ValueCaptionOnTop = value
            ' Turning caption-on-top on forces the caption visible, and ValueCaptionVisible's
            ' setter does the reverse, so the pair never ends up on top yet hidden.
            If _ValueCaptionOnTop = True Then
                _ValueCaptionVisible = True
            End If
            Call SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueFileDialog As Boolean
        Get
            ValueFileDialog = _ValueFileDialog
        End Get
        Set(value As Boolean)
            ' True makes PressCtrl show an OpenFileDialog; False makes it use the dlgBrowse folder
            ' browser.
            _ValueFileDialog = value
            Call SetSizeValue()
        End Set
    End Property

    Public Property ValueFileDialogFilter As String
        Get
            ValueFileDialogFilter = _ValueFileDialogFilter
        End Get
        Set(value As String)
            ' Only the extension part is stored; PressCtrl builds the full filter from it, so
            ' ".pdf" becomes "Datei (.pdf)|*.pdf".
            _ValueFileDialogFilter = value
        End Set
    End Property

    <DefaultValue(0)>
    Public Property ValueWidth As Integer
        Get
            ValueWidth = _ValueWidth
        End Get
        Set(value As Integer)
            ' An explicit width is kept only when the editor spans the whole control, that is,
            ' when the caption is on top or hidden; beside a side caption it resets to 0. The test
            ' reads the caption flags as they are at that moment, so the order in which these
            ' properties are set matters.
            If _ValueCaptionOnTop = True Or _ValueCaptionVisible = False Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            Call SetSizeValue()
        End Set
    End Property

    <DefaultValue("Caption")>
    Public Property ValueCaption As String
        Get
            ValueCaption = lbHeader.Text
        End Get
        Set(value As String)
            lbHeader.Text = value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueCaptionVisible As Boolean
        Get
            ValueCaptionVisible = _ValueCaptionVisible
        End Get
        Set(value As Boolean)
            _ValueCaptionVisible = value
            ' Hiding the caption also clears caption-on-top, which keeps the two flags consistent
            ' with the ValueCaptionOnTop setter.
            If _ValueCaptionVisible = False Then
                _ValueCaptionOnTop = False
            End If
            Call SetSizeValue()
        End Set
    End Property


    <DefaultValue("")>
    Public Property ValueCaptionToolTip As String
        Get
            ValueCaptionToolTip = lbHeader.ToolTip
        End Get
        Set(value As String)
            lbHeader.ToolTip = value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            ValueEnabled = _ValueEnabled
        End Get
        Set(value As Boolean)
            ' While disabled, entering the editor hands focus to the caption, double-click calls
            ' SetPressOnBearbeiten instead of opening a dialog, and the caption is drawn regular.
            _ValueEnabled = value
            Call SetSizeValue()
        End Set
    End Property
    Dim _ValueEnabled As Boolean = True


    <DefaultValue(False)>
    Public Property ValueRequired As Boolean
        Get
            ValueRequired = _ValueRequired
        End Get
        Set(value As Boolean)
            ' Required only changes styling: SetSizeValue draws the caption bold and underlined
            ' while the value is empty.
            _ValueRequired = value
            Call SetSizeValue()
        End Set
    End Property
    Dim _ValueRequired As Boolean
    Dim _ValueCaptionVisible As Boolean = True

    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            ValueLock = _ValueLock
        End Get
        Set(value As Boolean)
            ' Locking takes this control and its editor out of the tab order and makes the editor
            ' read-only; the key handlers also swallow edits while locked.
            _ValueLock = value
            DirectCast(txtValue.Parent, ucPathChooser).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            _ValueLock = _ValueLock
            DirectCast(txtValue.Properties, RepositoryItem).ReadOnly = _ValueLock
            Call SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' Set by Ctrl+C, Ctrl+X or Ctrl+V in KeyPress and cleared on every KeyDown. Because of this,
    ''' releasing Ctrl opens the chooser only when no shortcut was typed since the last key went
    ''' down.
    ''' </summary>
    Private bolPressCtrl As Boolean

    Dim _ValueLock As Boolean = False
    Dim _ValueWidth As Integer = 0
    Dim _ValueCaptionOnTop As Boolean = False

    <DefaultValue("")>
    Public Property Value As String
        Get
            Value = txtValue.Text
        End Get
        Set(value As String)
            ' A null or empty input stores an empty string; SetSizeValue then runs so the required
            ' styling follows the new text.
            txtValue.Text = IIf(String.IsNullOrEmpty(value), "", value)
            Call SetSizeValue()
            ' The full path becomes the editor's tooltip only when its best-fit width is wider
            ' than the editor, for example a 300-pixel path in a 230-pixel editor; otherwise the
            ' tooltip is cleared.
            txtValue.ToolTip = IIf(txtValue.CalcBestSize.Width > txtValue.Width, value, "")
        End Set
    End Property

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles txtValue.DoubleClick
        ' A disabled control opens no dialog on double-click; it tries the host's ribbon instead.
        If _ValueEnabled = False Then
            Call SetPressOnBearbeiten()
        Else
            Call PressCtrl()
        End If
    End Sub

    Private Sub SetPressOnBearbeiten()

        ' Acts only for the product names listed below. It finds the ribbon items of the hosting
        ' form and clicks the item named bbiBearbeiten.
        Dim appName As String = Application.ProductName

        Select Case appName
            Case "VallevelPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "VallevelPro NG PHA", "MidetorGenResDB"

                Dim rbi As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing

                ' The host is identified by base type names. For a user control or wizard page
                ' container, or a ribbon form whose top-level form is F_MdiArbeitsbereich, the
                ' ribbon is searched among the container's direct children. Otherwise the
                ' top-level ribbon form's own ribbon is used.
                Dim t As Object = Me.Parent.GetContainerControl
                If t.GetType.BaseType.Name = "XtraUserControl" OrElse t.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                (t.GetType.BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For i As Integer = 0 To t.controls.count - 1
                        If t.controls(i).GetType.Name = "RibbonControl" Then
                            rbi = t.controls(i).manager.items
                            Exit For
                        End If
                    Next
                Else
                    t = txtValue.TopLevelControl
                    If t.GetType.BaseType.Name = "RibbonForm" Then
                        rbi = t.ribbon.manager.items

                    ElseIf Application.ProductName = "VallevelPro NG PHA" AndAlso t.GetType.BaseType.Name = "XtraForm" Then
                        t = Me.Parent.GetContainerControl
                        If t.GetType.BaseType.Name = "RibbonForm" Then
                            rbi = t.ribbon.manager.items
                        End If

                    End If
                End If

                ' When no ribbon was found, the double-click does nothing.
                If Not rbi Is Nothing Then
                    For i As Integer = 0 To rbi.Count - 1
                        If rbi.Item(i).Name = "bbiBearbeiten" Then
                            rbi.Item(i).PerformClick()
                            ' The search stops at the first bbiBearbeiten whose click leaves it
                            ' disabled. _ValueEnabled was False on entry, so focus is queued back
                            ' to the editor only if handling the click enabled this control;
                            ' BeginInvoke makes the focus apply after the click has finished.
                            If Not rbi.Item(i).Enabled Then
                                If _ValueEnabled = True And _ValueLock = False Then
                                    t.BeginInvoke(Sub()

                                                      txtValue.Focus()

                                                  End Sub)

                                End If

                                Exit Sub
                            End If
                        End If
                    Next
                End If
        End Select
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        ' Entering the editor resets the Tab flag, and a disabled control passes focus on to the
        ' caption label.
        _bolPressTab = False
        If _ValueEnabled = False Then
            lbHeader.Focus()
        End If
    End Sub

    Dim _bolPressTab As Boolean = False
    Dim _ValueFileDialog As Boolean = False
    Dim _ValueFileDialogFilter As String = ""
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus
        Select Case Application.ProductName
            Case "MidetorDispTrans", "MidetorMMKarton", "MidetorNGMMKarton", "ObneZoHBF"

        End Select
        _bolPressTab = False
        ' The whole path is selected on focus, so typing replaces it.
        txtValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
        ' Enter is swallowed while unlocked. A VB event's delegate is Nothing when no handler is
        ' attached, and in that case Enter is sent on as Tab through SendKeys.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If _ValueLock = False Then
                e.Handled = True
            End If
            If DirectCast(txtValue.Parent, ucPathChooser).ValuePressEnterEvent Is Nothing Then
                SendKeys.Send("{TAB}")
            Else
                If _ValueLock = False Then
                    RaiseEvent ValuePressEnter()
                End If
            End If
        Else
            ' Ctrl+C, Ctrl+X and Ctrl+V arrive as the control characters 3, 24 and 22 and set
            ' bolPressCtrl. While locked, cut, paste and every other character are swallowed, but
            ' copy still works.
            Select Case e.KeyChar
                Case ChrW(3) 'Keys.Control + Keys.C:
                    bolPressCtrl = True
                Case ChrW(24) 'Keys.Control + Keys.X:
                    If _ValueLock = True Then e.Handled = True : Exit Sub
                    bolPressCtrl = True
                Case ChrW(22) 'Keys.Control + Keys.V:
                    If _ValueLock = True Then e.Handled = True : Exit Sub
                    bolPressCtrl = True
                Case Else
                    If _ValueLock = True Then e.Handled = True : Exit Sub
            End Select
        End If
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
        ' Delete produces no KeyPress, so it is blocked here while locked. Every key going down
        ' clears bolPressCtrl.
        If e.KeyCode = Keys.Delete AndAlso _ValueLock = True Then e.Handled = True
        bolPressCtrl = False
    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtValue.KeyUp
        ' Releasing the Ctrl key with no shortcut typed since the last key went down opens the
        ' chooser.
        If bolPressCtrl = False AndAlso e.KeyCode = Keys.ControlKey Then PressCtrl()
    End Sub

    Private Sub txtValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        ' After a Tab handled by normal navigation (see ProcessTabKey), focus is moved to the
        ' form's save button. The flag is cleared so this happens only once per Tab.
        If _ValueLock = False AndAlso _bolPressTab Then Call SetFocusOnSpeichern(txtValue.TopLevelControl) : _bolPressTab = False
    End Sub

    Private Sub PressCtrl()
        ' Lock and disabled both suppress the dialogs.
        If _ValueLock = False And _ValueEnabled = True Then
            If ValueFileDialog Then
                Dim _dialog As New OpenFileDialog
                ' The file dialog starts in the directory part of the current value, so a value of
                ' X\Y\a.pdf starts the dialog in X\Y.
                If Value <> "" Then _dialog.InitialDirectory = Path.GetDirectoryName(Value)
                If ValueFileDialogFilter <> "" Then _dialog.Filter = "Datei (" & ValueFileDialogFilter & ")|*" & ValueFileDialogFilter
                ' Cancelling leaves the value unchanged; only OK writes the chosen file name.
                If _dialog.ShowDialog() = DialogResult.OK Then txtValue.Text = _dialog.FileName
                _dialog.Dispose()
            Else
                ' dlgBrowse is a field kept between calls. It starts at the current text only when
                ' a value exists, so otherwise it keeps the last selected folder.
                If Value <> "" Then dlgBrowse.SelectedPath = txtValue.Text
                If dlgBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then txtValue.Text = dlgBrowse.SelectedPath
            End If
        End If
    End Sub

    Private Sub ucPathChooser_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Resize sets _ValueWidth directly without going through the ValueWidth setter: it takes
        ' the current width in the full-width layouts and 0 otherwise.
        If _ValueCaptionOnTop = True Or _ValueCaptionVisible = False Then
            _ValueWidth = Me.Width
        Else
            _ValueWidth = 0
        End If
        Call SetSizeValue()
    End Sub

    Private Sub SetSizeValue()
        ' Both fonts are rebuilt at 8.25 points from the editor's font name on every call. The
        ' caption is then drawn regular when disabled or locked, bold and underlined when required
        ' and empty, and underlined otherwise.
        txtValue.Font = New Drawing.Font(txtValue.Font.Name, 8.25)
        lbHeader.Font = New Drawing.Font(txtValue.Font.Name, 8.25)
        If _ValueEnabled = False Or _ValueLock = True Then
            lbHeader.Font = New Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Regular)
        Else
            If _ValueRequired = True And txtValue.Text = "" Then
                lbHeader.Font = New Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold Or FontStyle.Underline)
            Else
                lbHeader.Font = New Drawing.Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Underline)
            End If
        End If

        ' Sizes and positions are set only in the designer; at run time the layout is left
        ' unchanged.
        If Me.DesignMode Then
            ' With the caption on top, the control is 40 high and the editor fills the lower half
            ' (top 20, height 20). The width is _ValueWidth, or 360 when that is 0.
            If _ValueCaptionOnTop = True Then
                Me.Height = 40
                Me.Width = IIf(_ValueWidth = 0, 360, _ValueWidth)
                txtValue.Left = 0
                txtValue.Top = Me.Height / 2
                txtValue.Height = Me.Height / 2
                txtValue.Width = Me.Width
                lbHeader.Width = Me.Width
            ElseIf Me._ValueCaptionVisible = False Then
                Me.Height = 20
                Me.Width = IIf(_ValueWidth = 0, 360, _ValueWidth)
                txtValue.Left = 0
                txtValue.Top = 0
                txtValue.Height = Me.Height
                txtValue.Width = Me.Width
                lbHeader.Width = Me.Width
            Else
                ' In the side-by-side layout, a 130-pixel caption sits beside a 230-pixel editor
                ' in a 360 by 20 control.
                Me.Height = 20
                lbHeader.Width = 130
                lbHeader.Height = Me.Height - 5
                txtValue.Height = Me.Height
                txtValue.Left = lbHeader.Width
                txtValue.Top = 0
                txtValue.Width = 230
                If _ValueCaptionOnTop = True Or _ValueCaptionVisible = False Then
                    Me.Width = lbHeader.Width + txtValue.Width
                Else
                    Me.Width = 360
                End If
            End If
        End If
    End Sub

    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        ' A ValuePressTab handler takes over navigation. Otherwise normal tab handling runs and
        ' _bolPressTab is set, so that Validating can then move focus to the save button.
        If (DirectCast(txtValue.Parent, ucPathChooser).ValuePressTabEvent IsNot Nothing) Then
            RaiseEvent ValuePressTab(forward)
            Return True
        Else
            ProcessTabKey = MyBase.ProcessTabKey(forward)
            _bolPressTab = True
        End If
    End Function

    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        ' Looks for a control named bSpeichern anywhere under f. If it is enabled, the code
        ' follows ActiveControl down to the innermost focused control and focuses bSpeichern,
        ' unless that control is one of the listed editor types, this type included. The method
        ' returns without acting if an object in the chain has no ActiveControl property.
        If f.Controls.Find("bSpeichern", True).Length <> 0 Then
            If f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then
                Dim s As Object = f.ActiveControl
                Do
                    If s.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
                    If IsNothing(s.activecontrol) Then Exit Do
                    s = s.activecontrol
                Loop
                Select Case s.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                        Exit Sub
                End Select
                f.Controls.Find("bSpeichern", True)(0).Focus()
            End If
        End If
    End Sub

    Private Sub txtValue_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtValue.InvalidValue
        ' The error text is blanked, so an invalid value raises no error message of its own here.
        e.ErrorText = ""
    End Sub



    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        ' Every edit reruns SetSizeValue, so the required styling tracks whether the text is
        ' empty.
        Call SetSizeValue()
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        ' Clicking the caption opens the same chooser as a double-click or a Ctrl tap.
        PressCtrl()
    End Sub

    Public Sub New()
        Me.InitializeComponent()
        ' The menu is attached after InitializeComponent so that txtValue and lbHeader already
        ' exist.
        Me.ExtendWithContextMenu()
    End Sub

    ''' <summary>
    ''' A single ContextMenuStrip is shared by the editor and the caption; ContextMenuOpening uses
    ''' SourceControl to tell them apart. Items 0 to 2 are read by index as cut, copy and paste, so
    ''' the order of the Add calls matters.
    ''' </summary>
    Sub ExtendWithContextMenu()

        ' Create a ContextMenuStrip control.
        Dim extContextMenu As New ContextMenuStrip()

        ' Add ToolStripMenuItem controls.
        extContextMenu.Items.Add(New ToolStripMenuItem() With {.Text = "Ausschneiden", .Name = "CUT"})
        extContextMenu.Items.Add(New ToolStripMenuItem() With {.Text = "Kopieren", .Name = "COPY"})
        extContextMenu.Items.Add(New ToolStripMenuItem() With {.Text = "Einfügen", .Name = "PASTE"})
        extContextMenu.Items.Add(New ToolStripMenuItem() With {.Text = "ToolTip Editieren$", .Name = "TOOLTIP"})
        extContextMenu.Items.Add(New ToolStripMenuItem() With {.Text = "Texte Editieren$", .Name = "CUST_STRING"})
        ' Only the HELP text is looked up through C_LocStrings; the other captions are fixed.
        extContextMenu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})

        extContextMenu.RenderMode = ToolStripRenderMode.System

        ' Handle the ContextMenuStrip control's Opening event.
        AddHandler extContextMenu.Opening, AddressOf ContextMenuOpening

        AddHandler extContextMenu.ItemClicked, AddressOf ClickHandler

        txtValue.ContextMenuStrip = extContextMenu
        lbHeader.ContextMenuStrip = extContextMenu
    End Sub

    Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        ' The clipboard items send the standard shortcuts to the focused control through SendKeys.
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' The tooltip and text callbacks get this control and a scope name. The scope name
                ' is the container's name when the container's parent is a WidgetContainer, and
                ' the parent form's name otherwise. These items are only visible while their
                ' callback is set.
                _FormToolTip.Invoke(Me, If(Not IsNothing(CType(Me.Parent.GetContainerControl, Object).parent) AndAlso CType(Me.Parent.GetContainerControl, Object).parent.GetType.Name = "WidgetContainer", CType(Me.Parent.GetContainerControl, Object).name, Me.ParentForm.Name))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, If((Not IsNothing(CType(Me.Parent.GetContainerControl, Object).parent)) AndAlso (CType(Me.Parent.GetContainerControl, Object).parent.GetType.Name = "WidgetContainer"), CType(Me.Parent.GetContainerControl, Object).name, Me.ParentForm.Name))
            Case "HELP"
                If Not IsNothing(_HelpSystem) Then _HelpSystem.Invoke(Me, Me.ValueCaption)
        End Select
    End Sub

    ' Handle the ContextMenuStrip control's Opening event.
    Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)

        ' Opened from the caption: the clipboard items are hidden, the callback items are shown
        ' according to what is registered, and the menu is cancelled when neither callback exists.
        If sender.sourcecontrol.name = lbHeader.Name Then
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = False
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = False
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = False
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(lbHeader.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                ' To prevent the ContextMenuStrip control from opening. 
                e.Cancel = True
            End If
        Else
            ' Opened from the editor: the clipboard items are visible only while the control is
            ' enabled.
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = _ValueEnabled
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = _ValueEnabled
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = _ValueEnabled
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            If _ValueEnabled = True Then
                ' Cut needs selected text and no lock, copy needs selected text, and paste needs
                ' non-empty clipboard text and no lock.
                Dim bolTextSelected As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
                CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Enabled = Not bolTextSelected And _ValueLock = False
                CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Enabled = Not bolTextSelected
                Dim bolTextNotEmpty As Boolean = String.IsNullOrEmpty(Clipboard.GetText)
                CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Enabled = Not bolTextNotEmpty And _ValueLock = False
            End If
            ' A disabled editor with no callbacks opens no menu. HELP is never hidden, so it shows
            ' whenever the menu does open.
            If _ValueEnabled = False And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                ' To prevent the ContextMenuStrip control from opening. 
                e.Cancel = True
            End If
        End If

    End Sub
End Class
