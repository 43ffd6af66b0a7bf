' A captioned text field: a header label (lbHeader) and a text box (txtValue), plus an extra
' clickable control (txtValueLong). It lays these out either side by side at fixed widths or with
' the caption on top. Read-only mode comes from the lock and enabled flags. The control does not
' disable the text box for it; the key, context-menu and Ctrl handlers block editing instead. Tag
' holds the last accepted text. When the field validates, a change raises ValueChanged, and a
' handler can call ValueCancel to keep focus in the field. A lone Ctrl press, a double-click or a
' click on txtValueLong raises ValuePressCtrl. Enter and Tab go to their handlers when any are
' attached; otherwise they move focus. Every handler check casts txtValue.Parent to this class, so
' txtValue must sit directly on it.
Imports DevExpress.XtraEditors

<System.ComponentModel.Designer(GetType(ucTextGALBEVIKDesigner))>
Public Class ucTextGALBEVIK
    Event ValueChanged()
    Event ValuePressCtrl()
    Event ValuePressEnter()
    Event ValuePressTab()
    ''' <summary>
    ''' Raised only for printable characters while editing is allowed. A handler can set e.Handled
    ''' to stop the character.
    ''' </summary>
    Event ValueKeyPress(ByRef e As KeyPressEventArgs)

    ''' <summary>
    ''' Read-only mode is on when the control is locked or not enabled (see IsReadOnlyMode).
    ''' </summary>
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False
    ''' <summary>
    ''' Only used with the caption on top. In the side-by-side layout it stays 0 and SetSizeValue
    ''' uses fixed widths.
    ''' </summary>
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    Private _ValueSizeLong As Boolean = False
    Private _ValueBackColor As Color = SystemColors.Window
    ''' <summary>
    ''' Valid clears this before raising ValueChanged and reads it afterwards. ValueCancel sets it
    ''' from inside the handler.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' True after KeyPress sees a Ctrl+C/X/V character, so releasing Ctrl after a clipboard
    ''' shortcut does not count as a lone Ctrl press.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Set after a plain Tab move and read by Validating. Enter and GotFocus clear it.
    ''' </summary>
    Private bolPressTab As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ExtendWithContextMenu()
    End Sub

    Sub ExtendWithContextMenu()
        Dim n = New ContextMenuStrip()
        ' Keep the item order (cut, copy, paste): ContextMenuOpening addresses the items by index
        ' 0, 1 and 2.
        n.Items.Add(New ToolStripMenuItem("Ausschneiden", Nothing, New EventHandler(Sub(sender, e) Me.txtValue.Cut())))
        n.Items.Add(New ToolStripMenuItem("Kopieren", Nothing, New EventHandler(Sub(sender, e) Me.txtValue.Copy())))
        n.Items.Add(New ToolStripMenuItem("Einfügen", Nothing, New EventHandler(Sub(sender, e) Me.txtValue.Paste())))
        n.RenderMode = ToolStripRenderMode.System
        AddHandler n.Opening, New System.ComponentModel.CancelEventHandler(AddressOf Me.ContextMenuOpening)
        Me.txtValue.ContextMenuStrip = n
    End Sub

    Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        'Context Menu Einträge behandeln
        Dim selisempty As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
        ' Cut and paste change the text, so read-only mode disables them. Copy only needs a
        ' selection.
        txtValue.ContextMenuStrip.Items(0).Enabled = Not selisempty AndAlso Not IsReadOnlyMode() 'Ausschneiden
        txtValue.ContextMenuStrip.Items(1).Enabled = Not selisempty 'Kopieren
        ' GetText reads text data only, so a clipboard that holds no text leaves paste disabled.
        Dim clipempty As Boolean = String.IsNullOrEmpty(Clipboard.GetText)
        txtValue.ContextMenuStrip.Items(2).Enabled = Not clipempty AndAlso Not IsReadOnlyMode() 'Einfügen
    End Sub

    <System.ComponentModel.DefaultValue(CInt(HorizontalAlignment.Left))>
    Public Property ValueAligment() As Integer
        Get
            Return Me.txtValue.TextAlign
        End Get
        Set(v As Integer)
            ' Any other value, including out-of-range integers, falls back to Left.
            Select Case v
                Case HorizontalAlignment.Right
                    txtValue.TextAlign = HorizontalAlignment.Right
                Case HorizontalAlignment.Center
                    txtValue.TextAlign = HorizontalAlignment.Center
                Case Else
                    txtValue.TextAlign = HorizontalAlignment.Left
            End Select
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return Me._ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            Me._ValueCaptionOnTop = value
            ' txtValueLong is only shown in the side-by-side layout.
            Me.txtValueLong.Visible = Not value
            ' Example: with the caption on top, width 0 and not long, SetSizeValue sets Width to
            ' 0. If that changes the size, Resize turns _ValueWidth 0 into 70 and lays the control
            ' out again at 70 pixels.
            If Me._ValueCaptionOnTop = False Then
                _ValueWidth = 0
            ElseIf _ValueWidth = 0 And _ValueCaptionOnTop = True Then
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)>
    Property ValueWidth() As Integer
        Get
            Return Me._ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' A width is stored only for the caption-on-top layout. Resize later replaces a
            ' non-zero width with the control's actual width.
            If Me._ValueCaptionOnTop Then
                Me._ValueWidth = value
                SetSizeValue()
            Else
                Me._ValueWidth = 0
                SetSizeValue()
            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)>
    Property ValueEnabled() As Boolean
        Get
            Return Me._ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            Me._ValueEnabled = value
            ' The button is shown only when enabled, in the side-by-side position that
            ' SetSizeValue sets (left 100, top 0), and with a ValuePressCtrl handler attached.
            ' VB's hidden ValuePressCtrlEvent field is Nothing when no handler is attached.
            Me.txtValueLong.Visible = value And Me.txtValue.Left = 100 And Me.txtValue.Top = 0 And CType(Me.txtValue.Parent, ucTextGALBEVIK).ValuePressCtrlEvent IsNot Nothing
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Property ValueRequired() As Boolean
        Get
            Return Me._ValueRequired
        End Get
        Set(ByVal value As Boolean)
            Me._ValueRequired = value
            ' A red header marks a required, editable and empty field. The same expression is
            ' recomputed in ValueLock, Value and Valid so the colour follows each change.
            lbHeader.ForeColor = IIf(Me._ValueRequired And Not Me._ValueLock And Me.txtValue.Text = "", Color.Red, Color.Black)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Property ValueLock() As Boolean
        Get
            Return Me._ValueLock
        End Get
        Set(ByVal value As Boolean)
            Me._ValueLock = value
            ' A locked field is skipped by Tab navigation, both the user control and its inner
            ' text box.
            CType(Me.txtValue.Parent, ucTextGALBEVIK).TabStop = Not Me._ValueLock
            Me.txtValue.TabStop = Not Me._ValueLock
            ' Locked shows Control grey. _ValueBackColor is kept so that unlocking restores the
            ' chosen colour.
            Me.txtValue.BackColor = IIf(Me._ValueLock, SystemColors.Control, Me._ValueBackColor)
            lbHeader.ForeColor = IIf(Me._ValueRequired And Not Me._ValueLock And Me.txtValue.Text = "", Color.Red, Color.Black)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(32767)>
    Property ValueMaxLenght() As Integer
        Get
            Return txtValue.MaxLength
        End Get
        Set(ByVal value As Integer)
            txtValue.MaxLength = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Property ValueSizeLong() As Boolean
        Get
            Return Me._ValueSizeLong
        End Get
        Set(ByVal value As Boolean)
            Me._ValueSizeLong = value
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("Caption")>
    Property ValueCaption() As String
        Get
            Return Me.lbHeader.Text
        End Get
        Set(ByVal value As String)
            Me.lbHeader.Text = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Property ValueCaptionToolTip() As String
        Get
            Return Me.ToolTipCaption.GetToolTip(lbHeader)
        End Get
        Set(ByVal value As String)
            Me.ToolTipCaption.SetToolTip(lbHeader, value)
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Property Value() As String
        Get
            Return Me.txtValue.Text
        End Get
        Set(ByVal value As String)
            Me.txtValue.Text = value
            ' Setting Tag to the same text makes this the accepted value, so a value assigned by
            ' code is not reported through ValueChanged at the next validation.
            txtValue.Tag = value
            lbHeader.ForeColor = IIf(Me._ValueRequired And Not Me._ValueLock And Me.txtValue.Text = "", Color.Red, Color.Black)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(Color), "WindowText")>
    Property ValueForeColor() As Color
        Get
            Return Me.txtValue.ForeColor
        End Get
        Set(ByVal value As Color)
            Me.txtValue.ForeColor = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(Color), "Window")>
    Property ValueBackColor() As Color
        Get
            Return Me._ValueBackColor
        End Get
        Set(ByVal value As Color)
            Me._ValueBackColor = value
            Me.txtValue.BackColor = IIf(Me._ValueLock, SystemColors.Control, Me._ValueBackColor)
        End Set
    End Property

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles txtValue.DoubleClick

        ' Only a focused, unlocked field reacts. PressCtrl additionally checks the enabled flag.
        If txtValue.Focused = True And Me._ValueLock = False Then
            PressCtrl()
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus
        bolPressTab = False
        Me.txtValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            ' Enter is swallowed here. Its actual behaviour is in KeyDown.
            Case Chr(13)
                e.Handled = True
            ' Copy does not change the text, so it stays allowed in read-only mode. Only the Ctrl
            ' press is marked as used.
            Case Chr(3)  'CTRL +C
                bolPressCtrl = True
            Case Chr(24) ' CTRL + X 
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Chr(22) ' CTRL + V 
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Else
                ' In read-only mode every other character is discarded, including Backspace
                ' (Chr(8)).
                If IsReadOnlyMode() Then
                    e.Handled = True
                Else
                    ' Control characters below 32 reach the text box without raising
                    ' ValueKeyPress.
                    If Asc(e.KeyChar) > 31 Then
                        If CType(Me.txtValue.Parent, ucTextGALBEVIK).ValueKeyPressEvent IsNot Nothing Then
                            RaiseEvent ValueKeyPress(e)
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValue.KeyDown
        ' Cleared on every key down. Trace: Ctrl down clears it, C down clears it, KeyPress Chr(3)
        ' sets it, and releasing Ctrl then raises nothing. Ctrl pressed and released alone leaves
        ' it False, so KeyUp calls PressCtrl.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Delete
                If IsReadOnlyMode() Then
                    e.Handled = True
                End If
            Case Keys.Insert
                ' Shift+Insert is the paste shortcut. Ctrl+Insert (copy) stays allowed.
                If e.Shift AndAlso IsReadOnlyMode() Then
                    e.Handled = True
                End If
            Case Keys.Enter
                ' With no ValuePressEnter handler, Enter behaves like Tab: SendKeys queues a Tab
                ' key press that moves focus on.
                If CType(Me.txtValue.Parent, ucTextGALBEVIK).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles txtValue.KeyUp
        If bolPressCtrl = False Then
            If e.KeyCode = Keys.ControlKey Then
                If Me._ValueLock = False Then
                    PressCtrl()
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        ' Cancelling keeps focus in the field after the ValueChanged handler rejects the new text.
        If Valid() Then

            ' Only after a plain Tab move may focus be redirected to the save button.
            If bolPressTab = True Then
                Dim pForm As Object = txtValue.TopLevelControl
                SetFocusOnSpeichern(pForm)
                bolPressTab = False
            End If

        Else
            e.Cancel = True
        End If
    End Sub

    Private Function Valid() As Boolean
        Valid = True
        ' Only text that differs from the last accepted value raises ValueChanged. Unchanged text
        ' keeps Valid True.
        If txtValue.Tag <> txtValue.Text Then
            ' Reset before raising, so a cancel from an earlier validation cannot reject this one.
            _ValueCancel = False
            If CType(Me.txtValue.Parent, ucTextGALBEVIK).ValueChangedEvent IsNot Nothing Then
                RaiseEvent ValueChanged()
            End If
            If _ValueCancel = True Then
                Valid = False
            Else
                ' Accepting moves the baseline. On cancel, Tag keeps the old text, so the change
                ' is reported again at the next validation.
                txtValue.Tag = txtValue.Text
            End If
        End If
        lbHeader.ForeColor = IIf(Me._ValueRequired And Not Me._ValueLock And Me.txtValue.Text = "", Color.Red, Color.Black)
    End Function

    ''' <summary>
    ''' Takes effect only when called from a ValueChanged handler during Valid. Any earlier call is
    ''' cleared before Valid reads the flag.
    ''' </summary>
    Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()
        ' The shared path for a lone Ctrl press, a double-click and a txtValueLong click.
        ' Read-only mode blocks all three.
        If IsReadOnlyMode() Then
            Exit Sub
        End If
        If CType(Me.txtValue.Parent, ucTextGALBEVIK).ValuePressCtrlEvent IsNot Nothing Then
            RaiseEvent ValuePressCtrl()
        End If
    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        bolPressTab = False
    End Sub

    Private Function IsReadOnlyMode() As Boolean
        If Me._ValueLock Then Return True
        If Not Me._ValueEnabled Then Return True
        Return False
    End Function

    Private Sub txtValueLong_Click(sender As Object, e As EventArgs) Handles txtValueLong.Click
        PressCtrl()
    End Sub

    ''' <summary>
    ''' With the caption on top, width 0 becomes 70; otherwise the field adopts the control's
    ''' current width, so resizing sets that layout's width. The side-by-side layout always keeps 0.
    ''' </summary>
    Private Sub ucText_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        If Me._ValueCaptionOnTop Then
            If Me._ValueWidth = 0 Then
                Me._ValueWidth = 70
            Else
                Me._ValueWidth = Me.Width
            End If
        Else
            Me._ValueWidth = 0
        End If
        SetSizeValue()
    End Sub

    ''' <summary>
    ''' Side by side, the caption is 100 pixels wide and the text box starts at x 100 with width 70
    ''' or 235. The control is 20 high and 340 wide, so 100 + 235 = 335 fits. With the caption on
    ''' top, the control is 40 high and the text box sits at y 20.
    ''' </summary>
    Private Sub SetSizeValue()
        If Me._ValueCaptionOnTop Then
            Me.Height = 40
            ' ValueSizeLong forces 235 for the control and the text box, while the label keeps
            ' _ValueWidth.
            Me.Width = IIf(Me._ValueSizeLong, 235, Me._ValueWidth)
            txtValue.Left = 0
            txtValue.Top = 20
            txtValue.Width = IIf(Me._ValueSizeLong, 235, Me._ValueWidth)
            lbHeader.Width = Me._ValueWidth
        Else
            Me.Height = 20
            Me.Width = 340
            txtValue.Left = 100
            txtValue.Top = 0
            txtValue.Width = IIf(Me._ValueSizeLong, 235, 70)
            lbHeader.Width = 100
        End If
    End Sub

    '???????????????? Shift+Tab Tabreihenfolge ??????????????
    Protected Overloads Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean

        ' With a ValuePressTab handler, Tab and Shift+Tab are consumed (return True) and the
        ' handler decides where focus goes. Otherwise the base class moves focus in direction
        ' pForward and the flag is set.
        If CType(Me.txtValue.Parent, ucTextGALBEVIK).ValuePressTabEvent IsNot Nothing Then
            RaiseEvent ValuePressTab()
            Return True
        Else
            MyBase.ProcessTabKey(pForward)
            bolPressTab = True
            Return False
        End If
    End Function

    Private Sub SetFocusOnSpeichern(ByRef pFrmByRef As Object)
        'suche speichernbutton in Kopfdaten
        '========================================
        If pFrmByRef.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If pFrmByRef.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub

        'ActiveControl bestimmen
        '========================================
        Dim objControl As Object
        objControl = pFrmByRef.ActiveControl 'aktives ucWHG

        ' Descends through nested containers' ActiveControl down to the innermost focused control.
        ' If an object in the chain has no ActiveControl property, focus is left unchanged.
        While True
            If objControl.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
            If IsNothing(objControl.activecontrol) Then Exit While
            objControl = objControl.activecontrol
        End While


        ' VB Case blocks do not fall through, so each listed field type leaves the Select with
        ' nothing done and focus stays where Tab put it. Only other control types hand focus to
        ' the save button.
        Select Case objControl.GetType.Name
            Case "ucRTF"
            Case "ucDate"
            Case "ucNumber"
            Case "ucHelp"
            Case "ucText"
            Case "ucCheckbox"
            Case "ucRTFRLP"
            Case "ucDateGALBEVIK"
            Case "ucNumberGALBEVIK"
            Case "ucHelpGALBEVIK"
            Case "ucTextGALBEVIK"
            Case "ucCheckboxGALBEVIK"

                Exit Sub
            Case Else
                'speichernbutton setzen
                pFrmByRef.Controls.Find("bSpeichern", True)(0).Focus()
                Exit Sub


        End Select
    End Sub

End Class
