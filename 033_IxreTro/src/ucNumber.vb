' A numeric input field built from a caption label (lbHeader), a DevExpress editor that raises
' Spin events (txtValue) and a secondary box (txtValueLong), with the caption shown beside the
' number, above it, or not at all. The Value* properties feed two rebuild routines: layout and
' zoom changes go through SetSizeValue, which ends in SetFontValue, while size, decimals, leading
' zeros, sign and grouping go through MaskEdit to rebuild the edit mask and display format. Valid
' normalises typed text and compares it with a baseline kept in txtValue.Tag, raising
' ValueChanging and ValueChanged on Tab or validation; the Value setter only resets that baseline.
' Keys, double-clicks and caption clicks are routed to the ValuePress* events. A context menu
' shared by caption and editor offers clipboard actions plus two optional callbacks registered
' through ShowFormToolTip and ShowFormCustString.
Imports WfpControlLib.ucControls
Imports DevExpress.XtraEditors.Controls
Imports System.Globalization

<System.ComponentModel.Designer(GetType(ucNumberDesigner))>
<System.ComponentModel.DefaultEvent("ValueChanged")>
Partial Public Class ucNumber

    ''' <summary>
    ''' Raised from Valid with the editor's old edit value; a handler that sets Cancel on the ByRef
    ''' argument makes the control write that old value back.
    ''' </summary>
    Event ValueChanging(ByRef e As ValueEventArgs)
    Event ValueChanged()
    Event ValuePressEnter()
    ''' <summary>
    ''' Carries the direction passed to ProcessTabKey; once a handler is attached, the control no
    ''' longer moves focus itself on Tab.
    ''' </summary>
    Event ValuePressTab(ByVal forward As Boolean)
    Event ValuePressCtrl()

    ' Delegat-Definition für die Funktionszeiger 
    Public Delegate Function FormToolTip(ByVal valueName As String, ByVal form As String) As Boolean
    Public Delegate Function FormCustString(ByVal Ctrl As Object, ByVal valueName As String, ByVal form As String) As Boolean


    ''' <summary>
    ''' Set only through ShowFormToolTip and ShowFormCustString; while one is Nothing,
    ''' ContextMenuOpening hides its menu entry, so ClickHandler is not reached for it through the
    ''' menu.
    ''' </summary>
    Dim _FormToolTip As FormToolTip
    Dim _FormCustString As FormCustString

    Public Sub ShowFormToolTip(ByVal compare As FormToolTip)
        _FormToolTip = compare ' Weisen Sie die gewünschten Funktionen zu
    End Sub
    Public Sub ShowFormCustString(ByVal compare As FormCustString)
        _FormCustString = compare ' Weisen Sie die gewünschten Funktionen zu
    End Sub


    ''' <summary>
    ''' Cleared on every KeyDown and set by KeyPress for the Ctrl+C, Ctrl+X and Ctrl+V control
    ''' characters, so KeyUp can tell a lone Ctrl press from a shortcut.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Holds the string read from ucKeyBoard.PressedKey when the editor loses focus; while it is
    ''' not empty, GotFocus replays it with SendKeys and the Enter handler skips its usual
    ''' preparation.
    ''' </summary>
    Private strKeyBoard As String
    ''' <summary>
    ''' Set after a successful Tab navigation and consumed by the next Validating, which may then
    ''' move focus to bSpeichern; focus entry clears it.
    ''' </summary>
    Private bolPressTab As Boolean

    Dim _ValueEnabled As Boolean = True
    Dim _ValueRequired As Boolean
    Dim _ValueLongVisible As Boolean = True
    Dim _ValueCaptionVisible As Boolean = True
    Dim _ValueLock As Boolean = False
    ''' <summary>
    ''' Only kept non-zero in the caption-on-top and caption-hidden layouts; side by side,
    ''' SetSizeValue derives all widths from the zoom.
    ''' </summary>
    Dim _ValueWidth As Integer = 0
    Dim _ValueCaptionOnTop As Boolean = False
    Dim _ValueSizeLong As Boolean = False
    ''' <summary>
    ''' A percentage; 100 gives the base sizes used in SetSizeValue.
    ''' </summary>
    Dim _ValueZoom As Integer = 100
    Dim _ValueCancel As Boolean
    Dim _ValueSpin As Double = 1
    Dim _ValuePrefix As Boolean
    Dim _ValueMinus As Boolean
    Dim _ValueSize As Integer = 10
    Dim _ValueDecimal As Integer
    Dim _ValueThousandSeparator As Boolean
    Dim _ValueHighlightColor As Boolean
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue("")>
    Public WriteOnly Property ValueSuperTip() As DevExpress.Utils.SuperToolTip
        Set(ByVal Value As DevExpress.Utils.SuperToolTip)
            ' The same tooltip object is assigned to both caption and editor.
            lbHeader.SuperTip = Value
            txtValue.SuperTip = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal value As String)
            lbHeader.Text = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal Value As Boolean)
            ' Showing the caption returns to automatic width; hiding it also switches off the long
            ' box and caption-on-top, since both of those layouts need a visible caption.
            _ValueCaptionVisible = Value
            If _ValueCaptionVisible Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionOnTop = False
            End If
            SetSizeValue()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal Value As Boolean)
            ' Caption on top implies a visible caption and no long box; leaving that mode drops
            ' the custom width because the side-by-side layout computes its own.
            _ValueCaptionOnTop = Value
            If Not _ValueCaptionOnTop Then
                _ValueWidth = 0
            Else
                _ValueLongVisible = False
                _ValueCaptionVisible = True
            End If
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal Value As Integer)
            ' A fixed width is honoured only in the caption-on-top and caption-hidden layouts;
            ' otherwise it is reset to 0.
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = Value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueHighlightColor() As Boolean
        Get
            Return _ValueHighlightColor
        End Get
        Set(ByVal Value As Boolean)
            _ValueHighlightColor = Value
            If _ValueHighlightColor Then
                txtValue.BackColor = GetColorHighlight()
            Else
                txtValue.BackColor = GetColorNormal()
            End If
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


    <System.ComponentModel.DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal Value As String)
            lbHeader.ToolTip = Value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(100)>
    Public Property ValueZoom() As Integer
        Get
            Return _ValueZoom
        End Get
        Set(ByVal Value As Integer)
            ' A zoom of 60 or less, where the scaled font size and heights are no longer positive,
            ' falls back to 100.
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
            ' Enabled, required and locked state only change the caption font, through
            ' SetFontValue.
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
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal Value As Boolean)
            _ValueLock = Value
            ' Locking removes both this control and the inner editor from the Tab order and makes
            ' the editor read-only. This cast, like the others on txtValue.Parent, requires
            ' txtValue to sit directly in a ucNumber and throws otherwise.
            DirectCast(txtValue.Parent, ucNumber).TabStop = (Not _ValueLock)
            txtValue.TabStop = (Not _ValueLock)
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(10)>
    Public Property ValueSize() As Integer
        Get
            ' A stored 0 reads back as the default 10, and that 10 is written back to the field.
            If _ValueSize = 0 Then
                _ValueSize = 10
            End If
            Return _ValueSize
        End Get
        Set(ByVal Value As Integer)
            _ValueSize = Value
            ' Size, decimals, prefix, sign and grouping all rebuild the mask through MaskEdit.
            MaskEdit()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueDecimal() As Integer
        Get
            Return _ValueDecimal
        End Get
        Set(ByVal Value As Integer)
            _ValueDecimal = Value
            MaskEdit()
        End Set
    End Property


    <System.ComponentModel.DefaultValue(1.0R)>
    Public Property ValueSpin() As Double
        Get
            Return _ValueSpin
        End Get
        Set(ByVal Value As Double)
            ' Step used in txtValue_Spin; changing it does not rebuild the mask.
            _ValueSpin = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValuePrefix() As Boolean
        Get
            Return _ValuePrefix
        End Get
        Set(ByVal Value As Boolean)
            _ValuePrefix = Value
            MaskEdit()
        End Set
    End Property
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueMinus() As Boolean
        Get
            Return _ValueMinus
        End Get
        Set(ByVal Value As Boolean)
            _ValueMinus = Value
            MaskEdit()
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")>
    Public Property Value() As String
        Get
            ' The grouping separator is found by formatting 1000 in the current culture and taking
            ' its second character. For example, "1.234.567" in a culture that groups with a dot
            ' is returned as "1234567"; the decimal separator is left as displayed.
            Dim str As String = txtValue.Text
            If _ValueThousandSeparator Then
                Dim Zeichen = Mid(Format(1000, "#,##0"), 2, 1)
                If Zeichen <> "" Then
                    str = str.Replace(Zeichen, "")
                End If
            End If
            Return str
        End Get

        Set(ByVal Value As String)
            ' Setting a value normalises it through Valid(False), which only resets the baseline
            ' in Tag and raises no change events.
            txtValue.Text = Value
            Valid(False)
            ' The text doubles as the tooltip only when it is wider than the editor.
            txtValue.ToolTip = IIf(txtValue.CalcBestSize().Width > txtValue.Width, txtValue.Text, "")
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueThousandSeparator() As Boolean
        Get
            Return _ValueThousandSeparator
        End Get
        Set(ByVal Value As Boolean)
            _ValueThousandSeparator = Value
            MaskEdit()
        End Set
    End Property

    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        ' On a disabled field a double-click tries to trigger bbiBearbeiten on the hosting ribbon;
        ' on an enabled field it acts like a Ctrl press.
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub


    Private Sub SetPressOnBearbeiten()
        ' Only the product names listed here take part; for any other Application.ProductName the
        ' method returns at once.
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoBB", "ObneZoMV", "WinforstPro NG PHA", "WfpGenResDB"
            Case Else
                Exit Sub
        End Select


        Dim m_Items As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        ' The lookup is late-bound on Object, so controls, manager, ribbon and items are resolved
        ' at run time. User controls, wizard pages, and a RibbonForm hosted in a top-level
        ' XtraForm named F_MdiArbeitsbereich are searched for a direct child of type
        ' RibbonControl.
        Dim m_Frm As Object = Me.Parent.GetContainerControl
        If m_Frm.GetType.BaseType.Name = "XtraUserControl" OrElse m_Frm.GetType.BaseType.Name = "BaseWizzardPage" OrElse (m_Frm.GetType.BaseType.Name = "RibbonForm" AndAlso
           txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
            Dim i As Integer
            For i = 0 To m_Frm.controls.count - 1
                Dim m_Control = m_Frm.controls(i)

                If m_Control.GetType.Name = "RibbonControl" Then
                    m_Items = m_Control.manager.items
                    Exit For
                End If
            Next
        Else
            ' Otherwise the top-level form's own ribbon is used; for one product name, a plain
            ' XtraForm at the top level falls back to the container control instead.
            m_Frm = txtValue.TopLevelControl
            If m_Frm.GetType.BaseType.Name = "RibbonForm" Then
                m_Items = m_Frm.ribbon.manager.items
            ElseIf System.Windows.Forms.Application.ProductName = "WinforstPro NG PHA" AndAlso m_Frm.GetType.BaseType.Name = "XtraForm" Then
                m_Frm = Me.Parent.GetContainerControl
                If m_Frm.GetType.BaseType.Name = "RibbonForm" Then
                    m_Items = m_Frm.ribbon.manager.items
                End If

            End If
        End If
        ' GetParentRibbon(Me) is the last resort; with no items found, the method ends without
        ' doing anything.
        If IsNothing(m_Items) Then
            Dim ribbon = GetParentRibbon(Me)
            If Not IsNothing(ribbon) Then
                m_Items = ribbon.Manager.Items
            End If
            If IsNothing(m_Items) Then Exit Sub
        End If

        ' Only an item named bbiBearbeiten is clicked. If that item is disabled after its click
        ' and the field's flags, read after the click, say enabled and unlocked, focus is posted
        ' back to txtValue with BeginInvoke so it runs after the current message handling.
        For i = 0 To m_Items.Count - 1
            If m_Items.Item(i).Name = "bbiBearbeiten" Then
                Call m_Items.Item(i).PerformClick()
                If Not m_Items.Item(i).Enabled Then
                    If _ValueEnabled And Not _ValueLock Then
                        m_Frm.BeginInvoke(New Action(Sub() txtValue.Focus()))
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        ' An empty strKeyBoard means ordinary focus entry: unless the product is listed, a zoomed
        ' field opens ucKeyBoard, and the whole text is selected. Otherwise the pending key is
        ' replayed into the editor and cleared, so it is sent only once.
        If strKeyBoard = "" Then
            Select Case System.Windows.Forms.Application.ProductName
                Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF"
                Case Else
                    If _ValueZoom <> 100 Then ucKeyBoard.Run(Me)
            End Select
            bolPressTab = False
            txtValue.SelectAll()
        Else
            System.Windows.Forms.SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        ' Chr(3), Chr(24) and Chr(22) are the control characters of Ctrl+C, Ctrl+X and Ctrl+V.
        ' Copy is always let through, while cut, paste, Enter and ordinary characters are
        ' swallowed on a locked or disabled field.
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case Chr(3)
                bolPressCtrl = True
            Case Chr(24)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True Else bolPressCtrl = True
            Case Chr(22)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True Else bolPressCtrl = True
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' The culture's decimal separator is read as the second character of Format(0,
                    ' "0.0"); ASCII 44 is a comma and 46 a dot. Either key is rewritten to that
                    ' separator, so in a comma culture typing "3.5" gives "3,5".
                    Dim z As String = Mid(Format(0, "0.0"), 2, 1)
                    If e.KeyChar = "." And Asc(z) = 44 Then
                        e.KeyChar = ","
                    End If
                    If e.KeyChar = "," And Asc(z) = 46 Then
                        e.KeyChar = "."
                    End If
                End If
        End Select
    End Sub
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Every key down clears the shortcut flag; KeyPress sets it again for clipboard shortcuts,
        ' and KeyUp checks it.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' Without a ValuePressEnter handler, Enter is turned into a Tab so that focus
                    ' moves on; with one, the handler decides and no navigation happens here.
                    If DirectCast(txtValue.Parent, ucNumber).ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                End If

            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
        End Select
    End Sub
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        ' Focus is never held here; Valid(True) raises the change events when the text differs
        ' from the baseline.
        e.Cancel = False
        Valid(True)

        If bolPressTab Then
            Call SetFocusOnSpeichern(Me.txtValue.TopLevelControl)
            bolPressTab = False
        End If
    End Sub

    ''' <summary>
    ''' Normalises the editor text and, when pChange is True, compares it with the baseline in
    ''' txtValue.Tag. It returns False only when a ValueChanged handler called ValueCancel, and
    ''' ProcessTabKey then keeps focus in place.
    ''' </summary>
    Private Function Valid(ByVal pChange As Boolean) As Boolean
        Dim bolCancel As Boolean = True

        ' A trailing decimal separator is cut off first, so "12," in a comma culture becomes "12".
        ' Numeric text is then reformatted through the display format built by MaskEdit, and
        ' anything non-numeric or not convertible to Decimal is cleared.
        If Strings.Right(txtValue.Text, 1) = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then txtValue.Text = Strings.Left(txtValue.Text, Len(txtValue.Text) - 1)
        If IsNumeric(txtValue.Text) Then
            Try
                txtValue.Text = txtValue.Properties.GetDisplayText(Convert.ToDecimal(txtValue.Text))
            Catch ex As Exception
                txtValue.Text = ""
            End Try
        Else
            txtValue.Text = ""
        End If
        ' Required-and-empty styling depends on the normalised text, so the caption font is
        ' refreshed here.
        SetFontValue()

        If Not pChange Then
            txtValue.Tag = txtValue.Text
        ElseIf txtValue.Tag <> txtValue.Text Then
            ' If a ValueChanging handler sets Cancel, the old value is written back through the
            ' Value setter, which resets the baseline without raising events again.
            Dim objE = New ValueEventArgs(txtValue.OldEditValue)
            objE.Cancel = False
            If Not DirectCast(txtValue.Parent, ucNumber).ValueChangingEvent Is Nothing Then
                RaiseEvent ValueChanging(objE)
            End If
            ' The flag is cleared just before ValueChanged, so only a ValueCancel call from that
            ' handler counts. In that case Tag keeps the old baseline and the next validation
            ' raises the events again.
            _ValueCancel = False
            If objE.Cancel Then
                Value = objE.oldValue
            Else
                If Not DirectCast(txtValue.Parent, ucNumber).ValueChangedEvent Is Nothing Then
                    RaiseEvent ValueChanged()
                End If
                bolCancel = Not _ValueCancel
                If bolCancel Then txtValue.Tag = txtValue.Text
            End If
        End If
        Return bolCancel
    End Function

    ''' <summary>
    ''' Has effect only when called from a ValueChanged handler, since Valid clears the flag just
    ''' before raising that event.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub
    Private Sub PressCtrl()
        ' ValuePressCtrl is raised only when a handler is attached and the field is editable;
        ' caption clicks, double-clicks and a lone Ctrl press all end here.
        If Not _ValueLock And _ValueEnabled Then
            If Not DirectCast(txtValue.Parent, ucNumber).ValuePressCtrlEvent Is Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If
    End Sub

    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        ' A pending ucKeyBoard key skips this preparation so that the replayed key is not
        ' disturbed.
        If strKeyBoard <> "" Then Exit Sub

        ' Grouping separators are removed while editing; Valid adds them back through the display
        ' format when the text is normalised.
        If _ValueThousandSeparator Then
            Dim Zeichen As String = Mid(Format(1000, "#,##0"), 2, 1)
            If Zeichen <> "" Then
                txtValue.Text = txtValue.Text.Replace(Zeichen, "")
            End If
        End If

        bolPressTab = False
        ' When GALBEVIKCopyContent is True, focus stays in the editor even when it is locked or
        ' disabled; otherwise such a field hands focus to the caption.
        If GALBEVIKCopyContent() Then

        ElseIf Not _ValueEnabled Or _ValueLock Then
            lbHeader.Focus()
        End If
    End Sub
    Private Sub ucNumber_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' In the caption-on-top and caption-hidden layouts, a resize with no width yet falls back
        ' to 70 and later resizes adopt the control's width; the side-by-side layout always resets
        ' the width to 0.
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

    ' 1 = 20
    ' 2 = 45
    ' 3 = 60
    ' 4 = 75
    ' 5 = 90
    ' 6 = 105
    Private Sub SetSizeValue()

        ' Heights follow the zoom: 20, or 40 with the caption on top, times 1 + 2.5 × (zoom − 100)
        ' / 100. At zoom 120 that factor is 1.5, giving 30, or 60 with the caption on top, where
        ' the editor takes the lower half starting at 30.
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
            ' The caption is 100 wide, scaled by 1.35 per zoom step; the editor is 70, or 235 with
            ' ValueSizeLong, scaled linearly. At zoom 120 that gives 127 and 84. The total is
            ' their sum, except at zoom 100 with ValueLongVisible, where it is fixed at 340.
            lbHeader.Width = 100 * (1 + 1.35 * (_ValueZoom - 100) / 100)
            lbHeader.Height = Me.Height - 5
            txtValue.Height = Me.Height
            txtValue.Left = lbHeader.Width
            txtValue.Top = 0
            txtValue.Width = IIf(_ValueSizeLong, 235, 70) * (1 + (_ValueZoom - 100) / 100)
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Or _ValueZoom <> 100 Or Not _ValueLongVisible Then
                Me.Width = lbHeader.Width + txtValue.Width
            Else
                Me.Width = 340 * (1 + (_ValueZoom - 100) / 100)
            End If
            ' txtValueLong fills what is left: at zoom 100 with the short editor it starts at 170
            ' and is 169 wide. It is hidden again once the fonts are set.
            txtValueLong.Height = Me.Height
            txtValueLong.Top = 0
            txtValueLong.Left = lbHeader.Width + txtValue.Width
            txtValueLong.Width = Me.Width - 1 - txtValueLong.Left
        End If

        ' At zoom 120 the editor font is 8.25 × 1.5 = 12.375 points, while the caption and long
        ' box grow more slowly, by 1.3 per step.
        txtValue.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25 * (1 + 2.5 * (_ValueZoom - 100) / 100))
        txtValueLong.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25 * (1 + 1.3 * (_ValueZoom - 100) / 100))
        lbHeader.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25 * (1 + 1.3 * (_ValueZoom - 100) / 100))


        txtValueLong.Visible = False

        ' The four caption fonts are cached and rebuilt only when the caption size changes;
        ' SetFontValue switches between them and expects them to exist.
        If font_Regular Is Nothing OrElse font_Regular.Size <> lbHeader.Font.Size Then
            font_Regular = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Regular)
            font_Bold = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold)
            font_Bold_underline = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Underline)
        End If


        SetFontValue()

    End Sub
    Dim font_Regular As System.Drawing.Font
    Dim font_Bold As System.Drawing.Font
    Dim font_Bold_underline As System.Drawing.Font
    Dim font_Underline As System.Drawing.Font
    ''' <summary>
    ''' The caption is plain when the field is disabled or locked. It is underlined whenever a
    ''' ValuePressCtrl handler exists, matching caption clicks that raise that event, and bold when
    ''' ValueRequired is set and the text is empty.
    ''' </summary>
    Private Sub SetFontValue()
        If Not _ValueEnabled OrElse _ValueLock Then
            lbHeader.Font = font_Regular
            SetRequiredFontStyle(lbHeader, False)
        Else
            If DirectCast(txtValue.Parent, ucNumber).ValuePressCtrlEvent Is Nothing Then
                If _ValueRequired And txtValue.Text = "" Then
                    lbHeader.Font = font_Bold
                    SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Regular
                    SetRequiredFontStyle(lbHeader, False)
                End If
            Else
                If _ValueRequired And txtValue.Text = "" Then
                    lbHeader.Font = font_Bold_underline
                    SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = font_Underline
                    SetRequiredFontStyle(lbHeader, False)
                End If
            End If

        End If
        txtValueLong.Font = font_Regular
    End Sub

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' A released Ctrl key raises ValuePressCtrl only if no clipboard shortcut was typed since
        ' the last key down. With Ctrl+C, the KeyDown of C clears the flag and KeyPress sets it,
        ' so the later Ctrl KeyUp does nothing.
        If GALBEVIKCopyContent() Then Exit Sub
        If Not bolPressCtrl Then
            If e.KeyCode = Keys.ControlKey Then
                If Not _ValueLock And _ValueEnabled Then PressCtrl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A locked field skips Valid and counts as valid. With a ValuePressTab handler, Tab is always
    ''' consumed and the event is raised only for valid input. Without one, valid input moves focus
    ''' through the base implementation and marks bolPressTab, while invalid input consumes the key
    ''' and keeps focus.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean
        Dim bolValid As Boolean = True

        If Not _ValueLock Then bolValid = Valid(True)

        If Not DirectCast(txtValue.Parent, ucNumber).ValuePressTabEvent Is Nothing Then
            If bolValid Then
                RaiseEvent ValuePressTab(pForward)
                Return True
            Else
                bolPressTab = False
                Return True
            End If
        End If

        If bolValid Then
            ProcessTabKey = MyBase.ProcessTabKey(pForward)
            bolPressTab = True
        Else
            bolPressTab = False
            Return True
        End If

    End Function

    ''' <summary>
    ''' Searches the whole form tree for a control named bSpeichern and stops if it is absent or
    ''' disabled. It then follows ActiveControl down to the innermost focused control and moves
    ''' focus to bSpeichern only when that control is not one of the listed field types.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef pFrmByRef As Object)

        'Suchen Button bSpeichern
        Dim m_Object As Object
        If pFrmByRef.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
        If pFrmByRef.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub

        m_Object = pFrmByRef.ActiveControl
        Do
            If m_Object.GetType.GetProperty("ActiveControl") Is Nothing Then
                Exit Sub
            ElseIf Not IsNothing(m_Object.activecontrol) Then
                m_Object = m_Object.activecontrol
            Else
                Exit Do
            End If
        Loop


        Select Case m_Object.GetType.Name
            Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
            Case Else
                pFrmByRef.Controls.Find("bSpeichern", True)(0).Focus()
        End Select


    End Sub

    ''' <summary>
    ''' The integer part has ValueSize − ValueDecimal − 1 placeholders plus a final 0, using 0
    ''' instead of # when ValuePrefix is set; that count must not be negative, because StrDup
    ''' rejects it. With size 10 and 2 decimals this is "#######0", grouped from the right in threes
    ''' into "##,###,##0".
    ''' </summary>
    Private Sub MaskEdit()
        Dim strNeu As String = ""
        Dim str As String = StrDup(_ValueSize - _ValueDecimal - 1, IIf(_ValuePrefix, "0", "#")) & "0"
        If _ValueThousandSeparator Then
            Dim i As Integer = Len(str)

            For s = i To 1 Step -3
                strNeu = Mid(str, IIf(s - 2 < 1, 1, s - 2), IIf(s - 2 < 1, s, 3)) & IIf(strNeu = "", "", ",") & strNeu
            Next
        Else
            strNeu = str
        End If
        ' The edit mask gets a trailing ";" unless ValueMinus is set, while the display format
        ' used by Valid never has it. The defaults (size 10, no decimals) give "#########0;".
        txtValue.Properties.Mask.EditMask = strNeu & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0") & IIf(_ValueMinus, "", ";")
        txtValue.Properties.DisplayFormat.FormatString = strNeu & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0")
    End Sub

    Private Sub txtValue_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.EditValueChanged

    End Sub

    Private Sub txtValue_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Validated

    End Sub

    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        ' A key picked on ucKeyBoard pulls focus back to this control, where GotFocus replays it.
        strKeyBoard = ucKeyBoard.PressedKey
        If strKeyBoard <> "" Then Me.Focus()
    End Sub

    Private Sub lbHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub

    Public Sub New()
        Call InitializeComponent()

        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoSN", "ObneZoBB"
                ExtendWithContextMenu()
            Case Else
                ExtendWithContextMenu()
        End Select
        ' The default mask is built at construction, so the editor matches the default properties
        ' before any setter runs.
        MaskEdit()
    End Sub

    ''' <summary>
    ''' One ContextMenuStrip is shared by editor and caption. Its first three items (cut, copy,
    ''' paste) are addressed by index in ContextMenuOpening, so their order must stay.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim contextMenu = New ContextMenuStrip()
        Dim i_LocStrings As New C_LocStrings

        contextMenu.Items.Add(New ToolStripMenuItem() With {.Text = i_LocStrings.GetString("CUT"), .Name = "CUT"})
        contextMenu.Items.Add(New ToolStripMenuItem() With {.Text = i_LocStrings.GetString("COPY"), .Name = "COPY"})
        contextMenu.Items.Add(New ToolStripMenuItem() With {.Text = i_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        contextMenu.Items.Add(New ToolStripMenuItem() With {.Text = i_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})

        contextMenu.Items.Add(New ToolStripMenuItem() With {.Text = i_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})

        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoNRW"
                contextMenu.RenderMode = ToolStripRenderMode.System
        End Select

        AddHandler contextMenu.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenu.ItemClicked, AddressOf ClickHandler

        txtValue.ContextMenuStrip = contextMenu
        lbHeader.ContextMenuStrip = contextMenu
    End Sub

    ''' <summary>
    ''' Clipboard entries send the standard Ctrl shortcuts to the focused control. The callback
    ''' entries pass this control's Name and the parent form name to the registered delegates, and
    ''' their Boolean result is ignored.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                System.Windows.Forms.SendKeys.Send("^(x)")
            Case "COPY"
                System.Windows.Forms.SendKeys.Send("^(c)")
            Case "PASTE"
                System.Windows.Forms.SendKeys.Send("^(v)")
            Case "TOOLTIP"
                _FormToolTip.Invoke(Name, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, Name, ucControls.GetParentFormName(Me))
        End Select
    End Sub

    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Because the menu is shared, visibility is reset on every opening according to the source
        ' control. On the caption only copy (under GALBEVIKCopyContent) and the callback entries
        ' can show, and the menu is cancelled when no callback is registered.
        Dim ValueName = sender.sourcecontrol.name
        If ValueName = lbHeader.Name Then
            lbHeader.ContextMenuStrip.Items(0).Visible = False
            lbHeader.ContextMenuStrip.Items(1).Visible = GALBEVIKCopyContent()
            lbHeader.ContextMenuStrip.Items(2).Visible = False
            lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)

            lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)


            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then e.Cancel = True
        Else
            ' On the editor, the clipboard entries need an enabled field, or GALBEVIKCopyContent
            ' for copy. Cut and copy need a selection, cut and paste need an unlocked field, and
            ' paste needs text on the clipboard.
            txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled

            txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent()

            txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled

            txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

            If _ValueEnabled Then
                Dim bolEmpty = String.IsNullOrEmpty(txtValue.SelectedText)
                txtValue.ContextMenuStrip.Items(0).Enabled = Not bolEmpty And Not _ValueLock
                txtValue.ContextMenuStrip.Items(1).Enabled = Not bolEmpty
                Dim bolEmptyPost = String.IsNullOrEmpty(Clipboard.GetText())
                txtValue.ContextMenuStrip.Items(2).Enabled = Not bolEmptyPost And Not _ValueLock
            End If
            If GALBEVIKCopyContent() Then Exit Sub
            ' A disabled field with no callback shows no menu, except under GALBEVIKCopyContent.
            If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' True for a single product name; disabled or locked fields then keep focus and offer copying.
    ''' </summary>
    Private Function GALBEVIKCopyContent() As Boolean
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
        End Select
        Return False
    End Function

    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        ' While the right button is held and the pointer leaves the editor's display rectangle,
        ' the editor captures the mouse; MouseUp releases it.
        If e.Button = MouseButtons.Right Then
            If txtValue.Capture = False Then
                If Not txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                    txtValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub

    Private Sub txtValue_Spin(sender As Object, e As DevExpress.XtraEditors.Controls.SpinEventArgs) Handles txtValue.Spin
        ' An empty field spins from 0; with ValueSpin 1, "2" spins up to "3". A spin down is
        ' skipped only at exactly 0 when ValueMinus is off, and the event is marked handled so
        ' that only this step is applied.
        If txtValue.Text = "" Then txtValue.Text = 0
        If e.IsSpinUp Then
            txtValue.Text = CDec(txtValue.Text) + _ValueSpin
        Else
            If _ValueMinus OrElse CDec(txtValue.Text) <> 0 Then
                txtValue.Text = CDec(txtValue.Text) - _ValueSpin
            End If
        End If
        e.Handled = True

    End Sub

    Private Sub txtValue_MouseWheel(sender As Object, e As MouseEventArgs) Handles txtValue.MouseWheel
    End Sub
End Class
