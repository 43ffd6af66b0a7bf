' Implements a captioned DevExpress check box user control whose label and editor are laid out by
' SetSizeValue from the screen scale factor and the caption, alignment and width flags. Each
' layout setter calls SetSizeValue, and the Resize handler calls it unless a layout pass is
' already running. The bolLoad flag marks programmatic changes, so CheckedChanged neither reverts
' them nor raises ValueChanged, while user changes are undone when ValueEnabled is False. A double
' click on a non-editable box clicks an edit item found in the surrounding ribbon, and
' ProcessTabKey, Validating and SetFocusOnSpeichern share _bolPressTab to move focus to a save
' button; a shared context menu routes clicks to host-supplied delegates.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

''' <summary>
''' Das Checkboxcontrol
''' </summary>
<Designer(GetType(ucCheckboxDesigner))>
<DefaultEvent("ValueChanged")>
Partial Public Class ucCheckbox
    Inherits DevExpress.XtraEditors.XtraUserControl
#Region "Eigenschaften"

    ''' <summary>
    ''' Raised on every CheckedChanged before any other check, so it also fires for programmatic
    ''' sets and for the revert that undoes a change while ValueEnabled is False.
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    Public Event ValueEditChanged()


    '20160106
    ''' <summary>
    ''' Each call replaces the earlier callback. Passing Nothing hides the matching menu entry.
    ''' </summary>
    Public Sub ShowFormToolTip(ByVal compare As ToolTipDelegate)
        _FormToolTip = compare
    End Sub
    Public Sub ShowFormCustString(ByVal compare As CustStringDelegate)
        _FormCustString = compare
    End Sub
    ''' <summary>
    ''' ContextMenuOpening never hides the HELP entry; with Nothing stored, clicking it does nothing
    ''' because ClickHandler uses a null-conditional call.
    ''' </summary>
    Public Sub ShowHelpSystem(ByVal compare As HelpSystemDelegate)
        _HelpSystem = compare
    End Sub

    ''' <summary>
    ''' Die Beschreibung
    ''' </summary>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue("")>
    Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip
        Set(value As DevExpress.Utils.SuperToolTip)
            ' The same tip object goes to both the caption label and the editor, so hovering
            ' either one shows it.
            lbHeader.SuperTip = value
            cbValue.SuperTip = value
        End Set
    End Property

    ''' <summary>
    ''' ValueCaption: Beschreibungstext
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue("Caption")>
    Public Property ValueCaption As String
        Get
            ' The caption lives only in the label, and the HELP menu entry passes this text to the
            ' help delegate.
            Return lbHeader.Text
        End Get
        Set(value As String)
            lbHeader.Text = value
        End Set

    End Property

    ''' <summary>
    ''' ValueLock: Verindert Wertänderungen ohne vorher die Entsperrung per Mouse-DoubleClick drücken
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueLock As Boolean
        Get
            Return _ValueLock
        End Get
        Set(value As Boolean)
            _ValueLock = value
            ' cbValue's parent is expected to be this ucCheckbox; the DirectCast throws if the
            ' editor is ever re-parented.
            DirectCast(cbValue.Parent, ucCheckbox).TabStop = Not value
            cbValue.TabStop = Not value
            ' Disabling the editor is what enforces the lock; cbValue_TabStopChanged later forces
            ' TabStop back to the opposite of the lock even if something else changes it.
            cbValue.Enabled = Not (value)

            SetSizeValue()
        End Set
    End Property

    ''' <summary>
    ''' ValueCaptionToolTip: Mouserollover Text des Beschreibungstextes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue("")>
    Public Property ValueCaptionToolTip As String
        Get
            Return lbHeader.ToolTip
        End Get
        Set(value As String)
            lbHeader.ToolTip = value
        End Set
    End Property

    ''' <summary>
    ''' ValueAlignRight: Beschreibungstext wird links/rechts vom Feld ausgegeben
    ''' Wer: 05.2011
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueAlignRight As Boolean
        Get
            Return _ValueAlignRight
        End Get
        Set(value As Boolean)
            ' Layout reads this flag: the caption width becomes 300 instead of 100 (scaled) and
            ' the label moves to the right of the box.
            _ValueAlignRight = value
            SetSizeValue()
        End Set

    End Property


    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ValueEdit As Boolean
        Get
            ' Alias of ValueChecked, hidden from the designer and not serialized, so only
            ' ValueChecked is persisted in designer code.
            Return ValueChecked
        End Get
        Set(value As Boolean)
            ValueChecked = value
        End Set
    End Property

    ''' <summary>
    ''' ValueEdit: Wert des Feldes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueChecked As Boolean
        Get
            Return cbValue.Checked
        End Get
        Set(value As Boolean)
            ' bolLoad marks the change as programmatic, so cbValue_CheckedChanged neither reverts
            ' it nor raises ValueChanged, and the radio-group handler still lets it through and
            ' clears siblings.
            bolLoad = True
            cbValue.Checked = value
            bolLoad = False

        End Set

    End Property

    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueLongVisible As Boolean
        Get
            Return _ValueLongVisible
        End Get
        Set(value As Boolean)
            ' False gives a total width of 170, True gives 340, both passed through
            ' getScaleWidthSpecial.
            _ValueLongVisible = value
            SetSizeValue()
        End Set

    End Property


    ''' <summary>
    ''' Bearbeitbarkeit der Datenfelder
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Browsable(False)>
    <System.ComponentModel.DefaultValue(True)>
    Public Property ValueEnabled As Boolean
        Get
            Return _ValueEnabled
        End Get
        Set(value As Boolean)
            ' Only stored; nothing visual changes here. CheckedChanged reverts user toggles while
            ' this is False, and a double click then tries the ribbon edit item.
            _ValueEnabled = value
        End Set

    End Property

    ''' <summary>
    ''' RadioGroupIndex des Checkboxfeldes; Steuert automatische Deaktivierung der anderen Checkboxen gleichen Indices
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(- 1)>
    Public Property ValueRadioGroupIndex As Integer
        Get
            Return cbValue.Properties.RadioGroupIndex
        End Get
        Set(value As Integer)
            ' -1 means no group and keeps the plain check style; any other index switches to radio
            ' style, which also replaces a style set in the constructor.
            cbValue.Properties.RadioGroupIndex = value

            If value = -1 Then
                cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.CheckBox
            Else
                cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.Radio
            End If

        End Set

    End Property

    ''' <summary>
    ''' Per Double-Mouseklick wird die Sperre des Feldes aufgehoben (==>enabled)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbValue_DoubleClick(sender As Object, e As EventArgs) Handles cbValue.DoubleClick
        ' Only a non-editable box reacts; on an editable box the double click just toggles
        ' normally.
        If _ValueEnabled = False Then

            SetPressOnBearbeiten()

        End If

    End Sub

    Private Sub SetPressOnBearbeiten()

        ' The ribbon lookup runs only for the product names listed below; any other product
        ' ignores the double click.
        Select Case Application.ProductName
            Case "VallevelPro NG",
                "VallevelPro NG PHA",
                "WfpGenResDB",
                "ObneZoSN",
                "ObneZoHBF",
                "ObneZoBB",
                "ObneZoMV"

                Dim ri As DevExpress.XtraBars.Ribbon.RibbonBarItems = Nothing

                ' p is typed Object, so members such as controls, ribbon and manager are resolved
                ' at run time and throw if the object lacks them.
                Dim p As Object = Me.Parent.GetContainerControl

                'obnezo_Standardversion has no pages!!
                If p.GetType.BaseType.Name = "XtraUserControl" OrElse
                    p.GetType.BaseType.Name = "BaseWizzardPage" OrElse
                    (p.GetType.BaseType.Name = "RibbonForm" AndAlso
                    Me.cbValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso
                    Me.cbValue.TopLevelControl.Name = "F_MdiArbeitsbereich") Then

                    For i = 0 To p.controls.count - 1
                        If p.controls(i).GetType.Name = "RibbonControl" Then
                            ri = p.controls(i).manager.items
                            Exit For
                        End If
                    Next

                Else
                    p = Me.cbValue.TopLevelControl
                    If p.GetType.BaseType.Name = "RibbonForm" Then
                        ri = p.ribbon.manager.items
                    ElseIf Application.ProductName = "VallevelPro NG PHA" AndAlso
                        p.GetType.BaseType.Name = "XtraForm" Then

                        p = Me.Parent.GetContainerControl

                        If p.GetType.BaseType.Name = "RibbonForm" Then
                            ri = p.ribbon.manager.items

                        End If

                    End If

                End If


                If ri Is Nothing Then
                    ' Fallback when the container walk found no ribbon items; without any ribbon
                    ' the method ends without clicking anything.
                    Dim parRibbon = ucControls.GetParentRibbon(Me)
                    If parRibbon IsNot Nothing Then
                        ri = DirectCast(parRibbon.Manager, DevExpress.XtraBars.BarManager).Items
                    End If
                    If ri Is Nothing Then
                        Exit Sub
                    End If

                End If

                For i = 0 To ri.Count - 1
                    If ri(i).Name = "bbiBearbeiten" Then
                        ' The click runs the item's own handlers, which may change ValueEnabled,
                        ' so _ValueEnabled is read again below after the click.
                        ri(i).PerformClick()

                        If Not ri(i).Enabled Then
                            ' do not set focus to textbox -> _ValueEnabled == false da Bearbeiten wieder disabled -> kein Bearbeiten für TR

                            If _ValueEnabled And Not _ValueLock Then
                                ' Focus is posted through BeginInvoke on p so it runs after the
                                ' current click and double-click messages have been processed.
                                p.BeginInvoke(New Action(Sub()
                                                             Me.cbValue.Focus()
                                                         End Sub))
                            End If

                            Exit Sub
                        End If

                    End If

                Next
        End Select

    End Sub

    'Bearbeiten Button nur Disable; kein Focus auf Edit
    Private Sub cbValue_Enter(sender As Object, e As EventArgs) Handles cbValue.Enter
        ' Entering the editor clears the Tab flag, so a Validating caused by a mouse click does
        ' not redirect focus to the save button.
        _bolPressTab = False
    End Sub

    Private Sub cbValue_GotFocus(sender As Object, e As EventArgs) Handles cbValue.GotFocus
        _bolPressTab = False
    End Sub

    ''' <summary>
    ''' Propergieren der Veränderung des angezeigten Wertes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbValue_CheckedChanged(sender As Object, e As EventArgs) Handles cbValue.CheckedChanged

        RaiseEvent ValueEditChanged()

        ' Programmatic changes (bolLoad True) stop here; a user change is either undone, when the
        ' box is not editable, or reported through ValueChanged.
        If Not bolLoad Then
            If _ValueEnabled = False Then
                ' Setting bolLoad around the revert keeps this handler from reverting its own
                ' revert in a loop.
                bolLoad = True
                cbValue.Checked = Not cbValue.Checked
                bolLoad = False
            Else
                ' The hidden ValueChangedEvent field is Nothing when no handler is attached, so
                ' the event is raised only when someone listens.
                If DirectCast(cbValue.Parent, ucCheckbox).ValueChangedEvent IsNot Nothing Then

                    RaiseEvent ValueChanged()

                End If


            End If
        End If

    End Sub


    ''' <summary>
    ''' Zur Ausblendung des Beschreibungstexes
    ''' Wer: 09.2011
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(False)>
    Public Property ValueNoCaption As Boolean
        Get
            Return _ValueNoCaption
        End Get
        Set(value As Boolean)
            _ValueNoCaption = value
            ' Forcing right alignment also runs SetSizeValue through that setter, which is how a
            ' caption change here takes effect; setting False still leaves ValueAlignRight True.
            Me.ValueAlignRight = True
        End Set

    End Property

    ''' <summary>
    ''' Zuweisung der Positionen, Größe des Beschreibungstextes und des Datenfeldes des Cotrols in Abhängigkteit
    ''' vom Prpoperty ValueLongVisible (vollständige Ausgabe der Beschreibung oder nur Titelanfang)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSizeValue()

        If Not _ValueNoCaption Then ucControls.SetRequiredFontStyle(lbHeader, False)
        cbValue.Properties.CheckStyle = CheckStyles.Standard
        cbValue.Properties.PictureChecked = Nothing
        cbValue.Properties.PictureChecked = Nothing
        ' Height and width changes below raise Resize; this flag stops ucCheckbox_Resize from
        ' calling SetSizeValue again while the layout is being applied.
        _isLayoutChanging = True

        Dim scalefac = ucControls.getScaleFactor

        ' Example: a scale factor of 1.5 gives a height of 30, a caption height of 25 and a
        ' caption width of 150, or 450 when aligned right.
        Me.Height = 20 * scalefac

        If _ValueNoCaption Then
            Me.Width = Me.Height
            Me.lbHeader.Width = 0
        Else
            If Not _ValueLongVisible Then
                Me.Width = ucControls.getScaleWidthSpecial(170)
            Else
                Me.Width = ucControls.getScaleWidthSpecial(340)
            End If

            Me.lbHeader.SendToBack()
            Me.lbHeader.Width = IIf(_ValueAlignRight = False, 100, 300) * scalefac
            Me.lbHeader.Height = Me.Height - 5

            Me.lbHeader.Font = New Drawing.Font(Me.lbHeader.Font.Name, 8.25!)
        End If

        Me.cbValue.Width = 16 + IIf(_ValueAlignRight, 2, 2)
        Me.lbHeader.Left = IIf(_ValueAlignRight = False, 0, cbValue.Width + 4)
        Me.cbValue.Height = Me.Height

        If _ValueNoCaption Then
            cbValue.Left = 0 + (If(ValueRadioGroupIndex >= 0, 4, 0))
        Else

            If _ValueAlignRight Then
                cbValue.Left = 0 + (If(ValueRadioGroupIndex >= 0, 4, 0))
            Else
                ' Example at scale 1 with caption on the left and radio group 2: the label is 100
                ' wide, so the box sits at 100 + 4 = 104.
                cbValue.Left = lbHeader.Width + (If(ValueRadioGroupIndex >= 0, 4, 0))
            End If
        End If

        _isLayoutChanging = False

    End Sub


    ''' <summary>
    ''' Returns a new bitmap owned by the caller; the source is first copied into its own Bitmap, so
    ''' the passed image is left unchanged.
    ''' </summary>
    Public Shared Function ResizeImage(image As Image, scale_factor As Single) As Image

        Dim bm_source As New Bitmap(image)

        ' Make a bitmap for the result.
        Dim dest_width As Integer = CInt(bm_source.Width * scale_factor)
        ' Example: a 16x16 image at factor 1.5 gives a 24x24 result with the picture drawn into
        ' its top-left 20x20, leaving a 4-pixel strip at the right and bottom.
        Dim dest_height As Integer = CInt(bm_source.Height * scale_factor)
        Dim bm_dest As New Bitmap(dest_width, dest_height)

        ' Make a Graphics object for the result Bitmap.
        Dim gr_dest As Graphics = Graphics.FromImage(bm_dest)

        ' Copy the source image into the destination bitmap.

        gr_dest.DrawImage(bm_source, 0, 0, bm_dest.Width - 4, bm_dest.Height - 4)
        gr_dest.Dispose()
        bm_source.Dispose()

        Return bm_dest


    End Function

    'Tabtaste
    Protected Overrides Function ProcessTabKey(forward As Boolean) As Boolean

        ' With a ValuePressTab handler attached, the key is consumed and the host decides where
        ' focus goes; otherwise normal tab navigation runs.
        If CType(cbValue.Parent, ucCheckbox).ValuePressTabEvent IsNot Nothing Then

            RaiseEvent ValuePressTab(forward)

            Return True
        Else
            ProcessTabKey = MyBase.ProcessTabKey(forward)
            ' The flag is set only after the base navigation call and is read and cleared by the
            ' next cbValue_Validating.
            _bolPressTab = True

        End If

    End Function

    Private Sub SetFocusOnSpeichern(ByRef f As Object)

        ' Controls.Find searches recursively, so the save button may sit anywhere in the form;
        ' nothing happens when it is missing or disabled.
        If Not f.Controls.Find("bSpeichern", True).Length = 0 AndAlso
                                f.Controls.Find("bSpeichern", True)(0).Enabled <> False Then

            Dim actC = f.ActiveControl

            Do
                ' Descends through nested containers via their ActiveControl; reaching a control
                ' without that property ends the method without moving focus.
                If actC.GetType.GetProperty("ActiveControl") IsNot Nothing Then
                    If Not IsNothing(actC.activecontrol) Then
                        actC = actC.activecontrol
                    Else
                        Exit Do

                    End If

                Else
                    Exit Sub
                End If

            Loop

            ' Only when the innermost container has no active control is its type checked; the
            ' listed input user controls keep focus, and any other container gives focus to the
            ' save button.
            Select Case actC.GetType.Name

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
                    ' Focus on Speichern button
                    f.Controls.Find("bSpeichern", True)(0).Focus()

            End Select

        End If


    End Sub


    Private Sub cbValue_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cbValue.Validating
        Dim TopLevelForm
        ' Acts only after a Tab left the editor through the base navigation; the top-level form is
        ' looked up at run time because this control can sit on any form.
        If _bolPressTab Then
            'dynamic !! since Validating-event on every Form
            TopLevelForm = Me.cbValue.TopLevelControl
            SetFocusOnSpeichern(TopLevelForm)
            _bolPressTab = False
        End If
    End Sub

    Private Sub ucCheckbox_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If _isLayoutChanging = False Then
            SetSizeValue()
        End If

    End Sub


    Public Sub New()

        ' InitializeComponent has to run first because the product switch below configures
        ' cbValue.
        Me.InitializeComponent()

        ' ObneZoSN gets no context menu. ObneZoBB gets the SVG check style and no context menu. All
        ' other products get the menu.
        Select Case Application.ProductName
            Case "ObneZoSN"

            Case "ObneZoBB"
                cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgCheckBox1
                cbValue.Properties.CheckBoxOptions.SvgImageSize = New Size(16, 16)


            Case Else
                ExtendWithContextMenu()
        End Select


    End Sub


    ''' <summary>
    ''' Builds one menu shared by the label and the editor; item names drive ClickHandler, and
    ''' ContextMenuOpening hides the first three items by position, so CUT, COPY and PASTE must stay
    ''' first.
    ''' </summary>
    Public Sub ExtendWithContextMenu()
        Dim CoMe As New System.Windows.Forms.ContextMenuStrip
        CoMe.Items.Add(New ToolStripMenuItem With {
            .Text = C_LocStrings.GetString("CUT"),
            .Name = "CUT"
        })
        CoMe.Items.Add(New ToolStripMenuItem With {
            .Text = C_LocStrings.GetString("COPY"),
               .Name = "COPY"
        })

        CoMe.Items.Add(New ToolStripMenuItem With {
            .Text = C_LocStrings.GetString("PASTE"),
                .Name = "PASTE"
        })
        CoMe.Items.Add(New ToolStripMenuItem With {
            .Text = C_LocStrings.GetString("TOOLTIP"),
                .Name = "TOOLTIP"
        })
        CoMe.Items.Add(New ToolStripMenuItem With {
            .Text = C_LocStrings.GetString("CUST_STRING"),
                .Name = "CUST_STRING"
        })

        CoMe.Items.Add(New ToolStripMenuItem With {
            .Text = C_LocStrings.GetString("HELP"),
            .Name = "HELP"
        })

        Select Case Application.ProductName
            Case "ObneZoNRW"
                ' One product name gets the system render mode; all others keep the default
                ' renderer.
                CoMe.RenderMode = ToolStripRenderMode.System
        End Select

        AddHandler CoMe.Opening, AddressOf Me.ContextMenuOpening
        AddHandler CoMe.ItemClicked, AddressOf Me.ClickHandler


        Me.lbHeader.ContextMenuStrip = CoMe
        Me.cbValue.ContextMenuStrip = CoMe
    End Sub

    Public Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
        Select Case e.ClickedItem.Name
            Case "CUT"
                ' SendKeys sends the shortcut to whichever control has keyboard focus, not
                ' necessarily this one.
                System.Windows.Forms.SendKeys.Send("^(x)")
            Case "COPY"
                System.Windows.Forms.SendKeys.Send("^(c)")
            Case "PASTE"
                System.Windows.Forms.SendKeys.Send("^(v)")
            Case "TOOLTIP"
                ' Not null-checked: this entry is reachable only when visible, and
                ' ContextMenuOpening shows it only when _FormToolTip is set.
                _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "CUST_STRING"
                _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
            Case "HELP"
                _HelpSystem?.Invoke(Me, Me.ValueCaption)
        End Select

    End Sub

    Public Sub ContextMenuOpening(sender As Object, e As CancelEventArgs)
        ' Cut, copy and paste are always hidden here, so only the TOOLTIP, CUST_STRING and HELP
        ' entries can appear.
        CType(Me.lbHeader.ContextMenuStrip, ToolStrip).Items(0).Visible = False
        CType(Me.lbHeader.ContextMenuStrip, ToolStrip).Items(1).Visible = False
        CType(Me.lbHeader.ContextMenuStrip, ToolStrip).Items(2).Visible = False
        CType(Me.lbHeader.ContextMenuStrip, ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
        CType(Me.lbHeader.ContextMenuStrip, ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)

        ' Cancelling the whole menu also suppresses HELP, so HELP shows only when at least one of
        ' the other two delegates is set.
        If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Behandlung der radiogroup der checkbox: die anderen checkboxen gleicher radioindex "nullen" sich 
    ''' Wer: 03.2012
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cbValue_EditValueChanging(sender As Object, e As ChangingEventArgs) Handles cbValue.EditValueChanging

        ' Radio behaviour applies only when a group index is set and only when a box turns on;
        ' turning a box off is never blocked here.
        If cbValue.Properties.RadioGroupIndex <> -1 Then

            If e.NewValue = True Then
                'veranlasst durch Fehler? mit Start CheckEdit, bolEntwurf 
                'hat die Maussteuerung ausgesetzt: tring doppelten Klick => Checkbox checked?
                ' Then...  = False!!!
                If bolLoad OrElse sender.focused Then
                    If _ValueEnabled Then
                        ' cbValue.Parent is this control, so Parent.Parent is the container whose
                        ' direct children are checked; boxes in other containers or of other type
                        ' names are not matched.
                        For Each c As Windows.Forms.Control In cbValue.Parent.Parent.Controls

                            If c.GetType.Name = "ucCheckbox" AndAlso
                                CType(c, ucCheckbox).ValueRadioGroupIndex = cbValue.Properties.RadioGroupIndex AndAlso
                                CType(c, ucCheckbox).Name <> sender.name AndAlso
                                CType(c, ucCheckbox).ValueChecked = True Then
                                ' Clearing goes through the ValueChecked setter with bolLoad set,
                                ' so the sibling neither reverts the change nor raises
                                ' ValueChanged.
                                CType(c, ucCheckbox).ValueChecked = False

                            End If

                        Next
                    End If

                Else
                    ' ChangingEventArgs derives from CancelEventArgs, so setting Cancel here keeps
                    ' the old value.
                    CType(e, Global.System.ComponentModel.CancelEventArgs).Cancel = True

                End If

            End If

        End If

    End Sub

    Private Sub cbValue_TabStopChanged(sender As Object, e As EventArgs) Handles cbValue.TabStopChanged
        'aufgrund von Problemen mit der CheckEdit-TabStop-Einstellung einer zweiten Radiobutton als Workaround
        sender.TABSTOP = Not _ValueLock
    End Sub

    Private Sub cbValue_KeyDown(sender As Object, e As KeyEventArgs) Handles cbValue.KeyDown
        Select Case e.KeyValue
            Case Keys.Enter
                ' Enter is swallowed on a locked or non-editable box; otherwise it is turned into
                ' a Tab keystroke, which then goes through ProcessTabKey.
                If _ValueLock Or Not _ValueEnabled Then
                    e.Handled = True
                Else
                    SendKeys.Send("{TAB}")
                End If
        End Select
    End Sub

#End Region

End Class
