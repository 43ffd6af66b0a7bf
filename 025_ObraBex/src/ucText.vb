' A DevExpress user control that pairs a caption label (lbHeader) with a text editor (txtValue)
' and commits edits through a validate-then-confirm cycle. Typed text is compared with the last
' committed value, which is kept in txtValue.Tag. On Validating or Tab, Valid raises ValueChanged,
' and a handler can reject the edit by calling ValueCancel, which keeps focus in the editor.
' ValueEnabled, ValueLock and ValueRequired drive both key filtering and the caption font chosen
' in SetFontValue, while the caption and width properties feed SetSizeValue, which rebuilds cached
' fonts and hands layout to ucControls.SetSizeValue. One context menu is shared by label and
' editor; it offers clipboard actions and calls delegates the host registers through the Show
' methods.
Imports DevExpress.Utils
Imports System.ComponentModel
<Designer(GetType(ucTextDesigner)), DefaultEvent("ValueChanged")>
Partial Public Class ucText
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Raised on every EditValueChanged of the editor, so once per edit, unlike ValueChanged, which
    ''' fires only when Valid finds a changed value to commit.
    ''' </summary>
    <Browsable(False)>
    Public Event ValueEditChanged()
    Public Event ValueChanged()
    ''' <summary>
    ''' Raised by PressCtrl (double-click, label click, or Ctrl pressed and released alone) only
    ''' while enabled and unlocked; having a subscriber also switches the caption to an underlined
    ''' font in SetFontValue.
    ''' </summary>
    Public Event ValuePressCtrl()
    Public Event ValuePressEnter()
    ''' <summary>
    ''' When this has a subscriber, ProcessTabKey raises it and consumes the Tab instead of moving
    ''' focus itself.
    ''' </summary>
    Public Event ValuePressTab(forward As Boolean)
    ''' <summary>
    ''' Raised from txtValue_KeyPress only for printable characters (code above 31) while the
    ''' control is enabled and unlocked; the handler may set Handled to swallow the key.
    ''' </summary>
    Public Event ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs)

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueCaptionVisible As Boolean = True
    Private _ValueLongVisible As Boolean = True
    ''' <summary>
    ''' Set by KeyPress for the Ctrl+C/X/V control codes and cleared by every KeyDown, so KeyUp of
    ''' Ctrl after a clipboard shortcut sees True and does not count as a Ctrl press; Ctrl pressed
    ''' alone produces no KeyPress, leaving it False.
    ''' </summary>
    Private bolPressCtrl As Boolean
    ''' <summary>
    ''' Key sequence taken from ucKeyBoard.PressedKey when the editor loses focus; while non-empty,
    ''' GotFocus replays it with SendKeys instead of selecting all text, and txtValue_Enter skips
    ''' its handling.
    ''' </summary>
    Private strKeyBoard As String = ""
    ''' <summary>
    ''' Set after a Tab moved focus with no ValuePressTab subscriber; txtValue_Validating reads it
    ''' to try moving focus to the save button and then clears it.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    Private _ValueLock As Boolean = False
    ''' <summary>
    ''' Stays 0 while the caption sits beside the editor; only caption-on-top or hidden-caption
    ''' layouts keep a nonzero width (see the setters and ucText_Resize).
    ''' </summary>
    Private _ValueWidth As Integer = 0
    Private _ValueCaptionOnTop As Boolean = False
    Private _ValueSizeLong As Boolean = False
    ''' <summary>
    ''' Reset to False by Valid just before ValueChanged is raised; a handler calling ValueCancel
    ''' sets it, and Valid then rejects the edit.
    ''' </summary>
    Private _ValueCancel As Boolean
    ''' <summary>
    ''' Host callbacks for the context menu; while one is Nothing, ContextMenuOpening hides its menu
    ''' item.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate
    ''' <summary>
    ''' Registers the callback for the TOOLTIP menu item, which ClickHandler invokes with this
    ''' control and its parent form name.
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
    ''' <summary>
    ''' Applies one SuperToolTip to both the caption and the editor.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue("")> Public WriteOnly Property ValueSuperTip() As SuperToolTip
        Set(ByVal Value As SuperToolTip)
            lbHeader.SuperTip = Value
            txtValue.SuperTip = Value
        End Set
    End Property
    Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Select Case Application.ProductName
            ' For these two application names the context menu is not attached, so the editor
            ' keeps its default menu.
            Case "ObneZoSN", "ObneZoBB" 'SeminarNet, Bausteinbibliothek
            Case Else
                ExtendWithContextMenu()
        End Select

    End Sub
    ''' <summary>
    ''' Releases the fonts this control created in SetSizeValue.
    ''' </summary>
    Private Sub ucText_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        font_Value?.Dispose()
        font_Regular?.Dispose()
        font_Bold?.Dispose()
        font_Bold_underline?.Dispose()
        font_Underline?.Dispose()
    End Sub
    ''' <summary>
    ''' Builds one ContextMenuStrip shared by label and editor. Item order matters:
    ''' ContextMenuOpening addresses cut, copy and paste by index 0, 1 and 2 and the rest by Name.
    ''' Each item's text is looked up in C_LocStrings under the same key as its name.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim anItemCollection As ContextMenuStrip = New ContextMenuStrip
        With anItemCollection.Items
            .Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("CUT"),
                .Name = "CUT"
            })
            .Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("COPY"),
                .Name = "COPY"
            })
            .Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("PASTE"),
                .Name = "PASTE"
            })
            .Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("TOOLTIP"),
                .Name = "TOOLTIP"
            })
            .Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("CUST_STRING"),
                .Name = "CUST_STRING"
            })
            .Add(New ToolStripMenuItem With {
                .Text = C_LocStrings.GetString("HELP"),
                .Name = "HELP"
            })
        End With
        ' One application name switches the menu to the system renderer; all others keep the
        ' default.
        Select Case Application.ProductName
            Case "ObneZoJALVOTRA"
                anItemCollection.RenderMode = ToolStripRenderMode.System
            Case Else
        End Select
        AddHandler anItemCollection.Opening, AddressOf ContextMenuOpening
        AddHandler anItemCollection.ItemClicked, AddressOf ClickHandler
        txtValue.ContextMenuStrip = anItemCollection
        lbHeader.ContextMenuStrip = anItemCollection
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name. Cut and paste are sent as Ctrl+X and Ctrl+V
    ''' keystrokes to the focused control, so the editor's own handling and its ReadOnly state
    ''' apply; copy writes the clipboard directly.
    ''' </summary>
    Public Sub ClickHandler(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                System.Windows.Forms.SendKeys.Send("^(x)")
            Case "COPY"
                ' Copies the selection, or the whole text when nothing is selected: with text
                ' "abc" and no selection, "abc" is copied. Empty text is skipped because
                ' Clipboard.SetText rejects an empty string.
                Dim temp = If(String.IsNullOrEmpty(txtValue.SelectedText), txtValue.Text, txtValue.SelectedText)
                If Not (String.IsNullOrEmpty(temp)) Then
                    Clipboard.SetText(temp)
                End If
            Case "PASTE"
                System.Windows.Forms.SendKeys.Send("^(v)")
            Case "TOOLTIP"
                _FormToolTip.Invoke(Me, GetParentFormName(Me))
            Case "HELP"
                ' Help passes the caption text rather than the form name.
                _HelpSystem?.Invoke(Me, ValueCaption)
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, GetParentFormName(Me))
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Because both controls share one strip, visibility is recomputed on each opening from the
    ''' control that opened it, read late-bound through SourceControl.
    ''' </summary>
    Public Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' From the caption, cut and paste are always hidden and copy appears only with
        ' AllowCopyContent. The menu is cancelled when neither the tooltip nor the custom-string
        ' delegate is set, even though Help would be visible.
        If sender.sourcecontrol.name = lbHeader.Name Then
            DirectCast(lbHeader.ContextMenuStrip, ToolStrip).Items(0).Visible = False
            DirectCast(lbHeader.ContextMenuStrip, ToolStrip).Items(1).Visible = AllowCopyContent
            DirectCast(lbHeader.ContextMenuStrip, ToolStrip).Items(2).Visible = False
            DirectCast(lbHeader.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not (IsNothing(_FormToolTip))
            DirectCast(lbHeader.ContextMenuStrip, ToolStrip).Items("HELP").Visible = True
            DirectCast(lbHeader.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not (IsNothing(_FormCustString))
            If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then e.Cancel = True
        Else
            ' From the editor, cut and paste appear only while enabled; copy also appears when
            ' disabled if AllowCopyContent is set.
            DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items(0).Visible = _ValueEnabled
            DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items(1).Visible = _ValueEnabled OrElse AllowCopyContent
            DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items(2).Visible = _ValueEnabled
            DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not (IsNothing(_FormToolTip))
            DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items("HELP").Visible = True
            DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not (IsNothing(_FormCustString))
            ' Cut needs a selection and an unlocked editor, copy needs any text, and paste needs
            ' clipboard text and an unlocked editor; a locked editor can therefore still copy.
            If _ValueEnabled Then
                Dim toEmptyText As Boolean = String.IsNullOrEmpty(txtValue.SelectedText)
                DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items(0).Enabled = Not toEmptyText And Not _ValueLock
                DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items(1).Enabled = Not String.IsNullOrEmpty(txtValue.Text)
                Dim toEmptyClipboard As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
                DirectCast(txtValue.ContextMenuStrip, ToolStrip).Items(2).Enabled = Not toEmptyClipboard And Not _ValueLock
            End If

            ' The editor menu is suppressed only when copying is not allowed, the control is
            ' disabled and no delegate is set. For example, disabled with a tooltip delegate still
            ' opens, showing Tooltip and Help.
            If Not AllowCopyContent Then
                If (Not _ValueEnabled And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString))) Then e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turning caption-on-top on forces the caption visible and hides the long part; turning it off
    ''' resets the width to 0. Both cases relayout.
    ''' </summary>
    <DefaultValue(False)>
    Public Property ValueCaptionOnTop() As Boolean
        Get
            Return _ValueCaptionOnTop
        End Get
        Set(ByVal ValueCaptionOnTop As Boolean)
            _ValueCaptionOnTop = ValueCaptionOnTop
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
    ''' The value is kept only when the caption is on top or hidden; otherwise it is forced to 0, so
    ''' setting 120 with the caption beside the editor stores 0.
    ''' </summary>
    <DefaultValue(0)>
    Public Property ValueWidth() As Integer
        Get
            Return _ValueWidth
        End Get
        Set(ByVal ValueWidth As Integer)
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                _ValueWidth = ValueWidth
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End Set
    End Property
    ''' <summary>
    ''' Only refreshes the caption font here; the key, focus and menu handlers read the field
    ''' directly.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue(True)>
    Public Property ValueEnabled() As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(ByVal ValueEnabled As Boolean)
            _ValueEnabled = ValueEnabled
            SetFontValue()
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueRequired() As Boolean
        Get
            Return _ValueRequired
        End Get
        Set(ByVal ValueRequired As Boolean)
            _ValueRequired = ValueRequired
            SetFontValue()
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueLock() As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal ValueLock As Boolean)
            _ValueLock = ValueLock
            ' A locked control leaves the tab order both as a whole and in its editor, and the
            ' editor becomes read-only. The cast assumes txtValue's parent is this ucText.
            CType(txtValue.Parent, ucText).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
    End Property
    ''' <summary>
    ''' Passes straight through to the editor's MaxLength.
    ''' </summary>
    <DefaultValue(32767)>
    Public Property ValueMaxLenght() As Integer
        Get
            Return CInt(txtValue.Properties.MaxLength)
        End Get
        Set(ByVal ValueMaxLenght As Integer)
            txtValue.Properties.MaxLength = CInt(ValueMaxLenght)
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueSizeLong() As Boolean
        Get
            Return _ValueSizeLong
        End Get
        Set(ByVal ValueSizeLong As Boolean)
            _ValueSizeLong = ValueSizeLong
            SetSizeValue()
        End Set
    End Property
    <DefaultValue(True)>
    Public Property ValueLongVisible() As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(ByVal ValueLongVisible As Boolean)
            _ValueLongVisible = ValueLongVisible
            SetSizeValue()
        End Set
    End Property
    <Browsable(False)>
    <DefaultValue("")> WriteOnly Property valuePasswordChar() As String
        Set(ByVal valuePasswordChar As String)
            txtValue.Properties.PasswordChar = valuePasswordChar
        End Set
    End Property
    <DefaultValue("Caption")> Public Property ValueCaption() As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal ValueCaption As String)
            lbHeader.Text = ValueCaption
        End Set
    End Property
    ''' <summary>
    ''' Hiding the caption also clears caption-on-top and the long part; showing it resets the width
    ''' to 0. The setters overwrite each other, so setting ValueCaptionOnTop True and then
    ''' ValueCaptionVisible False ends with caption-on-top False.
    ''' </summary>
    <DefaultValue(True)>
    Public Property ValueCaptionVisible() As Boolean
        Get
            Return _ValueCaptionVisible
        End Get
        Set(ByVal ValueCaptionVisible As Boolean)
            _ValueCaptionVisible = ValueCaptionVisible
            If _ValueCaptionVisible Then
                _ValueWidth = 0
            Else
                _ValueCaptionOnTop = False
                _ValueLongVisible = False
            End If
            SetSizeValue()
        End Set
    End Property
    <DefaultValue("")>
    Public Property ValueCaptionToolTip() As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal ValueCaptionToolTip As String)
            lbHeader.ToolTip = ValueCaptionToolTip
        End Set
    End Property
    ''' <summary>
    ''' The setter writes both Text and Tag, so a value assigned in code counts as already
    ''' committed: Valid will not raise ValueChanged for it. The tooltip shows the full value only
    ''' when its best width exceeds the editor width.
    ''' </summary>
    <DefaultValue("")>
    Public Property Value() As String
        Get
            Return txtValue.Text
        End Get
        Set(ByVal Value As String)
            txtValue.Text = Value
            txtValue.Tag = Value
            SetFontValue()

            'Tooltip setzen, wenn Text breiter als ControlBreite
            txtValue.ToolTip = IIf(txtValue.CalcBestSize().Width > txtValue.Width, Value, "")

        End Set
    End Property
    ''' <summary>
    ''' Alias of Value that the designer does not serialize.
    ''' </summary>
    <System.ComponentModel.DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Property ValueEdit() As String
        Get
            Return Me.Value
        End Get
        Set(ByVal ValueEdit As String)
            Me.Value = ValueEdit
        End Set
    End Property
#Region " Txt "
    ''' <summary>
    ''' A double-click on a disabled value tries to trigger the host's ribbon edit button; on an
    ''' enabled value it acts like a Ctrl press.
    ''' </summary>
    Private Sub txtValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DoubleClick
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        Else
            PressCtrl()
        End If
    End Sub
    ''' <summary>
    ''' Only for the listed application names, finds the ribbon item collection and clicks the item
    ''' named bbiBearbeiten. It looks first in a RibbonControl child of the container, then in the
    ''' top-level RibbonForm, and finally in GetParentRibbon.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim itmEventRibbonButton As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing
        Select Case Application.ProductName
            Case "WinforstPro NG",
                 "ObneZoSN", "ObneZoHBF", "ObneZoBB", 'SeminarNet, Bausteinbibliothek
                 "ObneZoMV", 'Doku-Tools
                 "WinforstPro NG PHA", 'PHA unterstützt nur Suche nicht die ganzen Funktionen der RibbonleistenButtons
                 "WfpGenResDB"

                ' The container is handled late-bound, and its kind is judged by the name of its
                ' base type.
                Dim parentCtrl As Object = Me.Parent.GetContainerControl()
                'In RibbonForms is control nicht im Repertoire
                If parentCtrl.GetType.BaseType.Name = "XtraUserControl" OrElse
                    parentCtrl.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                    parentCtrl.GetType.BaseType.Name = "RibbonForm" AndAlso txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich" Then
                    For i As Integer = 0 To parentCtrl.controls.count - 1
                        If parentCtrl.controls(i).GetType.Name = "RibbonControl" Then
                            itmEventRibbonButton = parentCtrl.controls(i).manager.items
                            Exit For
                        End If
                    Next
                Else
                    parentCtrl = txtValue.TopLevelControl
                    If parentCtrl.GetType.BaseType.Name = "RibbonForm" Then
                        itmEventRibbonButton = parentCtrl.ribbon.manager.items
                    ElseIf Application.ProductName = "WinforstPro NG PHA" AndAlso parentCtrl.GetType.BaseType.Name = "XtraForm" Then
                        parentCtrl = Me.Parent.GetContainerControl()
                        If parentCtrl.GetType.BaseType.Name = "RibbonForm" Then
                            itmEventRibbonButton = parentCtrl.ribbon.manager.items
                        End If
                    End If

                End If
                ' Falls back to walking the parents for a ribbon when the container checks found
                ' none.
                If itmEventRibbonButton Is Nothing Then
                    Dim MyRibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
                    MyRibbonControl = GetParentRibbon(Me)
                    If Not (MyRibbonControl Is Nothing) Then
                        itmEventRibbonButton = MyRibbonControl.Manager.Items
                    End If
                End If

                If Not itmEventRibbonButton Is Nothing Then
                    For i = 0 To itmEventRibbonButton.Count - 1
                        If itmEventRibbonButton.Item(i).Name = "bbiBearbeiten" Then
                            itmEventRibbonButton.Item(i).PerformClick()
                            ' Once the clicked button has become disabled, the loop stops. If the
                            ' control is now enabled and unlocked, focus is posted through
                            ' BeginInvoke so it lands after the click finishes. While the button
                            ' stays enabled, scanning continues over the remaining items.
                            If Not itmEventRibbonButton.Item(i).Enabled Then
                                If _ValueEnabled And Not _ValueLock Then
                                    parentCtrl.BeginInvoke(New Action(Sub() txtValue.Focus()))
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End If
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' With no buffered key, clears the tab flag and selects all text so typing replaces it;
    ''' otherwise replays the buffered keys once and empties the buffer.
    ''' </summary>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then
            If Not IsNothing(CType(sender, DevExpress.XtraEditors.TextEdit).TopLevelControl) Then
                Select Case Application.ProductName
                    Case "WfpDispTrans", "WfpMMKarton", "Submission", "ObneZo_Anlieferung", "WfpNGMMKarton", "ObneZoHBF" 'Nur bei Spaltenenden wie beim *.xls
                End Select
                _bolPressTab = False
                txtValue.SelectAll() 'Markierung aller Text von Screen 

            End If
        Else
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""
        End If


    End Sub
    ''' <summary>
    ''' Chars 3, 24 and 22 are Ctrl+C, Ctrl+X and Ctrl+V. Copy passes even when locked, cut and
    ''' paste are swallowed when locked or disabled, and all three mark bolPressCtrl.
    ''' </summary>
    Private Sub txtValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValue.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
            Case ChrW(3)
                bolPressCtrl = True
            Case ChrW(24)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
                bolPressCtrl = True
            Case ChrW(22)
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
                bolPressCtrl = True
            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' Values of 31 and below are control characters, which are not forwarded to
                    ' ValueKeyPress.
                    If Asc(e.KeyChar) > 31 Then
                        If CType(txtValue.Parent, ucText).ValueKeyPressEvent IsNot Nothing Then
                            RaiseEvent ValueKeyPress(e)
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' With no ValuePressEnter subscriber, Enter is turned into a Tab, so it moves on through
    ''' ProcessTabKey and its validation. Delete is blocked while locked or disabled.
    ''' </summary>
    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown
        bolPressCtrl = False
        Select Case e.KeyValue
            Case Keys.Enter
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                ElseIf CType(txtValue.Parent, ucText).ValuePressEnterEvent Is Nothing Then
                    SendKeys.Send("{TAB}")
                Else
                    RaiseEvent ValuePressEnter()
                End If
            Case Keys.Delete
                If _ValueLock Or Not _ValueEnabled Then e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' Fires PressCtrl only when Ctrl is released without an intervening clipboard shortcut (see
    ''' bolPressCtrl).
    ''' </summary>
    Private Sub txtValue_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyUp
        If bolPressCtrl = False Then
            If e.KeyCode = Keys.ControlKey Then
                If Not _ValueLock And _ValueEnabled Then PressCtrl()
            End If
        End If
    End Sub
    ''' <summary>
    ''' A rejected value cancels Validating, which keeps focus in the editor; an accepted one after
    ''' a Tab may move focus to the save button.
    ''' </summary>
    Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue.Validating
        If Valid() Then
            If _bolPressTab Then
                Dim test As Object = txtValue.TopLevelControl
                SetFocusOnSpeichern(test)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Compares the committed value in Tag with the current Text. Only on a difference is
    ''' ValueChanged raised, and unless a handler calls ValueCancel the text becomes the new Tag.
    ''' For example, Tag "A", typed "B" and a cancelling handler returns False and keeps "A", so the
    ''' next attempt raises the event again. The font is refreshed in every case so the
    ''' required-bold caption follows emptiness.
    ''' </summary>
    Private Function Valid() As Boolean
        Dim blnTemp As Boolean = True
        If Not txtValue.Tag = txtValue.Text Then
            _ValueCancel = False
            If CType(txtValue.Parent, ucText).ValueChangedEvent IsNot Nothing Then
                RaiseEvent ValueChanged()
            End If
            blnTemp = Not _ValueCancel
            If blnTemp Then txtValue.Tag = txtValue.Text
        End If
        SetFontValue()
        Return blnTemp
    End Function
    ''' <summary>
    ''' Called by ValueChanged handlers to reject the pending value; it takes effect only during
    ''' Valid.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub
    Private Sub PressCtrl()
        If Not _ValueLock And _ValueEnabled Then
            If CType(txtValue.Parent, ucText).ValuePressCtrlEvent IsNot Nothing Then
                RaiseEvent ValuePressCtrl()
            End If
        End If

    End Sub
    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
    End Sub
    ''' <summary>
    ''' While no key is buffered, a disabled or locked control pushes focus to the caption so the
    ''' editor cannot be typed in.
    ''' </summary>
    Private Sub txtValue_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.Enter
        If strKeyBoard = "" Then
            _bolPressTab = False
            If Not _ValueEnabled Or _ValueLock Then lbHeader.Focus()
        End If

    End Sub
#End Region
#Region " Layout "
    ''' <summary>
    ''' Set while ucControls.SetSizeValue runs so that a resize it causes does not recompute the
    ''' width and lay out again.
    ''' </summary>
    Private _isLayoutChanging As Boolean = False
    ''' <summary>
    ''' With the caption on top or hidden, a width of 0 becomes 70 scaled by getScaleFactor (a
    ''' factor of 1.5 gives 105); otherwise the width follows the control's full width. A side
    ''' caption keeps 0.
    ''' </summary>
    Private Sub ucText_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not _isLayoutChanging Then
            If _ValueCaptionOnTop Or Not _ValueCaptionVisible Then
                If _ValueWidth = 0 Then
                    _ValueWidth = CInt(70 * getScaleFactor)
                Else
                    _ValueWidth = MyBase.Width
                End If
            Else
                _ValueWidth = 0
            End If
            SetSizeValue()
        End If
    End Sub
    'SizeValue und Size des Objectes bestimmen
    Private Sub SetSizeValue()
        'set SizeValue (normal kurz/lang abwechselnd oder lang allein oder witdh-size vorgegeben)
        If font_Value Is Nothing OrElse (font_Value.Name <> txtValue.Font.Name OrElse font_Value.Size <> 8.25) Then
            ' The value font is rebuilt only when the editor's font name differs or its size is
            ' not 8.25; the old font is disposed after the swap.
            Dim oldFont = font_Value
            font_Value = New Font(txtValue.Font.Name, 8.25)
            oldFont?.Dispose()
        End If
        txtValue.Font = font_Value
        ' The long part is hidden on every relayout; ucControls.SetSizeValue decides its final
        ' visibility.
        txtValueLong.Visible = False
        ' The derived caption fonts are recreated only when the base name or size changed, so
        ' repeated layouts reuse them.
        If font_Regular Is Nothing OrElse (font_Regular.Name <> font_Value.Name OrElse font_Regular.Size <> font_Value.Size) Then
            font_Regular = New Font(font_Value.Name, font_Value.Size, FontStyle.Regular)
            font_Bold = New Font(font_Value.Name, font_Value.Size, FontStyle.Bold)
            font_Bold_underline = New Font(font_Value.Name, font_Value.Size, FontStyle.Bold Or FontStyle.Underline)
            font_Underline = New Font(font_Value.Name, font_Value.Size, FontStyle.Underline)
        End If
        SetFontValue()

        'Layoutfunktionen aufrufen
        _isLayoutChanging = True
        ' The guard is raised only around the external layout call.
        ucControls.SetSizeValue(Me)
        _isLayoutChanging = False
    End Sub
    Dim font_Value As Font
    Dim font_Regular As Font
    Dim font_Bold As Font
    Dim font_Bold_underline As Font
    Dim font_Underline As Font
    ''' <summary>
    ''' Picks the caption font. A disabled or locked value uses regular. With a ValuePressCtrl
    ''' subscriber the caption is underlined like a link, and bold-underlined when required and
    ''' empty. Without a subscriber it is bold only when required and empty. It relies on the fonts
    ''' built in SetSizeValue.
    ''' </summary>
    Private Sub SetFontValue()
        Dim fntTemp As Font = font_Regular 'Font

        If Not _ValueEnabled OrElse _ValueLock Then                         'Value ist disabled/locked
            lbHeader.Font = fntTemp
            SetRequiredFontStyle(lbHeader, False)
        Else
            If CType(txtValue.Parent, ucText).ValuePressCtrlEvent Is Nothing Then
                If _ValueRequired And txtValue.Text = "" Then
                    fntTemp = font_Bold
                    lbHeader.Font = fntTemp
                    SetRequiredFontStyle(lbHeader, True)
                Else
                    lbHeader.Font = fntTemp
                    SetRequiredFontStyle(lbHeader, False)
                End If
            Else
                'ucControl is a Button like with only 1 Double-click Event
                'ucButtonEventCode depends on the txtValue.Text: if empty of fill
                If _ValueRequired And txtValue.Text = "" Then
                    fntTemp = font_Bold_underline
                    lbHeader.Font = fntTemp
                    SetRequiredFontStyle(lbHeader, True)
                Else
                    fntTemp = font_Underline
                    lbHeader.Font = fntTemp
                    SetRequiredFontStyle(lbHeader, False)
                End If
            End If
        End If
        txtValueLong.Font = font_Regular
    End Sub
#End Region
#Region " Tab-Event "
    ''' <summary>
    ''' A locked control skips validation. With a ValuePressTab subscriber a valid value raises the
    ''' event and the key is consumed. Without one, a valid value lets the base move focus and then
    ''' sets _bolPressTab for the later Validating.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolValid As Boolean = True
        If Not _ValueLock Then bolValid = Valid()
        If CType(txtValue.Parent, ucText).ValuePressTabEvent IsNot Nothing Then     'Es gibt ein ValuePressTab-Event
            If bolValid Then                                                        'Wenn Valid ist Event Ausführen
                RaiseEvent ValuePressTab(forward)
                Return True
            Else
                _bolPressTab = False
                Return True                                                         'Wenn nicht Valid ist, Cursor im control lassen
            End If
        Else                                                                        'Es gibt kein ValuePressTab-Event
            If bolValid Then                                                        'Wenn Valid ist zu nächsten control übergehen
                ProcessTabKey = MyBase.ProcessTabKey(forward)
                _bolPressTab = True
            Else
                _bolPressTab = False
                Return True                                                         'Wenn nicht Valid ist, Cursor im control lassen
            End If
        End If
    End Function
    'Spring auf Speichern-Button, wenn dieser vorhanden ist undenabled ist
    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        If f.Controls.Find("bSpeichern", True).Length <> 0 AndAlso
             Not f.Controls.Find("bSpeichern", True)(0).Enabled = False Then
            Dim btnActiveControl As Object = f.ActiveControl
            Do
                If btnActiveControl.GetType.GetProperty("ActiveControl") Is Nothing Then
                    Exit Sub
                Else
                    If IsNothing(btnActiveControl.activecontrol) Then
                        Exit Do
                    Else
                        btnActiveControl = btnActiveControl.activecontrol
                    End If
                End If
            Loop
            Select Case btnActiveControl.GetType.Name
                Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser",
                 "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                Case Else
                    f.Controls.Find("bSpeichern", True)(0).Focus()
            End Select
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Clicking the caption acts like a Ctrl press, which is why the caption is drawn underlined
    ''' when ValuePressCtrl has a subscriber.
    ''' </summary>
    Private Sub lbHeader_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbHeader.Click
        PressCtrl()
    End Sub
    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub
    ''' <summary>
    ''' Buffers any key reported by ucKeyBoard and, when there is one, pulls focus back to this
    ''' control so GotFocus can replay it.
    ''' </summary>
    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then Me.Focus()
    End Sub

    ''' <summary>
    ''' Dragging with the right button outside the editor's display rectangle captures the mouse, so
    ''' the editor still receives the following mouse events; MouseUp releases the capture.
    ''' </summary>
    Private Sub txtValue_MouseMove(sender As Object, e As MouseEventArgs) Handles txtValue.MouseMove
        Dim but As MouseButtons = MouseButtons.Right
        If e.Button = but Then
            If Not txtValue.Capture Then
                Dim rect As Rectangle = txtValue.DisplayRectangle
                If Not rect.Contains(New Point(e.X, e.Y)) Then
                    txtValue.Capture = True
                End If
            End If
        End If
    End Sub
    Private Sub txtValue_MouseUp(sender As Object, e As MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub
End Class
