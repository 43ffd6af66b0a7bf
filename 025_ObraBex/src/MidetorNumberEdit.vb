Imports System.ComponentModel

Public Class MidetorNumberEdit
    Implements IMidetorControls
    Private ReadOnly _isInitialized As Boolean = False
    Private _isUpdating As Boolean = False
    Private _isScaling As Boolean = False

    ''' <summary>
    ''' Represents the method that handles the ValueChanging event
    ''' </summary>
    Public Delegate Sub ValueChangingEventHandler(ByRef e As ValueEventArgs)

    Private _valueEditorSize As MidetorEditorSize
    Private _valueCaptionPosition As MidetorCaptionPosition
    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False
    Private _ValueCaption As String = "Caption"
    Private _ValuePrefix As Boolean
    Private _ValueMinus As Boolean
    Private _ValueSize As Integer = 10
    Private _ValueDecimal As Integer = 0
    Private bolPressCtrl As Boolean
    Private _bolPressTab As Boolean = False
    Private _ValueThousandSeparator As Boolean = False
    Private _ValueCancel As Boolean
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate
    Private _ValueLocParentControlName As String = ""
    Private _ValueLocCaptionStringId As Integer = -1

    <Browsable(False)> Public Event ValueEditChanged() Implements IMidetorControls.ValueEditChanged
    Public Event ValueChanged() Implements IMidetorControls.ValueChanged
    Public Event ValueChanging As ValueChangingEventHandler
    Public Event ValuePressCtrl() Implements IMidetorControls.ValuePressCtrl
    Public Event ValuePressEnter() Implements IMidetorControls.ValuePressEnter
    Public Event ValuePressTab(forward As Boolean) Implements IMidetorControls.ValuePressTab
    Public Event ValueKeyPress(sender As Object, e As KeyPressEventArgs) Implements IMidetorControls.ValueKeyPress

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _valueEditorSize = MidetorEditorSize.Normal
        _valueCaptionPosition = MidetorCaptionPosition.Left
        _isInitialized = True

        MidetorControls.InitCommonProperties(Me)
        Dim contextMenustrip As ContextMenuStrip = MidetorControls.ExtendWithContextMenu()
        AddHandler contextMenustrip.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenustrip.ItemClicked, AddressOf ClickHandler
        teValue.ContextMenuStrip = contextMenustrip
        lcCaption.ContextMenuStrip = contextMenustrip

        MaskEdit()
        UpdateSizeMode()
        UpdateCaptionPosition()
    End Sub

    ''' <summary>
    ''' Cut and Paste are sent as keystrokes to whichever control has focus. Copy uses the
    ''' selection, or the whole text when nothing is selected. The delegate items are only visible
    ''' when their delegate is set.
    ''' </summary>
    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
            Case "COPY"
                Dim tText As String = If(String.IsNullOrEmpty(teValue.SelectedText), teValue.Text, teValue.SelectedText)
                If Not String.IsNullOrEmpty(tText) Then
                    Clipboard.SetText(tText)
                End If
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

    Public Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' One ContextMenuStrip is shared by the caption and the editor, so item visibility must be
        ' recomputed on every opening. Items 0, 1 and 2 are addressed by index as Cut, Copy and
        ' Paste.
        If sender.sourcecontrol.name = lcCaption.Name Then

            lcCaption.ContextMenuStrip.Items(0).Visible = False 'Cut
            lcCaption.ContextMenuStrip.Items(1).Visible = ucControls.AllowCopyContent 'Copy
            lcCaption.ContextMenuStrip.Items(2).Visible = False 'Paste
            lcCaption.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            lcCaption.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            lcCaption.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

            ' The caption menu is cancelled when neither the tooltip nor the custom-string
            ' delegate is set, even if Help or Copy would be visible.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
            End If
        Else
            teValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
            teValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse ucControls.AllowCopyContent
            teValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled
            teValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            teValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            teValue.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

            If _ValueEnabled Then

                Dim bolIsSelected As Boolean
                bolIsSelected = String.IsNullOrEmpty(teValue.SelectedText)
                ' Cut and Copy need a selection; Paste needs text on the clipboard. Cut and Paste
                ' are also blocked while locked.
                teValue.ContextMenuStrip.Items(0).Enabled = Not bolIsSelected And Not _ValueLock
                teValue.ContextMenuStrip.Items(1).Enabled = Not bolIsSelected

                Dim bolIsEmpty As Boolean
                bolIsEmpty = String.IsNullOrEmpty(Clipboard.GetText())
                teValue.ContextMenuStrip.Items(2).Enabled = Not bolIsEmpty And Not _ValueLock
            ElseIf ucControls.AllowCopyContent Then
                teValue.ContextMenuStrip.Items(1).Enabled = Not String.IsNullOrEmpty(teValue.Text)
            End If
            ' A disabled field without copy permission and without tooltip or custom-string
            ' delegates shows no menu at all.
            If Not ucControls.AllowCopyContent Then
                If Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overloads Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value
        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overloads Property MinimumSize As System.Drawing.Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.MinimumSize = value

        End Set
    End Property

    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overloads Property MaximumSize As System.Drawing.Size
        Get
            Return MyBase.MaximumSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            MyBase.MaximumSize = value

        End Set
    End Property

    <Browsable(False)> Public Event ValueEditIntegerChanged()

    <Category("MidetorControlLib")>
    <DefaultValue(CType(0, MidetorCaptionPosition))>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition() As MidetorCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(ByVal value As MidetorCaptionPosition)
            If _valueCaptionPosition <> value Then
                _valueCaptionPosition = value
                UpdateCaptionPosition()
                UpdateSizeMode()
            End If
        End Set
    End Property

    <Browsable(False)>
    <Category("MidetorControlLib")>
    <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip() As DevExpress.Utils.SuperToolTip
        Set(ByVal value As DevExpress.Utils.SuperToolTip)
            lcCaption.SuperTip = value
            teValue.SuperTip = value
        End Set
    End Property


    <Category("MidetorControlLib")>
    <DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return _ValueCaption
        End Get
        Set(ByVal value As String)
            _ValueCaption = value
            lcCaption.Text = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(CType(0, MidetorEditorSize))>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize As MidetorEditorSize
        Get
            Return _valueEditorSize
        End Get
        Set(value As MidetorEditorSize)
            If _valueEditorSize <> value Then
                _valueEditorSize = value
                UpdateSizeMode()
            End If
        End Set
    End Property

    <Browsable(False)>
    <Category("MidetorControlLib")>
    Public ReadOnly Property Editor As DevExpress.XtraEditors.BaseControl
        Get
            Return teValue
        End Get
    End Property

    <Browsable(False)>
    <Category("MidetorControlLib")>
    Public ReadOnly Property Label As DevExpress.XtraEditors.LabelControl
        Get
            Return lcCaption
        End Get
    End Property


    <Browsable(False)>
    <Category("MidetorControlLib")>
    <DefaultValue("")>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Object
        Get
            ' An empty Value maps to Nothing. The decimal separator is read from Format(0, "0.0"),
            ' and the other of "." and "," is turned into it before CDec. Any other separator
            ' returns Nothing.
            If Value = "" Then
                Return Nothing
            Else
                Select Case Mid(Format(0, "0.0"), 2, 1)
                    Case ","
                        Return CDec(Replace(Value, ".", ","))
                    Case "."
                        Return CDec(Replace(Value, ",", "."))
                    Case Else
                        Return Nothing
                End Select
            End If
        End Get
        Set(ByVal value As Object)
            ' Nothing and DBNull become an empty field. Other values go through CStr in the
            ' current culture and are then normalised by Valid.
            If value Is Nothing OrElse IsDBNull(value) Then
                Me.Value = ""
            Else
                Me.Value = CStr(value)
            End If
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' A locked field also leaves the tab order and becomes read-only.
            MyBase.TabStop = Not _ValueLock
            teValue.TabStop = Not _ValueLock
            teValue.Properties.ReadOnly = _ValueLock

            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(False)>
    Public Property ValueRequired As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property

    <Category("MidetorControlLib")>
    <DefaultValue(CType(0, Integer))>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth() As Integer
        Get
            Return _valueCustomWidth
        End Get
        Set(ByVal value As Integer)
            If _valueCustomWidth <> value Then
                _valueCustomWidth = value
                UpdateSizeMode()
            End If
        End Set
    End Property
    Private _valueCustomWidth As Integer = 0

    <Category("MidetorControlLib")>
    <DefaultValue(CType(0, Boolean))>
    <Browsable(True)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueKeyboardDisabled() As Boolean
        Get
            Return _valueKeyboardDisabled
        End Get
        Set(ByVal value As Boolean)
            _valueKeyboardDisabled = value
        End Set
    End Property
    Private _valueKeyboardDisabled As Boolean = False

    <Category("MidetorControlLib")>
    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            ValueCaptionToolTip = lcCaption.ToolTip
        End Get
        Set(ByVal value As String)
            lcCaption.ToolTip = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue("")>
    Public Property ValueLocParentControlName As String
        Get
            Return _ValueLocParentControlName
        End Get
        Set(ByVal value As String)
            _ValueLocParentControlName = value
        End Set
    End Property

    <Category("MidetorControlLib")>
    <Browsable(False)>
    <DefaultValue(-1)>
    Public Property ValueLocCaptionStringId As Integer
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set(ByVal value As Integer)
            _ValueLocCaptionStringId = value
        End Set
    End Property

#Region "Methoden und Deklarationen MidetorNumberEdit"
    <Category("MidetorControlLib-NumberEdit")>
    <DefaultValue("")>
    Public Property Value As String
        Get
            ' Removes the group separator so callers get a plain number. Format(1000, "#,##0")
            ' gives "1,000" or "1.000". Only a single-character separator (length 5) is taken from
            ' position 2 and stripped, e.g. "12.345,67" becomes "12345,67".
            Dim tempValue As String
            tempValue = teValue.Text
            If _ValueThousandSeparator Then
                If tempValue <> "" Then
                    Dim tempTempValue As String = Format(1000, "#,##0")
                    If Len(tempTempValue) = 5 Then
                        Dim tempString As String = Mid(tempTempValue, 2, 1)
                        tempValue = tempValue.Replace(tempString, "")
                    End If
                End If
            End If
            Return tempValue
        End Get
        Set(ByVal value As String)
            ' Valid(False) normalises the text and records it as the accepted value without
            ' raising ValueChanging or ValueChanged.
            teValue.Text = value
            Valid(False)

            ' The tooltip shows the full text only when it is wider than the editor.
            Dim _toolTip = If(teValue.CalcBestSize.Width > teValue.Width, teValue.Text, "")
            teValue.ToolTip = _toolTip
        End Set
    End Property

    <Category("MidetorControlLib-NumberEdit")>
    <DefaultValue(10)>
    Public Property ValueSize As Integer
        Get
            ' A stored size of 0 is reported as 10. MaskEdit reads the field directly, not this
            ' getter.
            If _ValueSize = 0 Then _ValueSize = 10
            Return _ValueSize
        End Get
        Set(ByVal value As Integer)
            _ValueSize = value
            MaskEdit()
        End Set
    End Property

    <Category("MidetorControlLib-NumberEdit")>
    <DefaultValue(0)>
    Public Property ValueDecimal As Integer
        Get
            Return _ValueDecimal
        End Get
        Set(ByVal value As Integer)
            _ValueDecimal = value
            MaskEdit()
        End Set
    End Property

    <Category("MidetorControlLib-NumberEdit")>
    <DefaultValue(False)>
    Public Property ValuePrefix As Boolean
        Get
            Return _ValuePrefix
        End Get
        Set(ByVal value As Boolean)
            _ValuePrefix = value
            MaskEdit()
        End Set
    End Property

    <Category("MidetorControlLib-NumberEdit")>
    <DefaultValue(False)>
    Public Property ValueMinus As Boolean
        Get
            Return _ValueMinus
        End Get
        Set(ByVal value As Boolean)
            _ValueMinus = value
            MaskEdit()
        End Set
    End Property

    <Category("MidetorControlLib-NumberEdit")>
    <DefaultValue(False)>
    Public Property ValueThousandSeparator As Boolean
        Get
            Return _ValueThousandSeparator
        End Get
        Set(ByVal value As Boolean)
            _ValueThousandSeparator = value
            MaskEdit()
        End Set
    End Property

    Public Sub SetToolTipDelegate(toolTip As ToolTipDelegate) Implements IMidetorControls.SetToolTipDelegate
        _FormToolTip = toolTip
    End Sub

    Public Sub SetCustStringDelegate(custString As CustStringDelegate) Implements IMidetorControls.SetCustStringDelegate
        _FormCustString = custString
    End Sub

    Public Sub SetHelpSystemDelegate(custString As HelpSystemDelegate) Implements IMidetorControls.SetHelpSystemDelegate
        _HelpSystem = custString
    End Sub

    Private Sub UpdateCaptionPosition()
        ' Setters can run before the constructor has set _isInitialized, so layout work waits
        ' until then.
        If Not _isInitialized Then Return
        If teValue Is Nothing Then Return

        MidetorControls.UpdateCaptionPosition(Me)
    End Sub

    Private Sub UpdateSizeMode()
        If Not _isInitialized OrElse teValue Is Nothing OrElse _isUpdating Then Return

        ' Guards against re-entry when UpdateSizeMode resizes the control and triggers
        ' OnSizeChanged.
        _isUpdating = True
        MidetorControls.UpdateSizeMode(Me)
        _isUpdating = False

    End Sub

    Private Sub SetFontValue()
        If Not _isInitialized OrElse teValue Is Nothing Then Return
        ' The font depends on whether anyone handles ValuePressCtrl.
        MidetorControls.SetFontValue(Me, ValuePressCtrlEvent IsNot Nothing)
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' In Custom size mode, a resize that this control did not cause itself is recorded as
        ' ValueCustomWidth. Resizes during UpdateSizeMode or scaling are ignored so they do not
        ' overwrite the stored width.
        If _valueEditorSize <> MidetorEditorSize.Custom OrElse _isUpdating OrElse _isScaling OrElse Width = _valueCustomWidth Then
            Return
        End If
        _valueCustomWidth = Width
        RaisePropertyChanged("ValueCustomWidth")
    End Sub

    Private Sub RaisePropertyChanged(propertyName As String)
        ' Only in the designer: refreshes the property grid so the new ValueCustomWidth shows.
        If DesignMode Then
            Dim designerHost = CType(GetService(GetType(System.ComponentModel.Design.IDesignerHost)), System.ComponentModel.Design.IDesignerHost)
            If designerHost Is Nothing OrElse designerHost.GetDesigner(Me) Is Nothing Then Return
            TypeDescriptor.Refresh(Me)
        End If
    End Sub

    ''' <summary>
    ''' Scales the stored custom width with the form, e.g. 200 at factor 1.5 becomes 300. Afterwards
    ''' the width is forced to that value; _isUpdating stops OnSizeChanged from recording it again.
    ''' </summary>
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As System.Windows.Forms.BoundsSpecified)
        _isScaling = True
        Try
            If _valueEditorSize = MidetorEditorSize.Custom AndAlso _valueCustomWidth > 0 Then _valueCustomWidth = CInt(_valueCustomWidth * factor.Width)
            MyBase.ScaleControl(factor, specified)
        Finally
            _isScaling = False
        End Try

        If _valueEditorSize <> MidetorEditorSize.Custom OrElse _valueCustomWidth <= 0 OrElse Width = _valueCustomWidth Then
            Return
        End If
        _isUpdating = True
        Try
            MyBase.Size = New Size(_valueCustomWidth, Height)
        Finally
            _isUpdating = False
        End Try
    End Sub

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(MidetorControls.GetBaseWidth, MidetorControls.GetBaseHeight)
        End Get
    End Property


    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles teValue.DoubleClick
        If Not _ValueEnabled Then
            MidetorControls.SetPressOnBearbeiten(Me)
            Return
        End If
        PressCtrl()
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles teValue.GotFocus
        _bolPressTab = False
        ' Selects everything so typing replaces the value.
        teValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles teValue.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                End If
            ' Copy stays allowed when the field is locked or disabled. Setting bolPressCtrl stops
            ' the following Ctrl release from raising ValuePressCtrl; only Ctrl+C, Ctrl+X and
            ' Ctrl+V do this.
            Case ChrW(3) 'Ctrl+C
                bolPressCtrl = True
                Exit Sub
            Case ChrW(24) 'Ctrl+X
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                Else
                    bolPressCtrl = True
                End If
            Case ChrW(22) 'Ctrl+V
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                Else
                    bolPressCtrl = True
                End If
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                Else
                    ' Both "." and "," are mapped to the current decimal separator. 44 is "," and
                    ' 46 is ".".
                    Dim decimalChar As String = Mid(Format(0, "0.0"), 2, 1)
                    If CStr(e.KeyChar) = "." And Asc(decimalChar) = 44 Then e.KeyChar = ","c
                    If CStr(e.KeyChar) = "," And Asc(decimalChar) = 46 Then e.KeyChar = "."c
                End If
        End Select
    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles teValue.KeyDown
        ' Every key press clears the flag, so only a Ctrl release right after Ctrl+C/X/V is
        ' ignored in KeyUp.
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' Without a ValuePressEnter subscriber, Enter moves on like Tab.
                    If ValuePressEnterEvent Is Nothing Then
                        SendKeys.Send("{TAB}")
                    Else
                        RaiseEvent ValuePressEnter()
                    End If
                End If
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Valid may already have run from ProcessTabKey. If it accepted the value, Tag equals Text
    ''' here, so no change events are raised twice.
    ''' </summary>
    Private Sub txtValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles teValue.Validating
        e.Cancel = False
        Valid(True)
        If _bolPressTab = True Then
            MidetorControls.SetFocusOnSpeichern(Me)
            _bolPressTab = False
        End If
    End Sub

    Private Function Valid(bolChange As Boolean) As Boolean
        Dim bolRc As Boolean = True
        ' Normalises the text in place. A trailing decimal separator is dropped ("12," becomes
        ' "12"). Text that is not numeric, or fails conversion, becomes empty. Anything else is
        ' reformatted with the display format.
        Dim acceptch As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        If Microsoft.VisualBasic.Right(teValue.Text, 1) = acceptch Then teValue.Text = Microsoft.VisualBasic.Left(teValue.Text, Len(teValue.Text) - 1)
        If IsNumeric(teValue.Text) Then
            Try
                teValue.Text = teValue.Properties.GetDisplayText(Convert.ToDecimal(teValue.Text))
            Catch ex As Exception
                teValue.Text = ""
            End Try
        Else
            teValue.Text = ""
        End If
        SetFontValue()
        ' Tag holds the last accepted text. With bolChange False, Tag is only reset and no events
        ' are raised. This is how the Value setter loads a value silently.
        If bolChange = False Then
            teValue.Tag = teValue.Text
        Else
            If teValue.Tag <> teValue.Text Then
                ' oldValue comes from the editor's OldEditValue, not from Tag. If a ValueChanging
                ' handler cancels, the Value setter restores that text and resets Tag through
                ' Valid(False).
                Dim changeEvent As New ValueEventArgs(CStr(teValue.OldEditValue))
                changeEvent.Cancel = False
                RaiseEvent ValueChanging(changeEvent)
                ' Cleared just before ValueChanged, so only ValueCancel calls made inside
                ' ValueChanged handlers count. A rejected value returns False and leaves Tag
                ' unchanged, so the next validation raises the events again.
                _ValueCancel = False
                If changeEvent.Cancel Then
                    Me.Value = changeEvent.oldValue
                Else
                    RaiseEvent ValueChanged()
                    bolRc = Not _ValueCancel
                    If bolRc Then teValue.Tag = teValue.Text
                End If
            End If
        End If
        Return bolRc
    End Function

    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub

    Private Sub PressCtrl()
        If _ValueLock = False And _ValueEnabled Then
            If ValuePressCtrlEvent IsNot Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Group separators are removed while editing and come back from the display format when Valid
    ''' runs.
    ''' </summary>
    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles teValue.Enter
        If _ValueThousandSeparator Then
            Dim tempValue As String
            tempValue = Format(1000, "#,##0")
            If Len(tempValue) = 5 Then
                Dim tempString As String = Mid(tempValue, 2, 1)
                teValue.Text = teValue.Text.Replace(tempString, "")
            End If
        End If

        _bolPressTab = False
        ' A locked or disabled field hands focus to the caption so the editor cannot be edited.
        If _ValueEnabled = False Or _ValueLock = True Then lcCaption.Focus()
    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles teValue.KeyUp
        If bolPressCtrl = False Then
            ' 17 is the Ctrl key on its own.
            If e.KeyCode = 17 Then
                If _ValueLock = False And _ValueEnabled = True Then
                    PressCtrl()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab validates first; a locked field skips validation. If a ValueChanged handler called
    ''' ValueCancel, the key is swallowed and focus stays here. A ValuePressTab subscriber replaces
    ''' normal tab navigation entirely.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean
        Dim valid As Boolean = True
        'FireChangeEvent
        If Not _ValueLock Then valid = Me.Valid(True)
        If ValuePressTabEvent IsNot Nothing Then
            If valid Then
                RaiseEvent ValuePressTab(forward)
                ProcessTabKey = True
            Else
                _bolPressTab = False
                ProcessTabKey = True
            End If
        Else
            If valid Then
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                ' Set after normal navigation. Validating consumes this flag to call
                ' SetFocusOnSpeichern, and GotFocus and Enter clear it.
                _bolPressTab = True
            Else
                _bolPressTab = False
                ProcessTabKey = True
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the edit mask and the display format from ValueSize, ValueDecimal, ValuePrefix,
    ''' ValueThousandSeparator and ValueMinus. Example: size 10 with 2 decimals, no prefix, grouping
    ''' and no minus gives the mask "##,###,##0.00;" and the format "##,###,##0.00".
    ''' </summary>
    Private Sub MaskEdit()
        Dim tempThousand As String = ""

        Dim tempEditMask As String
        ' The integer part has ValueSize - ValueDecimal - 1 optional digits plus one required "0".
        ' ValueDecimal must stay below ValueSize, because StrDup throws on a negative count.
        ' ValuePrefix uses "0" instead of "#", so leading zeros are always shown.
        tempEditMask = StrDup(_ValueSize - _ValueDecimal - 1, IIf(_ValuePrefix, "0", "#")) & "0"

        If _ValueThousandSeparator Then
            ' Inserts "," every three characters, counting from the right. The left-most group may
            ' be shorter: "#######0" becomes "##,###,##0".
            For i = Len(tempEditMask) To 1 Step -3
                tempThousand = Mid(tempEditMask, IIf(i - 2 < 1, 1, i - 2), IIf(i - 2 < 1, i, 3)) & IIf(tempThousand = "", "", ",") & tempThousand
            Next i
        Else
            tempThousand = tempEditMask
        End If

        ' The trailing ";" is added only when ValueMinus is False. The display format below never
        ' gets it.
        teValue.Properties.Mask.EditMask = tempThousand _
                                        & IIf(_ValueDecimal = 0, "", ".") _
                                        & StrDup(_ValueDecimal, "0") _
                                        & IIf(_ValueMinus, "", ";")

        teValue.Properties.DisplayFormat.FormatString = tempThousand _
                                        & IIf(_ValueDecimal = 0, "", ".") _
                                        & StrDup(_ValueDecimal, "0")
    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles teValue.EditValueChanged
        RaiseEvent ValueEditChanged()
        RaiseEvent ValueEditIntegerChanged()
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lcCaption.Click
        PressCtrl()
    End Sub

    ''' <summary>
    ''' While the right button is held outside the display rectangle, the editor captures the mouse.
    ''' MouseUp always releases it.
    ''' </summary>
    Private Sub txtValue_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles teValue.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Not teValue.Capture Then
                If Not teValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                    teValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles teValue.MouseUp
        teValue.Capture = False
    End Sub

#End Region


End Class
