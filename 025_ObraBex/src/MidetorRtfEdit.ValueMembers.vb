' Wraps a DevExpress text editor (meValue) and a caption label (lcCaption) in a table panel, and
' implements IMidetorControls so forms can drive it like the library's other input controls. The
' lock and enabled flags shape the context menu, key filtering, tab stops and focus handling.
' meValue.Tag holds the last committed text: Value sets it, and Valid compares it with the live
' text during validation to raise ValueChanged, which a handler can veto through ValueCancel.
' ProcessTabKey, the Enter and GotFocus handlers and both Validating handlers share _bolPressTab,
' so SetFocusOnSpeichern runs once after a tab-out. Layout work waits until the constructor sets
' _isInitialized.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils

Partial Public Class MidetorRtfEdit
    Implements IMidetorControls

#Region "Parameter"
    ''' <summary>
    ''' Set only at the end of the constructor. Until then UpdateCaptionPosition, UpdateSizeMode and
    ''' SetFontValue return at once, so property setters run by InitializeComponent do no layout
    ''' work.
    ''' </summary>
    Private ReadOnly _isInitialized As Boolean
    Private _valueSize As MidetorEditorSize
    Private _valueCaptionPosition As MidetorCaptionPosition

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLock As Boolean = False

    Private _ValueCaption As String = "Caption"
    Private bolPressCtrl As Boolean
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Cleared by Valid just before it raises ValueChanged and set by ValueCancel. If a handler
    ''' sets it during that event, the change is rejected.
    ''' </summary>
    Private _ValueCancel As Boolean

    ''' <summary>
    ''' These three delegates are null until the matching Set...Delegate call. ContextMenuOpening
    ''' hides each related menu item while its delegate is null.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate

    Private _ValueLocParentControlName As String = ""
    Private _ValueLocCaptionStringId As Integer = -1
#End Region
#Region "Events"
    <ComponentModel.Browsable(False)>
    Public Event ValueEditChanged() Implements IMidetorControls.ValueEditChanged
    Public Event ValueChanged() Implements IMidetorControls.ValueChanged
    Public Event ValuePressCtrl As IMidetorControls.ValuePressCtrlEventHandler Implements IMidetorControls.ValuePressCtrl
    Public Event ValuePressEnter() Implements IMidetorControls.ValuePressEnter
    Public Event ValuePressTab(ByVal down As Boolean) Implements IMidetorControls.ValuePressTab
    Public Event ValueKeyPress As IMidetorControls.ValueKeyPressEventHandler Implements IMidetorControls.ValueKeyPress

#End Region
    Public Sub New()
        InitializeComponent()

        ' set defaults after size mode functionality initialized
        _valueSize = MidetorEditorSize.Custom
        ' The fields are assigned directly rather than through the setters, and the layout is
        ' built once by the explicit calls at the end of the constructor.
        _valueCaptionPosition = MidetorCaptionPosition.Top

        _isInitialized = True

        MidetorControls.InitCommonProperties(Me)

        Dim contextMenuStrip = MidetorControls.ExtendWithContextMenu()
        AddHandler contextMenuStrip.Opening, AddressOf ContextMenuOpening
        AddHandler contextMenuStrip.ItemClicked, AddressOf ClickHandler
        ' Attaching the menu to meValue, not to the user control, makes a right-click on the
        ' editor open it and lets ContextMenuOpening read meValue's selection.
        meValue.ContextMenuStrip = contextMenuStrip

        UpdateSizeMode()
        UpdateCaptionPosition()
    End Sub
    ''' <summary>
    ''' Cut, copy and paste are sent as keystrokes to the focused editor, so they go through the
    ''' same KeyPress filtering as typed shortcuts. The delegate calls need no null check because
    ''' their items stay hidden while the delegate is null.
    ''' </summary>
    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)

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

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        ' The first three items are addressed by position, unlike the named items below, so the
        ' menu from ExtendWithContextMenu must keep them first and in this order.
        CType(meValue.ContextMenuStrip, ToolStrip).Items(0).Visible = _ValueEnabled
        CType(meValue.ContextMenuStrip, ToolStrip).Items(1).Visible = _ValueEnabled
        CType(meValue.ContextMenuStrip, ToolStrip).Items(2).Visible = _ValueEnabled

        CType(meValue.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        CType(meValue.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
        CType(meValue.ContextMenuStrip, ToolStrip).Items("HELP").Visible = Not IsNothing(_HelpSystem)

        If _ValueEnabled = True Then
            Dim Empty As Boolean = String.IsNullOrEmpty(meValue.SelectedText)
            ' Item 0 needs a selection and an unlocked editor, item 1 only a selection, and item 2
            ' clipboard text and an unlocked editor. A locked control therefore still allows item
            ' 1.
            CType(meValue.ContextMenuStrip, ToolStrip).Items(0).Enabled = Not Empty And Not _ValueLock
            CType(meValue.ContextMenuStrip, ToolStrip).Items(1).Enabled = Not Empty

            Empty = String.IsNullOrEmpty(Clipboard.GetText)
            CType(meValue.ContextMenuStrip, ToolStrip).Items(2).Enabled = Not Empty And Not _ValueLock
        End If

        ' A disabled control shows the menu only when it has tooltip, custom string or help.
        If _ValueEnabled = False And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) AndAlso IsNothing(_HelpSystem)) Then e.Cancel = True
    End Sub

    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue(MidetorCaptionPosition.Top)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition As MidetorCaptionPosition Implements IMidetorControls.ValueCaptionPosition
        Get
            Return _valueCaptionPosition
        End Get
        Set(ByVal value As MidetorCaptionPosition)
            ' NoCaption and InlineCaption are stored as Top. Example: if the position is Top and
            ' InlineCaption is assigned, the values differ, Top is stored again, and the layout is
            ' rebuilt without any visible change.
            If _valueCaptionPosition <> value Then
                Select Case value
                    Case MidetorCaptionPosition.NoCaption, MidetorCaptionPosition.InlineCaption
                        _valueCaptionPosition = MidetorCaptionPosition.Top
                    Case Else
                        _valueCaptionPosition = value
                End Select
                UpdateCaptionPosition()
                UpdateSizeMode()
            End If
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As SuperToolTip Implements IMidetorControls.ValueSuperTip
        Set(value As SuperToolTip)
            ' The same tip goes on the editor and the caption, so hovering over either one shows
            ' it.
            meValue.SuperTip = value
            lcCaption.SuperTip = value
        End Set
    End Property

    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.DefaultValue("Caption")>
    Public Property ValueCaption As String Implements IMidetorControls.ValueCaption
        Get
            Return _ValueCaption
        End Get
        Set(value As String)
            _ValueCaption = value
            ' The label text is kept in step with the field, so reading ValueCaption never needs
            ' to query the label.
            lcCaption.Text = value
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DefaultValue(MidetorEditorSize.Custom)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Property ValueEditorSize As MidetorEditorSize Implements IMidetorControls.ValueEditorSize
        Get
            Return _valueSize
        End Get
        Set(ByVal value As MidetorEditorSize)
            If _valueSize <> value Then
                _valueSize = value
                UpdateSizeMode()
            End If
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(True)>
    <ComponentModel.DefaultValue(0)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Visible)>
    Public Property ValueCustomWidth As Integer Implements IMidetorControls.ValueCustomWidth
        Get
            ' The getter always returns 0 and the setter discards the value.
            Return 0
        End Get
        Set(value As Integer)
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property Editor As System.Windows.Forms.Control Implements IMidetorControls.Editor
        Get
            ' Callers that need the underlying DevExpress editor get meValue itself, not the user
            ' control.
            Return meValue
        End Get
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    Public ReadOnly Property Label As DevExpress.XtraEditors.LabelControl Implements IMidetorControls.Label
        Get
            ' Returns Nothing, so interface callers get no label object from this control even
            ' though lcCaption exists.
            Return Nothing
        End Get
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.DefaultValue("")>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Object Implements IMidetorControls.ValueEdit
        Get
            Return Value
        End Get
        Set(newValue As Object)
            ' The value is converted with CStr and stored through Value, so Tag is updated as well
            ' and no ValueChanged follows.
            Value = CStr(newValue)
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.DefaultValue(False)>
    Public Property ValueLock As Boolean Implements IMidetorControls.ValueLock
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            _ValueLock = value

            ' A locked control drops out of the tab order on all three levels. The Enter handler
            ' also pushes focus away if it arrives by mouse.
            If _ValueLock = True Then
                Me.TabStop = False
                meValue.TabStop = False
                lcCaption.TabStop = False
            Else
                Me.TabStop = True
                meValue.TabStop = True
                lcCaption.TabStop = True
            End If
            meValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property

    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.DefaultValue(False)>
    Public Property ValueRequired As Boolean Implements IMidetorControls.ValueRequired
        Get
            Return _ValueRequired
        End Get

        Set(value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DefaultValue(True)>
    Public Property ValueEnabled As Boolean Implements IMidetorControls.ValueEnabled
        Get
            Return _ValueEnabled
        End Get
        Set(value As Boolean)
            _ValueEnabled = value
            SetFontValue()
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.DefaultValue("")>
    Public Property ValueCaptionToolTip() As String Implements IMidetorControls.ValueCaptionToolTip
        Get
            ' The tooltip lives only on meValue, not on the caption, unlike ValueSuperTip.
            Return meValue.ToolTip
        End Get
        Set(value As String)
            meValue.ToolTip = value
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DefaultValue("")>
    Public Property ValueLocParentControlName As String Implements IMidetorControls.ValueLocParentControlName
        Get
            Return _ValueLocParentControlName
        End Get
        Set(value As String)
            _ValueLocParentControlName = value
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib")>
    <ComponentModel.Browsable(False)>
    <ComponentModel.DefaultValue(-1)>
    Public Property ValueLocCaptionStringId As Integer Implements IMidetorControls.ValueLocCaptionStringId
        Get
            Return _ValueLocCaptionStringId
        End Get
        Set(value As Integer)
            _ValueLocCaptionStringId = value
        End Set
    End Property

    <ComponentModel.Category("MidetorControlLib-RtfEdit")>
    <ComponentModel.DefaultValue("")>
    Public Property Value As String
        Get
            Return meValue.Text
        End Get
        Set(value As String)
            meValue.Text = value
            ' Setting Tag together with Text marks a value set in code as already committed. Valid
            ' then sees no difference and raises no ValueChanged for it.
            meValue.Tag = value
            SetFontValue()
        End Set
    End Property
    <ComponentModel.Category("MidetorControlLib-RtfEdit")>
    <ComponentModel.DefaultValue(0)>
    Public Property ValueMaxLenght As Integer
        Get
            ' Assumes meValue.Properties is a RepositoryItemTextEdit. Any other repository item
            ' type makes this cast throw.
            Return CType(meValue.Properties, RepositoryItemTextEdit).MaxLength
        End Get
        Set(value As Integer)
            CType(meValue.Properties, RepositoryItemTextEdit).MaxLength = value
        End Set
    End Property

    Public Sub SetToolTipDelegate(ByVal toolTip As ToolTipDelegate) Implements IMidetorControls.SetToolTipDelegate
        _FormToolTip = toolTip
    End Sub
    Public Sub SetCustStringDelegate(ByVal custString As CustStringDelegate) Implements IMidetorControls.SetCustStringDelegate
        _FormCustString = custString
    End Sub
    Public Sub SetHelpSystemDelegate(ByVal custString As HelpSystemDelegate) Implements IMidetorControls.SetHelpSystemDelegate
        _HelpSystem = custString
    End Sub

    ''' <summary>
    ''' Rebuilds the table from scratch: it clears rows, columns and both controls, adds one
    ''' relative column, then adds either one auto-size row for the editor or two rows with the
    ''' caption above the editor.
    ''' </summary>
    Private Sub UpdateCaptionPosition()
        If Not _isInitialized OrElse meValue Is Nothing Then Return

        ' Clearing and removing first keeps repeated calls from stacking extra rows or leaving
        ' controls in old cells.
        tpLayout.Rows.Clear()

        tpLayout.Columns.Clear()
        tpLayout.Controls.Remove(lcCaption)
        tpLayout.Controls.Remove(meValue)

        lcCaption.Visible = False
        meValue.Visible = False

        tpLayout.Columns.AddRange({New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50)})

        Select Case ValueCaptionPosition
            Case MidetorCaptionPosition.NoCaption

                tpLayout.Rows.AddRange({New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 50)
                                       })
                ' Position Elements
                meValue.Visible = True
                tpLayout.Controls.Add(meValue)
                tpLayout.SetRow(meValue, 0)
                tpLayout.SetColumn(meValue, 0)

            Case Else

                tpLayout.Rows.AddRange({New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 30),
                                        New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26)
                                       })

                ' Caption 
                lcCaption.Visible = True
                tpLayout.Controls.Add(lcCaption)
                tpLayout.SetRow(lcCaption, 0)
                tpLayout.SetColumn(lcCaption, 0)
                ' Value 
                meValue.Visible = True
                tpLayout.Controls.Add(meValue)
                tpLayout.SetRow(meValue, 1)
                tpLayout.SetColumn(meValue, 0)
        End Select

    End Sub

    Private Sub UpdateSizeMode()
        If Not _isInitialized Then Return

        If meValue Is Nothing Then Return

    End Sub

    Private Sub SetFontValue()
        If Not _isInitialized Then Return

        If (meValue Is Nothing) Then Return

    End Sub
    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            ' The default height is four base heights, which leaves room for the caption row plus
            ' a multi-line editor.
            Return New System.Drawing.Size(MidetorControls.GetBaseWidthLong, MidetorControls.GetBaseHeight * 4)
        End Get
    End Property

#Region "Value Properties"
    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles meValue.DoubleClick
        ' A double-click on a disabled editor asks MidetorControls to switch into editing, since
        ' typing is blocked in that state.
        If Not _ValueEnabled Then MidetorControls.SetPressOnBearbeiten(Me)
    End Sub
    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles meValue.Enter
        _bolPressTab = False

        If _ValueEnabled = False Or _ValueLock = True Then
            ' A disabled or locked editor passes focus straight to its parent, so the caret never
            ' stays in it.
            meValue.Parent.Focus()
        End If
    End Sub
    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles meValue.GotFocus
        _bolPressTab = False
    End Sub

    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolResult As Boolean
        Dim bolEnable As Boolean = True

        ' ValuePressTabEvent is the hidden backing field of the ValuePressTab event. When anyone
        ' is subscribed, the event is raised and True is returned, so the form does not move focus
        ' itself and _bolPressTab stays false.
        If ValuePressTabEvent IsNot Nothing Then
            If bolEnable = True Then
                RaiseEvent ValuePressTab(forward)
                bolResult = True

            Else
                _bolPressTab = False
                bolResult = True
            End If
        Else
            If bolEnable = True Then
                ' With no subscriber, the base class moves focus to the next control as usual.
                bolResult = MyBase.ProcessTabKey(forward)
                ' The flag makes the next Validating call MidetorControls.SetFocusOnSpeichern.
                ' Enter and GotFocus clear it, so it applies once per tab-out.
                _bolPressTab = True
            Else
                _bolPressTab = False
                bolResult = True
            End If
        End If
        Return bolResult
    End Function
    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles meValue.Validating
        ' The editor's Validating runs before the user control's Validating. Clearing the flag
        ' here keeps ucRTF_Validating from calling SetFocusOnSpeichern a second time.
        If _bolPressTab Then
            MidetorControls.SetFocusOnSpeichern(Me)
            _bolPressTab = False
        End If
        SetFontValue()
    End Sub
    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles meValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub
    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles meValue.MouseMove
        ' While the right button is held and the pointer leaves the editor's display area, the
        ' editor captures the mouse so the release still reaches it. MouseUp then frees the
        ' capture.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Not meValue.Capture Then
                If Not meValue.DisplayRectangle.Contains(New System.Drawing.Point(e.X, e.Y)) Then
                    meValue.Capture = True
                End If
            End If
        End If
    End Sub
    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles meValue.MouseUp
        meValue.Capture = False
    End Sub
    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles meValue.KeyPress

        ' Locked or disabled swallows every character. Ctrl+C (3) is let through again below
        ' when the control is only locked.
        If _ValueLock Or _ValueEnabled = False Then e.Handled = True

        Select Case e.KeyChar
            ' When the control is editable, Enter and Ctrl+X fall through with Handled still
            ' false, so the editor processes them unchanged.
            Case ChrW(13)
                If _ValueLock Or _ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If

            Case ChrW(24)
                If _ValueLock Or _ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
            Case ChrW(22)
                If _ValueLock Or _ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
                e.Handled = Not IsCorrect(e.KeyChar)

            Case ChrW(3)
                ' Ctrl+C is re-allowed only when the control is enabled. A locked but enabled
                ' control can still copy, while a disabled one keeps the keystroke swallowed from
                ' above.
                If _ValueEnabled Then e.Handled = False

            Case Else
                If _ValueLock Or _ValueEnabled = False Then
                    e.Handled = True
                    Exit Sub
                End If
                ' When editable, ordinary characters are filtered here and Ctrl+V (22) above.
                ' Enter (13) and Ctrl+X (24) are caught above and never reach IsCorrect.
                e.Handled = Not IsCorrect(e.KeyChar)

        End Select
    End Sub

    ''' <summary>
    ''' Only the ObneZoNRW product restricts input; every other product accepts all characters.
    ''' Enter, backspace, Ctrl+C and Ctrl+X always pass.
    ''' </summary>
    Private Function IsCorrect(ByVal Value As String) As Boolean
        IsCorrect = True

        ' The character filter applies only for the one product name listed here. For every other
        ' name the function stays True.
        Select Case Application.ProductName
            Case "ObneZoNRW"
                ' The parameter is a String compared with Chars, so a single KeyChar passed in is
                ' widened to a one-character string.
                If Value <> Convert.ToChar(13) AndAlso Value <> Convert.ToChar(8) AndAlso Value <> Convert.ToChar(ChrW(3)) AndAlso Value <> Convert.ToChar(ChrW(24)) Then

                    Dim strValide As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789ÄÖÜäöüß°^1!""§$%&/()=?{[]}\*+~'#-_:.;,|@€ "

                    ' For Ctrl+V the check runs on the clipboard contents, not on the key.
                    ' Clipboard text made only of allowed characters, including empty text, passes
                    ' as it is.
                    If Value = Convert.ToChar(ChrW(22)) Then
                        If Clipboard.GetText.All(Function(c) strValide.Contains(c)) = False Then
                            Value = Clipboard.GetText
                            Dim strValue As String = ""
                            ' Line breaks are kept, tabs become spaces, and other characters are
                            ' dropped. CR and LF are not in strValide, so any multi-line clipboard
                            ' text always comes down this path. Example: "a<b", a tab, then "c"
                            ' becomes "ab c".
                            For i As Integer = 1 To Len(Value)
                                Select Case Mid(Value, i, 1)
                                    Case ControlChars.Lf, ControlChars.Cr
                                        strValue &= Mid(Value, i, 1)
                                    Case vbTab
                                        strValue &= " "
                                    Case Else
                                        If strValide.Contains(Mid(Value, i, 1)) Then
                                            strValue &= Mid(Value, i, 1)
                                        End If
                                End Select
                            Next
                            ' If nothing survives the filter, the paste keystroke is rejected.
                            ' Otherwise the clipboard itself is overwritten with the filtered
                            ' text, and the paste then goes ahead with it.
                            If strValue = "" Then
                                IsCorrect = False
                            Else
                                Clipboard.SetText(strValue)
                            End If
                        End If
                    Else
                        IsCorrect = strValide.Contains(Value)
                    End If
                End If
        End Select
    End Function
    Private Sub ucRTF_Validating(sender As Object, e As CancelEventArgs) Handles Me.Validating
        ' A failed Valid cancels validation, so focus stays on the control until the change is
        ' accepted.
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

        ' A difference between Tag and Text means the user edited the value since it was last set
        ' or committed.
        If CType(meValue.Tag, Object) <> meValue.Text Then
            _ValueCancel = False

            ' ValueChangedEvent is the hidden backing field of ValueChanged. With no subscriber,
            ' the change is accepted without raising anything.
            If Not ValueChangedEvent Is Nothing Then
                RaiseEvent ValueChanged()
            End If
            Valid = Not _ValueCancel
            ' Committing the text into Tag makes the same change raise ValueChanged only once. A
            ' rejected change stays pending and is raised again on the next validation.
            If Valid = True Then meValue.Tag = meValue.Text
        End If
        SetFontValue()
    End Function

    ''' <summary>
    ''' Meant to be called from a ValueChanged handler. Valid reads the flag right after the event
    ''' returns and rejects the edit.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub
#End Region
End Class
