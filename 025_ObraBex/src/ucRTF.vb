' A DevExpress text editor (txtValue) sits inside a group control (gcValue) whose caption serves
' as the field label. Setting Value stores the text in txtValue.Tag as the accepted baseline. On
' validation, Valid compares that baseline with the current text and raises ValueChanged, and a
' handler can reject the edit through ValueCancel, which cancels validation. Caption styling flags
' a required field that is still empty. _bolPressTab and strKeyBoard pass Tab and captured key
' state between the focus, key and validation handlers. A custom context menu offers cut, copy and
' paste, plus tooltip, custom-string and help entries that only appear once the matching delegates
' are registered.
Partial Public Class ucRTF
#Region " Deklarationen "
    Public Event Text_Changed()
    <System.ComponentModel.Browsable(False)>
    Public Event ValueEditChanged()
    ''' <summary>
    ''' When ValuePressTab has subscribers, ProcessTabKey raises it instead of moving focus, so the
    ''' subscriber decides where focus goes.
    ''' </summary>
    Public Event ValuePressTab(ByVal forward As Boolean)
    ''' <summary>
    ''' Raised only from Valid, and only when the text differs from the baseline in txtValue.Tag; a
    ''' handler may call ValueCancel to reject the edit.
    ''' </summary>
    Public Event ValueChanged()
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    ''' <summary>
    ''' Set after default Tab navigation and consumed (reset) by either Validating handler, which
    ''' then tries to move focus to the save button.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Holds the key reported by ucKeyBoard.PressedKey when the editor loses focus; the next
    ''' GotFocus replays it with SendKeys and clears it, and while it is non-empty the Enter handler
    ''' does nothing.
    ''' </summary>
    Private strKeyBoard As String = ""
    Private _ValueLock As Boolean = False
    ''' <summary>
    ''' Reset to False just before ValueChanged is raised; ValueCancel sets it during that event to
    ''' reject the change.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' These delegates stay Nothing until the Show… methods are called, and a Nothing delegate
    ''' hides its context menu entry.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate
    ''' <summary>
    ''' True only while SetSizeValue assigns child sizes, so the Resize handler skips its work
    ''' during that window.
    ''' </summary>
    Private _isLayoutChanging As Boolean = False
    ''' <summary>
    ''' Owned by this control and disposed in the Disposed handler; font_Regular and font_Bold are
    ''' rebuilt to match font_Value's size.
    ''' </summary>
    Private font_Value As Font
    Private font_Regular As Font
    Private font_Bold As Font

#Region " Control Inhalt laden "
    ''' <summary>
    ''' Registering a delegate makes the TOOLTIP menu item visible; clicking it invokes the delegate
    ''' with this control and the parent form name.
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
#End Region
#End Region
#Region " Eigene Felder "
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(ByVal Value As DevExpress.Utils.SuperToolTip)
            txtValue.SuperTip = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueMaxLenght As Integer
        Get
            ' The cast exposes MaxLength on the editor's repository item; the setter writes
            ' through to the same object.
            Return CType(txtValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength
        End Get
        Set(ByVal Value As Integer)
            CType(txtValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue("")>
    Public Property Value As String
        Get
            Return txtValue.Text
        End Get
        Set(ByVal Value As String)
            ' The text is read back into Tag so the baseline matches exactly what the editor
            ' holds; a programmatic set therefore never makes Valid raise ValueChanged.
            txtValue.Text = Value
            txtValue.Tag = txtValue.Text
            ' Emptiness feeds the required-field highlight, so the caption style is recomputed
            ' after every set.
            SetFontValue()
        End Set
    End Property
    <System.ComponentModel.DefaultValue("")>
    <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As String
        Get
            ' Same value as Value but hidden from designer serialization, so only Value is
            ' persisted.
            Return Me.Value
        End Get
        Set(ByVal Value As String)
            Me.Value = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue("")>
    Public Property ValueCaption As String
        Get
            Return gcValue.Text
        End Get
        Set(ByVal Value As String)
            gcValue.Text = Value
            ' An empty caption hides both the caption and the border, so the editor shows bare;
            ' any non-empty text restores both.
            If Value = "" Then
                gcValue.ShowCaption = False
                gcValue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
            Else
                gcValue.ShowCaption = True
                gcValue.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Default
            End If
            gcValue.Refresh()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' The lock drops the tab stop at three levels: the outer ucRTF (txtValue's
            ' grandparent, via cast), the group control, and the editor itself, and it also makes
            ' the editor read-only.
            CType(txtValue.Parent.Parent, ucRTF).TabStop = Not _ValueLock
            CType(txtValue.Parent, DevExpress.XtraEditors.GroupControl).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueLongVisible As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal Value As Boolean)
            _ValueLongVisible = Value
            ' Changing it reruns SetSizeValue, which rebuilds the fonts and resizes the children.
            SetSizeValue()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueRequired As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal Value As Boolean)
            _ValueRequired = Value
            SetFontValue()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            _ValueEnabled = Value
            ' The editor itself is not disabled; ValueEnabled is enforced in KeyPress, Enter, the
            ' context menu and the double-click handler.
            SetFontValue()
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent() 'Dieser Aufruf ist für den Designer erforderlich.
        ' For two specific product names the custom context menu is never attached.
        Dim strProduct As String = Application.ProductName
        If strProduct <> "ObneZoSN" AndAlso strProduct <> "ObneZoBB" Then
            ExtendWithContextMenu()
        End If
    End Sub

    ''' <summary>
    ''' Releases the three fonts created by SetSizeValue when the control is disposed.
    ''' </summary>
    Private Sub ucRTF_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If Not font_Value Is Nothing Then
            font_Value.Dispose()
        End If
        If Not font_Regular Is Nothing Then
            font_Regular.Dispose()
        End If
        If Not font_Bold Is Nothing Then
            font_Bold.Dispose()
        End If
    End Sub

    Public Sub ExtendWithContextMenu()
        ' Item order matters: ContextMenuOpening addresses cut, copy and paste by index 0, 1 and
        ' 2, and the remaining items by Name; ClickHandler dispatches on Name.
        Dim contextMenu = New ContextMenuStrip()
        With contextMenu.Items
            .Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
            .Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
            .Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
            .Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
            .Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
            .Add(New ToolStripMenuItem With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})
        End With

        Dim strName As String = Application.ProductName
        If strName = "ObneZoNRW" Then
            contextMenu.RenderMode = ToolStripRenderMode.System
        End If

        AddHandler contextMenu.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf ClickHandler
        txtValue.ContextMenuStrip = contextMenu
    End Sub
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Cut is sent as a Ctrl+X keystroke, so it goes through the focused editor's own
                ' handling, including KeyPress.
                SendKeys.Send("^(x)")
            Case "COPY"
                ' With no selection the whole text is copied, e.g. text "abc" with nothing
                ' selected puts "abc" on the clipboard; if the text is empty too, the clipboard is
                ' left unchanged.
                Dim strText As String = IIf(String.IsNullOrEmpty(txtValue.SelectedText), txtValue.Text, txtValue.SelectedText)
                If String.IsNullOrEmpty(strText) Then
                Else
                    Clipboard.SetText(strText)
                End If
            Case "PASTE"
                ' Chr(22) is the Ctrl+V character; IsCorrect may rewrite the clipboard before the
                ' paste, and a False result skips the paste entirely.
                If IsCorrect(Chr(22)) Then
                    SendKeys.Send("^(v)")
                End If
            Case "TOOLTIP"
                ' These items are only visible when their delegate is set, so each invoke runs
                ' against a registered delegate.
                _FormToolTip.Invoke(Me, GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, GetParentFormName(Me))
            Case "HELP"
                _HelpSystem.Invoke(Me, ValueCaption)
        End Select
    End Sub
    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim strSource As Object = sender.sourcecontrol.name
        ' Cut and paste show only when ValueEnabled; copy also shows when AllowCopyContent is set,
        ' so a disabled field can still be copied from.
        CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Visible = _ValueEnabled
        CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Visible = _ValueEnabled OrElse AllowCopyContent
        CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Visible = _ValueEnabled
        CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
        CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items("HELP").Visible = Not IsNothing(_HelpSystem)
        If _ValueEnabled Then
            ' True when nothing is selected, so cut and copy are enabled only when there is a
            ' non-empty selection; cut and paste additionally require the field to be unlocked.
            Dim isTextSelected As Boolean = (String.IsNullOrEmpty(txtValue.SelectedText))
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(0).Enabled = Not isTextSelected And Not _ValueLock
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(1).Enabled = Not isTextSelected
            Dim isClipboardEmpty As Boolean = (String.IsNullOrEmpty(Clipboard.GetText()))
            CType(txtValue.ContextMenuStrip, ContextMenuStrip).Items(2).Enabled = Not isClipboardEmpty And Not _ValueLock
        End If
        ' The menu is cancelled when copying is not allowed, the field is disabled and neither the
        ' tooltip nor the custom-string delegate exists; a help delegate alone does not keep it
        ' open.
        If Not AllowCopyContent Then
            If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub txtValue_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        ' Double-clicking a disabled field tries to switch the form into edit mode by clicking the
        ' ribbon's bbiBearbeiten item.
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        End If
    End Sub
    ''' <summary>
    ''' Only for the listed products, this locates a ribbon item collection and clicks the item
    ''' named bbiBearbeiten. It first searches the container control's children for a RibbonControl,
    ''' then falls back to a top-level RibbonForm, then, for one product, the container, and finally
    ''' GetParentRibbon.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim objItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        Dim strProduct As String = Application.ProductName
        Select Case strProduct
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
                Dim objParent As Object = Me.Parent.GetContainerControl
                ' AndAlso binds tighter than OrElse, so the top-level type and name checks apply
                ' only to the RibbonForm alternative; a base type of XtraUserControl or
                ' BaseWizzardPage matches on its own.
                If objParent.GetType.BaseType.Name = "XtraUserControl" OrElse
                   objParent.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                   objParent.GetType.BaseType.Name = "RibbonForm" AndAlso
                   txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
                   txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich" Then
                    For lngI As Integer = 0 To objParent.controls.count - 1
                        If objParent.controls(lngI).GetType.Name = "RibbonControl" Then
                            objItems = objParent.controls(lngI).manager.items
                            Exit For
                        End If
                    Next

                Else
                    objParent = txtValue.TopLevelControl
                    If objParent.GetType.BaseType.Name = "RibbonForm" Then 'm05.07.13
                        objItems = objParent.ribbon.manager.items
                    ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso objParent.GetType.BaseType.Name = "XtraForm" Then
                        objParent = Me.Parent.GetContainerControl
                        If objParent.GetType.BaseType.Name = "RibbonForm" Then
                            objItems = objParent.ribbon.manager.items
                        End If
                    End If
                End If

                ' If none of the parent checks yields items, GetParentRibbon is tried; with no
                ' ribbon at all the method returns without clicking anything.
                If objItems Is Nothing Then
                    Dim objRibbon As DevExpress.XtraBars.Ribbon.RibbonControl = GetParentRibbon(Me)
                    If Not objRibbon Is Nothing Then
                        objItems = objRibbon.Manager.Items
                    End If
                    If objItems Is Nothing Then Exit Sub
                End If
                If Not objItems Is Nothing Then
                    For lngI As Integer = 0 To objItems.Count - 1
                        If objItems(lngI).Name = "bbiBearbeiten" Then
                            ' After the click, an item that has become disabled marks the end of
                            ' the search; if the field is now enabled and unlocked, focus is
                            ' posted with BeginInvoke so it runs after the click has finished
                            ' processing.
                            objItems(lngI).PerformClick()
                            If objItems(lngI).Enabled = False Then
                                If _ValueEnabled And Not _ValueLock Then
                                    objParent.BeginInvoke(DirectCast(Sub()
                                                                         txtValue.Focus()
                                                                     End Sub, Action))
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
        End Select
    End Sub
    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        ' Skipped while a captured key is waiting to be replayed; otherwise a disabled or locked
        ' editor hands focus to its group control so it cannot be typed into.
        If strKeyBoard = "" Then
            _bolPressTab = False
            If Not _ValueEnabled Or _ValueLock Then
                txtValue.Parent.Focus()
            End If
        End If
    End Sub
    Private Sub txtValue_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        ' A waiting key is replayed into the newly focused editor and then cleared, so it is sent
        ' only once.
        If strKeyBoard = "" Then
            Select Case Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
            End Select
            _bolPressTab = False
        Else
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub
    Private Sub txtValue_TextChanged(sender As Object, e As EventArgs) Handles txtValue.TextChanged
        RaiseEvent Text_Changed()
    End Sub
    ''' <summary>
    ''' The outer ucRTF's event delegate field is checked. With no ValuePressTab subscriber, the
    ''' default navigation runs and _bolPressTab is set for a later Validating. With a subscriber,
    ''' the event is raised and True is returned, so the base navigation never runs.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolNext As Boolean = True 'm06.06.13
        If CType(txtValue.Parent.Parent, ucRTF).ValuePressTabEvent Is Nothing Then
            If bolNext Then
                Dim bolResult As Boolean = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
                Return bolResult
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If bolNext Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        ' A Tab-driven leave redirects focus to the save button before the caption style is
        ' refreshed.
        If _bolPressTab Then
            SetFocusOnSpeichern(txtValue.TopLevelControl)
            _bolPressTab = False
        End If
        SetFontValue()
    End Sub
    ''' <summary>
    ''' Searches the whole form for a control named bSpeichern; if one is enabled, the ActiveControl
    ''' chain is walked down to the innermost focused control. Focus moves to the save button unless
    ''' that control is one of the listed input user controls, in which case focus stays.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef objRef As Object)
        If objRef.Controls.Find("bSpeichern", True).Length <> 0 AndAlso objRef.Controls.Find("bSpeichern", True)(0).Enabled <> False Then
            Dim objTmp As Object = objRef.ActiveControl
            Do
                ' Checked by reflection before the late-bound access, so an object without an
                ' ActiveControl property ends the method instead of throwing.
                If objTmp.GetType().GetProperty("ActiveControl") Is Nothing Then Exit Sub
                If IsNothing(objTmp.activecontrol) Then Exit Do
                objTmp = objTmp.activecontrol
            Loop

            Dim strUC As String = objTmp.GetType.Name
            Select Case strUC
                Case "ucRTF",
                    "ucDate",
                    "ucNumber",
                    "ucHelp",
                    "ucText",
                    "ucCheckbox",
                    "ucPathChooser",
                    "ucRTFRLP",
                    "ucDateGALBEVIK",
                    "ucNumberGALBEVIK",
                    "ucHelpGALBEVIK",
                    "ucTextGALBEVIK",
                    "ucCheckboxGALBEVIK"
                Case Else
                    objRef.Controls.Find("bSpeichern", True)(0).Focus()
            End Select
        End If
    End Sub
    Private Sub txtValue_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub
    Private Sub ucRTF_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not _isLayoutChanging Then
            Dim x As Single = getScaleFactor
            ' The group control follows the user control's size; the guard skips this while
            ' SetSizeValue is assigning child sizes.
            gcValue.Size = sender.Size
            SetSizeValue()
        End If
    End Sub

    Private Sub SetSizeValue()
        ' The editor font is obtained through ucControls.GetOrUpdateFont at a fixed 8.25 pt
        ' regular in the current font name; the regular and bold variants are recreated, disposing
        ' the old ones, only when missing or when their size differs from font_Value.
        txtValue.Font = ucControls.GetOrUpdateFont(font_Value, txtValue.Font.Name, 8.25F, FontStyle.Regular)
        If font_Regular Is Nothing OrElse font_Regular.Size <> font_Value.Size Then
            If Not font_Regular Is Nothing Then font_Regular.Dispose()
            If Not font_Bold Is Nothing Then font_Bold.Dispose()
            font_Regular = New Font(font_Value.Name, font_Value.Size, FontStyle.Regular)
            font_Bold = New Font(font_Value.Name, font_Value.Size, FontStyle.Bold)
        End If

        SetFontValue()
        ' The flag brackets the size assignments so any Resize they trigger does no layout work.
        _isLayoutChanging = True
        gcValue.Height = Me.Height
        gcValue.Width = Me.Width
        txtValue.Height = Me.Height
        txtValue.Width = Me.Width
        _isLayoutChanging = False
    End Sub
    Private Sub SetFontValue()
        ' The caption is highlighted only when the field is required, unlocked, enabled and empty:
        ' red text for two products, bold for all others. For example, typing "a" and validating
        ' restores the regular caption, because TextChanged alone does not recompute it.
        If _ValueRequired And Not _ValueLock And txtValue.Text = "" And _ValueEnabled Then
            Select Case Application.ProductName
                Case "WfpGALBEVIK", "WinforstProGALBEVIK"
                    gcValue.AppearanceCaption.ForeColor = Color.Red
                Case Else
                    gcValue.AppearanceCaption.Font = font_Bold
            End Select
        Else
            Select Case Application.ProductName
                Case "WfpGALBEVIK", "WinforstProGALBEVIK"
                    gcValue.AppearanceCaption.ForeColor = Color.Empty
                Case Else
                    gcValue.AppearanceCaption.Font = font_Regular
            End Select
        End If
    End Sub
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        ' If ucKeyBoard reports a pressed key, focus is pulled back to this control so GotFocus
        ' can replay the key into the editor.
        strKeyBoard = ucKeyBoard.PressedKey()
        If Not strKeyBoard = "" Then
            Me.Focus()
        End If
    End Sub
    Private Sub txtValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseMove
        ' A right-button drag that leaves the display area captures the mouse; MouseUp always
        ' releases the capture.
        If e.Button = MouseButtons.Right AndAlso txtValue.Capture = False Then
            If txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) = False Then
                txtValue.Capture = True
                Exit Sub
            End If
        End If
    End Sub
    Private Sub txtValue_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        'NG - TextValue2 sperren wenn im Feld taste zu Tab muss auf false
        If _ValueLock Or Not _ValueEnabled Then
            e.Handled = True
        End If
        Select Case e.KeyChar
            Case Chr(13) 'RETURN
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' For one product on one named form, Return in a blank field is turned into a
                    ' Tab so the cursor moves on instead of the character being accepted.
                    If Application.ProductName = "ObneZoNRW" AndAlso CType(txtValue.Parent.Parent, ucRTF).ParentForm.Name = "F_DFO_Lieferscheine" Then
                        If txtValue.Text.Trim = "" Then
                            e.Handled = True
                            SendKeys.Send("{TAB}")
                        End If
                    End If
                End If
            Case Chr(24)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
            Case Chr(3)
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' All other characters, including Ctrl+V (Chr(22)), go through IsCorrect, and
                    ' a rejected character is swallowed.
                    e.Handled = Not IsCorrect(e.KeyChar)
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Returns True for every product except one. For that product, Return, Backspace, Ctrl+C and
    ''' Ctrl+X always pass; typed characters must appear in the whitelist; and a paste whose
    ''' clipboard text contains any non-whitelisted character is filtered first.
    ''' </summary>
    Private Function IsCorrect(ByVal Value As String) As Boolean
        Dim bolCorrect As Boolean = True
        If Application.ProductName = "ObneZoNRW" Then
            If Value <> Convert.ToChar(13) AndAlso Value <> Convert.ToChar(8) AndAlso Value <> Convert.ToChar(3) AndAlso Value <> Convert.ToChar(24) Then
                Dim lstValid As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789ÄÖÜäöüß°^1!""§$%&/()=?{[]}\*+~'#-_:.;,|@€ "
                If Value = Convert.ToChar(22) Then
                    ' Filtering keeps CR and LF, turns tabs into spaces and drops anything else
                    ' off the list; e.g. "a<b" + Tab + "c" becomes "ab c" and replaces the
                    ' clipboard contents. If nothing survives, the paste is rejected.
                    If Not Clipboard.GetText.All(Function(c) lstValid.Contains(c)) Then
                        Value = Clipboard.GetText
                        Dim lstTmp As String = ""
                        For lngI As Integer = 1 To Len(Value)
                            Dim strTmp As String = Mid(Value, lngI, 1)
                            If strTmp = vbLf OrElse strTmp = vbCr Then
                                lstTmp += strTmp
                            ElseIf strTmp = vbTab Then
                                lstTmp += " "
                            Else
                                If lstValid.Contains(strTmp) Then
                                    lstTmp += strTmp
                                End If
                            End If
                        Next
                        If lstTmp = "" Then
                            bolCorrect = False
                        Else
                            Clipboard.SetText(lstTmp)
                        End If
                    End If
                Else
                    ' A single typed character is checked against the list, so "<" is rejected
                    ' while "a" passes.
                    bolCorrect = lstValid.Contains(Value)
                End If
            End If
        End If
        Return bolCorrect
    End Function
    Private Sub ucRTF_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        ' A rejected change cancels validation and keeps focus in the control; an accepted one
        ' consumes the Tab flag like the editor's Validating handler.
        If Not Valid() Then
            e.Cancel = True
        Else
            If _bolPressTab Then
                SetFocusOnSpeichern(txtValue.TopLevelControl)
                _bolPressTab = False
            End If
        End If
    End Sub
    Private Function Valid() As Boolean
        Dim bolValid As Boolean = True
        ' Tag holds the last accepted text; the comparison is late-bound because Tag is an Object.
        If txtValue.Tag <> txtValue.Text Then
            _ValueCancel = False
            ' Without subscribers the change is always accepted.
            If Not ValueChangedEvent Is Nothing Then
                RaiseEvent ValueChanged()
            End If
            bolValid = Not _ValueCancel
            ' Accepting moves the baseline, so the same text does not raise ValueChanged again.
            ' Example: Value = "A", user types "AB", and the handler calls ValueCancel; Valid
            ' returns False and Tag stays "A".
            If bolValid Then txtValue.Tag = txtValue.Text
        End If
        SetFontValue()
        Return bolValid
    End Function

    ''' <summary>
    ''' Only has an effect while a ValueChanged handler runs, since Valid resets the flag before
    ''' each raise.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub
#End Region

End Class
