Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Drawing

''' <summary>
''' Design-time handling of this control goes through ucRTFDesigner.
''' </summary>
<Designer(GetType(ucRTFDesigner))>
Public Class ucRTF : Inherits DevExpress.XtraEditors.XtraUserControl

    Public Event Text_Changed()
    <Browsable(False)>
    Public Event ValueEditChanged()
    ''' <summary>
    ''' Raised instead of normal tab navigation whenever a handler is attached; forward is False for
    ''' Shift+Tab.
    ''' </summary>
    Public Event ValuePressTab(forward As Boolean)
    ''' <summary>
    ''' Raised from Valid() when the text differs from the last accepted value; a handler can call
    ''' ValueCancel to reject the change and keep focus here.
    ''' </summary>
    Public Event ValueChanged()

    Private _ValueEnabled As Boolean = True
    Private _ValueRequired As Boolean
    Private _ValueLongVisible As Boolean = True
    ''' <summary>
    ''' Set when focus leaves by the Tab key, so that validation then sends focus to the save
    ''' button.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Holds the string returned by ucKeyBoard.PressedKey on focus loss; GotFocus replays it with
    ''' SendKeys and clears it.
    ''' </summary>
    Private strKeyBoard As String = ""
    Private _ValueLock As Boolean = False
    ''' <summary>
    ''' Set by ValueCancel while a ValueChanged handler runs; Valid() turns it into a cancelled
    ''' validation.
    ''' </summary>
    Private _ValueCancel As Boolean
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate
    ''' <summary>
    ''' Stops ucRTF_Resize from resizing again while SetSizeValue changes the child sizes.
    ''' </summary>
    Private _isLayoutChanging As Boolean = False

    ''' <summary>
    ''' Without this delegate the Tooltip menu item is hidden when the menu opens.
    ''' </summary>
    Public Sub ShowFormToolTip(ByVal compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub
    ''' <summary>
    ''' Without this delegate the Custom text menu item is hidden when the menu opens.
    ''' </summary>
    Public Sub ShowFormCustString(ByVal compare As CustStringDelegate)
        _FormCustString = compare
    End Sub
    ''' <summary>
    ''' The Help menu item stays visible either way, so this delegate has to be set before Help is
    ''' clicked.
    ''' </summary>
    Public Sub ShowHelpSystem(ByVal compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub

    <DefaultValue(""), Browsable(False)>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            txtValue.SuperTip = value
        End Set
    End Property

    ''' <summary>
    ''' In the MemoEdit, 0 means no length limit.
    ''' </summary>
    <DefaultValue(0)>
    Public Property ValueMaxLenght As Integer
        Set(ByVal value As Integer)
            txtValue.Properties.MaxLength = value
        End Set
        Get
            ValueMaxLenght = txtValue.Properties.MaxLength
        End Get
    End Property

    <DefaultValue("")>
    Public Property Value As String
        Set(ByVal value As String)
            txtValue.Text = value
            ' Tag is the baseline that Valid() compares with the current text to decide whether
            ' ValueChanged fires.
            txtValue.Tag = Me.Text
            ' Emptiness may have changed, so the required-caption style is refreshed.
            SetFontValue()
        End Set
        Get
            Value = txtValue.Text
        End Get
    End Property


    ''' <summary>
    ''' The designer does not serialize this alias; Value carries the stored text.
    ''' </summary>
    <DefaultValue(""), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As String
        Set(ByVal value As String)
            Me.Value = value
        End Set
        Get
            ValueEdit = Me.Value
        End Get
    End Property

    <DefaultValue("")>
    Public Property ValueCaption As String
        Set(ByVal value As String)
            gcValue.Text = value
            ' An empty caption removes both the header and the border, so the memo fills the
            ' control.
            If value = "" Then
                gcValue.ShowCaption = False
                gcValue.BorderStyle = BorderStyles.NoBorder
            Else
                gcValue.ShowCaption = True
                gcValue.BorderStyle = BorderStyles.Default
            End If
            gcValue.Refresh()
        End Set
        Get
            ValueCaption = gcValue.Text
        End Get
    End Property

    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' txtValue sits in gcValue inside this control, so all three levels leave the tab
            ' order while locked.
            CType(txtValue.Parent.Parent, ucRTF).TabStop = Not _ValueLock
            CType(txtValue.Parent, DevExpress.XtraEditors.GroupControl).TabStop = Not _ValueLock
            txtValue.TabStop = Not _ValueLock
            txtValue.Properties.ReadOnly = _ValueLock
            SetFontValue()
        End Set
        Get
            ValueLock = _ValueLock
        End Get
    End Property

    <DefaultValue(True)>
    Public Property ValueLongVisible As Boolean
        Set(ByVal value As Boolean)
            _ValueLongVisible = value
            SetSizeValue()
        End Set
        Get
            ValueLongVisible = _ValueLongVisible
        End Get
    End Property

    <DefaultValue(False)>
    Public Property ValueRequired As Boolean
        Set(ByVal value As Boolean)
            _ValueRequired = value
            SetFontValue()
        End Set
        Get
            ValueRequired = _ValueRequired
        End Get
    End Property

    <DefaultValue(True), Browsable(False)>
    Public Property ValueEnabled As Boolean
        Set(ByVal value As Boolean)
            _ValueEnabled = value
            SetFontValue()
        End Set
        Get
            ValueEnabled = _ValueEnabled
        End Get
    End Property

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        Select Case Application.ProductName
            ' These two editions attach no custom context menu.
            Case "ObneZoSN", "ObneZoBB"
                'not use
            Case Else
                ExtendWithContextMenu()
        End Select


    End Sub

    ''' <summary>
    ''' Item order matters: ContextMenuOpening reaches Cut, Copy and Paste by index 0, 1 and 2. The
    ''' other items are found by Name, which ClickHandler also switches on.
    ''' </summary>
    Sub ExtendWithContextMenu()
        ' create the ContextMenuStrip that we'll use
        Dim ctxMnu As New ContextMenuStrip()

        ' add the "Cut" option
        ctxMnu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUT"), .Name = "CUT"})
        ' add the "Copy" option
        ctxMnu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("COPY"), .Name = "COPY"})
        ' add the "Paste" option
        ctxMnu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("PASTE"), .Name = "PASTE"})
        ' add the "Tooltip" option
        ctxMnu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("TOOLTIP"), .Name = "TOOLTIP"})
        ' add the "Cust String" option
        ctxMnu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("CUST_STRING"), .Name = "CUST_STRING"})
        ' add the "Help" option
        ctxMnu.Items.Add(New ToolStripMenuItem() With {.Text = C_LocStrings.GetString("HELP"), .Name = "HELP"})

        Select Case Application.ProductName
            Case "ObneZoJALVOTRA"
                ' One edition draws this menu with the system renderer; the others keep the
                ' default.
                ctxMnu.RenderMode = ToolStripRenderMode.System
            Case Else

        End Select

        ' handle the ContextMenuStrip's Opening event
        AddHandler ctxMnu.Opening, AddressOf ContextMenuOpening

        AddHandler ctxMnu.ItemClicked, AddressOf ClickHandler

        ' assign the ContextMenuStrip to the desired Control
        Me.txtValue.ContextMenuStrip = ctxMnu
    End Sub

    Sub ClickHandler(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

        Select Case e.ClickedItem.Name
            Case "CUT"
                ' Cut and Copy are sent as keystrokes to the focused editor.
                System.Windows.Forms.SendKeys.Send("^(x)")
            Case "COPY"
                System.Windows.Forms.SendKeys.Send("^(c)")

            Case "PASTE"
                ' Chr(22) is Ctrl+V. IsCorrect may rewrite the clipboard text first, and it
                ' returns False when nothing usable is left; in that case nothing is pasted.
                If IsCorrect(Convert.ToChar(22)) Then
                    System.Windows.Forms.SendKeys.Send("^(v)")
                End If
            Case "TOOLTIP"
                ' This item is visible only while its delegate is set, checked when the menu
                ' opens.
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                ' The help callback receives the caption text.
                _HelpSystem.Invoke(Me, ValueCaption)
        End Select


    End Sub

    Public Sub ContextMenuOpening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)

        Dim control = sender.sourcecontrol.name

        Me.txtValue.ContextMenuStrip.Items(0).Visible = _ValueEnabled
        ' Copy also stays visible in the edition where GALBEVIKCopyContent is True, so text can be
        ' copied from a disabled field.
        Me.txtValue.ContextMenuStrip.Items(1).Visible = _ValueEnabled OrElse GALBEVIKCopyContent()
        Me.txtValue.ContextMenuStrip.Items(2).Visible = _ValueEnabled

        Me.txtValue.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        Me.txtValue.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

        If _ValueEnabled Then
            ' True when nothing is selected, so Cut and Copy are enabled only when there is a
            ' selection.
            Dim bolTextSelected As Boolean = String.IsNullOrEmpty(Me.txtValue.SelectedText)
            Me.txtValue.ContextMenuStrip.Items(0).Enabled = Not bolTextSelected And Not _ValueLock
            Me.txtValue.ContextMenuStrip.Items(1).Enabled = Not bolTextSelected

            Dim bolCliBoardContentEmpty As Boolean = String.IsNullOrEmpty(Clipboard.GetText())
            ' Paste needs non-empty clipboard text. A locked field never enables Cut or Paste.
            Me.txtValue.ContextMenuStrip.Items(2).Enabled = Not bolCliBoardContentEmpty And Not _ValueLock
        End If

        ' A disabled field with neither a tooltip nor a custom-text delegate gets no menu, except
        ' in the copy-content edition.
        If Not GALBEVIKCopyContent() Then
            If _ValueEnabled = False And (IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString)) Then
                e.Cancel = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' True only for one edition, which keeps Copy and focus available on disabled or locked
    ''' fields.
    ''' </summary>
    Private Function GALBEVIKCopyContent() As Boolean
        Select Case Application.ProductName
            Case "WinforstProGALBEVIK"
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Sub txtValue_DoubleClick(sender As Object, e As EventArgs) Handles txtValue.DoubleClick
        ' Double-clicking a disabled field clicks the host's bbiBearbeiten ribbon item.
        If Not _ValueEnabled Then
            SetPressOnBearbeiten()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the ribbon item named bbiBearbeiten on the hosting form and clicks it. Editions not
    ''' listed return without doing anything.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()

        Dim mnuItems As DevExpress.XtraBars.Ribbon.RibbonBarItems

        Dim oParent As Object

        Select Case Application.ProductName

            Case "WinforstPro NG", "ObneZoSN", "ObneZoHBF", "ObneZoMV", "ObneZoBB", "WinforstPro NG PHA", "WfpGenResDB"

                mnuItems = Nothing

                oParent = Me.Parent.GetContainerControl

                ' Only the direct base type name is compared, so a container derived through one
                ' more class level does not match.
                If oParent.GetType.BaseType.Name = "XtraUserControl" OrElse oParent.GetType.BaseType.Name = "BaseWizzardPage" OrElse (oParent.GetType.BaseType.Name = "RibbonForm" AndAlso Me.txtValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso Me.txtValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then

                    For n As Integer = 0 To oParent.controls.count - 1
                        ' The first RibbonControl among the container's direct children supplies
                        ' the items.
                        If oParent.controls(n).GetType.Name = "RibbonControl" Then
                            mnuItems = oParent.controls(n).manager.items
                            Exit For
                        End If
                    Next

                Else
                    oParent = Me.txtValue.TopLevelControl

                    Select Case oParent.GetType.BaseType.Name

                        Case "RibbonForm"
                            mnuItems = oParent.ribbon.manager.items

                        Case "XtraForm"
                            ' In this edition an XtraForm top level falls back to the container
                            ' control, which may itself be a RibbonForm.
                            If Application.ProductName = "WinforstPro NG PHA" Then
                                oParent = Me.Parent.GetContainerControl

                                If oParent.GetType.BaseType.Name = "RibbonForm" Then
                                    mnuItems = oParent.ribbon.manager.items
                                End If

                            End If

                    End Select
                End If

            Case Else
                Exit Sub

        End Select


        If mnuItems Is Nothing Then

            ' When the type checks find no items, the ribbon from ucControls.GetParentRibbon is
            ' used; if there is none, nothing happens.
            Dim ribbonControl As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
            If ribbonControl IsNot Nothing Then mnuItems = ribbonControl.Manager.Items

            If mnuItems Is Nothing Then
                Exit Sub
            End If

        End If

        If Not mnuItems Is Nothing Then
            For i As Integer = 0 To mnuItems.Count - 1
                If mnuItems.Item(i).Name = "bbiBearbeiten" Then
                    mnuItems.Item(i).PerformClick()
                    ' When the item is disabled after the click and the field is enabled and
                    ' unlocked, focus returns to txtValue. The focus call is posted through
                    ' BeginInvoke so it runs after the current click processing.
                    If Not mnuItems.Item(i).Enabled Then
                        If _ValueEnabled And Not _ValueLock Then

                            'Use a delegate for thread-safe control access
                            oParent.BeginInvoke(New Action(Sub()
                                                               txtValue.Focus()
                                                           End Sub))

                        End If
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub


    Private Sub txtValue_Enter(sender As Object, e As EventArgs) Handles txtValue.Enter
        ' Unless a key is waiting to be replayed, a disabled or locked field passes focus on to
        ' gcValue so the caret never stays in it. The copy-content edition is exempt.
        If strKeyBoard = "" Then
            _bolPressTab = False
            If Not GALBEVIKCopyContent() Then
                If Not _ValueEnabled Or _ValueLock Then
                    txtValue.Parent.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As EventArgs) Handles txtValue.GotFocus
        If strKeyBoard = "" Then

            Dim sapp As String = Application.ProductName

            Select Case sapp

                Case "WfpDispTrans",
                     "WfpMMKarton",
                     "Submission",
                     "ObneZo_Anlieferung",
                     "WfpNGMMKarton"
                    'nichts

                Case "ObneZoHBF"

                Case Else

            End Select

            _bolPressTab = False

        Else

            ' Replays the key captured in LostFocus once, then clears it.
            SendKeys.Send(strKeyBoard)
            strKeyBoard = ""

        End If
    End Sub

    Private Sub txtValue_TextChanged(sender As Object, e As EventArgs) Handles txtValue.TextChanged
        RaiseEvent Text_Changed()
    End Sub

    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        Dim bolReturn As Boolean
        Dim bolValueEnabled As Boolean = True
        Dim bolValuelock As Boolean = _ValueLock
        ' ValuePressTabEvent is Nothing while no handler is attached to ValuePressTab. With a
        ' handler, the host does the navigation and the key counts as handled.
        If CType(txtValue.Parent.Parent, ucRTF).ValuePressTabEvent IsNot Nothing Then
            If bolValueEnabled Then
                RaiseEvent ValuePressTab(forward)
                bolReturn = True
            Else
                _bolPressTab = False
                bolReturn = True
            End If
        Else
            If bolValueEnabled Then
                bolReturn = MyBase.ProcessTabKey(forward)
                ' Read by the Validating handlers to move focus to the save button.
                _bolPressTab = True ' 30.11.2017 wieder aktiviert

            Else
                _bolPressTab = False
                bolReturn = True
            End If
        End If

        Return bolReturn
    End Function

    Private Sub txtValue_Validating(sender As Object, e As CancelEventArgs) Handles txtValue.Validating
        ' Only after a Tab exit; clearing the flag makes the redirect happen once.
        If _bolPressTab Then
            Dim oFrm As Object = txtValue.TopLevelControl
            SetFocusOnSpeichern(oFrm)
            _bolPressTab = False
        End If
        SetFontValue()
    End Sub

    ''' <summary>
    ''' Focuses the enabled control named bSpeichern unless the chain of ActiveControl ends in one
    ''' of the listed input controls; there focus stays where Tab put it. The descent also ends
    ''' without focusing anything at an object that has no ActiveControl property. Late-bound calls
    ''' here need Option Strict Off.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef oFrm As Object)

        If Not oFrm.Controls.Find("bSpeichern", True).Length = 0 Then
            If Not oFrm.Controls.Find("bSpeichern", True)(0).Enabled = False Then
                Dim oParent As Object = oFrm.ActiveControl

                Do While Not oParent.GetType.GetProperty("ActiveControl") Is Nothing
                    If Not IsNothing(oParent.activecontrol) Then
                        oParent = oParent.activecontrol
                    Else
                        Select Case oParent.GetType.Name
                            Case "ucRTF",
                                  "ucDate",
                                  "ucNumber",
                                  "ucHelp",
                                  "ucText",
                                  "ucCheckbox",
                                  "ucPathChooser",
                                  "ucRTFRLP",
                                  "ucDateGALBEVIK",
                                  "ucNumberGALBEVIK",
                                  "ucHelpGALBEVIK",
                                  "ucTextGALBEVIK",
                                  "ucCheckboxGALBEVIK"

                            Case Else
                                oFrm.Controls.Find("bSpeichern", True)(0).Focus()
                        End Select
                        Exit Do
                    End If
                Loop

            End If
        End If

    End Sub

    Private Sub txtValue_EditValueChanged(sender As Object, e As EventArgs) Handles txtValue.EditValueChanged
        RaiseEvent ValueEditChanged()
    End Sub

    Private Sub ucRTF_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not _isLayoutChanging Then


            Dim myscaleFactor As SizeF = ucControls.getScaleFactor
            ' gcValue follows the control's size.
            gcValue.Size = sender.size
            SetSizeValue()

        End If

    End Sub

    Private Sub SetSizeValue()

        ' Fonts are reset to 8.25 pt on every layout. The regular and bold caption fonts are
        ' rebuilt only when that size changes, and they must exist before SetFontValue runs.
        txtValue.Font = New Font(txtValue.Font.Name, 8.25)
        gcValue.AppearanceCaption.Font = New Font(txtValue.Font.Name, 8.25)

        If font_Regular Is Nothing OrElse font_Regular.Size <> gcValue.AppearanceCaption.Font.Size Then
            font_Regular = New Font(gcValue.AppearanceCaption.Font.FontFamily, gcValue.AppearanceCaption.Font.Size, FontStyle.Regular)
            font_Bold = New Font(gcValue.AppearanceCaption.Font.FontFamily, gcValue.AppearanceCaption.Font.Size, FontStyle.Bold)
        End If
        SetFontValue()

        ' Set while the children are resized, so a nested Resize skips the layout.
        _isLayoutChanging = True

        gcValue.Height = MyBase.Height
        gcValue.Width = MyBase.Width
        txtValue.Height = MyBase.Height
        txtValue.Width = MyBase.Width


        _isLayoutChanging = False
    End Sub


    Private font_Regular As Font
    Private font_Bold As Font

    Private Sub SetFontValue()
        ' A required, editable, enabled and empty field gets a bold caption, or a red one in two
        ' editions. Any other state gets the normal style back.
        If _ValueRequired And Not _ValueLock And txtValue.Text = "" And _ValueEnabled Then
            Select Case Application.ProductName
                Case "WfpGALBEVIK", "WinforstProGALBEVIK"
                    gcValue.AppearanceCaption.ForeColor = Color.Red
                Case Else
                    gcValue.AppearanceCaption.Font = font_Bold
            End Select

        Else
            Select Case Application.ProductName
                Case "WfpGALBEVIK", "WinforstProGALBEVIK"
                    gcValue.AppearanceCaption.ForeColor = Color.FromArgb(0, 0, 0, 0)
                Case Else
                    gcValue.AppearanceCaption.Font = font_Regular
            End Select

        End If
    End Sub

    Private Sub txtValue_LostFocus(sender As Object, e As EventArgs) Handles txtValue.LostFocus
        ' When ucKeyBoard.PressedKey returns a non-empty string, focus comes back to this control
        ' so that txtValue_GotFocus can replay the string.
        strKeyBoard = ucKeyBoard.PressedKey()
        If strKeyBoard <> "" Then
            Me.Focus()
        End If
    End Sub

    Private Sub txtValue_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseMove
        ' While the right button is dragged outside the visible area, the memo captures the mouse
        ' so that MouseUp still arrives here and releases the capture.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If txtValue.Capture = False Then
                If txtValue.DisplayRectangle.Contains(New Point(e.X, e.Y)) = False Then
                    txtValue.Capture = True
                End If
            End If
        End If
    End Sub

    Private Sub txtValue_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtValue.MouseUp
        txtValue.Capture = False
    End Sub

    Private Sub txtValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtValue.KeyPress
        ' A locked or disabled field marks every character as handled. The cases below apply when
        ' the field is editable.
        If _ValueLock Or Not _ValueEnabled Then
            e.Handled = True
        End If

        Select Case e.KeyChar
            Case Chr(13)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    If Application.ProductName = "ObneZoJALVOTRA" Then
                        ' Only in the form named F_DFO_Lieferscheine: Enter in an empty field
                        ' moves on with Tab instead of adding a line break.
                        If CType(txtValue.Parent.Parent, ucRTF).ParentForm.Name = "F_DFO_Lieferscheine" Then
                            If txtValue.Text.Trim = "" Then
                                e.Handled = True
                                SendKeys.Send("{TAB}")
                            End If
                        End If
                    End If
                End If
            Case Chr(24)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case Chr(22)
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                End If
            Case Chr(3)

            Case Else
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    ' Backspace reaches this branch and is accepted, because IsCorrect exempts it.
                    e.Handled = Not IsCorrect(e.KeyChar)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Always True except in one edition, which limits input to strCorrect. Enter, Backspace,
    ''' Ctrl+C and Ctrl+X are exempt. For Ctrl+V the clipboard text is checked instead: if any
    ''' character is outside the set, the clipboard is overwritten with only the allowed characters,
    ''' keeping CR and LF and turning Tab into a space. For example, "a&lt;Tab&gt;b" becomes "a b".
    ''' If nothing remains, the result is False and the paste is blocked.
    ''' </summary>
    Private Function IsCorrect(Value As String) As Boolean
        IsCorrect = True
        Select Case Application.ProductName
            Case "ObneZoJALVOTRA"
                If Value <> Convert.ToChar(13) AndAlso Value <> Convert.ToChar(8) AndAlso Value <> Convert.ToChar(3) AndAlso Value <> Convert.ToChar(24) Then
                    Dim strCorrect As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789ÄÖÜäöüß°^1!""§$%&/()=?{[]}\*+~'#-_:.;,|@€ "

                    If Value = Convert.ToChar(22) Then

                        If Not Clipboard.GetText.All(Function(c) strCorrect.Contains(c)) Then

                            Value = Clipboard.GetText
                            Dim strCheck As String = ""

                            For n As Integer = 1 To Len(Value)
                                Dim strCheckChar As String = Mid(Value, n, 1)
                                Select Case strCheckChar
                                    Case Chr(13), Chr(10)
                                        strCheck += strCheckChar
                                    Case Chr(9)
                                        strCheck += " "
                                    Case Else

                                        If strCorrect.Contains(strCheckChar) Then
                                            strCheck += strCheckChar
                                        End If

                                End Select
                            Next

                            If strCheck = "" Then
                                IsCorrect = False
                            Else
                                Clipboard.SetText(strCheck)
                            End If

                        End If
                    Else
                        IsCorrect = strCorrect.Contains(Value)
                    End If
                End If
        End Select

    End Function

    Private Sub ucRTF_Validating(sender As Object, e As CancelEventArgs) Handles Me.Validating
        ' Leaving the control is cancelled when a ValueChanged handler rejected the change;
        ' otherwise a Tab exit sends focus to the save button.
        If Valid() Then
            If _bolPressTab Then
                Dim oFrm As Object = txtValue.TopLevelControl
                SetFocusOnSpeichern(oFrm)
                _bolPressTab = False
            End If
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' ValueChanged fires only when the text differs from Tag. The flag is reset before the event
    ''' so an earlier cancel does not carry over. A rejected change leaves Tag as it was, so the
    ''' next validation raises the event again.
    ''' </summary>
    Private Function Valid() As Boolean
        Valid = True
        If txtValue.Tag <> txtValue.Text Then
            _ValueCancel = False
            If Not ValueChangedEvent Is Nothing Then RaiseEvent ValueChanged()
            Valid = Not _ValueCancel

            If Valid Then
                txtValue.Tag = txtValue.Text
            End If
        End If
        SetFontValue()
    End Function

    ''' <summary>
    ''' Has an effect only while a ValueChanged handler runs, because Valid() resets the flag before
    ''' each check.
    ''' </summary>
    Public Sub ValueCancel()
        _ValueCancel = True
    End Sub
End Class
