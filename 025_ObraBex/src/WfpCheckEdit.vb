' Wraps a DevExpress check editor and its caption label as one composite control that behaves as a
' plain toggle or, when a radio group index is set, as a radio button within its container.
' Layout, fonts and focus moves are handed to shared WfpControls helpers, and the Update helpers
' only run once the constructor has set _isInitialized. Programmatic writes go through
' ValueChecked, which raises bolLoad so the CheckedChanged and EditValueChanging handlers can tell
' them apart from user clicks. While ValueEnabled is False, user clicks are reverted rather than
' blocked.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class WfpCheckEdit
  Implements IWfpControls

  ''' <summary>
  ''' Stays False while InitializeComponent runs, so property setters called by the designer skip
  ''' the WfpControls layout and font helpers until the constructor sets it.
  ''' </summary>
  Private ReadOnly _isInitialized As Boolean = False

  Private _valueEditorSize As WfpEditorSize
  Private _valueCaptionPosition As WfpCaptionPosition

  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _valueEditorSize = WfpEditorSize.Normal
    _valueCaptionPosition = WfpCaptionPosition.Left

    ' Must be set before the helpers below, because UpdateSizeMode, UpdateCaptionPosition and
    ' SetFontValue do nothing while it is False.
    _isInitialized = True

    ObraBex.WfpControls.InitCommonProperties(Me)

    ' Erweitere die Controlls um einen Contectmenü
    Dim myMenü As ContextMenuStrip = ObraBex.WfpControls.ExtendWithContextMenu

    ' The editor and the caption share this one menu, so ContextMenuOpening can reach it through
    ' lcCaption for clicks on either control.
    AddHandler myMenü.Opening, AddressOf ContextMenuOpening
    AddHandler myMenü.ItemClicked, New System.Windows.Forms.ToolStripItemClickedEventHandler(AddressOf ClickHandler)

    cbValue.ContextMenuStrip = myMenü
    lcCaption.ContextMenuStrip = myMenü

    ' The setters could not apply the defaults during designer initialisation, so the layout is
    ' applied here once.
    UpdateSizeMode()
    UpdateCaptionPosition()
  End Sub

  Sub ClickHandler(sender As Object, e As ToolStripItemClickedEventArgs)
    '
    ' Kontextmenü
    '
    Select Case e.ClickedItem.Name
      Case "CUT"
        ' Cut, copy and paste are sent as keystrokes, so they act on whichever control currently
        ' has keyboard focus.
        SendKeys.Send("^(x)")
      Case "COPY"
        SendKeys.Send("^(c)")
      Case "PASTE"
        SendKeys.Send("^(v)")
      Case "TOOLTIP"
        ' Each delegate case is only reachable when that delegate is set, because
        ' ContextMenuOpening hides the item otherwise.
        _FormToolTip.Invoke(Me, ucControls.GetParentFormName(Me))
      Case "CUST_STRING"
        _FormCustString.Invoke(Me, ucControls.GetParentFormName(Me))
      Case "HELP"
        _HelpSystem.Invoke(Me, ValueCaption)
    End Select
  End Sub

  Sub ContextMenuOpening(sender As Object, e As System.ComponentModel.CancelEventArgs)

    '
    ' Kontextmenü wird hier festgelegt
    '
    ' Nur wenn ein Delegate zugewissen wurde, wird das Kontextmenü angezeigt
    '
    DirectCast(DirectCast(lcCaption, Control).ContextMenuStrip, System.Windows.Forms.ToolStrip).Items(0).Visible = False
    DirectCast(DirectCast(lcCaption, Control).ContextMenuStrip, System.Windows.Forms.ToolStrip).Items(1).Visible = False
    DirectCast(DirectCast(lcCaption, Control).ContextMenuStrip, System.Windows.Forms.ToolStrip).Items(2).Visible = False


    DirectCast(DirectCast(lcCaption, Control).ContextMenuStrip, System.Windows.Forms.ToolStrip).Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
    DirectCast(DirectCast(lcCaption, Control).ContextMenuStrip, System.Windows.Forms.ToolStrip).Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
    DirectCast(DirectCast(lcCaption, Control).ContextMenuStrip, System.Windows.Forms.ToolStrip).Items("HELP").Visible = Not IsNothing(_HelpSystem)

    ' With no delegate set, every item would be hidden, so the menu is not opened at all.
    If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) AndAlso IsNothing(_HelpSystem) Then
      e.Cancel = True
    End If

  End Sub

  ''' <summary>
  ''' Hidden and not serialised, so the designer never writes a fixed size; the size comes from the
  ''' ValueEditorSize and ValueCustomWidth logic.
  ''' </summary>
  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Shadows Property Size As System.Drawing.Size
    Get
      Return MyBase.Size
    End Get
    Set(ByVal value As System.Drawing.Size)
      MyBase.Size = value
    End Set
  End Property

  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Shadows Property MinimumSize As System.Drawing.Size
    Get
      Return MyBase.MinimumSize
    End Get
    Set
      MyBase.MinimumSize = Value
    End Set
  End Property

  <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Public Shadows Property MaximumSize As System.Drawing.Size
    Get
      Return MyBase.MaximumSize
    End Get
    Set
      MyBase.MaximumSize = Value
    End Set
  End Property

#Region "Implements IWfpControls"

  <Browsable(False)>
  Public Event ValueEditChanged As IWfpControls.ValueEditChangedEventHandler Implements IWfpControls.ValueEditChanged
  Public Event ValueChanged As IWfpControls.ValueChangedEventHandler Implements IWfpControls.ValueChanged
  Public Event ValuePressCtrl As IWfpControls.ValuePressCtrlEventHandler Implements IWfpControls.ValuePressCtrl
  Public Event ValuePressEnter As IWfpControls.ValuePressEnterEventHandler Implements IWfpControls.ValuePressEnter
  Public Event ValuePressTab As IWfpControls.ValuePressTabEventHandler Implements IWfpControls.ValuePressTab
  Public Event ValueKeyPress As IWfpControls.ValueKeyPressEventHandler Implements IWfpControls.ValueKeyPress
#End Region

#Region "Public Property"
  '
  ' LP_FIX 8661: Steht WfpSpinEdit!ValueCaptionPosition zur Verfügung. Alle Controls unterstützen diese Eigenschaft.
  ' ACHTUNG weil sonst die Positionierung durcheinander kommt
  '
  <Category("WfpControlLib"), Browsable(True), DefaultValue(0), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Property ValueCaptionPosition As WfpCaptionPosition Implements IWfpControls.ValueCaptionPosition
    Get
      Return _valueCaptionPosition
    End Get
    Set
      ' Only a real change does anything. Left and Right force Custom sizing, and any other
      ' position forces Normal. Setting ValueEditorSize already relayouts when it changes, and
      ' then the caption is placed and the size is recomputed again.
      If _valueCaptionPosition <> Value Then
        _valueCaptionPosition = Value
        Select Case _valueCaptionPosition
          Case WfpCaptionPosition.Left,
             WfpCaptionPosition.Right
            ValueEditorSize = WfpEditorSize.Custom
          Case Else
            ValueEditorSize = WfpEditorSize.Normal
        End Select
        UpdateCaptionPosition()
        UpdateSizeMode()
      End If
    End Set
  End Property

  <Category("WfpControlLib"), Browsable(False), DefaultValue("")>
  Public WriteOnly Property ValueSuperTip As DevExpress.Utils.SuperToolTip Implements IWfpControls.ValueSuperTip
    Set(value As DevExpress.Utils.SuperToolTip)
      ' One tip is shared by the caption and the editor.
      Me.lcCaption.SuperTip = value
      Me.cbValue.SuperTip = value
    End Set
  End Property

  <Category("WfpControlLib"), DefaultValue("Caption")>
  Property ValueCaption As String Implements IWfpControls.ValueCaption

    Get
      Return _ValueCaption
    End Get

    Set(value As String)
      _ValueCaption = value
      Me.lcCaption.Text = value
    End Set

  End Property

  <Category("WfpControlLib"), Browsable(False), DefaultValue(0), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Property ValueEditorSize As WfpEditorSize Implements IWfpControls.ValueEditorSize
    Get
      Return _valueEditorSize
    End Get
    Set
      If _valueEditorSize <> Value Then
        _valueEditorSize = Value
        UpdateSizeMode()
      End If
    End Set
  End Property

  <Category("WfpControlLib"), DefaultValue(0), Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
  Property ValueCustomWidth As Integer Implements IWfpControls.ValueCustomWidth
    Get
      Return _valueCustomWidth
    End Get
    Set(value As Integer)
      If _valueCustomWidth <> value Then
        _valueCustomWidth = value
        UpdateSizeMode()
      End If
    End Set
  End Property

  <Category("WfpControlLib"), Browsable(False)>
  ReadOnly Property Editor As System.Windows.Forms.Control Implements IWfpControls.Editor
    Get
      Return cbValue
    End Get
  End Property

  <Category("WfpControlLib"), Browsable(False)>
  ReadOnly Property Label As DevExpress.XtraEditors.LabelControl Implements IWfpControls.Label
    Get
      Return Me.lcCaption
    End Get
  End Property

  <Category("WfpControlLib"), DefaultValue(False), Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
  Property ValueEdit As Object Implements IWfpControls.ValueEdit
    Get
      ' Maps the generic interface value to the check state; writes go through ValueChecked, so
      ' they count as a load and raise no ValueChanged.
      Return Me.ValueChecked
    End Get
    Set(value As Object)
      Me.ValueChecked = value
    End Set
  End Property

  <Category("WfpControlLib"), DefaultValue(False)>
  Property ValueLock As Boolean Implements IWfpControls.ValueLock
    Get
      Return _ValueLock
    End Get
    Set(value As Boolean)

      ' A locked control leaves the tab order and disables the editor; cbValue_TabStopChanged
      ' keeps the editor's TabStop tied to this flag.
      _ValueLock = value
      MyBase.TabStop = Not _ValueLock
      Me.cbValue.TabStop = Not _ValueLock

      Me.cbValue.Enabled = Not value
      SetFontValue()

    End Set
  End Property

  <Category("WfpControlLib"), DefaultValue(False), Browsable(False)>
  Property ValueRequired As Boolean Implements IWfpControls.ValueRequired
    Get
      ' A check box always has a value, so it never reports a required value and ignores writes.
      Return False
    End Get
    Set(value As Boolean)
      ' mach nix
    End Set
  End Property

  <Category("WfpControlLib"), Browsable(False), DefaultValue(True)>
  Property ValueEnabled As Boolean Implements IWfpControls.ValueEnabled
    Get
      Return _ValueEnabled
    End Get
    Set(value As Boolean)

      ' Unlike ValueLock, this leaves the editor enabled and only changes the font; user edits are
      ' undone in cbValue_CheckedChanged instead.
      _ValueEnabled = value
      SetFontValue()

    End Set
  End Property

  <Category("WfpControlLib"), DefaultValue("")>
  Property ValueCaptionToolTip As String Implements IWfpControls.ValueCaptionToolTip
    Get
      Return Me.lcCaption.ToolTip
    End Get
    Set(value As String)
      Me.lcCaption.ToolTip = value
    End Set
  End Property

  <Category("WfpControlLib"), Browsable(False), DefaultValue("")>
  Property ValueLocParentControlName As String Implements IWfpControls.ValueLocParentControlName
    Get
      Return _ValueLocParentControlName
    End Get
    Set(value As String)
      _ValueLocParentControlName = value
    End Set
  End Property

  <Category("WfpControlLib"), Browsable(False), DefaultValue(-1)>
  Property ValueLocCaptionStringId As Integer Implements IWfpControls.ValueLocCaptionStringId
    Get
      Return _ValueLocCaptionStringId
    End Get
    Set(value As Integer)
      _ValueLocCaptionStringId = value
    End Set
  End Property

  <Category("WfpControlLib-CheckEdit"), DefaultValue(False)>
  Property ValueChecked() As Boolean
    Get
      Return cbValue.Checked
    End Get
    Set(value As Boolean)
      ' bolLoad marks the change as programmatic: CheckedChanged then neither reverts it nor
      ' raises ValueChanged, and EditValueChanging lets it through even without focus.
      bolLoad = True
      Me.cbValue.Checked = value
      bolLoad = False
    End Set
  End Property

  <Category("WfpControlLib-CheckEdit"), DefaultValue(-1)>
  Property ValueRadioGroupIndex() As Integer
    Get
      Return Me.cbValue.Properties.RadioGroupIndex
    End Get
    Set(value As Integer)
      Me.cbValue.Properties.RadioGroupIndex = value
      ' -1 means no radio group, so the control is drawn as a toggle; any other index draws a
      ' radio button.
      If value = -1 Then
        Me.cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgToggle1
      Else
        Me.cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgRadio1
      End If

    End Set
  End Property

  ''' <summary>
  ''' Set only while ValueChecked writes or while CheckedChanged reverts a user click.
  ''' </summary>
  Dim bolPressCtrl As Boolean
  Dim bolLoad As Boolean
  ''' <summary>
  ''' True only after a Tab handled by the base class, until the editor is entered or validated
  ''' again.
  ''' </summary>
  Dim _bolPressTab As Boolean = False
  Dim _ValueEnabled As Boolean = True
  Dim _ValueRequired As Boolean
  Dim _ValueLock As Boolean = False
  Dim _ValueCaption As String = "Caption"
  Dim _ValueChecked As Boolean

  Dim _ValueCancel As Boolean

  Dim _FormToolTip As ToolTipDelegate
  Dim _FormCustString As CustStringDelegate
  Dim _HelpSystem As HelpSystemDelegate
  Public Sub SetToolTipDelegate(ByVal toolTip As ToolTipDelegate) Implements IWfpControls.SetToolTipDelegate
    _FormToolTip = toolTip
  End Sub
  Public Sub SetCustStringDelegate(ByVal custString As CustStringDelegate) Implements IWfpControls.SetCustStringDelegate
    _FormCustString = custString
  End Sub
  Public Sub SetHelpSystemDelegate(ByVal custString As HelpSystemDelegate) Implements IWfpControls.SetHelpSystemDelegate
    _HelpSystem = custString
  End Sub

  Dim _ValueLocParentControlName As String = ""
  Dim _ValueLocCaptionStringId As Integer = -1
#End Region

#Region "Private Member function"

  Private Sub UpdateCaptionPosition()
    If _isInitialized AndAlso cbValue IsNot Nothing Then
      WfpControls.UpdateCaptionPosition(Me)
    End If
  End Sub

  Private Sub UpdateSizeMode()
    If _isInitialized AndAlso cbValue IsNot Nothing Then
      WfpControls.UpdateSizeMode(Me)
    End If
  End Sub

  Private Sub SetFontValue()
    If _isInitialized AndAlso cbValue IsNot Nothing Then
      ' The font helper is told whether anyone listens to ValuePressCtrl.
      Dim doubleClickEditor As Boolean = (ValuePressCtrlEvent IsNot Nothing)
      WfpControls.SetFontValue(Me, doubleClickEditor)
    End If
  End Sub

  Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
    Get
      ' The base size comes from the shared helpers, so every Wfp control starts with the same
      ' dimensions.
      Return New System.Drawing.Size(WfpControls.GetBaseWidth, WfpControls.GetBaseHeight)
    End Get
  End Property
#End Region

#Region "control events"
  Private Sub cbValue_DoubleClick(sender As Object, e As EventArgs) Handles cbValue.DoubleClick
    ' A double-click on a read-only control asks the shared helper to start editing mode.
    If (Not _ValueEnabled) Then
      WfpControls.SetPressOnBearbeiten(Me)
    End If
  End Sub

  Private Sub cbValue_Enter(sender As Object, e As EventArgs) Handles cbValue.Enter
    _bolPressTab = False
  End Sub
  Private Sub cbValue_GotFocus(sender As Object, e As EventArgs) Handles cbValue.GotFocus
    _bolPressTab = False
  End Sub
  Private Sub cbValue_CheckedChanged(sender As Object, e As EventArgs) Handles cbValue.CheckedChanged
    ' Raised for every change, including loads and reverts, so a reverted click raises it twice.
    RaiseEvent ValueEditChanged()
    If Not bolLoad Then
      ' Example: the user clicks while ValueEnabled is False, so Checked goes from False to True,
      ' and this flips it back to False. The handler runs again for that flip, sees bolLoad set
      ' and stops.
      If Not _ValueEnabled Then
        bolLoad = True
        Me.cbValue.Checked = Not Me.cbValue.Checked
        bolLoad = False
      Else
        If ValueChangedEvent IsNot Nothing Then
          RaiseEvent ValueChanged()
        End If
      End If
    End If
  End Sub

  Protected Overrides Function ProcessTabKey(ByVal forward As Boolean) As Boolean
    ' A ValuePressTab listener takes over the key completely and the normal focus move is skipped;
    ' otherwise the move happens and the flag is set for the Validating handler.
    If ValuePressTabEvent IsNot Nothing Then

      RaiseEvent ValuePressTab(forward)
      ProcessTabKey = True

    Else

      ProcessTabKey = MyBase.ProcessTabKey(forward)
      _bolPressTab = True

    End If
  End Function
  Private Sub cbValue_Validating(sender As Object, e As CancelEventArgs) Handles cbValue.Validating
    If _bolPressTab Then
      ' After a normal Tab away from this editor, focus is handed to the save target.
      WfpControls.SetFocusOnSpeichern(Me)
      _bolPressTab = False
    End If
  End Sub
  Private Sub cbValue_KeyDown(sender As Object, e As KeyEventArgs) Handles cbValue.KeyDown
    Select Case e.KeyValue
      Case Keys.Enter
        ' Enter is swallowed when the control is locked or disabled; otherwise it moves on like
        ' Tab.
        If (_ValueLock Or Not _ValueEnabled) Then
          e.Handled = True
        Else
          SendKeys.Send("{TAB}")
        End If
    End Select
  End Sub

  Private Sub cbValue_EditValueChanging(sender As Object, e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles cbValue.EditValueChanging
    ' Radio behaviour only applies to a group index other than -1, and only when a box is being
    ' switched on.
    If cbValue.Properties.RadioGroupIndex <> -1 Then
      If e.NewValue = True Then
        ' A switch-on is only allowed from a ValueChecked write or a user action on the focused
        ' editor; anything else is cancelled.
        If bolLoad OrElse cbValue.Focused Then
          If _ValueEnabled Then
            ' Sibling WfpCheckEdit controls with the same group index are searched in the
            ' grandparent container of the inner editor. Each one that is checked is cleared
            ' through ValueChecked, which counts as a load, so those siblings raise no
            ' ValueChanged. When ValueEnabled is False the siblings stay untouched, and
            ' CheckedChanged later undoes this change.
            For Each c As Control In cbValue.Parent.Parent.Controls
              If TypeOf c Is WfpCheckEdit AndAlso DirectCast(c, WfpCheckEdit).ValueRadioGroupIndex = Me.cbValue.Properties.RadioGroupIndex AndAlso DirectCast(c, WfpCheckEdit).Name <> sender.name AndAlso DirectCast(c, WfpCheckEdit).ValueChecked Then
                DirectCast(c, WfpCheckEdit).ValueChecked = False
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
    ' Undoes any outside change to the editor's TabStop, so only ValueLock decides it.
    Me.cbValue.TabStop = Not _ValueLock
  End Sub

  ''' <summary>
  ''' Backs ValueCustomWidth; 0 is the default and nothing checks the range here.
  ''' </summary>
  Dim _valueCustomWidth As Integer = 0


#End Region

End Class
