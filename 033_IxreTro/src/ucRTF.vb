' Wraps a DevExpress editor (txtValue) inside a group control (gcValue) as a captioned input field
' with lock, enable, required and zoom states. Property setters store state and then call
' SetSizeValue or SetFontValue, which size the editor, scale fonts from the zoom and mark the
' caption of a required empty field. Edits are compared with the text kept in txtValue.Tag. On
' validation, a changed value raises ValueChanged, and a handler may call ValueCancel to keep
' focus in the field. The context menu, key filtering and Tab handling vary with
' Application.ProductName, and leaving by Tab may move focus to a button named bSpeichern.
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.Utils
Imports WfpControlLib.C_LocStrings
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars.Customization

Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraLayout
Imports DevExpress.Data.Mask.EditorsMaskString
Imports DevExpress.Data
Imports DevExpress.XtraEditors

Imports System.Windows.Forms


<System.ComponentModel.Designer(GetType(ucRTFDesigner))>
Public Class ucRTF

    ''' <summary>
    ''' Raised on every change of the editor text, including changes made in code, unlike
    ''' ValueChanged, which waits for validation.
    ''' </summary>
    Public Delegate Sub Text_ChangedEventHandler()
    Public Event Text_Changed As Text_ChangedEventHandler

    ''' <summary>
    ''' When any handler is attached, ProcessTabKey raises this instead of moving focus itself,
    ''' passing the direction it received.
    ''' </summary>
    Public Delegate Sub ValuePressTabEventHandler(ByVal forward As Boolean)
    Public Event ValuePressTab As ValuePressTabEventHandler

    ''' <summary>
    ''' Raised from Valid only when the text differs from the last accepted text. A handler rejects
    ''' the change by calling ValueCancel before it returns.
    ''' </summary>
    Public Delegate Sub ValueChangedEventHandler()
    Public Event ValueChanged As ValueChangedEventHandler
    Dim _ValueEnabled As Boolean = True
    Dim _ValueRequired As Boolean
    Dim _ValueLongVisible As Boolean = True
    Dim _ValueLock As Boolean = False
    Dim _ValueZoom As Integer = 100
    ''' <summary>
    ''' Reset to False right before ValueChanged is raised and read straight after, so only a
    ''' ValueCancel call made during that raise counts.
    ''' </summary>
    Dim _ValueCancel As Boolean
    ''' <summary>
    ''' Set by ProcessTabKey when default Tab navigation runs. The Validating handlers consume it to
    ''' jump to bSpeichern, and Enter and GotFocus clear it.
    ''' </summary>
    Dim bolPressTab As Boolean = False

    ''' <summary>
    ''' Holds the key string from ucKeyBoard.PressedKey on focus loss. While it is not empty, Enter
    ''' skips its checks, and GotFocus sends it with SendKeys and clears it.
    ''' </summary>
    Dim strKeyBoard As String

    Dim _FormToolTip As FormToolTip
    ''' <summary>
    ''' Stored by ShowFormToolTip and invoked from the TOOLTIP menu item with the control name and
    ''' the parent form name. Its Boolean result is not used.
    ''' </summary>
    Public Delegate Function FormToolTip(ByVal valueName As String, ByVal form As String) As Boolean
    Public Sub ShowFormToolTip(ByVal pFTT As FormToolTip)
        _FormToolTip = pFTT
    End Sub

    Dim _FormCustString As FormCustString
    ''' <summary>
    ''' Same pattern for the CUST_STRING menu item, which also passes this control itself as the
    ''' first argument.
    ''' </summary>
    Public Delegate Function FormCustString(ByVal Ctrl As Object, ByVal valueName As String, ByVal form As String) As Boolean
    Public Sub ShowFormCustString(ByVal pFCS As FormCustString)
        _FormCustString = pFCS
    End Sub

    <System.ComponentModel.Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(ByVal value As DevExpress.Utils.SuperToolTip)
            Me.txtValue.SuperTip = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueMaxLenght() As Integer
        Get
            Return CType(txtValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength
        End Get
        Set(ByVal value As Integer)
            CType(txtValue.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).MaxLength = value
        End Set
    End Property

    <DefaultValue("")>
    Public Property Value As String
        Get
            Return txtValue.Text
        End Get
        Set(ByVal Value As String)
            txtValue.Text = Value
            ' Tag takes the editor's resulting text, not the argument. A value set in code
            ' therefore counts as already accepted and raises no ValueChanged on the next
            ' validation.
            txtValue.Tag = txtValue.Text
            SetFontValue()
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueCaption As String
        Get
            Return gcValue.Text
        End Get
        Set(ByVal Value As String)
            gcValue.Text = Value
            ' An empty caption hides both caption and border, so the field looks like a bare
            ' editor. Any other text restores the default group look.
            If Value = "" Then
                gcValue.ShowCaption = False
                gcValue.BorderStyle = BorderStyles.NoBorder
            Else
                gcValue.ShowCaption = True
                gcValue.BorderStyle = BorderStyles.Default
            End If
            gcValue.Refresh()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value

            ' Parent is gcValue and its Parent is this control, so a locked field drops out of the
            ' tab order at all three levels.
            CType(Me.txtValue.Parent.Parent, ucRTF).TabStop = Not _ValueLock
            CType(Me.txtValue.Parent, GroupControl).TabStop = Not _ValueLock

            Me.txtValue.TabStop = Not _ValueLock
            Me.txtValue.Properties.ReadOnly = _ValueLock

            ' Refreshes the caption because a locked field never shows the required emphasis.
            SetFontValue()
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

    <DefaultValue(100)>
    Public Property ValueZoom() As Integer
        Get
            Return _ValueZoom
        End Get
        Set(ByVal Value As Integer)
            ' Zero or a negative zoom falls back to 100. There is no upper limit: 200 gives a font
            ' size of 8.25 × 3.5 = 28.875 in SetSizeValue.
            _ValueZoom = IIf(Value <= 0, 100, Value)
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            ' The setter only stores the flag and refreshes the caption. The flag itself is read
            ' by key filtering, the menu items, the focus redirect in Enter and the double-click
            ' action.
            _ValueEnabled = Value
            SetFontValue()
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Both branches call ExtendWithContextMenu once, so every instance gets the context menu.
        Select Case Application.ProductName
            Case "ObneZoSN", "ObneZoBB"
                ExtendWithContextMenu()
                Exit Sub
            Case Else
        End Select

        Call ExtendWithContextMenu()
    End Sub

    ''' <summary>
    ''' Items are added as Cut, Copy, Paste, TOOLTIP and CUST_STRING. ContextMenuOpening addresses
    ''' the first three by index, so this order must be kept.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim menu As New ContextMenuStrip()
        Dim locStrings As New C_LocStrings
        menu.Items.Add(New ToolStripMenuItem() With {.Text = locStrings.GetString("CUT"), .Name = "CUT"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = locStrings.GetString("COPY"), .Name = "COPY"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = locStrings.GetString("PASTE"), .Name = "PASTE"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = locStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        menu.Items.Add(New ToolStripMenuItem() With {.Text = locStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        Select Case Application.ProductName
            Case "ObneZoNRW"
                menu.RenderMode = ToolStripRenderMode.System
            Case Else
        End Select

        AddHandler menu.Opening, AddressOf ContextMenuOpening
        AddHandler menu.ItemClicked, AddressOf ClickHandler

        txtValue.ContextMenuStrip = menu
    End Sub

    ''' <summary>
    ''' Cut, copy and paste are sent as keystrokes through SendKeys rather than called on the
    ''' editor, so they act on whichever control has focus once the menu closes.
    ''' </summary>
    Sub ClickHandler(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                ' ChrW(&H16) is the Ctrl+V character. The menu paste therefore passes the same
                ' IsCorrect check as a typed paste, which may rewrite the clipboard first.
                If IsCorrect(ChrW(&H16)) Then
                    SendKeys.Send("^(v)")
                End If
            Case "TOOLTIP"
                ' The item is visible only when the delegate is set, so Invoke is reached after
                ' ShowFormToolTip supplied one.
                _FormToolTip.Invoke(Me.Name, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, Me.Name, ucControls.GetParentFormName(Me))
        End Select
    End Sub

    Sub ContextMenuOpening(sender As System.Object, e As System.ComponentModel.CancelEventArgs)
        Dim a = sender.sourcecontrol.name
        ' Indexes 0, 1 and 2 are Cut, Copy and Paste. A disabled field hides Cut and Paste, and
        ' keeps Copy only when GALBEVIKCopyContent returns True.
        txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
        txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent()
        txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled

        txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
        If _ValueEnabled Then
            ' True when nothing is selected. Cut and Copy need a selection, and Cut also needs an
            ' unlocked field.
            Dim bCutEnabled = String.IsNullOrEmpty(Me.txtValue.SelectedText)
            txtValue.ContextMenuStrip.Items(0).Enabled = Not bCutEnabled And Not _ValueLock

            txtValue.ContextMenuStrip.Items(1).Enabled = Not bCutEnabled

            ' True when the clipboard holds no text. Paste needs text and an unlocked field.
            Dim bPasteEnabled As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
            txtValue.ContextMenuStrip.Items(2).Enabled = Not bPasteEnabled And Not _ValueLock
        End If
        ' The GALBEVIK edition always opens the menu so Copy stays usable. Otherwise a disabled field
        ' with no tooltip or custom-string delegate shows no menu.
        If GALBEVIKCopyContent() Then

        ElseIf _ValueEnabled = False And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
            e.Cancel = True
        End If
    End Sub

    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
            Case Else
        End Select
        Return False
    End Function

    ''' <summary>
    ''' A double-click acts only on a disabled field, where it tries to start editing through the
    ''' ribbon.
    ''' </summary>
    Private Sub txtValue_DoubleClick(sender As System.Object, e As System.EventArgs) Handles txtValue.DoubleClick
        If _ValueEnabled Then Exit Sub
        SetPressOnBearbeiten()
    End Sub

    ''' <summary>
    ''' Returns early unless the product name is listed. It then looks for ribbon items in up to
    ''' three places: a matching container, the top-level RibbonForm, and finally
    ''' ucControls.GetParentRibbon. Once found, the item named bbiBearbeiten is clicked.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()

        Select Case Application.ProductName
            Case "WinforstPro NG",
                 "ObneZoSN",
                 "ObneZoHBF",
                 "ObneZoBB",
                 "ObneZoMV",
                 "WinforstPro NG PHA",
                 "WfpGenResDB"
            Case Else
                Exit Sub
        End Select
        Dim bars As RibbonBarItems = Nothing

        Dim a As Object = Me.Parent.GetContainerControl

        ' The checks use only the direct base type name. A container whose base type has a
        ' different name falls through to the top-level form check.
        If a.GetType.BaseType.Name = "XtraUserControl" OrElse a.GetType.BaseType.Name = "BaseWizzardPage" _
            OrElse (a.GetType.BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then

            For i As Integer = 0 To a.controls.count - 1
                If a.controls(i).GetType.Name = "RibbonControl" Then
                    bars = a.controls(i).manager.items
                    Exit For
                End If
            Next
        Else
            a = txtValue.TopLevelControl
            If a.GetType.BaseType.Name = "RibbonForm" Then
                bars = a.ribbon.manager.items
            ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso a.GetType.BaseType.Name = "XtraForm" Then
                a = Me.Parent.GetContainerControl
                If a.GetType.BaseType.Name = "RibbonForm" Then
                    bars = a.ribbon.manager.items
                End If
            End If
        End If

        ' The last fallback. With no ribbon found at all, the double-click does nothing.
        If bars Is Nothing Then
            Dim ribbonCtrl As RibbonControl = ucControls.GetParentRibbon(Me)
            If ribbonCtrl IsNot Nothing Then
                bars = ribbonCtrl.Manager.Items
            End If
            If bars Is Nothing Then
                Exit Sub
            End If
        End If

        If bars Is Nothing = False Then

            For i As Integer = 0 To bars.Count - 1
                ' After PerformClick, a disabled item together with an enabled, unlocked field
                ' means editing started. Focus is then posted through BeginInvoke so it runs after
                ' the click finishes. The loop stops only in that case.
                If bars.Item(i).Name = "bbiBearbeiten" Then
                    bars.Item(i).PerformClick()
                    If bars.Item(i).Enabled = False Then
                        If _ValueEnabled And Not _ValueLock Then
                            a.BeginInvoke(New Action(Sub() txtValue.Focus()))
                        End If
                        Exit For
                    End If
                End If
            Next

        End If
    End Sub

    Private Sub txtValue_Enter(sender As System.Object, e As System.EventArgs) Handles txtValue.Enter
        ' While a key string from LostFocus is pending, the lock redirect below is skipped.
        If strKeyBoard <> "" Then
            Exit Sub
        End If
        bolPressTab = False

        ' The GALBEVIK edition lets a disabled or locked field take focus for reading and copying.
        ' Elsewhere, focus is pushed back to the group so no caret stays in it.
        If GALBEVIKCopyContent() Then
        ElseIf _ValueEnabled = False Or _ValueLock = True Then
            txtValue.Parent.Focus()
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then

            Select Case Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                Case Else
                    ' ucKeyBoard.Run is called only for a zoomed field, that is, a zoom other than
                    ' 100, and only outside the listed product names.
                    If _ValueZoom <> 100 Then
                        Call ucKeyBoard.Run(Me)
                    End If
            End Select
            bolPressTab = False
        Else
            ' Replays the pending key string into the newly focused field, then clears it so the
            ' next focus behaves normally.
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub

    Private Sub txtValue_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtValue.TextChanged
        RaiseEvent Text_Changed()
    End Sub

    ''' <summary>
    ''' With a ValuePressTab handler attached, the method raises the event and returns True, which
    ''' suppresses normal navigation. Otherwise base navigation runs, and bolPressTab records that
    ''' focus left by Tab.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(pForward As Boolean) As Boolean
        Dim bolExit = True

        If _ValueLock Then
        End If

        ' ValuePressTabEvent is the event's backing field, and Parent.Parent is this control, so
        ' the test checks whether any handler is attached.
        If Not (CType(Me.txtValue.Parent.Parent, ucRTF).ValuePressTabEvent Is Nothing) Then
            If bolExit Then
                RaiseEvent ValuePressTab(pForward)
                ProcessTabKey = True
            Else
                bolPressTab = False
                ProcessTabKey = True
            End If
        Else
            If bolExit Then
                ProcessTabKey = MyBase.ProcessTabKey(pForward)
                bolPressTab = True
            Else
                bolPressTab = False
                ProcessTabKey = True
            End If
        End If
    End Function

    Private Sub txtValue_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        ' Only a Tab exit redirects focus. Leaving by mouse keeps bolPressTab False.
        If bolPressTab Then
            SetFocusOnSpeichern(txtValue.TopLevelControl)
            bolPressTab = False
        End If
        SetFontValue()
    End Sub

    ''' <summary>
    ''' Exits unless an enabled bSpeichern exists anywhere below f. It then follows ActiveControl
    ''' down nested containers to the innermost focused control. If that is one of the listed field
    ''' types, focus stays, and otherwise it moves to bSpeichern. For example, tabbing from the last
    ''' field onto a plain button lands on bSpeichern.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        If f.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If f.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub

        Dim c As Object = f.ActiveControl

        While True
            ' A control without an ActiveControl property ends the method with no focus change. A
            ' control whose ActiveControl is Nothing is the innermost one.
            If c.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
            If IsNothing(c.activecontrol) Then Exit While
            c = c.activecontrol
        End While

        Select Case c.GetType.Name
            Case "ucText", "ucNumber", "ucRTF", "ucDate", "ucCheckbox", "ucHelp", "ucPathChooser",
                 "ucTextGALBEVIK", "ucNumberGALBEVIK", "ucRTFRLP", "ucDateGALBEVIK", "ucCheckboxGALBEVIK", "ucHelpGALBEVIK"
            Case Else
                f.Controls.Find("bSpeichern", True)(0).Focus()
        End Select
    End Sub

    Private Sub txtValue_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtValue.EditValueChanged
    End Sub

    Private Sub ucRTF_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        gcValue.Size = sender.Size
        SetSizeValue()
    End Sub

    Private Sub SetSizeValue()
        gcValue.Height = Me.Height
        gcValue.Width = Me.Width

        txtValue.Height = Me.Height
        txtValue.Width = Me.Width

        ' Font size moves 2.5 times as fast as the zoom percentage. Zoom 100 gives 8.25, and 120
        ' gives 8.25 × 1.5 = 12.375. Zoom 60 gives 0, which the checks below ignore, so zooms at
        ' or below 60 keep the current fonts.
        Dim sngSize As Single = CSng(8.25 * (1 + (2.5 * (_ValueZoom - 100) / 100)))
        If sngSize > 0 AndAlso txtValue.Font.Size <> sngSize Then
            txtValue.Font = New System.Drawing.Font(txtValue.Font.Name, sngSize)
        End If
        If sngSize > 0 AndAlso (gcValue.AppearanceCaption.Font.Size <> sngSize OrElse gcValue.AppearanceCaption.Font.Name <> txtValue.Font.Name) Then
            gcValue.AppearanceCaption.Font = New System.Drawing.Font(txtValue.Font.Name, sngSize)
        End If

        ' Rebuilds the cached regular and bold caption fonts only when the caption size changed.
        ' SetFontValue then swaps between them.
        If font_Regular Is Nothing OrElse font_Regular.Size <> gcValue.AppearanceCaption.Font.Size Then
            font_Regular = New Font(gcValue.AppearanceCaption.Font.FontFamily, gcValue.AppearanceCaption.Font.Size, FontStyle.Regular)
            font_Bold = New Font(gcValue.AppearanceCaption.Font.FontFamily, gcValue.AppearanceCaption.Font.Size, FontStyle.Bold)
        End If
        SetFontValue()
    End Sub

    ''' <summary>
    ''' Created in SetSizeValue and assigned to the caption by SetFontValue.
    ''' </summary>
    Dim font_Regular As Font
    Dim font_Bold As Font
    Private Sub SetFontValue()
        ' Emphasis appears only for a required, empty field that can be edited. The GALBEVIK editions
        ' colour the caption red, and the others make it bold.
        If _ValueRequired And Not _ValueLock And txtValue.Text = "" And _ValueEnabled Then

            ' Runs after every state change and each validation, so the caption follows the
            ' current text.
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

    Private Sub txtValue_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtValue.LostFocus
        ' If a key string is reported, it is kept for the next GotFocus of txtValue, and this
        ' control takes focus.
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then
            MyBase.Focus()
        End If
    End Sub

    Private Sub txtValue_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseMove
        ' While the right button is held and the pointer leaves the editor's display rectangle,
        ' the editor captures the mouse. MouseUp releases it.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If txtValue.Capture = False Then
                If txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) = False Then
                    txtValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub

    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        ' A locked or disabled field swallows every key press here first. The branches below only
        ' add to that, and Ctrl+C keeps the result of this check.
        If _ValueLock Or Not _ValueEnabled Then
            e.Handled = True
        Else
        End If

        Select Case e.KeyChar
            Case vbCr
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                ElseIf (Application.ProductName = "ObneZoNRW" OrElse Application.ProductName = "Abies offline") AndAlso CType(Me.txtValue.Parent.Parent, ucRTF).ParentForm.Name = "F_DFO_Lieferscheine" AndAlso txtValue.Text.Trim = "" Then
                    e.Handled = True
                    SendKeys.Send("{TAB}")
                End If
            Case ChrW(&H3)
            Case ChrW(&H18)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                End If
            Case ChrW(&H16)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' Ctrl+V goes through IsCorrect, which can clean the clipboard before the
                    ' editor pastes.
                    e.Handled = Not (IsCorrect(e.KeyChar))
                End If
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    e.Handled = Not (IsCorrect(e.KeyChar))
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Returns True for every input unless the product name matches. Value is one typed character,
    ''' or the Ctrl+V character for a paste.
    ''' </summary>
    Private Function IsCorrect(Value As String) As Boolean
        IsCorrect = True
        ' Only the ObneZoNRW edition filters input, and every other edition accepts all characters.
        ' Enter, Backspace, Ctrl+C and Ctrl+X always pass.
        Select Case Application.ProductName
            Case "ObneZoNRW"
                If Value = Convert.ToChar(13) OrElse Value = Convert.ToChar(8) OrElse Value = Convert.ToChar(&H3) OrElse Value = Convert.ToChar(&H18) Then
                    Exit Function
                End If

                Dim ValidCharacters As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789ÄÖÜäöüß°^1!""§$%&/()=?{[]}\*+~'#-_:.;,|@€ "
                If Value = Convert.ToChar(&H16) Then
                    ' Clipboard text made only of allowed characters passes unchanged. Otherwise
                    ' line feeds and carriage returns are kept, tabs become spaces and other
                    ' characters are dropped, so "a<Tab>b<" becomes "a b". An empty result rejects
                    ' the paste, and a non-empty one replaces the clipboard text.
                    If Not Clipboard.GetText().All(Function(c) ValidCharacters.Contains(c)) Then
                        Value = Clipboard.GetText()
                        Dim SText As String = ""
                        For i As Integer = 1 To Len(Value)
                            Dim cTs As String = Mid$(Value, i, 1)
                            Select Case cTs
                                Case ChrW(10), ChrW(13)
                                    SText &= cTs
                                Case Chr(9)
                                    SText &= " "
                                Case Else
                                    If ValidCharacters.Contains(cTs) Then SText &= cTs
                            End Select
                        Next
                        If SText = "" Then
                            IsCorrect = False
                        Else
                            Clipboard.SetText(SText)
                        End If
                    End If
                    Exit Function
                Else
                    ' A typed character passes only if it is in the list, so "<" is refused.
                    IsCorrect = ValidCharacters.Contains(Value)
                End If
        End Select
    End Function

    ''' <summary>
    ''' If a ValueChanged handler rejects the change, validation is cancelled and focus stays. An
    ''' accepted change may still redirect to bSpeichern after Tab.
    ''' </summary>
    Private Sub ucRTF_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Validating
        If Valid() Then
            If bolPressTab Then
                SetFocusOnSpeichern(txtValue.TopLevelControl)
                bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Text equal to Tag returns True without raising anything. Example: Value is set to "A" in
    ''' code and the user types "AB". ValueChanged is raised, and if nobody calls ValueCancel, Tag
    ''' becomes "AB" and the next validation raises nothing.
    ''' </summary>
    Private Function Valid() As Boolean
        Valid = True
        If txtValue.Tag <> txtValue.Text Then
            _ValueCancel = False
            If Not ValueChangedEvent Is Nothing Then
                RaiseEvent ValueChanged()
            End If
            Valid = Not _ValueCancel
            If Valid Then
                Me.txtValue.Tag = txtValue.Text
            End If
        End If
        SetFontValue()
    End Function

    ''' <summary>
    ''' Meant to be called from a ValueChanged handler. A call at any other time is overwritten by
    ''' the reset in Valid.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub
End Class
