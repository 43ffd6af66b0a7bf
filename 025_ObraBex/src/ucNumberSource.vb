Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon

<System.ComponentModel.Designer(GetType(ucNumberDesigner))>
<System.ComponentModel.DefaultEvent("ValueChanged")> Partial Public Class ucNumber

    'EVENTS
    <System.ComponentModel.Browsable(False)>
    Public Event ValueEditChanged()

    'FORM TOOLTIP
    Public Sub ShowFormToolTip(ByVal compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub

    'FORM CUST_STRING
    Public Sub ShowFormCustString(ByVal compare As CustStringDelegate)
        _FormCustString = compare
    End Sub

    'Help System
    Public Sub ShowHelpSystem(ByVal compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub

    ''' <summary>
    ''' Das SuperToolTip für den Eintrag setzen
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue("")>
    Public WriteOnly Property ValueSuperTip() As SuperToolTip
        Set(ByVal value As SuperToolTip)
            lbHeader.SuperTip = value
            txtValue.SuperTip = value
        End Set
    End Property

    '''<summary>
    '''Der Name im Bezeichnungsfeld vor dem Eintrag; Kategorie "Verhalten"
    ''' </summary>
    <System.ComponentModel.DefaultValue("Caption")> _
    Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal Value As String)
            lbHeader.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Das Bezeichnungsfeld vor dem Eintrag bleibt sichtbar
    ''' </summary>
    ''' <value>[True]</value>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal value As Boolean)
            ' Showing the caption drops any explicit ValueWidth. Hiding it also turns off the long
            ' display and caption-on-top.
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

    ''' <summary>
    ''' Das Bezeichnungsfeld über dem Eintrag bleibt sichtbar
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal value As Boolean)
            ' Caption on top forces the caption visible and the long display off; leaving it drops
            ' ValueWidth.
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

    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal value As Integer)
            ' An explicit width is kept only with the caption on top or hidden; beside the caption
            ' it is forced to 0.
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = value
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set(ByVal value As Boolean)
            _ValueSizeLong = value
            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' Der Eintrag in Langform wird daneben angezeigt, 
    ''' wenn der Wert unleserlich im Eingabefeld ist
    ''' </summary>
    ''' <value>[True]</value>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal value As Boolean)
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' DER ToolTip im Caption
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal Value As String)
            lbHeader.ToolTip = Value
        End Set
    End Property


    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Das Eingabefeld <b>muss</b> ausgefüllt werden;
    ''' der Name wird <b>Fett</b> dargestellt
    ''' </summary>
    ''' <value>[False]</value>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Das Eingabefeld kann nicht mehr Editiert werden
    ''' </summary>
    ''' <value>[False]</value>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' TabStop is cleared on both this control and the editor so Tab skips a locked field.
            CType(txtValue.Parent, ucNumber).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(10)>
    Public Property ValueSize() As Integer
        Get
            ' An Integer compared with Nothing tests for 0, so a stored 0 reads back as 10.
            If _ValueSize = Nothing Then
                _ValueSize = 10
            End If
            Return _ValueSize
        End Get
        Set(ByVal value As Integer)
            _ValueSize = value
            MaskEdit()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(0)>
    Public Property ValueDecimal() As Integer
        Get
            Return _ValueDecimal
        End Get
        Set(ByVal value As Integer)
            _ValueDecimal = value
            MaskEdit()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValuePrefix() As Boolean
        Get
            Return _ValuePrefix
        End Get
        Set(ByVal value As Boolean)
            _ValuePrefix = value
            MaskEdit()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueMinus() As Boolean
        Get
            Return _ValueMinus
        End Get
        Set(ByVal value As Boolean)
            _ValueMinus = value
            MaskEdit()
        End Set
    End Property

    ''' <summary>
    ''' Der Dezimal; 
    ''' gibt es nicht, gibt Nothing zurück
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As Decimal?
        Get
            If Value = "" Then
                Return Nothing
            Else
                ' The current decimal separator is the second character of Format(0, "0.0"); "0,0"
                ' gives ",". The other of "." and "," in Value is mapped to it before conversion.
                ' Any other separator yields Nothing.
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    Case ","
                        Return CType(Replace(Value, ".", ","), Decimal)
                    Case "."
                        Return CType(Replace(Value, ",", "."), Decimal)
                    Case Else
                        Return Nothing
                End Select
            End If
        End Get
        Set(ByVal Value As Decimal?)
            ' The Decimal is turned into text in the current culture, then normalized by Value.
            If Value.HasValue Then
                Me.Value = CType(Value, String)
            Else
                Me.Value = ""
            End If
        End Set
    End Property

    ''' <summary>
    ''' Der Integer; 
    ''' gibt es nicht, gibt Nothing zurück
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValueEditInteger() As Integer?
        Get
            If ValueEdit.HasValue Then
                Dim Result As Integer
                ' Int32.TryParse accepts no fractional part. A value whose text carries decimals,
                ' even zero ones, yields Nothing, as does one outside the Int32 range.
                If Int32.TryParse(ValueEdit.ToString, Result) Then
                    Return Result
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Integer?)
            ' The Integer is widened to Decimal; Nothing clears the field.
            ValueEdit = If(Value.HasValue(),
              New Decimal?(CDec(Value.Value())),
              New Decimal?())
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property Value() As String
        Get
            ' With ValueThousandSeparator on, the returned text has no group separators but keeps
            ' the culture's decimal separator.
            Dim retValue As String = txtValue.Text
            If _ValueThousandSeparator Then
                If retValue <> "" Then
                    ' When the culture groups digits, Format(1000, "#,##0") has five characters
                    ' and the second is the group separator; "1.000" gives ".". Any other length
                    ' leaves the text unchanged.
                    Dim it As String = Format(1000, "#,##0")
                    If Len(it) = 5 Then
                        Dim sy As String = Mid(it, 2, 1)
                        retValue = retValue.Replace(sy, "")
                    End If
                End If
            End If
            Return retValue
        End Get
        Set(ByVal Value As String)
            txtValue.Text = Value
            ' Valid(False) reformats the text and makes it the new baseline, so setting Value
            ' raises no ValueChanging or ValueChanged.
            Valid(False)
            ' The tooltip shows the full text only when it is wider than the editor.
            txtValue.ToolTip = IIf(txtValue.CalcBestSize.Width > txtValue.Width, txtValue.Text, "")
        End Set
    End Property

    ''' <summary>
    ''' Trennzeichen eingeschalten
    ''' </summary>
    ''' <value>[False]</value>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property ValueThousandSeparator() As Boolean
        Get
            Return _ValueThousandSeparator
        End Get
        Set(ByVal value As Boolean)
            _ValueThousandSeparator = value
            MaskEdit()
        End Set
    End Property

    ''' <summary>
    ''' PressCtrl
    ''' </summary>
    Private Sub txtValue_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        ' A disabled field forwards the double-click to the ribbon's edit command. An enabled one
        ' raises ValuePressCtrl when not locked.
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub

    ''' <summary>
    ''' Works only for the listed product names; other products return at once. The ribbon is
    ''' located by type names, compared with the direct base type only, so renaming or subclassing
    ''' those forms changes the path. If no ribbon is found there, ucControls.GetParentRibbon is
    ''' tried. The item named "bbiBearbeiten" is then clicked.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim ribbonItems As RibbonBarItems = Nothing
        Dim M_XtraForm_MTV As Object
        Select Case System.Windows.Forms.Application.ProductName
            Case "WinforstPro NG PHA", "WinforstPro NG", "ObneZoMV", "ObneZoHBF", "ObneZoSN", "ObneZoBB", "WfpGenResDB"
                Dim i_raibon As Integer
                M_XtraForm_MTV = Me.Parent.GetContainerControl
                If M_XtraForm_MTV.GetType.BaseType.Name = "XtraUserControl" OrElse
                   M_XtraForm_MTV.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                   (M_XtraForm_MTV.GetType.BaseType.Name = "RibbonForm" AndAlso
                    txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
                    txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For i_raibon = 0 To M_XtraForm_MTV.controls.count - 1
                        If M_XtraForm_MTV.controls(i_raibon).GetType.Name = "RibbonControl" Then
                            ribbonItems = M_XtraForm_MTV.controls(i_raibon).manager.items
                            Exit For
                        End If
                    Next
                Else
                    M_XtraForm_MTV = txtValue.TopLevelControl
                    If M_XtraForm_MTV.GetType.BaseType.Name = "RibbonForm" Then
                        ribbonItems = M_XtraForm_MTV.ribbon.manager.items
                    ElseIf System.Windows.Forms.Application.ProductName = "WinforstPro NG PHA" Then
                        If M_XtraForm_MTV.GetType.BaseType.Name = "XtraForm" Then
                            M_XtraForm_MTV = Me.Parent.GetContainerControl
                            If M_XtraForm_MTV.GetType.BaseType.Name = "RibbonForm" Then
                                ribbonItems = M_XtraForm_MTV.ribbon.manager.items
                            End If
                        End If
                    End If
                End If
            Case Else
                Exit Sub
        End Select

        If ribbonItems Is Nothing Then
            Dim parent2 = ucControls.GetParentRibbon(Me)
            If parent2 IsNot Nothing Then
                ribbonItems = CType(parent2.Manager, BarManager).Items
            End If
            If ribbonItems Is Nothing Then
                Exit Sub
            End If
        End If

        For i_items As Integer = 0 To ribbonItems.Count - 1
            If ribbonItems.Item(i_items).Name = "bbiBearbeiten" Then
                ribbonItems.Item(i_items).PerformClick()
                If Not ribbonItems.Item(i_items).Enabled Then
                    If _ValueEnabled And Not _ValueLock Then
                        ' Queued with BeginInvoke so the focus comes after the click has finished.
                        ' It is done only when the item is disabled after the click and this field
                        ' is now editable.
                        M_XtraForm_MTV.BeginInvoke(New Action(Sub()
                                                                  txtValue.Focus()
                                                              End Sub))
                    End If
                    Exit For
                End If
            End If
        Next
    End Sub

    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.GotFocus
        ' With no pending key string, entering selects all text so typing replaces the value.
        If strKeyBoard = "" Then
            _bolPressTab = False
            txtValue.SelectAll()
        Else
            System.Windows.Forms.SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+C (3) is allowed even when locked, so content can still be copied. Ctrl+X (24) and
    ''' Ctrl+V (22) are blocked then. Setting bolPressCtrl stops the later Ctrl release from raising
    ''' ValuePressCtrl.
    ''' </summary>
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case Chr(3)
                bolPressCtrl = True
            Case Chr(24)
                '24 = Ausschnitt
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Chr(22)
                '22 = Einfügen
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    bolPressCtrl = True
                End If
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' A typed "." or "," is swapped for the culture's decimal separator, so either
                    ' key enters decimals.
                    Select Case Mid(Format(0, "0.0"), 2, 1)
                        Case ","
                            If e.KeyChar = "." And Asc(Mid(Format(0, "0.0"), 2, 1)) = 44 Then e.KeyChar = ","
                        Case "."
                            If e.KeyChar = "," And Asc(Mid(Format(0, "0.0"), 2, 1)) = 46 Then e.KeyChar = "."
                    End Select
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        ' Reset on every key down, so only Ctrl+C, X or V between pressing and releasing Ctrl
        ' suppresses ValuePressCtrl.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                End If
                ' Without ValuePressEnter subscribers, Enter acts as Tab.
                If CType(txtValue.Parent, ucNumber).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
        End Select

    End Sub

    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        e.Cancel = False
        Valid(True)
        If _bolPressTab Then
            Dim parentTopLevelControl As Object = txtValue.TopLevelControl
            SetFocusOnSpeichern(parentTopLevelControl)
            _bolPressTab = False
        End If
    End Sub

    ''' <summary>
    ''' Normalizes the text. When bolChange is True it raises ValueChanging/ValueChanged if the text
    ''' differs from the baseline kept in txtValue.Tag. Returns False only when a ValueChanged
    ''' handler called ValueCancel; ProcessTabKey then keeps the focus here.
    ''' </summary>
    Private Function Valid(ByVal bolChange As Boolean) As Boolean
        Valid = True
        ' A trailing decimal separator, such as "12," left after typing, is dropped before the
        ' numeric check.
        If Strings.Right(txtValue.Text, 1) = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            txtValue.Text = Strings.Left(txtValue.Text, Len(txtValue.Text) - 1)
        End If

        ' Non-numeric text, including empty text, becomes "". A number is rewritten through the
        ' display format, so it gains group separators and fixed decimals.
        If IsNumeric(txtValue.Text) Then
            Try
                txtValue.Text = CType(txtValue.Properties, RepositoryItem).GetDisplayText(Convert.ToDecimal(txtValue.Text))
            Catch ex As Exception
                txtValue.Text = ""
            End Try
        Else
            txtValue.Text = ""
        End If
        SetFontValue()

        ' With bolChange False the new text only becomes the baseline; no events are raised.
        If Not bolChange Then
            txtValue.Tag = txtValue.Text
            Exit Function
        End If

        If txtValue.Tag <> txtValue.Text Then
            Dim e As New ValueEventArgs(txtValue.OldEditValue)
            e.Cancel = False
            If CType(txtValue.Parent, ucNumber).ValueChangingEvent IsNot Nothing Then
                RaiseEvent ValueChanging(e)
            End If
            ' Reset before raising ValueChanged, so only a ValueCancel call from that handler
            ' counts.
            _ValueCancel = False
            If e.Cancel Then
                ' Restores the old value through Value, which also resets the baseline via
                ' Valid(False).
                Me.Value = e.oldValue
            Else
                If CType(txtValue.Parent, ucNumber).ValueChangedEvent IsNot Nothing Then
                    RaiseEvent ValueChanged()
                End If
                Valid = Not _ValueCancel
                ' After a ValueCancel the baseline stays old, so the next validation raises the
                ' events again.
                If Valid Then
                    txtValue.Tag = txtValue.Text
                End If
            End If
        End If
    End Function

    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()
        If Not _ValueLock And _ValueEnabled Then
            If CType(txtValue.Parent, ucNumber).ValuePressCtrlEvent IsNot Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Group separators are stripped while editing so the mask sees plain digits; Valid adds them
    ''' back on leaving. A locked or disabled field hands focus to lbHeader, unless GALBEVIKCopyContent
    ''' keeps it there for copying.
    ''' </summary>
    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtValue.Enter
        If strKeyBoard = "" Then
            If _ValueEnabled And Not _ValueLock Then
                If _ValueThousandSeparator Then
                    Dim it As String = Format(1000, "#,##0")
                    If Len(it) = 5 Then
                        Dim sy As String = Mid(it, 2, 1)
                        txtValue.Text = txtValue.Text.Replace(sy, "")
                    End If
                End If
            End If
            _bolPressTab = False
            If Not GALBEVIKCopyContent AndAlso (Not _ValueEnabled Or _ValueLock) Then
                lbHeader.Focus()
            End If
        End If
    End Sub


    ''' <summary>
    ''' With the caption on top or hidden, a zero width becomes the default of 70 scaled pixels,
    ''' e.g. 105 at factor 1.5. Otherwise the current control width is taken. Beside a visible
    ''' caption, ValueWidth stays 0.
    ''' </summary>
    Private Sub ucNumber_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not _isLayoutChanging Then
            Dim i_scale As Single = ucControls.getScaleFactor
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                If _ValueWidth = 0 Then
                    _ValueWidth = 70 * i_scale
                Else
                    _ValueWidth = MyBase.Width
                End If
            Else
                _ValueWidth = 0
            End If

            SetSizeValue()
        End If
    End Sub

    ''' <summary>
    ''' Positionierung; Ausrichtung; Beschriftung
    ''' </summary>
    Private Sub SetSizeValue()
        ' All three parts are reset to 8.25 pt in the editor's font family before the cached
        ' styles are checked.
        txtValue.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25!)
        txtValueLong.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25!)
        lbHeader.Font = New System.Drawing.Font(txtValue.Font.Name, 8.25!)
        txtValueLong.Visible = False
        ' The four styled fonts are rebuilt only when the size changes. They must exist before
        ' SetFontValue assigns them.
        If font_Regular Is Nothing OrElse font_Regular.Size <> lbHeader.Font.Size Then
            font_Regular = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Regular)
            font_Bold = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold)
            font_Bold_underline = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New Font(lbHeader.Font.FontFamily, lbHeader.Font.Size, FontStyle.Underline)
        End If
        SetFontValue()

        If Not _isLayoutChanging Then
            ucControls.SetSizeValue(Me)
            _isLayoutChanging = False
        End If
    End Sub

    ''' <summary>
    ''' Schriftgröße und Stil
    ''' </summary>
    Private Sub SetFontValue()
        ' A locked or disabled field gets a plain caption with no required mark. Otherwise a
        ' required empty field is bold. With ValuePressCtrl subscribers the caption is underlined,
        ' because clicking it raises that event.
        If Not _ValueEnabled OrElse _ValueLock Then
            lbHeader.Font = font_Regular
            ucControls.SetRequiredFontStyle(lbHeader, False)
        Else
            If CType(txtValue.Parent, ucNumber).ValuePressCtrlEvent Is Nothing Then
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

    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        ' Releasing Ctrl without a copy, cut or paste shortcut raises ValuePressCtrl. This happens
        ' only when the field is editable and GALBEVIKCopyContent is False.
        If Not GALBEVIKCopyContent AndAlso (Not bolPressCtrl AndAlso e.KeyCode = Keys.ControlKey) AndAlso Not _ValueLock And _ValueEnabled Then
            PressCtrl()
        End If
    End Sub

    ''' <summary>
    ''' A False result from Valid swallows the Tab and keeps the focus here. With ValuePressTab
    ''' subscribers the event replaces the normal tab move, and the handler decides where focus
    ''' goes.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim i_retag As Boolean = True
        If Not _ValueLock Then
            i_retag = Valid(True)
        End If

        If CType(txtValue.Parent, ucNumber).ValuePressTabEvent IsNot Nothing Then
            If i_retag Then
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True
            End If
        Else
            If i_retag Then
                Dim i_ret As Boolean = MyBase.ProcessTabKey(forward)
                ' Read by txtValue_Validating, which then may move focus to an enabled bSpeichern
                ' button.
                _bolPressTab = True
                Return i_ret
            Else
                _bolPressTab = False
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Walks the ActiveControl chain to the innermost focused control, using late binding. It exits
    ''' if a control in the chain has no ActiveControl property. Focus moves to the first
    ''' "bSpeichern" found anywhere in f only if that button is enabled and the innermost control is
    ''' none of the listed input controls.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef f)
        If f.Controls.Find("bSpeichern", True).Length <> 0 Then
            If f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then

                Dim c = f.ActiveControl
                While True
                    If c.GetType.GetProperty("ActiveControl") Is Nothing Then
                        Exit Sub
                    End If
                    If IsNothing(c.activecontrol) Then
                        Exit While
                    End If
                    c = c.activecontrol
                End While

                Select Case c.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser"
                    Case "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        f.Controls.Find("bSpeichern", True)(0).Focus()
                End Select
            End If
        End If
    End Sub

    Private Sub MaskEdit()
        Dim mask As String = ""
        ' ValueSize counts the integer digits plus ValueDecimal. The last integer position is
        ' always "0", so zero shows as "0". ValueSize must exceed ValueDecimal, or StrDup gets a
        ' negative count and throws. Each setter calls MaskEdit at once, so raise ValueSize before
        ' ValueDecimal. Example: size 10, decimals 2, no prefix gives "#######0".
        Dim edi As String = StrDup(_ValueSize - _ValueDecimal - 1, IIf(_ValuePrefix = True, "0", "#")) & "0"
        If _ValueThousandSeparator Then
            ' Groups of three are cut from the right end; the first group may be shorter. Example:
            ' "#######0" becomes "##,###,##0".
            For i = Len(edi) To 1 Step -3
                mask = Mid(edi, IIf(i - 2 < 1, 1, i - 2), IIf(i - 2 < 1, i, 3)) & IIf(mask = "", "", ",") & mask
            Next
        Else
            mask = edi
        End If
        ' With ValueMinus False a trailing ";" is added to the edit mask only; the display format
        ' never carries it. Example: size 10, decimals 2, separators on gives "##,###,##0.00;".
        txtValue.Properties.Mask.EditMask = mask & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0") & IIf(_ValueMinus = True, "", ";")
        txtValue.Properties.DisplayFormat.FormatString = mask & IIf(_ValueDecimal = 0, "", ".") & StrDup(_ValueDecimal, "0")
    End Sub

    ''' <summary>
    ''' Diese Sub für das Ausgeben der Daten von dem Eingabefeld unser Anwendung
    ''' </summary>
    Private Sub txtValue_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.EditValueChanged
        ' Both events are raised on every edit change, before validation, even if ValueChanging
        ' later cancels.
        RaiseEvent ValueEditChanged()
        RaiseEvent ValueEditIntegerChanged()
    End Sub

    Private Sub txtValue_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Validated

    End Sub

    ''' <summary>
    ''' A non-empty key string from ucKeyBoard.PressedKey is held, and focus is pulled back to this
    ''' control. txtValue_GotFocus then replays the string with SendKeys.Send and clears it.
    ''' </summary>
    Private Sub txtValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.LostFocus
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then Me.Focus()
    End Sub

    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub

#Region "Constructor"
    Private _ValueThousandSeparator As Boolean = False

    ''' <summary>
    ''' MaskEdit overwrites the designer's mask with one built from the field defaults. Two product
    ''' names get no context menu.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()

        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoSN", "ObneZoBB"
            Case Else
                ExtendWithContextMenu()
        End Select

        MaskEdit()
    End Sub

#End Region

#Region "Context Menu Events"
    Public Sub ExtendWithContextMenu()
        Dim cm As New ContextMenuStrip
        With cm.Items
            Dim cu As New ToolStripMenuItem
            cu.Text = C_LocStrings.GetString("CUT")
            cu.Name = "CUT"
            .Add(cu)
            Dim co As New ToolStripMenuItem
            co.Text = C_LocStrings.GetString("COPY")
            co.Name = "COPY"
            .Add(co)
            Dim pa As New ToolStripMenuItem
            pa.Text = C_LocStrings.GetString("PASTE")
            pa.Name = "PASTE"
            .Add(pa)
            Dim tp As New ToolStripMenuItem
            tp.Text = C_LocStrings.GetString("TOOLTIP")
            tp.Name = "TOOLTIP"
            .Add(tp)
            Dim cst As New ToolStripMenuItem
            cst.Text = C_LocStrings.GetString("CUST_STRING")
            cst.Name = "CUST_STRING"
            .Add(cst)
            Dim hp As New ToolStripMenuItem
            hp.Text = C_LocStrings.GetString("HELP")
            hp.Name = "HELP"
            .Add(hp)
        End With

        Select Case System.Windows.Forms.Application.ProductName
            Case "ObneZoNRW"
                cm.RenderMode = ToolStripRenderMode.System
        End Select

        AddHandler cm.Opening, AddressOf ContextMenuOpening
        AddHandler cm.ItemClicked, AddressOf ClickHandler
        txtValue.ContextMenuStrip = cm
        lbHeader.ContextMenuStrip = cm
    End Sub

    ''' <summary>
    ''' Cut, copy and paste are sent as keystrokes to the focused control, so they meet the same key
    ''' handling as typed shortcuts.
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
                _FormToolTip(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem(Me, ValueCaption)
        End Select
    End Sub

    ''' <summary>
    ''' Items 0 to 2 are Cut, Copy and Paste by position, in the order added in
    ''' ExtendWithContextMenu; reordering the Add calls breaks this. On the caption only Copy can
    ''' show, under GALBEVIKCopyContent. The caption menu is cancelled when neither a tooltip nor a
    ''' custom-string delegate is set.
    ''' </summary>
    Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If sender.sourcecontrol.name = lbHeader.Name Then
            Dim cm As ContextMenuStrip = lbHeader.ContextMenuStrip
            cm.Items(0).Visible = False
            cm.Items(1).Visible = GALBEVIKCopyContent
            cm.Items(2).Visible = False
            cm.Items.Item("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            cm.Items.Item("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If
        Else
            With txtValue.ContextMenuStrip
                .Items(0).Visible = _ValueEnabled
                .Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent
                .Items(2).Visible = _ValueEnabled
                .Items.Item("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
                .Items.Item("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            End With

            If _ValueEnabled Then
                Dim txtIsNullOrEmpty = String.IsNullOrEmpty(txtValue.SelectedText)
                txtValue.ContextMenuStrip.Items(0).Enabled = Not txtIsNullOrEmpty And Not _ValueLock
                txtValue.ContextMenuStrip.Items(1).Enabled = Not txtIsNullOrEmpty
                ' Paste is enabled only when the clipboard holds text. Cut and paste are never
                ' enabled on a locked field.
                Dim ClipboardIsNullOrEmpty = String.IsNullOrEmpty(Clipboard.GetText())
                txtValue.ContextMenuStrip.Items(2).Enabled = Not ClipboardIsNullOrEmpty And Not _ValueLock
            End If
            ' A disabled field opens no menu unless GALBEVIKCopyContent or a delegate adds an item.
            If Not GALBEVIKCopyContent _
                AndAlso Not _ValueEnabled _
                    AndAlso (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' True for only one product name. It lets locked or disabled fields keep focus and offer Copy.
    ''' </summary>
    Private ReadOnly Property GALBEVIKCopyContent As Boolean
        Get
            Select Case System.Windows.Forms.Application.ProductName
                Case "WinforstProGALBEVIK"
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The mouse is captured during a right-button drag that leaves the editor; MouseUp always
    ''' releases it.
    ''' </summary>
    Private Sub txtValue_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtValue.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If txtValue.Capture <> True Then
                If Not txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                    txtValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub
End Class
