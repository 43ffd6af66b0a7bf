' A DevExpress user control that pairs a caption label with a text editor holding a folder path,
' which is filled from a folder browse dialog. The dialog opens on a caption click, on a
' double-click and on a lone Ctrl key release. Each layout or state property stores its field and
' then calls SetSizeValue, which rebuilds size, position and fonts from all fields together. The
' key handlers pass state through bolPressCtrl (KeyDown, KeyPress, KeyUp) and bolPressTab
' (ProcessTabKey, Validating). One context menu, shared by label and editor, offers clipboard
' commands and the host callbacks registered through ShowFormToolTip and ShowFormCustString.
Imports System.ComponentModel

Public Class ucPathChooser
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' ValuePressEnter and ValuePressTab replace the default Enter and Tab handling only while a
    ''' handler is attached; the handlers test the hidden event fields for Nothing.
    ''' </summary>
    Public Event ValuePressEnter()
    Public Event ValuePressCtrl()
    Public Event ValuePressTab(ByVal forward As Boolean)

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueCaptionVisible As Boolean = True
    Private _ValueLock As Boolean
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean
    ''' <summary>
    ''' Set when Ctrl+C, Ctrl+X or Ctrl+V arrives as a character, so the following Ctrl release does
    ''' not open the browse dialog; every KeyDown clears it.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Set after this control's own Tab processing, so that Validating can move focus to the save
    ''' button; Enter and GotFocus clear it.
    ''' </summary>
    Private bolPressTab As Boolean = False
    Private _ValueZoom As Integer = 100
    Private _FormToolTip As FormToolTip
    Private _FormCustString As FormCustString
    ''' <summary>
    ''' Host-supplied callbacks for the menu items "TOOLTIP" and "CUST_STRING"; while a callback is
    ''' Nothing, its item stays hidden.
    ''' </summary>
    Delegate Function FormToolTip(valueName As String, form As String) As Boolean
    Delegate Function FormCustString(Ctrl As Object, valueName As String, form As String) As Boolean

    ''' <summary>
    ''' Passing Nothing hides the menu item again, because ContextMenuOpening tests the stored
    ''' delegate each time the menu opens.
    ''' </summary>
    Public Sub ShowFormToolTip(compare As FormToolTip)
        _FormToolTip = compare
    End Sub

    Public Sub ShowFormCustString(compare As FormCustString)
        _FormCustString = compare
    End Sub

    <DefaultValue("")>
    <Browsable(False)>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(ByVal value As DevExpress.Utils.SuperToolTip)
            ' The same tip goes on both caption and editor, so hovering either one shows it.
            Me.lbHeader.SuperTip = value
            Me.txtValue.SuperTip = value
        End Set
    End Property

    <ComponentModel.DefaultValue(False)>
    Public Property ValueCaptionOnTop As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            _ValueCaptionOnTop = value
            ' Caption on top implies a visible caption, and hiding the caption clears on-top in
            ' ValueCaptionVisible, so both flags never end up as on-top but hidden.
            If _ValueCaptionOnTop Then _ValueCaptionVisible = True
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(0)>
    Public Property ValueWidth As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' A width is kept only in the stacked or caption-less layouts; side-by-side stores 0
            ' and takes its width from the zoom, so set the layout flags before ValueWidth.
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <ComponentModel.DefaultValue("Caption")>
    Public Property ValueCaption As String
        Get
            Return Me.lbHeader.Text
        End Get
        Set(value As String)
            Me.lbHeader.Text = value
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal value As Boolean)
            _ValueCaptionVisible = value
            If Not _ValueCaptionVisible Then
                _ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property

    <ComponentModel.DefaultValue("")>
    Public Property ValueCaptionToolTip As String
        Get
            Return Me.lbHeader.ToolTip
        End Get
        Set(value As String)
            Me.lbHeader.ToolTip = value
        End Set
    End Property

    <DefaultValue(100)>
    Public Property ValueZoom As Integer
        Get
            Return _ValueZoom
        End Get
        Set(value As Integer)
            ' A zoom of 60 or lower, where the size factor is no longer positive, falls back to 100.
            _ValueZoom = IIf(value <= 60, 100, value)
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(value As Boolean)
            _ValueEnabled = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(value As Boolean)
            _ValueRequired = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            _ValueLock = value
            ' The cast assumes the editor sits directly on this control; clearing TabStop on both
            ' lets Tab skip a locked chooser, and ReadOnly blocks typing while the key handlers
            ' also swallow edits.
            CType(Me.txtValue.Parent, ucPathChooser).TabStop = Not _ValueLock
            Me.txtValue.TabStop = Not _ValueLock
            Me._ValueLock = Me._ValueLock
            Me.txtValue.Properties.ReadOnly = _ValueLock
            SetSizeValue()
        End Set
    End Property

    <ComponentModel.DefaultValue("")>
    Public Property Value As String
        Get
            Return Me.txtValue.Text
        End Get
        Set(value As String)
            ' Nothing or empty becomes "", and the dialog is preselected with the same text so
            ' browsing starts at the current path.
            Me.txtValue.Text = IIf(String.IsNullOrEmpty(value), "", value)
            Me.dlgBrowse.SelectedPath = Me.txtValue.Text
            Me.SetSizeValue()
            ' The full path becomes the tooltip only when its best-fit width exceeds the editor
            ' width, which SetSizeValue has just set.
            Me.txtValue.ToolTip = IIf(Me.txtValue.CalcBestSize().Width > Me.txtValue.Width, value, "")
        End Set
    End Property

    ''' <summary>
    ''' A disabled chooser tries to switch its host into edit mode through the ribbon; an enabled
    ''' one opens the browse dialog.
    ''' </summary>
    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        Else
            Me.PressCtrl()
        End If
    End Sub

    Private Sub SetPressOnBearbeiten()
        ' Only the listed application product names go on to the ribbon search; any other product
        ' returns at once.
        Select Case Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB" : GoTo weiter
            Case Else : Exit Sub
        End Select
weiter:
        Dim objRibbonBarItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing

        ' Inside a user control, a wizard page or a ribbon form in the named MDI workspace, the
        ' container's child controls are searched for a RibbonControl; otherwise the top-level
        ' form's ribbon is used. The calls are late bound on Object.
        Dim objFrm As Object = Parent.GetContainerControl()
        If objFrm.GetType().BaseType.Name = "XtraUserControl" OrElse objFrm.GetType().BaseType.Name = "BaseWizzardPage" OrElse (objFrm.GetType().BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType().BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
            For i = 0 To objFrm.controls.count - 1
                Dim objCtrl As Object = objFrm.controls(i)
                If objCtrl.GetType().Name = "RibbonControl" Then
                    objRibbonBarItems = objFrm.controls(i).manager.items : Exit For
                End If
            Next
        Else
            objFrm = txtValue.TopLevelControl
            If objFrm.GetType().BaseType.Name = "RibbonForm" Then
                objRibbonBarItems = objFrm.ribbon.manager.items
            ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso objFrm.GetType().BaseType.Name = "XtraForm" Then
                objFrm = Me.Parent.GetContainerControl()
                If objFrm.GetType().BaseType.Name = "RibbonForm" Then
                    objRibbonBarItems = objFrm.ribbon.manager.items
                End If
            End If
        End If
        ' Without a ribbon there is nothing to click, so the double-click does nothing.
        If objRibbonBarItems Is Nothing Then Exit Sub

        ' Every item named bbiBearbeiten is clicked; once one is disabled after its click, the
        ' loop stops and, if the chooser is now enabled and unlocked, focus returns to the editor
        ' through BeginInvoke, after the click handling has finished.
        For i = 0 To objRibbonBarItems.Count - 1
            If objRibbonBarItems(i).Name = "bbiBearbeiten" Then
                objRibbonBarItems(i).PerformClick()
                If Not objRibbonBarItems(i).Enabled Then
                    If Me._ValueEnabled And Not _ValueLock Then
                        objFrm.BeginInvoke(New Action(Sub()
                                                          Me.txtValue.Focus()
                                                      End Sub))
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Entering a disabled editor moves focus to the label, so no text can be typed there.
    ''' </summary>
    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        Me.bolPressTab = False
        If Not _ValueEnabled Then
            Me.lbHeader.Focus()
        End If
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        Select Case Application.ProductName
            Case "WfpDispTrans", "WfpMMKarton", "WfpNGMMKarton", "ObneZoHBF" : GoTo weiter
        End Select

weiter:
        ' Focus always clears the pending Tab flag and selects the whole path, so typing replaces
        ' it.
        Me.bolPressTab = False
        Me.txtValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        ' Enter is swallowed unless locked. With no ValuePressEnter handler a Tab is sent to move
        ' on, even when locked; with a handler the event is raised only when unlocked.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Dim blnSendTab As Boolean = True
            If Not _ValueLock Then
                e.Handled = True
            End If
            If blnSendTab Then
                If CType(txtValue.Parent, ucPathChooser).ValuePressEnterEvent Is Nothing Then
                    System.Windows.Forms.SendKeys.Send("{TAB}")
                Else
                    If Not _ValueLock Then
                        RaiseEvent ValuePressEnter()
                    End If
                End If
            End If
        Else
            ' Character codes 3, 24 and 22 are Ctrl+C, Ctrl+X and Ctrl+V. Copy is always allowed,
            ' while cut, paste and every other character are swallowed when locked.
            Select Case e.KeyChar
                Case ChrW(3)
                    bolPressCtrl = True
                Case ChrW(24)
                    If _ValueLock Then
                        e.Handled = True
                    Else
                        bolPressCtrl = True
                    End If
                Case ChrW(22)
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
        End If
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
        ' Delete produces no KeyPress character, so it is blocked here for a locked chooser.
        If e.KeyCode = Keys.Delete Then
            If _ValueLock Then
                e.Handled = True
            End If
        End If
        ' Trace for Ctrl+C: Ctrl down clears the flag, C down clears it, KeyPress code 3 sets it,
        ' and Ctrl up sees it set, so no dialog opens. A lone Ctrl, or Ctrl+A (code 1, the else
        ' case), leaves it clear and opens the dialog.
        bolPressCtrl = False
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        If Not bolPressCtrl AndAlso e.KeyCode = Keys.ControlKey Then
            PressCtrl()
        End If
    End Sub

    ''' <summary>
    ''' Only a Tab handled by this control's ProcessTabKey leads here to the save-button focus, and
    ''' only while unlocked.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        If Not _ValueLock Then
            If bolPressTab Then
                SetFocusOnSpeichern(txtValue.TopLevelControl)
                bolPressTab = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps the text. The path is written to Text directly, bypassing the Value setter,
    ''' so tooltip and caption style are not recomputed here.
    ''' </summary>
    Private Sub PressCtrl()
        If _ValueLock = False And _ValueEnabled = True Then
            If Me.dlgBrowse.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtValue.Text = dlgBrowse.SelectedPath
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stacked and caption-less layouts adopt the new width as ValueWidth; side-by-side resets it
    ''' to 0. Width changes inside SetSizeValue can raise Resize again.
    ''' </summary>
    Private Sub ucPathChooser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
            _ValueWidth = Me.Width
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub

    ''' <summary>
    ''' Sizes scale linearly with zoom. At 100 every factor is 1: height 20, label 130, editor 230
    ''' at left 130, total width 360. At 120: height 20*1.5=30, label 130*1.27≈165, editor 276,
    ''' width 432.
    ''' </summary>
    Private Sub SetSizeValue()
        If _ValueCaptionOnTop Then
            ' Stacked layout: double height with the caption on the upper half and the editor on
            ' the lower half; a ValueWidth of 0 falls back to 360.
            Me.Height = 20.0 * 2 * (1.0 + 2.5 * (_ValueZoom - 100) / 100)
            Me.Width = IIf(_ValueWidth = 0, 360, _ValueWidth)
            Me.txtValue.Left = 0
            Me.txtValue.Top = Me.Height / 2
            Me.txtValue.Height = Me.Height / 2
            Me.txtValue.Width = Me.Width
            Me.lbHeader.Width = Me.Width
        ElseIf Not _ValueCaptionVisible Then
            ' Without a caption the editor fills the whole control at single height.
            Me.Height = 20.0 * (1.0 + 2.5 * (_ValueZoom - 100) / 100)
            Me.Width = IIf(_ValueWidth = 0, 360, _ValueWidth)
            Me.txtValue.Left = 0
            Me.txtValue.Top = 0
            Me.txtValue.Height = Me.Height
            Me.txtValue.Width = Me.Width
            Me.lbHeader.Width = Me.Width
        Else
            Me.Height = 20.0 * (1.0 + 2.5 * (_ValueZoom - 100) / 100)
            Me.lbHeader.Width = 130.0 * (1.0 + 1.35 * (_ValueZoom - 100) / 100)
            Me.lbHeader.Height = Me.Height - 5
            Me.txtValue.Height = Me.Height
            Me.txtValue.Left = Me.lbHeader.Width
            Me.txtValue.Top = 0
            Me.txtValue.Width = 230.0 * (1.0 + (_ValueZoom - 100) / 100)
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                Me.Width = Me.lbHeader.Width + Me.txtValue.Width
            Else
                Me.Width = 360.0 * (1.0 + (_ValueZoom - 100) / 100)
            End If
        End If

        ' The editor font grows by 2.5 and the caption font by 1.3 per unit of zoom change, e.g.
        ' at 120: 8.25*1.5=12.375 and 8.25*1.26≈10.4; the caption reuses the editor's font name.
        Me.txtValue.Font = New Font(Me.txtValue.Font.Name, 8.25 * (1.0 + 2.5 * (_ValueZoom - 100) / 100))
        Me.lbHeader.Font = New Font(Me.txtValue.Font.Name, 8.25 * (1.0 + 1.3 * (_ValueZoom - 100) / 100))
        ' The caption is plain when disabled or locked. Otherwise it is underlined as the
        ' clickable browse trigger, and also bold when required with an empty path.
        If Not _ValueEnabled Or _ValueLock Then
            Me.lbHeader.Font = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Regular)
        Else
            If _ValueRequired And Me.txtValue.Text = "" Then
                Me.lbHeader.Font = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Bold Or FontStyle.Underline)
            Else
                Me.lbHeader.Font = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Underline)
            End If
        End If
    End Sub

    ''' <summary>
    ''' With a ValuePressTab handler the key counts as handled and focus stays put; otherwise the
    ''' default move runs and marks the Tab for Validating.
    ''' </summary>
    Protected Overrides Function [ProcessTabKey](ByVal pForward As Boolean) As Boolean
        If CType(txtValue.Parent, ucPathChooser).ValuePressTabEvent IsNot Nothing Then
            RaiseEvent ValuePressTab(pForward)
            Return True
        Else
            ProcessTabKey = MyBase.ProcessTabKey(pForward)
            bolPressTab = True
        End If
    End Function

    ''' <summary>
    ''' Runs only when the form holds an enabled control named bSpeichern, found recursively;
    ''' ActiveControl is followed down to the innermost control, and the listed input controls keep
    ''' focus.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef pFrmByReff As Object)
        Dim frmActObject As Object = Nothing

        If pFrmByReff.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If pFrmByReff.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub

        frmActObject = pFrmByReff.ActiveControl

        While True
            ' A level without an ActiveControl property ends the search without moving focus.
            If frmActObject.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
            If IsNothing(frmActObject.activecontrol) Then Exit While
            frmActObject = frmActObject.activecontrol
        End While

        Select Case frmActObject.GetType().Name
            'nicht machen
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser",
                 "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                Exit Sub
            Case Else
                pFrmByReff.Controls.Find("bSpeichern", True)(0).Focus()
                Exit Sub
        End Select
    End Sub

    Private Sub txtValue_InvalidValue(sender As Object, e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles txtValue.InvalidValue
        ' A blank error text suppresses the editor's invalid-value message.
        e.ErrorText = ""
    End Sub

    ''' <summary>
    ''' A caption click browses like a double-click, subject to the same lock and enabled checks.
    ''' </summary>
    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        ExtendWithContextMenu() '--> Call
    End Sub

    ''' <summary>
    ''' One menu serves both controls. ContextMenuOpening reads the first three items by index 0 to
    ''' 2, so their order must stay; the others are found by name.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim cms As ContextMenuStrip = New ContextMenuStrip
        cms.Items.Add(New ToolStripMenuItem With {.Text = "Ausschneiden", .Name = "CUT"}) '--> caption of menu item 1
        cms.Items.Add(New ToolStripMenuItem With {.Text = "Kopieren", .Name = "COPY"}) '--> caption of menu item 2
        cms.Items.Add(New ToolStripMenuItem With {.Text = "Einfügen", .Name = "PASTE"}) '--> caption of menu item 3
        cms.Items.Add(New ToolStripMenuItem With {.Text = "ToolTip Editieren$", .Name = "TOOLTIP"}) '--> caption of menu item 4
        cms.Items.Add(New ToolStripMenuItem With {.Text = "Texte Editieren$", .Name = "CUST_STRING"}) '--> caption of menu item 5
        cms.RenderMode = ToolStripRenderMode.System
        AddHandler cms.Opening, AddressOf ContextMenuOpening
        AddHandler cms.ItemClicked, AddressOf ClickHandler

        ' Add the created menu to the text box and the caption
        txtValue.ContextMenuStrip = cms
        lbHeader.ContextMenuStrip = cms
    End Sub

    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name.ToString
            ' The shortcuts are sent as keystrokes, so KeyPress applies the lock rules to them as
            ' to typed keys.
            Case "CUT" : SendKeys.Send("^(x)")
            Case "COPY" : SendKeys.Send("^(c)")
            Case "PASTE" : SendKeys.Send("^(v)")
            ' The form argument is the container's name when its parent is a WidgetContainer;
            ' otherwise it is the parent form's name.
            Case "TOOLTIP" : _FormToolTip(Me.Name, If(Not IsNothing(CObj(Parent.GetContainerControl()).parent) AndAlso CObj(Parent.GetContainerControl()).parent.GetType().Name = "WidgetContainer", CObj(Parent.GetContainerControl()).name, ParentForm.Name))
            Case "CUST_STRING" : _FormCustString(Me, Me.Name, If(Not IsNothing(CObj(Parent.GetContainerControl()).parent) AndAlso CObj(Parent.GetContainerControl()).parent.GetType().Name = "WidgetContainer", CObj(Parent.GetContainerControl()).name, ParentForm.Name))
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        ' On the caption only the registered callbacks show, and the menu is cancelled when
        ' neither is set.
        Select Case sender.sourcecontrol.name
            Case lbHeader.Name
                lbHeader.ContextMenuStrip.Items(0).Visible = False
                lbHeader.ContextMenuStrip.Items(1).Visible = False
                lbHeader.ContextMenuStrip.Items(2).Visible = False
                lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
                lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
                If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                    e.Cancel = True
                End If
            Case Else
                ' In the editor the clipboard items show only while enabled: cut needs a selection
                ' and no lock, copy needs a selection, paste needs clipboard text and no lock.
                txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
                txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled
                txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled
                txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
                txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
                If Me._ValueEnabled Then
                    Dim cut_copy As Boolean = txtValue.SelectedText = String.Empty '--> empty selection when no text is selected in the text box
                    txtValue.ContextMenuStrip.Items(0).Enabled = If((cut_copy = False) And (Not _ValueLock), True, False) '--> if no text is selected, cut menu item is disabled
                    txtValue.ContextMenuStrip.Items(1).Enabled = If(cut_copy, False, True) '--> if no text is selected, copy menu item is disabled
                    Dim paste As Boolean = Windows.Forms.Clipboard.GetText = "" '--> check whether clipboard is empty
                    txtValue.ContextMenuStrip.Items(2).Enabled = If(paste = False And _ValueLock = False, True, False) '--> enabled or disabled the menu item based on the clipboard content
                End If
                ' A disabled chooser with no callbacks would show an empty menu, so opening is
                ' cancelled.
                If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                    e.Cancel = True
                End If
        End Select
    End Sub

End Class
