' Wraps a DevExpress text box and a caption label into one labelled input field whose layout,
' fonts and edit rules follow a few flag properties and a zoom percentage. Each layout setter
' calls SetSizeValue, which positions both parts, rebuilds fonts and ends in SetFontValue, so the
' caption's bold and underline styling stays in step with the required, enabled, lock and handler
' state. Edits are confirmed in Valid, which compares the text with the last accepted value stored
' in the box's Tag and raises ValueChanged; a handler can reject the change through ValueCancel,
' and focus then stays in the box. Keyboard and mouse handlers turn Enter, Tab, a lone Ctrl press
' and a double-click into the control's own events. A shared context menu offers cut, copy, paste
' and two help actions whose delegates the host supplies.
Imports DevExpress.XtraEditors

<System.ComponentModel.Designer(GetType(ucTextDesigner))>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Partial Public Class ucText

    ''' <summary>
    ''' Raised only from Valid, when the text differs from the stored Tag value; a handler calling
    ''' ValueCancel makes validation fail.
    ''' </summary>
    Public Event ValueChanged()
    Public Event ValuePressCtrl()
    Public Event ValuePressEnter()
    Public Event ValuePressTab(forward As Boolean)
    ''' <summary>
    ''' Raised only for printable characters (code above 31) while the box is editable; ByRef lets
    ''' the handler change or swallow the key.
    ''' </summary>
    Public Event ValueKeyPress(ByRef e As KeyPressEventArgs)
    ''' <summary>
    ''' Host callbacks for the TOOLTIP and CUST_STRING menu items; while a delegate is Nothing, its
    ''' menu item is hidden.
    ''' </summary>
    Public Delegate Function FormToolTip(valueName As String, form As String) As Boolean
    Public Delegate Function FormCustString(Ctrl As Object, valueName As String, form As String) As Boolean

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueCaptionVisible As Boolean = True
    Private _ValueLongVisible As Boolean = True
    Private _ValueLock As Boolean = False
    ''' <summary>
    ''' Zero means the width comes from the caption and box sizes; a nonzero value is used only when
    ''' the caption is on top or hidden.
    ''' </summary>
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    Private _ValueSizeLong As Boolean = False
    Private _ValueZoom As Integer = 100
    ''' <summary>
    ''' Cleared by Valid before raising ValueChanged and set by ValueCancel from inside a handler.
    ''' </summary>
    Private _ValueCancel As Boolean

    ''' <summary>
    ''' Set when Ctrl+C, Ctrl+X or Ctrl+V reaches KeyPress, so releasing Ctrl afterwards does not
    ''' raise ValuePressCtrl; every KeyDown clears it.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Keys reported by ucKeyBoard when the box lost focus; txtValue_GotFocus replays them, and
    ''' while the string is non-empty txtValue_Enter skips its focus redirection.
    ''' </summary>
    Private strKeyBoard As String = ""
    ''' <summary>
    ''' Marks that focus left through the base Tab handling; txtValue_Validating then tries to move
    ''' focus to the save button, and entering the box clears the mark.
    ''' </summary>
    Private bolPressTab As Boolean = False

    Private _FormToolTip As FormToolTip
    Private _FormCustString As FormCustString

    ''' <summary>
    ''' Label fonts are created together in SetSizeValue for the current zoom and replaced, with the
    ''' old objects disposed, only when the label size changes.
    ''' </summary>
    Private font_Regular As Font
    Private font_Bold As Font
    Private font_Bold_underline As Font
    Private font_Underline As Font
    Private font_Value As Font

    Sub ShowFormToolTip(pFTT As FormToolTip)
        _FormToolTip = pFTT
    End Sub
    Sub ShowFormCustString(pFCS As FormCustString)
        _FormCustString = pFCS
    End Sub

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property

    ''' <summary>
    ''' Both branches of the product check call ExtendWithContextMenu once, so every product gets
    ''' the menu.
    ''' </summary>
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Select Case Application.ProductName
            Case "ObneZoSN", "ObneZoBB"
                ExtendWithContextMenu()
                Exit Sub
            Case Else
        End Select
        ' NN-448: Context Menu in alle C1* Controls einbauen
        ' Diese Funktion soll jetzt doch für alle Projekte greifen
        ExtendWithContextMenu()
    End Sub

    ''' <summary>
    ''' Item order matters because ContextMenuOpening reaches cut, copy and paste by index 0, 1 and
    ''' 2 and the help items by Name. The one menu is shared by the box and the caption, and the
    ''' Opening handler tells them apart by the source control.
    ''' </summary>
    Sub ExtendWithContextMenu()
        Dim ContextMenue As New ContextMenuStrip
        Dim loc As New C_LocStrings
        ContextMenue.Items.Add(New ToolStripMenuItem() With {.Text = loc.GetString("CUT"), .Name = "CUT"})
        ContextMenue.Items.Add(New ToolStripMenuItem() With {.Text = loc.GetString("COPY"), .Name = "COPY"})
        ContextMenue.Items.Add(New ToolStripMenuItem() With {.Text = loc.GetString("PASTE"), .Name = "PASTE"})
        ContextMenue.Items.Add(New ToolStripMenuItem() With {.Text = loc.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        ContextMenue.Items.Add(New ToolStripMenuItem() With {.Text = loc.GetString("CUST_STRING"), .Name = "CUST_STRING"})

        Select Case Application.ProductName
            Case "ObneZoNRW"
                ContextMenue.RenderMode = ToolStripRenderMode.System
            Case Else
        End Select

        AddHandler ContextMenue.Opening, AddressOf ContextMenuOpening
        AddHandler ContextMenue.ItemClicked, AddressOf ClickHandler
        txtValue.ContextMenuStrip = ContextMenue
        lbHeader.ContextMenuStrip = ContextMenue
    End Sub
    ''' <summary>
    ''' Cut, copy and paste are sent as Ctrl keystrokes to the focused control rather than called on
    ''' the editor. The help items are only visible when their delegate is set, so the Invoke calls
    ''' receive this control's name and its parent form's name.
    ''' </summary>
    Sub ClickHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                'Cut
                System.Windows.Forms.SendKeys.Send("^(" + "x" + ")")
            Case "COPY"
                'Copy
                System.Windows.Forms.SendKeys.Send("^" & "(" + "c" + ")")
            Case "PASTE"
                'Paste
                System.Windows.Forms.SendKeys.Send("^" & "(" + "v" + ")")
            Case "TOOLTIP"
                _FormToolTip.Invoke(Me.Name, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, Me.Name, ucControls.GetParentFormName(Me))
        End Select
    End Sub
    ''' <summary>
    ''' The source control's name is read late-bound from the menu, and it decides between caption
    ''' rules and box rules.
    ''' </summary>
    Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Select Case sender.sourcecontrol.name
            ' On the caption only copy can show, and only when GALBEVIKCopyContent is true; with
            ' no help delegates the menu is cancelled whether or not copy would show.
            Case lbHeader.Name
                lbHeader.ContextMenuStrip.Items(0).Visible = False
                lbHeader.ContextMenuStrip.Items(1).Visible = GALBEVIKCopyContent()
                lbHeader.ContextMenuStrip.Items(2).Visible = False
                lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
                lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
                If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                    e.Cancel = True
                End If
            Case Else
                ' Cut and paste show only for an enabled box, while copy also shows when
                ' GALBEVIKCopyContent is true.
                txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
                txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent()
                txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled
                txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
                txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

                ' Example: an enabled but locked box with a selection gets copy enabled and cut
                ' disabled, and paste is disabled whatever the clipboard holds; with no selection,
                ' cut and copy are both disabled.
                If _ValueEnabled Then
                    Dim selected As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
                    txtValue.ContextMenuStrip.Items(0).Enabled = Not selected And Not _ValueLock
                    txtValue.ContextMenuStrip.Items(1).Enabled = Not selected
                    Dim empty As Boolean = String.IsNullOrEmpty(Clipboard.GetText)
                    txtValue.ContextMenuStrip.Items(2).Enabled = Not empty And Not _ValueLock
                End If

                If GALBEVIKCopyContent() Then
                Else
                    ' A disabled field with no help delegates shows no menu, unless GALBEVIKCopyContent
                    ' keeps it open for copying.
                    If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                        e.Cancel = True
                    End If
                End If
        End Select

    End Sub
    ''' <summary>
    ''' True only for one specific product name; it keeps copying possible on disabled fields.
    ''' </summary>
    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
            Case Else
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Turning this off resets any explicit width to 0; turning it on forces the caption visible
    ''' and the long box off, because the stacked layout needs the caption.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal Value As Boolean)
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

    ''' <summary>
    ''' Any value is dropped to 0 while the caption sits beside the box, because that layout
    ''' computes its own width.
    ''' </summary>
    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal Value As Integer)
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = Value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(100)>
    Public Property ValueZoom() As Integer
        Get
            Return _ValueZoom
        End Get
        Set(ByVal Value As Integer)
            ' A zoom of 60 or less, where the scaled font size and heights are no longer positive,
            ' falls back to 100 percent.
            _ValueZoom = IIf(Value <= 60, 100, Value)
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal Value As Boolean)
            _ValueEnabled = Value
            SetFontValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal Value As Boolean)
            _ValueRequired = Value
            SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' TabStop is switched on this control as well as on the box, so a locked field is skipped when
    ''' tabbing; the box becomes read-only rather than disabled.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' txtValue's parent is taken to be this ucText.
            CType(txtValue.Parent, ucText).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(32767)>
    Public Property ValueMaxLenght() As Integer
        Get
            Return txtValue.Properties.MaxLength
        End Get
        Set(ByVal Value As Integer)
            txtValue.Properties.MaxLength = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set(ByVal Value As Boolean)
            _ValueSizeLong = Value
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal Value As Boolean)
            _ValueLongVisible = Value
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue("")>
    Public WriteOnly Property valuePasswordChar As String
        Set(ByVal Value As String)
            txtValue.Properties.PasswordChar = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal Value As String)
            lbHeader.Text = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal Value As Boolean)
            _ValueCaptionVisible = Value
            If _ValueCaptionVisible Then
                _ValueWidth = 0
            Else
                _ValueCaptionOnTop = False
                _ValueLongVisible = False
            End If
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal Value As String)
            lbHeader.ToolTip = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting Value also stores it in Tag, so Valid sees no change and does not raise ValueChanged
    ''' for values set in code. The tooltip shows the full text only when the text is wider than the
    ''' box.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")>
    Public Property Value() As String
        Get
            Return txtValue.Text
        End Get
        Set(ByVal Value As String)
            txtValue.Text = Value
            CType(txtValue, TextEdit).Tag = Value
            SetFontValue()
            txtValue.ToolTip = IIf(txtValue.CalcBestSize.Width > txtValue.Width, Value, "")
        End Set
    End Property

    ''' <summary>
    ''' A double-click on a disabled field tries the ribbon's edit button; on an enabled field it
    ''' acts like a lone Ctrl press.
    ''' </summary>
    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub
    ''' <summary>
    ''' Runs only for the listed product names. It finds the ribbon item collection from the
    ''' containing user control, wizard page or MDI work form, or from a RibbonForm top-level
    ''' window, and falls back to ucControls.GetParentRibbon. It then clicks the item named
    ''' bbiBearbeiten.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Select Case Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
            Case Else
                Exit Sub
        End Select
        Dim rbi As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        ' Late binding: the container and top-level objects are reached through Object members
        ' such as controls, ribbon and manager.
        Dim obj As Object = Me.Parent.GetContainerControl
        If obj.GetType.BaseType.Name = "XtraUserControl" OrElse
                obj.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                (obj.GetType.BaseType.Name = "RibbonForm" AndAlso
                CStr(txtValue.TopLevelControl.GetType.BaseType.Name) = "XtraForm" AndAlso
                txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
            For intPos As Integer = 0 To obj.controls.count - 1
                If obj.controls(intPos).GetType.Name = "RibbonControl" Then
                    rbi = obj.controls(intPos).manager.items
                    Exit For
                End If
            Next
        Else
            obj = txtValue.TopLevelControl
            If CStr(obj.GetType.BaseType.Name) = "RibbonForm" Then
                rbi = obj.ribbon.manager.items
            ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso CStr(obj.GetType.BaseType.Name) = "XtraForm" Then
                'Mitgabe des Parent Objekts eines User Controls, welches sich auf einer XtraForm befindet - Die Form kann mit dieser Zeile nicht erzeugt werden
                obj = Me.Parent.GetContainerControl
                If obj.GetType.BaseType.Name = "RibbonForm" Then
                    rbi = obj.ribbon.manager.items
                End If
            End If
        End If
        If rbi Is Nothing Then
            Dim rib As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
            If Not rib Is Nothing Then rbi = rib.Manager.Items
            If rbi Is Nothing Then Exit Sub
        End If
        For intPos As Integer = 0 To rbi.Count - 1
            If rbi.Item(intPos).Name = "bbiBearbeiten" Then
                rbi.Item(intPos).PerformClick()
                ' When the clicked item is disabled afterwards and this field is now enabled and
                ' unlocked, focus is set through BeginInvoke so it happens after the click has
                ' been fully processed.
                If Not rbi.Item(intPos).Enabled Then
                    If _ValueEnabled And Not _ValueLock Then obj.BeginInvoke(New Action(Sub() txtValue.Focus()))
                    Exit For
                End If
            End If
        Next intPos
    End Sub

    ''' <summary>
    ''' With no pending keystrokes, a zoomed field opens the on-screen keyboard (except in the
    ''' listed products), and the whole text is selected. With pending keystrokes, they are sent
    ''' into the box and cleared.
    ''' </summary>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then
            ' Without a top-level control the box is not yet on a form, so nothing is done.
            If IsNothing(CType(sender, DevExpress.XtraEditors.TextEdit).TopLevelControl) Then Exit Sub
            Select Case Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                Case Else
                    If _ValueZoom <> 100 Then
                        ucKeyBoard.Run(Me)
                    End If
            End Select
            bolPressTab = False
            txtValue.SelectAll()
        Else
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub

    ''' <summary>
    ''' Character codes: 13 is Enter, 3 is Ctrl+C, 24 is Ctrl+X and 22 is Ctrl+V. Copy is always
    ''' allowed; cut, paste, Enter and other typing are swallowed on locked or disabled fields.
    ''' </summary>
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
            Case ChrW(3)
                bolPressCtrl = True
            Case ChrW(24), ChrW(22)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True Else bolPressCtrl = True
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    If Asc(e.KeyChar) > 31 Then ' alle ctrl. Events
                        ' ValueKeyPressEvent is the event's backing delegate and is Nothing when
                        ' no handler is attached, so the event is raised only when someone
                        ' listens.
                        If Not CType(txtValue.Parent, ucText).ValueKeyPressEvent Is Nothing Then RaiseEvent ValueKeyPress(e)
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Every key down clears bolPressCtrl, so only a shortcut character arriving after it counts as
    ''' a Ctrl combination.
    ''' </summary>
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
            Case Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                ElseIf CType(txtValue.Parent, ucText).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Trace for Ctrl+C: Ctrl down clears the flag, C down clears it again, KeyPress with code 3
    ''' sets it, and releasing Ctrl finds it set, so no event fires. Pressing and releasing Ctrl
    ''' alone leaves it clear, so PressCtrl runs.
    ''' </summary>
    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        If Not bolPressCtrl Then
            If e.KeyCode = Keys.ControlKey Then
                If Not _ValueLock And _ValueEnabled Then PressCtrl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A rejected change cancels validation, which keeps focus in the box.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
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
    ''' ValueChanged is raised only when the text differs from Tag. Tag is updated only when the
    ''' change is accepted, so a rejected value raises the event again on the next attempt. The
    ''' caption font is refreshed afterwards because emptiness changes the required styling.
    ''' </summary>
    Private Function Valid() As Boolean
        Valid = True
        If CType(txtValue, TextEdit).Tag <> txtValue.Text Then
            _ValueCancel = False
            If Not CType(txtValue.Parent, ucText).ValueChangedEvent Is Nothing Then RaiseEvent ValueChanged()
            Valid = Not _ValueCancel
            If Valid Then CType(txtValue, TextEdit).Tag = txtValue.Text
        End If
        SetFontValue()
    End Function
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    ''' <summary>
    ''' ValuePressCtrlEvent is the backing delegate; the event fires only for an editable field with
    ''' a handler.
    ''' </summary>
    Private Sub PressCtrl()
        If Not _ValueLock And _ValueEnabled Then
            If Not CType(txtValue.Parent, ucText).ValuePressCtrlEvent Is Nothing Then RaiseEvent ValuePressCtrl()
        End If
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
    End Sub

    ''' <summary>
    ''' Disabled or locked boxes hand focus to the caption, so they cannot be typed into. When
    ''' GALBEVIKCopyContent is true the box keeps focus so its content can be copied.
    ''' </summary>
    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        ' While replayed keystrokes are pending, focus is not redirected.
        If strKeyBoard <> "" Then Exit Sub
        bolPressTab = False
        If GALBEVIKCopyContent() Then
        Else
            ' Dieses Verhalten ist standard und soll generell gelten
            If Not _ValueEnabled Or _ValueLock Then lbHeader.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With the caption on top or hidden, a zero width becomes 70 on the first resize, and later
    ''' resizes take the current Width; with the caption beside the box, the width is reset to 0.
    ''' Example: width 0 becomes 70, and a later resize to 150 stores 150.
    ''' </summary>
    Private Sub ucText_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
            If _ValueWidth = 0 Then
                _ValueWidth = 70
            Else
                _ValueWidth = Me.Width
            End If
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub
    ''' <summary>
    ''' Sizes scale linearly with zoom. Example at zoom 120 with the caption beside the box: height
    ''' is 20*(1+2.5*0.2)=30, caption width is 100*(1+1.35*0.2)=127, box width is 70*1.2=84, and
    ''' because the zoom is not 100 the control width is 127+84=211.
    ''' </summary>
    Private Sub SetSizeValue()
        If _ValueCaptionOnTop Then
            Me.Height = 40 * (1 + 2.5 * (_ValueZoom - 100) / 100)
            Me.Width = _ValueWidth
            txtValue.Left = 0
            txtValue.Top = Me.Height / 2
            txtValue.Height = Me.Height / 2
            txtValue.Width = _ValueWidth
            lbHeader.Width = _ValueWidth
        ElseIf Not _ValueCaptionVisible Then
            Me.Height = 20 * (1 + 2.5 * (_ValueZoom - 100) / 100)
            Me.Width = _ValueWidth
            txtValue.Left = 0
            txtValue.Top = 0
            txtValue.Height = Me.Height
            txtValue.Width = _ValueWidth
            lbHeader.Width = _ValueWidth
        Else
            Me.Height = 20 * (1 + 2.5 * (_ValueZoom - 100) / 100)
            lbHeader.Width = 100 * (1 + 1.35 * (_ValueZoom - 100) / 100)
            lbHeader.Height = Me.Height - 5
            txtValue.Height = Me.Height
            txtValue.Left = lbHeader.Width
            txtValue.Top = 0
            txtValue.Width = IIf(_ValueSizeLong, 235, 70) * (1 + (_ValueZoom - 100) / 100)
            ' The fixed 340-pixel width applies only at zoom 100 with the long box allowed; the
            ' first two conditions can never be true inside this branch.
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Or _ValueZoom <> 100 Or Not _ValueLongVisible Then
                Me.Width = lbHeader.Width + txtValue.Width
            Else
                Me.Width = 340 * (1 + (_ValueZoom - 100) / 100)
            End If
            txtValueLong.Height = Me.Height
            txtValueLong.Top = 0
        End If
        ' Example at zoom 120: the value font is 8.25*1.5=12.375 and the label font is
        ' 8.25*1.26=10.395.
        Dim sngValueSize As Single = CSng(8.25 * (1 + 2.5 * (_ValueZoom - 100) / 100))
        Dim sngLabelSize As Single = CSng(8.25 * (1 + 1.3 * (_ValueZoom - 100) / 100))
        ' The box font is replaced when its size is off or its style is not regular; the previous
        ' font_Value is disposed only after the new font is assigned.
        If txtValue.Font.Size <> sngValueSize OrElse txtValue.Font.Style <> FontStyle.Regular Then
            txtValue.Font = New Font(txtValue.Font.Name, sngValueSize)
            If font_Value IsNot Nothing Then font_Value.Dispose()
            font_Value = txtValue.Font
        End If
        ' The long box is hidden after every layout pass, whatever ValueLongVisible holds.
        txtValueLong.Visible = False

        If font_Regular Is Nothing OrElse font_Regular.Size <> sngLabelSize Then
            ' Old fonts are collected first and disposed only after the caption and long box hold
            ' the new ones, so no control keeps a disposed font.
            Dim fntOld As Font() = {font_Regular, font_Bold, font_Bold_underline, font_Underline}
            font_Regular = New Font(txtValue.Font.Name, sngLabelSize, FontStyle.Regular)
            font_Bold = New Font(txtValue.Font.Name, sngLabelSize, FontStyle.Bold)
            font_Bold_underline = New Font(txtValue.Font.Name, sngLabelSize, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New Font(txtValue.Font.Name, sngLabelSize, FontStyle.Underline)
            lbHeader.Font = font_Regular
            txtValueLong.Font = font_Regular
            For Each fnt As Font In fntOld
                If fnt IsNot Nothing Then fnt.Dispose()
            Next
        End If

        SetFontValue()
    End Sub
    ''' <summary>
    ''' The caption is plain when the field is disabled or locked. Otherwise it is underlined when a
    ''' ValuePressCtrl handler exists, and bold when the field is required and empty; the same
    ''' emptiness also sets the required style through ucControls.SetRequiredFontStyle.
    ''' </summary>
    Private Sub SetFontValue()
        If Not _ValueEnabled OrElse _ValueLock Then
            lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(lbHeader, False)
        Else
            If CType(txtValue.Parent, ucText).ValuePressCtrlEvent Is Nothing Then
                If _ValueRequired And txtValue.Text = "" Then
                    lbHeader.Font = font_Bold
                    ucControls.SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Regular
                    ucControls.SetRequiredFontStyle(lbHeader, False)
                End If
            Else
                If _ValueRequired And txtValue.Text = "" Then
                    lbHeader.Font = font_Bold_underline
                    ucControls.SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Underline
                    ucControls.SetRequiredFontStyle(lbHeader, False)
                End If
            End If
        End If
        txtValueLong.Font = font_Regular
    End Sub

    ''' <summary>
    ''' Locked fields skip validation. With a ValuePressTab handler, Tab is always consumed and the
    ''' handler does the navigation, but only after a valid edit. Without a handler, the base Tab
    ''' handling runs only when the edit is valid; an invalid edit consumes Tab and keeps focus.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean
        Dim bolValid As Boolean = True
        If Not _ValueLock Then
            bolValid = Me.Valid
        End If

        If Not CType(txtValue.Parent, ucText).ValuePressTabEvent Is Nothing Then
            If bolValid Then
                RaiseEvent ValuePressTab(pForward)
                Return True
            Else
                bolPressTab = False
                Return True
            End If
        Else
            If bolValid Then
                ProcessTabKey = MyBase.ProcessTabKey(pForward)
                bolPressTab = True
            Else
                bolPressTab = False
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Does nothing when the form has no enabled bSpeichern control. Otherwise it follows the
    ''' ActiveControl chain through reflection to the innermost container, and moves focus to the
    ''' save button unless that container is one of the listed field controls.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef pFrmByRef As Object)
        ' Wenn die Maske kein Speichern hat bzw. der Button ausgeblendet ist, dann soll der Focus ganz normal verlaufen (Item 768)
        If pFrmByRef.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If pFrmByRef.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub

        Dim obj As Object = pFrmByRef.ActiveControl

        Do While Not obj.GetType.GetProperty("ActiveControl") Is Nothing
            If IsNothing(obj.activecontrol) Then
                Select Case obj.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser",
                         "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        pFrmByRef.Controls.Find("bSpeichern", True)(0).Focus()
                End Select
                Exit Do
            Else
                obj = obj.activecontrol
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Clicking the caption focuses the box, lets DoEvents process the focus change, then sends a
    ''' Ctrl keystroke; txtValue_KeyUp reacts to a Ctrl release by calling PressCtrl.
    ''' </summary>
    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHeader.Click
        txtValue.Focus()
        Application.DoEvents()
        System.Windows.Forms.SendKeys.Send("^")
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged

    End Sub
    ''' <summary>
    ''' Stores any keystrokes the on-screen keyboard reports and refocuses this control; the next
    ''' time the box gets focus, txtValue_GotFocus sends them.
    ''' </summary>
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then Me.Focus()
    End Sub

    ''' <summary>
    ''' A right-button drag that leaves the box's display area captures the mouse to the box;
    ''' MouseUp releases it.
    ''' </summary>
    Private Sub txtValue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso Not txtValue.Capture AndAlso Not txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
            txtValue.Capture = True
        End If
    End Sub

    Private Sub txtValue_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub
End Class
