' A composite WinForms control that pairs a DevExpress check edit (cbValue) with a header label
' (lbHeader) and exposes the check state, caption and layout options as properties. Setting
' ValueChecked from code wraps the change in bolLoad, so the CheckedChanged and EditValueChanging
' handlers can tell it apart from a user click. When _ValueEnabled is False, user clicks are
' undone and a double-click instead tries to click a ribbon item named "bbiBearbeiten". Layout is
' rebuilt by SetSizeValue after option changes and on resize, and a non -1 RadioGroupIndex makes
' checking one control uncheck its siblings in the same group. The Tab handling and the Validating
' handler share _bolPressTab, so leaving by Tab can move focus to a "bSpeichern" button.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

<Designer(GetType(ucCheckboxDesigner))>
<DefaultEvent("ValueChanged")>
Public Class ucCheckbox
    Public Delegate Sub ValueChangedEventHandler()
    Public Delegate Sub ValueEditChangedEventHandler()
    Public Delegate Sub ValuePressTabEventHandler(ByVal forward As Boolean)
    <Browsable(False)>
    Public Event ValueEditChanged As ValueEditChangedEventHandler
    Public Event ValueChanged As ValueChangedEventHandler
    ''' <summary>
    ''' Raised from ProcessTabKey only when a handler is attached; that handler then replaces the
    ''' default Tab navigation.
    ''' </summary>
    Public Event ValuePressTab As ValuePressTabEventHandler
    Private _ValueAlignRight As Boolean
    Private _ValueLongVisible As Boolean = True
    Private _ValueNoCaption As Boolean
    Private _ValueLock As Boolean
    Private _ValueEnabled As Boolean = True
    ''' <summary>
    ''' True while Checked is being set from code, so the change handlers skip the revert, the
    ''' ValueChanged event and the radio focus check.
    ''' </summary>
    Private bolLoad As Boolean
    ''' <summary>
    ''' Set by ProcessTabKey after default Tab navigation, cleared on Enter and GotFocus, and
    ''' consumed once by cbValue_Validating.
    ''' </summary>
    Private _bolPressTab As Boolean = False
    ''' <summary>
    ''' Callbacks stored by the Show* methods; the context menu shows its TOOLTIP and CUST_STRING
    ''' entries only when these are set.
    ''' </summary>
    Private _FormToolTip As ToolTipDelegate
    Private _FormCustString As CustStringDelegate
    Private _HelpSystem As HelpSystemDelegate
    ''' <summary>
    ''' Cached font passed to ucControls.GetOrUpdateFont on each layout pass and disposed with the
    ''' control.
    ''' </summary>
    Private font_Value As Font
    ''' <summary>
    ''' Stops the Resize handler from re-entering SetSizeValue while that method is assigning Height
    ''' and Width.
    ''' </summary>
    Private _isLayoutChanging As Boolean = False

    ''' <summary>
    ''' Only stores the callback; ClickHandler invokes it later with this control and the parent
    ''' form name.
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
    ''' Assigns the same tooltip object to both the label and the check edit.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As SuperToolTip
        Set(ByVal value As SuperToolTip)
            lbHeader.SuperTip = value
            cbValue.SuperTip = value
        End Set
    End Property
    <DefaultValue("Caption")>
    Public Property ValueCaption As String
        Get
            Return lbHeader.Text
        End Get
        Set(ByVal value As String)
            lbHeader.Text = value
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(ByVal value As Boolean)
            _ValueLock = value
            ' The cast relies on cbValue sitting directly on this control; TabStop is cleared on
            ' both, and cbValue_TabStopChanged keeps it that way.
            CType(Me.cbValue.Parent, ucCheckbox).TabStop = Not value
            Me.cbValue.TabStop = Not value
            Me.cbValue.Enabled = Not value
            SetSizeValue()
        End Set
    End Property
    <DefaultValue("")>
    Public Property ValueCaptionToolTip As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(ByVal value As String)
            lbHeader.ToolTip = value
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueAlignRight As Boolean
        Get
            Return _ValueAlignRight
        End Get
        Set(value As Boolean)
            _ValueAlignRight = value
            SetSizeValue()
        End Set
    End Property
    ''' <summary>
    ''' Alias for ValueChecked that is hidden from the property grid and from designer
    ''' serialization.
    ''' </summary>
    <Browsable(False)>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Boolean
        Get
            ValueEdit = ValueChecked
        End Get
        Set(ByVal value As Boolean)
            ValueChecked = value
        End Set
    End Property
    <DefaultValue(False)>
    Public Property ValueChecked As Boolean
        Get
            Return cbValue.Checked
        End Get
        Set(ByVal value As Boolean)
            ' Raising bolLoad makes CheckedChanged fire only ValueEditChanged, and lets a
            ' radio-style check pass EditValueChanging even without focus.
            bolLoad = True
            cbValue.Checked = value
            bolLoad = False
        End Set
    End Property
    <DefaultValue(True)>
    Public Property ValueLongVisible As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(value As Boolean)
            _ValueLongVisible = value
            SetSizeValue()
        End Set
    End Property
    ''' <summary>
    ''' Unlike Enabled, this does not grey the editor; clicks are reverted in cbValue_CheckedChanged
    ''' and a double-click goes to SetPressOnBearbeiten.
    ''' </summary>
    <Browsable(False)>
    <DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            ValueEnabled = _ValueEnabled
        End Get
        Set(ByVal value As Boolean)
            _ValueEnabled = value
        End Set
    End Property

    <DefaultValue(-1)>
    Public Property ValueRadioGroupIndex As Integer
        Get
            Return cbValue.Properties.RadioGroupIndex
        End Get
        Set(value As Integer)
            cbValue.Properties.RadioGroupIndex = value
            ' -1 means no group and a plain SVG check box. Any other value uses the radio glyph,
            ' so two controls with index 1 uncheck each other in cbValue_EditValueChanging.
            If value = -1 Then
                cbValue.Properties.CheckBoxOptions.Style = CheckBoxStyle.SvgCheckBox1
            Else
                cbValue.Properties.CheckBoxOptions.Style = CheckBoxStyle.SvgRadio1
            End If
        End Set
    End Property

    Private Sub cbValue_DoubleClick(sender As Object, e As EventArgs) Handles cbValue.DoubleClick
        If Not Me._ValueEnabled Then
            SetPressOnBearbeiten()
        End If
    End Sub

    ''' <summary>
    ''' Acts only for the listed application product names. It finds a ribbon item collection
    ''' through late-bound members: from the container control when its base type matches, otherwise
    ''' from the top-level form's ribbon, and finally from ucControls.GetParentRibbon.
    ''' </summary>
    Private Sub SetPressOnBearbeiten()
        Dim RibbonItems As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing

        Select Case Application.ProductName
            Case "WinforstPro NG", "WinforstPro NG PHA", "ObneZoSN", "WfpGenResDB", "ObneZoHBF", "ObneZoBB", "ObneZoMV"
                RibbonItems = Nothing
                Dim cp As Object = Me.Parent.GetContainerControl()
                If cp.GetType.BaseType.Name = "XtraUserControl" OrElse
                        cp.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                        (cp.GetType.BaseType.Name = "RibbonForm" AndAlso
                        Me.cbValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
                        Me.cbValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then
                    For i As Integer = 0 To cp.controls.count - 1
                        If cp.controls(i).GetType.Name = "RibbonControl" Then
                            RibbonItems = cp.controls(i).manager.items
                            Exit For
                        End If
                    Next i
                Else
                    cp = Me.cbValue.TopLevelControl
                    If cp.GetType.BaseType.Name = "RibbonForm" Then
                        RibbonItems = cp.ribbon.manager.items
                    Else
                        If Application.ProductName = "WinforstPro NG PHA" Then
                            If cp.GetType.BaseType.Name = "XtraForm" Then
                                cp = Me.Parent.GetContainerControl()
                                If cp.GetType.BaseType.Name = "RibbonForm" Then
                                    RibbonItems = cp.ribbon.manager.items
                                End If
                            End If
                        End If
                    End If
                End If

                ' Falls back to the ribbon lookup helper when the type-name checks above found no
                ' ribbon.
                If RibbonItems Is Nothing Then
                    Dim r As DevExpress.XtraBars.Ribbon.RibbonControl = ucControls.GetParentRibbon(Me)
                    If r IsNot Nothing Then
                        RibbonItems = r.Manager.Items
                    End If
                End If

                If RibbonItems Is Nothing Then
                Else
                    ' Clicks every item named "bbiBearbeiten". The loop stops only when the item
                    ' is disabled after its click.
                    For i As Integer = 0 To RibbonItems.Count - 1
                        If RibbonItems(i).Name = "bbiBearbeiten" Then
                            RibbonItems(i).PerformClick()

                            If RibbonItems(i).Enabled = False Then
                                If Me._ValueEnabled And (Not Me._ValueLock) Then
                                    ' BeginInvoke defers the focus change until the click has
                                    ' finished processing. cp is whichever container or top-level
                                    ' control was examined above.
                                    cp.BeginInvoke(New Action(Sub() Me.cbValue.Focus()))
                                End If
                                Exit For
                            End If
                        End If
                    Next i
                End If
            Case Else
        End Select
    End Sub

    Private Sub cbValue_Enter(sender As Object, e As EventArgs) Handles cbValue.Enter
        _bolPressTab = False
    End Sub

    Private Sub cbValue_GotFocus(sender As Object, e As EventArgs) Handles cbValue.GotFocus
        _bolPressTab = False
    End Sub
    ''' <summary>
    ''' ValueEditChanged fires on every change, including changes made from code.
    ''' </summary>
    Private Sub cbValue_CheckedChanged(sender As Object, e As EventArgs) Handles cbValue.CheckedChanged
        RaiseEvent ValueEditChanged()

        If bolLoad Then
        Else
            If Not Me._ValueEnabled Then
                ' The revert runs under bolLoad so that this handler, which fires again for the
                ' reverted value, does not toggle it back once more.
                bolLoad = True
                cbValue.Checked = Not cbValue.Checked
                bolLoad = False
            Else
                If CType(Me.cbValue.Parent, ucCheckbox).ValueChangedEvent IsNot Nothing Then
                    RaiseEvent ValueChanged()
                End If
            End If
        End If
    End Sub

    <DefaultValue(False)>
    Public Property ValueNoCaption As Boolean
        Get
            Return _ValueNoCaption
        End Get
        Set(value As Boolean)
            ' Forces right alignment, and that setter runs the layout pass; clearing
            ' ValueNoCaption later leaves ValueAlignRight True.
            _ValueNoCaption = value
            ValueAlignRight = True
        End Set
    End Property

    ''' <summary>
    ''' Recomputes all sizes from the scale factor f. For example, with f = 1.5 the height is 30.
    ''' Without a caption the width is also 30 and the label width is 0. With a caption the label is
    ''' 150 wide (450 when right-aligned), and cbValue is 18 wide. The label starts at 0 or 22, and
    ''' a left-captioned cbValue starts at 150, or 154 in radio mode.
    ''' </summary>
    Private Sub SetSizeValue()
        If Not _ValueNoCaption Then
            ucControls.SetRequiredFontStyle(lbHeader, False)
        End If
        cbValue.Properties.CheckStyle = CheckStyles.Standard
        cbValue.Properties.PictureChecked = Nothing
        cbValue.Properties.PictureChecked = Nothing
        ' Assigning Height and Width below raises Resize; the flag keeps that from calling this
        ' method again.
        _isLayoutChanging = True
        Dim f As Single = ucControls.getScaleFactor
        Me.Height = CType(20 * f, Integer)
        If _ValueNoCaption Then
            Me.Width = Me.Height
            lbHeader.Width = 0
        Else
            If _ValueLongVisible = False Then
                Me.Width = ucControls.getScaleWidthSpecial(170)
            Else
                Me.Width = ucControls.getScaleWidthSpecial(340)
            End If
            lbHeader.SendToBack()
            ' IIf returns Object, so the product with f is converted back to Integer explicitly.
            lbHeader.Width = CType(IIf(Me._ValueAlignRight = False, 100, 300) * f, Integer)
            lbHeader.Height = Me.Height - 5
            lbHeader.Font = ucControls.GetOrUpdateFont(font_Value, lbHeader.Font.Name, 8.25F, FontStyle.Regular)
        End If
        cbValue.Width = CType(16 + IIf(Me._ValueAlignRight, 2, 2), Integer)
        lbHeader.Left = CType(IIf(Me._ValueAlignRight = False, 0, cbValue.Width + 4), Integer)
        cbValue.Height = Me.Height
        If _ValueNoCaption Then
            cbValue.Left = CInt(0 + If(Me.ValueRadioGroupIndex >= 0, 4, 0))
        Else
            If Me._ValueAlignRight Then
                cbValue.Left = CInt(0 + If(Me.ValueRadioGroupIndex >= 0, 4, 0))
            Else
                cbValue.Left = CInt(lbHeader.Width + If(Me.ValueRadioGroupIndex >= 0, 4, 0))
            End If
        End If
        _isLayoutChanging = False
    End Sub

    ''' <summary>
    ''' Copies the input into a new bitmap, creates a target scaled by scale_factor, and draws the
    ''' copy 4 pixels short in each direction. For example, 100x50 at 0.5 gives a 50x25 bitmap with
    ''' the image drawn at 46x21 from the origin. The caller owns the returned bitmap.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal [image] As Image, ByVal scale_factor As Single) As Image
        Dim pic_orig As Bitmap = New Bitmap([image])
        Dim pic_thumb As Bitmap = New Bitmap(CInt((pic_orig.Width * scale_factor)), CInt((pic_orig.Height * scale_factor)))
        Dim grTemp As Graphics = Graphics.FromImage(pic_thumb)
        grTemp.DrawImage(pic_orig, 0, 0, pic_thumb.Width - 4, pic_thumb.Height - 4)
        grTemp.Dispose()
        pic_orig.Dispose()
        Return pic_thumb
    End Function

    ''' <summary>
    ''' Returning True tells WinForms the key was handled, so no default navigation happens when a
    ''' ValuePressTab handler exists.
    ''' </summary>
    Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
        If CType(Me.cbValue.Parent, ucCheckbox).ValuePressTabEvent IsNot Nothing Then
            RaiseEvent ValuePressTab(forward)
            Return True
        Else
            ProcessTabKey = MyBase.ProcessTabKey(forward)
            ' Marks that focus left by Tab, so the following Validating of cbValue can redirect
            ' focus.
            _bolPressTab = True
        End If
    End Function

    ''' <summary>
    ''' If the form holds an enabled control named "bSpeichern" (searched recursively), this walks
    ''' the ActiveControl chain to its innermost control. Focus stays put when that control is one
    ''' of the listed editor types; otherwise it moves to "bSpeichern". It returns early if a
    ''' control in the chain has no ActiveControl property.
    ''' </summary>
    Private Sub SetFocusOnSpeichern(ByRef f As Object)
        If f.Controls.Find("bSpeichern", True).Length <> 0 Then
            If f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then
                Dim ac As Object = f.ActiveControl
                While True
                    If ac.GetType.GetProperty("ActiveControl") Is Nothing Then
                        Exit Sub
                    End If
                    If IsNothing(ac.activecontrol) Then
                        Exit While
                    End If
                    ac = ac.activecontrol
                End While
                Select Case ac.GetType.Name
                    Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser", "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK",
                            "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
                    Case Else
                        f.Controls.Find("bSpeichern", True)(0).Focus
                End Select
            End If
        End If
    End Sub

    Private Sub cbValue_Validating(sender As Object, e As CancelEventArgs) Handles cbValue.Validating
        ' Acts only once after a Tab exit, then clears the flag so mouse-driven focus changes are
        ' unaffected.
        If _bolPressTab Then
            Dim v As Object
            v = cbValue.TopLevelControl
            SetFocusOnSpeichern(v)
            _bolPressTab = False
        End If
    End Sub

    Private Sub ucCheckbox_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not _isLayoutChanging Then
            SetSizeValue()
        End If
    End Sub

    ''' <summary>
    ''' The context menu is omitted for two product names, and one of them also gets a 16x16 toggle
    ''' glyph.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Select Case Application.ProductName
            ' ObneZoSN and ObneZoBB get no context menu; ObneZoBB also shows a 16x16 toggle.
            Case "ObneZoSN"
            Case "ObneZoBB"
                cbValue.Properties.CheckBoxOptions.Style = CheckBoxStyle.SvgToggle1
                cbValue.Properties.CheckBoxOptions.SvgImageSize = New Size(16, 16)
            Case Else
                Me.ExtendWithContextMenu()
        End Select
    End Sub

    Private Sub ucCheckbox_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Null-conditional, because font_Value stays Nothing until a captioned layout pass has
        ' run.
        font_Value?.Dispose()
    End Sub

    ''' <summary>
    ''' Builds one menu shared by the label and the check edit. ContextMenuOpening hides the first
    ''' three entries by index, so the item order matters.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim cm As New ContextMenuStrip
        With cm.Items
            Dim i As New ToolStripMenuItem
            i.Text = C_LocStrings.GetString("CUT")
            i.Name = "CUT"
            .Add(CType(i, ToolStripItem))

            Dim c As New ToolStripMenuItem
            c.Text = C_LocStrings.GetString("COPY")
            c.Name = "COPY"
            .Add(CType(c, ToolStripItem))

            Dim p As New ToolStripMenuItem
            p.Text = C_LocStrings.GetString("PASTE")
            p.Name = "PASTE"
            .Add(CType(p, ToolStripItem))
            Dim it As New ToolStripMenuItem
            it.Text = C_LocStrings.GetString("TOOLTIP")
            it.Name = "TOOLTIP"
            .Add(CType(it, ToolStripItem))
            Dim t As New ToolStripMenuItem
            t.Text = C_LocStrings.GetString("CUST_STRING")
            t.Name = "CUST_STRING"
            .Add(CType(t, ToolStripItem))
            Dim h As New ToolStripMenuItem
            h.Text = C_LocStrings.GetString("HELP")
            h.Name = "HELP"
            .Add(CType(h, ToolStripItem))
        End With

        '''Here can We use a Design for the ContextMenuStrip
        Select Case Application.ProductName
            Case "ObneZoNRW"
                cm.RenderMode = ToolStripRenderMode.System
        End Select

        AddHandler cm.Opening, AddressOf ContextMenuOpening
        AddHandler cm.ItemClicked, AddressOf ClickHandler
        ' The menu is not part of the designer's component container, so it is disposed together
        ' with this control.
        AddHandler Me.Disposed, Sub() cm.Dispose()
        Me.lbHeader.ContextMenuStrip = cm
        Me.cbValue.ContextMenuStrip = cm
    End Sub

    ''' <summary>
    ''' Cut, copy and paste are sent as keystrokes to whichever control has focus. TOOLTIP and
    ''' CUST_STRING are visible only when their delegates are set, while HELP tolerates a missing
    ''' delegate.
    ''' </summary>
    Sub ClickHandler(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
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
                _HelpSystem?.Invoke(Me, ValueCaption)
        End Select
    End Sub
    ''' <summary>
    ''' The menu is cancelled when neither the tooltip nor the custom-string callback is set, even
    ''' if a help callback exists.
    ''' </summary>
    Sub ContextMenuOpening(ByVal sender As Object, ByVal e As CancelEventArgs)
        Me.lbHeader.ContextMenuStrip.Items(0).Visible = False
        Me.lbHeader.ContextMenuStrip.Items(1).Visible = False
        Me.lbHeader.ContextMenuStrip.Items(2).Visible = False

        Me.lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        Me.lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

        If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only in radio mode and only when the new value is checked. A check that is neither from
    ''' code nor from the focused editor is cancelled. When allowed and enabled, other ucCheckbox
    ''' controls on the same parent with the same group index are unchecked through ValueChecked,
    ''' which runs under bolLoad in each of them.
    ''' </summary>
    Private Sub cbValue_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles cbValue.EditValueChanging
        Dim c As Control
        If cbValue.Properties.RadioGroupIndex <> -1 Then
            If e.NewValue = True Then
                If bolLoad OrElse sender.focused Then
                    If _ValueEnabled Then
                        For Each c In Me.cbValue.Parent.Parent.Controls
                            If c.GetType().Name = "ucCheckbox" Then
                                If CType(c, ucCheckbox).ValueRadioGroupIndex = cbValue.Properties.RadioGroupIndex Then
                                    If CType(c, ucCheckbox).Name <> sender.name Then
                                        If CType(c, ucCheckbox).ValueChecked Then
                                            CType(c, ucCheckbox).ValueChecked = False
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                Else
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    Private Sub cbValue_TabStopChanged(sender As Object, e As EventArgs) Handles cbValue.TabStopChanged
        ' Reapplies the lock rule whenever anything else changes TabStop.
        sender.TABSTOP = Not _ValueLock
    End Sub

    Private Sub cbValue_KeyDown(sender As Object, e As KeyEventArgs) Handles cbValue.KeyDown
        Dim k As Integer
        k = e.KeyValue
        Select Case k
            Case Keys.Enter
                ' Enter is swallowed when the control is locked or disabled; otherwise it is
                ' turned into a Tab, which goes through ProcessTabKey.
                If _ValueLock = True Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    SendKeys.Send("{TAB}")
                End If
        End Select
    End Sub

End Class
