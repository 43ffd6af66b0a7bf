Imports DevExpress.Utils
Imports DevExpress.Utils.Layout
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.CompilerServices

Public Class MidetorDateEdit
    Inherits XtraUserControl
    Implements IMidetorControls

    ''' <summary>
    ''' Stays False while InitializeComponent runs, so UpdateCaptionPosition, UpdateSizeMode and
    ''' SetFontValue do nothing until the child controls exist. ReadOnly still allows the single
    ''' assignment in New.
    ''' </summary>
    Private ReadOnly _isInitialized As Boolean = False
    Private _isUpdating As Boolean = False

#Region "Values"

    Private _valueEditorSize As MidetorEditorSize
    Private _valueCaptionPosition As MidetorCaptionPosition
    Private _isScaling As Boolean = False

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' The fields are set directly, bypassing the property setters, so the layout is applied
        ' explicitly at the end of New.
        _valueEditorSize = MidetorEditorSize.Normal
        _valueCaptionPosition = MidetorCaptionPosition.Left

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _isInitialized = True

        MidetorControls.InitCommonProperties(Me)

        ' One menu serves both the editor and the caption; ContextMenuOpening tells them apart.
        Dim context = MidetorControls.ExtendWithContextMenu()

        AddHandler context.Opening, AddressOf ContextMenuOpening
        AddHandler context.ItemClicked, AddressOf ClickHandler

        teValue.ContextMenuStrip = context
        lcCaption.ContextMenuStrip = context

        UpdateSizeMode()
        UpdateCaptionPosition()

    End Sub

    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                SendKeys.Send("^(x)")
                Exit Select

            Case "COPY"
                Dim toCopy = If(Not String.IsNullOrEmpty(teValue.SelectedText), teValue.SelectedText, teValue.Text)
                ' Clipboard.SetText rejects an empty string, so nothing is copied when both the
                ' selection and the text are empty.
                If String.IsNullOrEmpty(toCopy) Then Return
                Clipboard.SetText(toCopy)
                Exit Select

            Case "PASTE"
                SendKeys.Send("^(v)")
                Exit Select

            ' Reachable only when the delegate is set, because ContextMenuOpening hides this item
            ' otherwise.
            Case "TOOLTIP"
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
                Exit Select

            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
                Exit Select

            Case "HELP"
                _HelpSystem.Invoke(Me, ValueCaption)
                Exit Select
        End Select
    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)

        ' Late-bound: sender is the shared menu, and its SourceControl tells whether it opened
        ' over the caption or over the editor.
        If sender.sourcecontrol.name = lcCaption.Name Then
            ' Positions 0, 1 and 2 are treated as cut, copy and paste; the names used in
            ' ClickHandler must stay in the same order.
            lcCaption.ContextMenuStrip.Items(0).Visible = False
            lcCaption.ContextMenuStrip.Items(1).Visible = ucControls.AllowCopyContent
            lcCaption.ContextMenuStrip.Items(2).Visible = False
            lcCaption.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
            lcCaption.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
            lcCaption.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

            ' The caption menu is cancelled when neither the tooltip nor the custom-string
            ' delegate is set, even if Copy or Help would be visible.
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
                e.Cancel = True
                Exit Sub
            End If
            Exit Sub
        End If

        teValue.ContextMenuStrip.Items(0).Visible = ValueEnabled
        teValue.ContextMenuStrip.Items(1).Visible = ValueEnabled OrElse ucControls.AllowCopyContent
        teValue.ContextMenuStrip.Items(2).Visible = ValueEnabled
        teValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        teValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
        teValue.ContextMenuStrip.Items("HELP").Visible = Not IsNothing(_HelpSystem)

        If ValueEnabled Then

            Dim menuCUTCOPY As Boolean = String.IsNullOrEmpty(teValue.SelectedText)
            ' Cut and paste need an unlocked editor. Cut and copy also need a selection, and paste
            ' needs text on the clipboard.
            teValue.ContextMenuStrip.Items(0).Enabled = Not menuCUTCOPY And Not _ValueLock
            teValue.ContextMenuStrip.Items(1).Enabled = Not menuCUTCOPY

            Dim menuPASTE As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
            teValue.ContextMenuStrip.Items(2).Enabled = Not menuPASTE And Not _ValueLock

        Else

            ' A disabled editor copies its whole text, so Copy is enabled only when there is text.
            If ucControls.AllowCopyContent Then
                teValue.ContextMenuStrip.Items(1).Enabled = Not String.IsNullOrEmpty(teValue.Text)
            End If

        End If

        ' The editor menu is cancelled only when copying is not allowed, the editor is disabled
        ' and neither delegate is set.
        If Not ucControls.AllowCopyContent Then

            If Not ValueEnabled And
               (IsNothing(_FormToolTip) AndAlso
               IsNothing(_FormCustString)) Then
                e.Cancel = True
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' Not serialized, so after loading, the size comes from ValueEditorSize and ValueCustomWidth
    ''' rather than from stored pixels.
    ''' </summary>
    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property Size As Size
        Get
            Return MyBase.Size
        End Get
        Set(value As Size)
            MyBase.Size = value
        End Set
    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MinimumSize As Size
        Get
            Return MyBase.MinimumSize
        End Get
        Set(value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

    <Browsable(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Shadows Property MaximumSize As Size
        Get
            Return MyBase.MaximumSize
        End Get
        Set(value As Size)
            MyBase.MaximumSize = value
        End Set
    End Property

    ''' <summary>
    ''' Ermöglicht die Abfrage der geänderten Werte
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(False)>
    Public Event ValueEditChanged As IMidetorControls.ValueEditChangedEventHandler Implements IMidetorControls.ValueEditChanged

    ''' <summary>
    ''' Ermöglicht Überwachung der Wertänderungen 
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ValueChanged As IMidetorControls.ValueChangedEventHandler Implements IMidetorControls.ValueChanged

    ''' <summary>
    ''' Bearbeiten F3 wurde gedrückt
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ValuePressCtrl As IMidetorControls.ValuePressCtrlEventHandler Implements IMidetorControls.ValuePressCtrl

    ''' <summary>
    ''' In anderes Control springen
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ValuePressEnter As IMidetorControls.ValuePressEnterEventHandler Implements IMidetorControls.ValuePressEnter

    ''' <summary>
    ''' In anderes Control springen
    ''' </summary>
    ''' <remarks></remarks>
    Public Event ValuePressTab As IMidetorControls.ValuePressTabEventHandler Implements IMidetorControls.ValuePressTab

    Public Event ValueKeyPress As IMidetorControls.ValueKeyPressEventHandler Implements IMidetorControls.ValueKeyPress

    'Variablen und rechnen 
    Dim bolPressCtrl As Boolean

    Dim _bolPressTab As Boolean = False

    ''' <summary>
    ''' Reset before each ValueChanged event; set to True through ValueCancel to reject the change.
    ''' </summary>
    Dim _ValueCancel As Boolean
    Dim _ValueEnabled As Boolean = True
    Dim _ValueLock As Boolean = False
    Dim _ValueRequired As Boolean
    Dim _ValueCaption As String = "Caption"

    Dim _FormToolTip As ToolTipDelegate
    Dim _FormCustString As CustStringDelegate
    Dim _HelpSystem As HelpSystemDelegate

    Dim _ValueLocParentControlName As String = ""
    Dim _ValueLocCaptionStringId As Integer = -1

    ''' <summary>
    ''' Custom width value for ValueEditorSize.Custom
    ''' </summary>
    Dim _valueCustomWidth As Integer = 0

    ''' <summary>
    ''' Disables the native keyboard and typing in the date edit. When set to True the DevExpress native keyboard
    ''' does not get triggered when a number or text (max length 1) gets pressed that would start with editing by 
    ''' number or text on this date edit.
    ''' </summary>
    Dim _valueKeyboardDisabled As Boolean = False

    Public Sub SetToolTipDelegate(toolTip As ToolTipDelegate)
        _FormToolTip = toolTip
    End Sub

    Public Sub SetCustStringDelegate(custString As CustStringDelegate)
        _FormCustString = custString
    End Sub

    Public Sub SetHelpSystemDelegate(custString As HelpSystemDelegate)
        _HelpSystem = custString
    End Sub

#End Region


#Region "Properties"

    ''' <summary>
    ''' Position of the caption control relating to the value edit control.
    ''' </summary>
    <Category("MidetorControlLib")> <Browsable(True)> <DefaultValue(MidetorCaptionPosition.Left)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition As MidetorCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(value As MidetorCaptionPosition)
            If _valueCaptionPosition <> value Then
                _valueCaptionPosition = value
                UpdateCaptionPosition()
                UpdateSizeMode()
            End If
        End Set
    End Property


    <Category("MidetorControlLib")> <Browsable(False)> <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip() As SuperToolTip
        Set
            lcCaption.SuperTip = Value
            teValue.SuperTip = Value
        End Set
    End Property

    ''' <summary>
    ''' Zeigt die Caption
    ''' </summary>
    ''' <value>UID 1EAFB54B-C81C-4BB8-B2DE-A1C35198CCF8</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <DefaultValue("Caption")>
    Public Property ValueCaption() As String
        Get
            Return _ValueCaption
        End Get
        Set(ByVal value As String)
            _ValueCaption = value
            lcCaption.Text = value
        End Set
    End Property


    <Category("MidetorControlLib")> <Browsable(True)> <DefaultValue(MidetorEditorSize.Normal)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize As MidetorEditorSize
        Get
            Return _valueEditorSize
        End Get
        Set(value As MidetorEditorSize)
            If _valueEditorSize <> value Then
                _valueEditorSize = value
                ' Leaving Custom resets the width to 0. The mode is already set at this point, so
                ' the ValueCustomWidth setter does not update a second time.
                If value <> MidetorEditorSize.Custom Then
                    ValueCustomWidth = 0
                End If
                UpdateSizeMode()
            End If
        End Set
    End Property

    <Category("MidetorControlLib")> <Browsable(True)> <DefaultValue(0)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth As Integer
        Get
            Return _valueCustomWidth
        End Get
        Set(value As Integer)
            If _valueCustomWidth <> value Then
                _valueCustomWidth = value
                ' A width set in another mode is kept and takes effect when the mode becomes
                ' Custom.
                If _valueEditorSize = MidetorEditorSize.Custom Then
                    UpdateSizeMode()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Disables the native keyboard and typing in the date edit. When set to True the DevExpress native keyboard
    ''' does not get triggered when a number or text (max length 1) gets pressed that would start with editing by 
    ''' number or text on this date edit.
    ''' </summary>
    <Category("MidetorControlLib")> <Browsable(True)> <DefaultValue(False)> <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueKeyboardDisabled As Boolean
        Get
            Return _valueKeyboardDisabled
        End Get
        Set
            _valueKeyboardDisabled = value
        End Set
    End Property

    ''' <summary>
    ''' Gibt das Edit-Control zurück um es individuell konfigurieren zu können
    ''' </summary>
    ''' <value>UID 1893342D-D2C3-4939-BE12-B409A809057E</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <Browsable(False)>
    Public ReadOnly Property Editor() As BaseControl
        Get
            Return teValue
        End Get
    End Property

    ''' <summary>
    ''' Gibt das Caption-Control zurück um es individuell konfigurieren zu können
    ''' </summary>
    ''' <value>UID 3FE43C3B-A456-40AF-BF3F-7D63963EF152</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <Browsable(False)>
    Public ReadOnly Property Label() As LabelControl
        Get
            Return lcCaption
        End Get
    End Property

    ''' <summary>
    ''' Eigenschaft wird verwendet um dem Edit-Control einen Wert zuzuweisen
    ''' </summary>
    ''' <value>UID 5D5EBBE3-0C09-4DEF-B8D6-E6D3275E9D39</value>
    ''' <returns>Object kann NULL (Nothing) sein</returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <Browsable(False)> <DefaultValue("")> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit() As Object
        Get
            ' Empty text gives Nothing, so the 1901 fallback of ValueDate never leaks out through
            ' this property.
            If teValue.Text = "" Then
                Return Nothing
            Else
                Return ValueDate
            End If
        End Get
        Set(ByVal value As Object)
            Me.Value = value
        End Set
    End Property

    ''' <summary>
    ''' Verhindert, dass der Benutzer den Wert im Edit-Control ändern kann. Wird zur runtime verwendet um 
    ''' dem Benutzer den Inhalt des Edit-Controls nur informatorisch anzeigen zu können
    ''' </summary>
    ''' <value>UID 2C2C2A4A-B85C-4395-8636-6C9BB6E0B6FE</value>
    ''' <returns>m
    ''' Boolean true = gesperrt, false = normal</returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' Locking removes the control from the tab order and makes the editor read-only; the
            ' font shows the state.
            TabStop = Not _ValueLock
            teValue.TabStop = Not _ValueLock
            teValue.Properties.ReadOnly = _ValueLock
            setFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Markiert die Eingabe als Pflichtfeld 
    ''' </summary>
    ''' <value>UID 66802EFF-1DBB-415E-B329-92538CC4E397</value>
    ''' <returns>Boolean true = Pflichfeld, false = nicht Pflichtfeld wird angezeigt</returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal value As Boolean)
            _ValueRequired = value
            setFontValue()
        End Set
    End Property

    ''' <summary>
    ''' Aktiviert und Deaktiviert die Eingabe Funktion des Edit-Controls
    ''' </summary>
    ''' <value>UID 6F94D7A0-B26F-462D-8330-ECC5F437F239</value>
    ''' <returns>Boolean true = kann bearbeitet werden, false = wird deaktiviert, kann nicht bearbeitet werden</returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <Browsable(False)> <DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            ' The editor itself stays enabled. This flag changes only the font, the F4 close-up
            ' key, and the guards in the key, mouse and menu handlers.
            _ValueEnabled = value
            setFontValue()
            If value Then
                teValue.Properties.CloseUpKey = New KeyShortcut(Keys.F4)
            Else
                teValue.Properties.CloseUpKey = New KeyShortcut()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stellt dem Control eigenes ToolTip zur Verfügung
    ''' </summary>
    ''' <value>UID 3E00FC13-956E-47AE-9D0E-F52C4A1131A1</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib")> <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lcCaption.ToolTip
        End Get
        Set(ByVal value As String)
            lcCaption.ToolTip = value
        End Set
    End Property

#End Region

#Region "Locking"

    <Category("MidetorControlLib")> <DefaultValue(""), Browsable(False)>
    Public Property ValueLocParentControlName() As String
        Get
            Return _ValueLocParentControlName
        End Get
        Set
            _ValueLocParentControlName = Value
        End Set
    End Property

    <Category("MidetorControlLib")> <DefaultValue(-1), Browsable(False)>
    Public Property ValueLocCaptionStringId() As Integer
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set
            _ValueLocCaptionStringId = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Gibt den Wert vom Edit-Control zurück
    ''' </summary>
    ''' <value>UID 6222E049-AFB0-45E6-ABCD-AC7FC269C23F</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("MidetorControlLib-DateEdit")> <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Value() As Object
        Get
            ' Returns the display text in dd.MM.yyyy form, not a DateTime. ValueEdit or ValueDate
            ' give a date.
            Return teValue.Text
        End Get
        Set(ByVal value As Object)

            If IsNothing(value) OrElse IsDBNull(value) Then
                teValue.EditValue = Nothing

            ElseIf value.GetType().Name = "String" Then

                If value = "" Then
                    teValue.EditValue = Nothing
                Else

                    Try
                        ' Strings are read as day.month.year. For example, "5.3.20" gives New
                        ' DateTime(20, 3, 5): two-digit years are not expanded. Too few parts,
                        ' non-numbers or an impossible day clear the value instead of throwing.
                        Dim s() = Split(value, ".")
                        teValue.EditValue = New DateTime(CInt(s(2)), CInt(s(1)), CInt(s(0)))
                    Catch ex As Exception
                        teValue.EditValue = Nothing
                    End Try

                End If

            ElseIf TypeOf value Is DateTime Then

                With CType(value, DateTime)
                    ' Only the date part is kept; any time of day is dropped.
                    teValue.EditValue = New DateTime(.Year, .Month, .Day)
                End With

            Else
                ' Any other type, such as a number, clears the value.
                teValue.EditValue = Nothing
            End If

            ' Tag records the text set by code as already accepted, so a value assigned through
            ' Value does not raise ValueChanged on the next validation.
            teValue.Tag = teValue.Text
            setFontValue()

            ' The full text appears as a tooltip only when it does not fit the editor width.
            teValue.ToolTip = IIf(teValue.CalcBestSize.Width > teValue.Width, teValue.Text, "")

        End Set
    End Property

    Public ReadOnly Property ValueDate() As DateTime
        Get

            If IsNothing(teValue.EditValue) Then
                ' An empty editor yields 1 January 1901. Callers cannot tell this apart from a
                ' real date, which is why ValueEdit returns Nothing for empty text.
                Return DateSerial(1901, 1, 1)
            Else
                Return DateSerial(teValue.EditValue.year, teValue.EditValue.month, teValue.EditValue.day)
            End If

        End Get
    End Property

    Private Sub UpdateCaptionPosition()
        If _isInitialized Then
            If teValue IsNot Nothing Then
                MidetorControls.UpdateCaptionPosition(Me)
            End If
        End If
    End Sub

    Private Sub UpdateSizeMode()
        If _isInitialized Then
            If teValue IsNot Nothing Then
                ' MidetorControls.UpdateSizeMode may resize the control. The flag blocks re-entry
                ' and tells OnSizeChanged not to take that resize as a custom width.
                If _isUpdating Then Return
                _isUpdating = True
                MidetorControls.UpdateSizeMode(Me)
                _isUpdating = False
            End If
        End If
    End Sub

    Private Sub SetFontValue()
        If _isInitialized Then
            If teValue IsNot Nothing Then
                ' ValuePressCtrlEvent is the hidden backing field of the event; it tells
                ' MidetorControls.SetFontValue whether a handler is attached.
                Dim editEvtExists As Boolean = ValuePressCtrlEvent IsNot Nothing
                MidetorControls.SetFontValue(Me, editEvtExists)
            End If
        End If
    End Sub

    Protected Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' In Custom mode, a resize from outside (designer or caller) becomes the new custom width.
        ' Resizes from UpdateSizeMode or ScaleControl are excluded by the two flags.
        If Me._valueEditorSize = MidetorEditorSize.Custom AndAlso Not _isUpdating AndAlso Not _isScaling Then
            If Not width = Me._valueCustomWidth Then
                Me._valueCustomWidth = Width
                RaisePropertyChanged(NameOf(ValueCustomWidth))
            End If
        End If
    End Sub

    Private Sub RaisePropertyChanged(propertyName As String)
        ' Outside design mode nothing happens; in the designer the property grid is refreshed to
        ' show the new width.
        If Me.DesignMode Then
            Dim designerHost = CType(Me.GetService(GetType(IDesignerHost)), IDesignerHost)
            If designerHost IsNot Nothing AndAlso designerHost.GetDesigner(Me) IsNot Nothing Then
                TypeDescriptor.Refresh(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Custom width is scaled together with the control before the base scaling runs; for example,
    ''' a width of 200 at a factor of 1.5 becomes 300. _isScaling stops OnSizeChanged from saving an
    ''' intermediate width as the custom width.
    ''' </summary>
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As Windows.Forms.BoundsSpecified)
        _isScaling = True
        Try
            If _valueEditorSize = MidetorEditorSize.Custom AndAlso _valueCustomWidth > 0 Then
                _valueCustomWidth = CInt(_valueCustomWidth * factor.Width)
            End If

            MyBase.ScaleControl(factor, specified)
        Finally
            _isScaling = False
        End Try

        ' Base scaling can end at a different width, so the scaled custom width is applied again
        ' afterwards, with _isUpdating set so that OnSizeChanged ignores this resize.
        If _valueEditorSize = MidetorEditorSize.Custom AndAlso _valueCustomWidth > 0 Then
            If Not Width = _valueCustomWidth Then
                _isUpdating = True
                Try
                    MyBase.Size = New Size(_valueCustomWidth, Height)
                Finally
                    _isUpdating = False
                End Try
            End If
        End If

    End Sub

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            Return New Size(MidetorControls.GetBaseWidth, MidetorControls.GetBaseHeight)
        End Get
    End Property

#Region "Value"

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles teValue.DoubleClick

        ' A double-click on a disabled editor goes to SetPressOnBearbeiten instead of opening the
        ' calendar.
        If Not _ValueEnabled Then
            MidetorControls.SetPressOnBearbeiten(Me)
            Return
        End If

        If Not _ValueLock And _ValueEnabled Then

            ucKeyBoard.Close()
            teValue.ShowPopup()

        End If

    End Sub

    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles teValue.Enter
        _bolPressTab = False
        ' Entering a locked or disabled editor moves focus to the caption, so it cannot be edited
        ' through the keyboard.
        If Not _ValueEnabled Or _ValueLock Then
            lcCaption.Focus()
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles teValue.GotFocus
        _bolPressTab = False
        teValue.SelectAll()
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles teValue.KeyPress

        Select Case e.KeyChar
            ' Characters 24 and 22 are Ctrl+X and Ctrl+V. Together with Enter they are swallowed
            ' when locked or disabled. Ctrl+C (3) always passes, so copying works in every state.
            Case ChrW(Keys.Enter), ChrW(24), ChrW(22)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
                Exit Sub

            Case ChrW(3)
                Exit Sub
        End Select

        If _ValueLock Or Not _ValueEnabled Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtValue_KeyDown(sender As Object, e As KeyEventArgs) Handles teValue.KeyDown

        Select Case e.KeyValue

            ' Keypad plus and minus step the date by one day, crossing month and year ends; for
            ' example, 31.12. plus one day becomes 01.01. of the next year. On an empty value the
            ' key is left unhandled.
            Case Keys.Add
                If IsNothing(teValue.EditValue) Then
                    Exit Sub
                End If

                teValue.EditValue = DateSerial(teValue.EditValue.year, teValue.EditValue.month, teValue.EditValue.day).AddDays(1)
                e.Handled = True
                Exit Sub

            Case Keys.Subtract
                If IsNothing(teValue.EditValue) Then
                    Exit Sub
                End If

                teValue.EditValue = DateSerial(teValue.EditValue.year, teValue.EditValue.month, teValue.EditValue.day).AddDays(-1)
                e.Handled = True
                Exit Sub

            Case Keys.Enter

                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                    Exit Sub
                End If

                ' While the calendar is open, Enter is left to the popup; its normal close then
                ' moves focus in txtValue_Closed.
                If teValue.IsPopupOpen Then Exit Sub

                ' With no ValuePressEnter handler attached, Enter moves to the next control by
                ' sending Tab.
                If ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If

            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If

        End Select

    End Sub

    Private Sub txtValue_KeyUp(sender As Object, e As KeyEventArgs) Handles teValue.KeyUp
        ' Releasing Ctrl opens the calendar when the value can be edited.
        If e.KeyCode = Keys.ControlKey Then
            If Not _ValueLock And _ValueEnabled Then

                ucKeyBoard.Close()
                teValue.ShowPopup()

            End If
        End If
    End Sub

    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles teValue.Validating

        If Valid() Then
            If _bolPressTab Then
                MidetorControls.SetFocusOnSpeichern(Me)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If

    End Sub

    Private Function Valid() As Boolean

        Valid = True

        ' An editor value equal to MinValue is replaced by today's date before parsing.
        If teValue.EditValue = teValue.Properties.MinValue Then
            teValue.EditValue = Date.Today
        End If

        ' The display text is parsed again as day.month.year. Anything other than three
        ' dot-separated parts clears the value. DateSerial rolls over out-of-range parts; for
        ' example, month 13 of one year gives January of the next year.
        Dim s() = Split(teValue.Text, ".")

        If UBound(s) = 2 Then
            teValue.EditValue = DateSerial(s(2), s(1), s(0))
        Else
            teValue.EditValue = Nothing
        End If

        ' ValueChanged fires only when the text differs from the last accepted text kept in Tag.
        ' If a handler calls ValueCancel, validation is cancelled, focus stays and Tag keeps the
        ' old text, so the event fires again on the next attempt.
        If teValue.Tag <> teValue.Text Then

            _ValueCancel = False

            If ValueChangedEvent IsNot Nothing Then
                RaiseEvent ValueChanged()
            End If

            valid = Not _ValueCancel
            If valid Then
                teValue.Tag = teValue.Text
            End If

        End If

        SetFontValue()

    End Function

    ''' <summary>
    ''' Hebt die aktuelle ValueChanged-Prozedur auf
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ValueCancel()
        ' Has effect only while a ValueChanged handler runs, because Valid resets the flag before
        ' raising the event.
        _ValueCancel = True
    End Sub

    Private Sub lbHeader_Click(sender As Object, e As EventArgs) Handles lcCaption.Click

        If Not _ValueLock And _ValueEnabled Then

            ucKeyBoard.Close()
            teValue.ShowPopup()

        End If

    End Sub

    ''' <summary>
    ''' While the right button is held outside the editor, the mouse is captured so that MouseUp
    ''' still arrives here and releases the capture.
    ''' </summary>
    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles teValue.MouseMove

        If e.Button = MouseButtons.Right AndAlso Not teValue.Capture Then
            If Not teValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) Then
                teValue.Capture = True
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles teValue.MouseUp
        teValue.Capture = False
    End Sub

#End Region

    Private Sub txtValue_Closed(sender As Object, e As DevExpress.XtraEditors.Controls.ClosedEventArgs) Handles teValue.Closed

        Select Case e.CloseMode
            ' Only a normal close moves on like Enter. Focus returns to the editor first so the
            ' sent Tab starts from here.
            Case PopupCloseMode.Normal
                If ValuePressEnterEvent Is Nothing Then
                    teValue.Focus()
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
        End Select

    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles teValue.EditValueChanged

        ' Raised on every change of the editor value, including changes from code and the plus and
        ' minus keys. ValueChanged fires only on validation.
        RaiseEvent ValueEditChanged()

    End Sub

End Class
