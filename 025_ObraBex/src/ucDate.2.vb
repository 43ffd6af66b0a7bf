Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo

''' <summary>
''' DefaultEvent makes a designer double-click on the control create a ValueChanged handler.
''' </summary>
<Designer(GetType(ucDateDesigner))>
<DefaultEvent("ValueChanged")>
Public Class ucDate

    ''' <summary>
    ''' Raised on every EditValue change, including the plus/minus keys and assignments through
    ''' Value, so it fires more often than ValueChanged.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged()
    ''' <summary>
    ''' Raised from Valid only when the text differs from the last committed text in txtValue.Tag; a
    ''' handler may call ValueCancel to reject the change and keep focus in the field.
    ''' </summary>
    Public Event ValueChanged()
    ''' <summary>
    ''' When a handler is attached, Enter and a normal popup close raise this instead of sending a
    ''' Tab keystroke.
    ''' </summary>
    Public Event ValuePressEnter()
    ''' <summary>
    ''' When a handler is attached, it replaces the default tab navigation; it is raised only after
    ''' validation succeeded.
    ''' </summary>
    Public Event ValuePressTab(ByVal forward As Boolean)

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueCaptionVisible As Boolean = True
    ''' <summary>
    ''' Keys reported by ucKeyBoard at LostFocus are held here and replayed once on the next
    ''' GotFocus; while it is non-empty, Enter and GotFocus skip their normal handling.
    ''' </summary>
    Private strKeyBoard As String = ""
    Private _ValueLock As Boolean = False
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' Zero means the layout decides the editor width; a nonzero value is kept only while the
    ''' caption is on top or hidden.
    ''' </summary>
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    ''' <summary>
    ''' Set only after default Tab navigation succeeded, so Validating can tell a Tab from other
    ''' ways of leaving the field.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

    Public Sub ShowFormToolTip(ByVal compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub

    Public Sub ShowFormCustString(ByVal compare As CustStringDelegate)
        _FormCustString = compare
    End Sub

    Public Sub ShowHelpSystem(ByVal compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub

    <Browsable(False),
    DefaultValue("")>
    Public WriteOnly Property ValueSuperTip() As DevExpress.Utils.SuperToolTip
        Set(ByVal value As DevExpress.Utils.SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property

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
            ' Caption visibility and caption-on-top constrain each other: hiding the caption turns
            ' caption-on-top off, and turning caption-on-top on forces the caption visible.
            _ValueCaptionVisible = value
            If _ValueCaptionVisible Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal value As String)
            lbHeader.ToolTip = value
        End Set
    End Property

    <Browsable(False),
    DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetFontValue()
            If value Then
                ' Without the F4 shortcut, a disabled field cannot open the calendar from the
                ' keyboard.
                txtValue.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.F4)
            Else
                txtValue.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut()
            End If
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            _ValueCaptionOnTop = value
            If Not _ValueCaptionOnTop Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionVisible = True
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' With the caption beside the editor, the width always comes from the layout, so any
            ' assigned value is reset to 0.
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' txtValue is added to this control's Controls, so its Parent is this instance; both
            ' it and the editor leave the tab order while locked.
            CType(Me.txtValue.Parent, ucDate).TabStop = Not _ValueLock
            Me.txtValue.TabStop = Not _ValueLock
            Me.txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As Date?
        Get
            ' Empty text gives Nothing; otherwise the date comes from ValueDate, so the time part
            ' is always dropped.
            If Me.txtValue.Text = "" Then
                Return Nothing
            Else
                Return Me.ValueDate
            End If
        End Get
        Set(ByVal value As Date?)
            Me.Value = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the displayed text in dd.MM.yyyy form, not a Date. The setter accepts
    ''' Nothing, DBNull, a day.month.year string or a Date, and anything else clears the field.
    ''' </summary>
    Public Property Value() As Object
        Get
            Return Me.txtValue.Text
        End Get
        Set(ByVal value As Object)
            Dim ret() As String

            If IsNothing(value) OrElse IsDBNull(value) Then
                Me.txtValue.EditValue = Nothing
            Else
                If value.GetType.Name = "String" Then
                    If value = "" Then
                        Me.txtValue.EditValue = Nothing
                    Else
                        Try
                            ' The string is split on dots as day.month.year, so "d.m.y" becomes
                            ' New Date(y, m, d); fewer than three parts, a non-numeric part or an
                            ' impossible day throws and clears the field.
                            ret = Split(CType(value, String), ".")
                            Me.txtValue.EditValue = New Date(CInt(ret(2)), CInt(ret(1)), CInt(ret(0)))
                        Catch ex As Exception
                            Me.txtValue.EditValue = Nothing
                            Exit Try
                        End Try
                    End If
                ElseIf TypeOf value Is Date Then
                    With CDate(value)
                        Me.txtValue.EditValue = New Date(.Year, .Month, .Day)
                    End With
                Else
                    Me.txtValue.EditValue = Nothing
                End If
            End If
            ' Tag records the committed text; because it is updated here, setting Value in code
            ' never raises ValueChanged for that value.
            Me.txtValue.Tag = txtValue.Text
            SetFontValue()
            ' The tooltip shows the value only when the text is wider than the editor.
            Me.txtValue.ToolTip = IIf(Me.txtValue.CalcBestSize.Width > Me.txtValue.Width, value, "")
        End Set
    End Property

    ''' <summary>
    ''' An empty field returns 1 January 1901 instead of Nothing, so callers that must detect an
    ''' empty field use ValueEdit.
    ''' </summary>
    Public ReadOnly Property ValueDate() As Date
        Get
            If IsNothing(Me.txtValue.EditValue) Then
                Return DateSerial(1901, 1, 1)
            Else
                Return DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.month, Me.txtValue.EditValue.day)
            End If
        End Get

    End Property

    Private Sub txtValue_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtValue.ButtonClick
    End Sub

    Private Sub txtValue_CloseUp(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.CloseUpEventArgs) Handles txtValue.CloseUp
        Select Case System.Windows.Forms.Application.ProductName
            Case "WfpDispTrans", "WfpMMKarton", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"

        End Select
    End Sub

    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.DoubleClick
        ' In read-only mode a double-click triggers the ribbon edit command instead of opening the
        ' popup.
        If Me._ValueEnabled = False Then 'sonst wird bei lesendem Modus trotzdem geöffnet
            SetPressOnBearbeiten()
            Exit Sub
        End If

        If Me._ValueLock = False And Me._ValueEnabled = True Then
            Me.txtValue.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' Only for the listed product names: this finds a ribbon item named bbiBearbeiten and clicks
    ''' it. The item comes from the container's RibbonControl or the top-level RibbonForm, with
    ''' ucControls.GetParentRibbon as a fallback. If no ribbon is found, nothing happens.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
                Dim itms As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
                Dim p As Object = Me.Parent.GetContainerControl()

                ' The checks compare base-type names as strings, so renaming those base classes
                ' silently stops the lookup.
                If p.GetType.BaseType.Name = "XtraUserControl" OrElse
                       p.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                      (p.GetType.BaseType.Name = "RibbonForm" AndAlso
                       Me.txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
                       Me.txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For i As Integer = 0 To p.Controls.count - 1
                        If p.controls(i).GetType.Name = "RibbonControl" Then
                            itms = p.controls(i).manager.items
                            Exit For
                        End If
                    Next
                Else
                    p = Me.txtValue.TopLevelControl
                    If p.GetType.BaseType.Name = "RibbonForm" Then
                        itms = p.ribbon.manager.items
                    Else
                        If System.Windows.Forms.Application.ProductName = "WinforstPro NG PHA" Then
                            If p.GetType.BaseType.Name = "XtraForm" Then
                                p = Me.Parent.GetContainerControl()
                                If p.GetType.BaseType.Name = "RibbonForm" Then
                                    itms = p.ribbon.manager.items
                                End If
                            End If
                        End If
                    End If
                End If

                If itms Is Nothing Then
                    Dim r As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
                    If Not r Is Nothing Then
                        itms = r.Manager.Items
                    End If
                    If itms Is Nothing Then
                        Exit Sub
                    End If
                End If

                For i As Integer = 0 To itms.Count - 1
                    If itms(i).Name = "bbiBearbeiten" Then
                        itms(i).PerformClick()
                        ' The scan stops once a clicked item becomes disabled. If the field is
                        ' editable by then, focus is set through BeginInvoke so it happens after
                        ' the click's own focus changes.
                        If Not itms(i).Enabled Then
                            If Me._ValueEnabled = True And Me._ValueLock = False Then
                                p.BeginInvoke(CType(Sub()
                                                        Me.txtValue.Focus()
                                                    End Sub, System.Action))
                            End If
                            Exit For
                        End If
                    End If
                Next
        End Select
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        If Me.strKeyBoard = "" Then
            _bolPressTab = False
            ' A field that cannot be edited, outside the copy-content product, passes focus to the
            ' caption on entry.
            If GALBEVIKCopyContent() OrElse (Me._ValueEnabled = True And Me._ValueLock = False) Then
            Else
                Me.lbHeader.Focus()
            End If
        End If
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.GotFocus
        If Me.strKeyBoard = "" Then
            Select Case System.Windows.Forms.Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"

            End Select
            _bolPressTab = False
            ' Selecting all lets typed input replace the whole date.
            Me.txtValue.SelectAll()

        Else
            SendKeys.Send(Me.strKeyBoard)
            Me.strKeyBoard = ""
        End If
    End Sub

    ''' <summary>
    ''' While locked or disabled, every character except Ctrl+C (Chr(3)) is swallowed, so copying
    ''' still works in read-only mode.
    ''' </summary>
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
            Case Chr(24)  'Cut
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
            Case Chr(22)  'Paste
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
            Case Chr(3)  'Copy
            Case Else
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The numeric keypad plus and minus keys move the date by one day after the time is dropped;
    ''' AddDays rolls over months and years, so the last day of a month plus one gives the first of
    ''' the next. On an empty field the key is not handled here.
    ''' </summary>
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        Select Case e.KeyValue
            Case Keys.Add
                If IsNothing(Me.txtValue.EditValue) Then Exit Sub
                Me.txtValue.EditValue = DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.month, Me.txtValue.EditValue.day).AddDays(1)
                e.Handled = True
            Case Keys.Subtract
                If IsNothing(Me.txtValue.EditValue) Then Exit Sub
                Me.txtValue.EditValue = DateSerial(Me.txtValue.EditValue.year, Me.txtValue.EditValue.month, Me.txtValue.EditValue.day).AddDays(-1)
                e.Handled = True
            Case Keys.Enter
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                Else
                    ' While the popup is open, Enter is left to the calendar.
                    If Me.txtValue.IsPopupOpen Then
                    Else
                        ' ValuePressEnterEvent is the event's backing field; with no handler
                        ' attached, Enter becomes a Tab keystroke.
                        If CType(Me.txtValue.Parent, ucDate).ValuePressEnterEvent Is Nothing Then
                            SendKeys.Send("{TAB}")
                        Else
                            RaiseEvent ValuePressEnter()
                        End If
                    End If
                End If
            Case Keys.Delete
                If Me._ValueLock = True Or Me._ValueEnabled = False Then
                    e.Handled = True
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' Releasing Ctrl alone closes the on-screen keyboard and opens the calendar when the field
        ' is editable.
        If e.KeyCode = Keys.ControlKey Then
            If Me._ValueLock = True Or Me._ValueEnabled = False Then
            Else
                ucKeyBoard.Close()
                Me.txtValue.ShowPopup()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A failed validation cancels, keeping focus here. After a valid Tab departure, focus may move
    ''' to the save button.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        If Valid() Then
            If _bolPressTab Then 'Also wirklich durch drücken von Tab und nicht durch drücken von Esc
                Dim frm As Object = Me.txtValue.TopLevelControl
                SetFocusOnSpeichern(frm)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters. First, MinValue is replaced by today. Next, the text is parsed again as
    ''' day.month.year, and text without exactly three parts clears the field. Last, a change
    ''' against Tag raises ValueChanged. A cancelled change returns False and leaves Tag unchanged,
    ''' so the next validation raises ValueChanged again.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim ret() As String
        Valid = True
        If Me.txtValue.EditValue = Me.txtValue.Properties.MinValue Then
            Me.txtValue.EditValue = Date.Today
        End If
        ret = Split(Me.txtValue.Text, ".")
        If UBound(ret) = 2 Then
            Me.txtValue.EditValue = DateSerial(CInt(ret(2)), CInt(ret(1)), CInt(ret(0)))
        Else
            Me.txtValue.EditValue = Nothing
        End If
        If Me.txtValue.Tag <> Me.txtValue.Text Then
            _ValueCancel = False
            If CType(Me.txtValue.Parent, ucDate).ValueChangedEvent Is Nothing Then Else RaiseEvent ValueChanged()
            Valid = Not _ValueCancel
            If Valid Then Me.txtValue.Tag = Me.txtValue.Text
        End If
        SetFontValue()
    End Function

    ''' <summary>
    ''' Meant for ValueChanged handlers; the flag is reset just before each raise.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private _isLayoutChanging As Boolean = False

    ''' <summary>
    ''' ucControls.SetSizeValue resizes this control, and the flag stops that from re-entering here.
    ''' </summary>
    Private Sub ucdate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If _isLayoutChanging Then Exit Sub
        ' Bestimme den Skalierungsfaktor anhand der aktuellen Schriftgrößen
        Dim scaleFactor As Single = ucControls.getScaleFactor
        If Me._ValueCaptionOnTop Or Not Me._ValueCaptionVisible Then
            If _ValueWidth = 0 Then
                ' The first resize with the caption on top or hidden gives a scaled default, e.g.
                ' a factor of 1.5 gives 105; later resizes take the whole control width.
                _ValueWidth = CInt(70 * scaleFactor)
            Else
                _ValueWidth = Me.Width
            End If
        Else
            _ValueWidth = 0
        End If
        SetSizeValue()
    End Sub

    Private font_Regular, font_Bold, font_Bold_underline, font_Underline As Font

    Private Sub SetSizeValue()
        Me.txtValueLong.Font = New System.Drawing.Font(Me.txtValue.Font.Name, 10.725)
        Me.lbHeader.Font = New System.Drawing.Font(Me.txtValue.Font.Name, 8.25)
        Dim ft As System.Drawing.Font = New System.Drawing.Font(Me.txtValue.Font.Name, 8.25)
        Me.txtValue.Properties.Appearance.Font = New System.Drawing.Font(Me.txtValue.Font.Name, 8.25)
        Me.txtValue.Properties.AppearanceDisabled.Font = Me.txtValue.Properties.Appearance.Font
        Me.txtValue.Properties.AppearanceDropDown.Font = ft
        Me.txtValue.Properties.AppearanceDropDownHeader.Font = ft
        Me.txtValue.Properties.AppearanceDropDownHeaderHighlight.Font = ft
        Me.txtValue.Properties.AppearanceDropDownHighlight.Font = ft
        Me.txtValue.Properties.AppearanceFocused.Font = Me.txtValue.Properties.Appearance.Font
        Me.txtValue.Properties.AppearanceReadOnly.Font = Me.txtValue.Properties.Appearance.Font
        Me.txtValue.Properties.AppearanceWeekNumber.Font = ft
        Me.txtValueLong.Visible = False
        txtValue.Properties.CalendarView = DevExpress.XtraEditors.Repository.CalendarView.Default
        'Werden im Setzen der Schriftart genutzt
        If font_Regular Is Nothing OrElse Me.font_Regular.Size <> Me.lbHeader.Font.Size Then
            font_Regular = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Regular)
            font_Bold = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Bold)
            font_Bold_underline = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Bold + FontStyle.Underline)
            font_Underline = New Font(Me.lbHeader.Font.FontFamily, Me.lbHeader.Font.Size, FontStyle.Underline)
        End If

        SetFontValue()

        _isLayoutChanging = True
        ucControls.SetSizeValue(Me)
        _isLayoutChanging = False
    End Sub

    ''' <summary>
    ''' Locked or disabled gives a regular caption, required and empty gives bold underline marked
    ''' as required, and any other state gives underline.
    ''' </summary>
    Private Sub SetFontValue()
        If Me._ValueEnabled = False Or Me._ValueLock Then
            Me.lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(Me.lbHeader, False)
        Else
            If Me._ValueRequired And Me.txtValue.Text = "" Then
                Me.lbHeader.Font = Me.font_Bold_underline
                ucControls.SetRequiredFontStyle(Me.lbHeader, True)
            Else
                Me.lbHeader.Font = font_Underline
                ucControls.SetRequiredFontStyle(Me.lbHeader, False)
            End If
        End If
        Me.txtValueLong.Font = font_Regular
    End Sub

    ''' <summary>
    ''' Returning True consumes the Tab, so focus stays put when validation fails; locked fields
    ''' skip validation. After a successful Valid, Tag equals the text, so the Validating that
    ''' follows does not raise ValueChanged a second time.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim v As Boolean = True
        ProcessTabKey = True
        If Not (_ValueLock) Then v = Me.Valid()
        If CType(Me.txtValue.Parent, ucDate).ValuePressTabEvent Is Nothing Then
            If v Then
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
            Else
                _bolPressTab = False
            End If
        Else
            If v Then
                RaiseEvent ValuePressTab(forward)
            Else
                _bolPressTab = False
            End If
        End If
    End Function

    ''' <summary>
    ''' This only acts when an enabled bSpeichern exists anywhere in the form. It follows nested
    ''' ActiveControl properties down the chain. The save button gets focus only when the chain ends
    ''' on a container with no active child whose type is not one of the field controls listed. A
    ''' chain ending on a control without an ActiveControl property leaves focus alone.
    ''' </summary>
    Private Shared Sub SetFocusOnSpeichern(ByRef f As Object)
        Dim cnt As Object
        If Not f.Controls.find("bSpeichern", True).Length = 0 Then
            If f.Controls.find("bSpeichern", True)(0).enabled = False Then Exit Sub
            cnt = f.ActiveControl
C0:
            If Not cnt.GetType().GetProperty("ActiveControl") Is Nothing Then
                If Not IsNothing(cnt.activecontrol) Then
                    cnt = cnt.activecontrol
                    GoTo C0
                End If
                Select Case cnt.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser"
                    Case "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        f.Controls.find("bSpeichern", True)(0).Focus()
                End Select
            End If

        End If
    End Sub

    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHeader.Click
        If Me._ValueLock = True Or Me._ValueEnabled = False Then
        Else
            ucKeyBoard.Close()
            Me.txtValue.ShowPopup()
        End If
    End Sub

    ''' <summary>
    ''' If ucKeyBoard reports a pressed key, focus is taken back so GotFocus can replay that key.
    ''' </summary>
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        Me.strKeyBoard = ucKeyBoard.PressedKey()
        If Me.strKeyBoard = "" Then Else Me.Focus()
    End Sub

    ''' <summary>
    ''' Some products get no context menu, and two use the plain DateTime mask instead of the
    ''' advancing-caret mask.
    ''' </summary>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoSN", "ObneZoBB", "ObneZoMV", "WfpGenResDB"
            Case Else
                ExtendWithContextMenu()
        End Select
        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoMV", "WfpGenResDB"
                Me.txtValue.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        End Select

    End Sub

    ''' <summary>
    ''' One strip is shared by the caption and the editor. ContextMenuOpening addresses CUT, COPY
    ''' and PASTE by index 0 to 2, so they must stay first and in this order.
    ''' </summary>
    Public Sub ExtendWithContextMenu()

        Dim contextMenu As New ContextMenuStrip()

        With contextMenu.Items
            .Add(New ToolStripMenuItem With {
                 .Text = C_LocStrings.GetString("CUT"),
                 .Name = "CUT"})

            .Add(New ToolStripMenuItem With {
                 .Text = C_LocStrings.GetString("COPY"),
                 .Name = "COPY"})

            .Add(New ToolStripMenuItem With {
                  .Text = C_LocStrings.GetString("PASTE"),
                  .Name = "PASTE"})

            .Add(New ToolStripMenuItem With {
                  .Text = C_LocStrings.GetString("TOOLTIP"),
                  .Name = "TOOLTIP"})

            .Add(New ToolStripMenuItem With {
                  .Text = C_LocStrings.GetString("CUST_STRING"),
                  .Name = "CUST_STRING"})

            .Add(New ToolStripMenuItem With {
                  .Text = C_LocStrings.GetString("HELP"),
                  .Name = "HELP"})

        End With

        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoNRW"
                contextMenu.RenderMode = ToolStripRenderMode.System
        End Select

        AddHandler contextMenu.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf ClickHandler

        Me.txtValue.ContextMenuStrip = contextMenu
        Me.lbHeader.ContextMenuStrip = contextMenu

    End Sub

    ''' <summary>
    ''' Cut, copy and paste are sent as keystrokes to the focused editor, so KeyPress still blocks
    ''' cut and paste while the field is locked.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)

        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                SendKeys.Send("^(c)")
            Case "PASTE"
                SendKeys.Send("^(v)")

            Case "TOOLTIP"
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem.Invoke(Me, Me.ValueCaption)
            Case Else
        End Select

    End Sub


    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' The source control's name tells which of the two owners opened the shared strip.
        If sender.sourcecontrol.name = Me.lbHeader.Name Then
            Me.lbHeader.ContextMenuStrip.Items(0).Visible = False
            Me.lbHeader.ContextMenuStrip.Items(1).Visible = GALBEVIKCopyContent()
            Me.lbHeader.ContextMenuStrip.Items(2).Visible = False

            Me.lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            Me.lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

            ' Without either delegate, the caption menu does not open at all.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then e.Cancel = True 'If all false then not show
        Else
            Me.txtValue.ContextMenuStrip.Items(0).Visible = Me._ValueEnabled
            Me.txtValue.ContextMenuStrip.Items(1).Visible = Me._ValueEnabled OrElse GALBEVIKCopyContent()
            Me.txtValue.ContextMenuStrip.Items(2).Visible = Me._ValueEnabled

            Me.txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            Me.txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

            If Me._ValueEnabled Then
                ' Cut and copy need a selection, and paste needs text on the clipboard; cut and
                ' paste are also disabled while locked.
                Dim b As Boolean = String.IsNullOrEmpty(Me.txtValue.SelectedText)
                Me.txtValue.ContextMenuStrip.Items(0).Enabled = Not (b) And Not (Me._ValueLock)
                Me.txtValue.ContextMenuStrip.Items(1).Enabled = Not (b)
                Dim c As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
                Me.txtValue.ContextMenuStrip.Items(2).Enabled = Not (c) And Not (Me._ValueLock)
            End If
            If Not GALBEVIKCopyContent() AndAlso (Not Me._ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString))) Then
                e.Cancel = True 'If all false then not show
            End If
        End If
    End Sub

    Private Function GALBEVIKCopyContent() As Boolean
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        ' A right-button drag that leaves the editor captures the mouse, so MouseUp still arrives
        ' here and releases the capture.
        If e.Button = MouseButtons.Right AndAlso Not Me.txtValue.Capture Then
            If Not Me.txtValue.DisplayRectangle.Contains(e.X, e.Y) Then
                Me.txtValue.Capture = True
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        Me.txtValue.Capture = False
    End Sub

    Private Sub txtValue_Closed(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles txtValue.Closed
        Select Case e.CloseMode
            ' Only a normal close, meaning a date was picked, advances like Enter; other close
            ' modes keep focus in the field.
            Case DevExpress.XtraEditors.PopupCloseMode.Normal
                If CType(Me.txtValue.Parent, ucDate).ValuePressEnterEvent Is Nothing Then
                    Me.txtValue.Focus() 'Sonst wird nicht das Tabellen-ende abgefragt und es wird zum Ribbon gewechselt
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
        End Select
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub

End Class
