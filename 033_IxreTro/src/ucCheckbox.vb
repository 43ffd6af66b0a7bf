Option Explicit On

''' <summary>
''' ucCheckbox is designed to be used in Windows Form Application
''' </summary>
''' <remarks></remarks>
<System.ComponentModel.Designer(GetType(ucCheckboxDesigner)), System.ComponentModel.DefaultEvent("ValueChanged")> Partial Public Class ucCheckbox
   Inherits DevExpress.XtraEditors.XtraUserControl 'System.Windows.Forms.UserControl

   'public events
   Public Event ValueChanged()
   Public Event ValuePressTab(ByVal forward As Boolean)

   Public Sub ShowFormToolTip(ByVal compare As FormToolTip)
      _FormToolTip = compare
   End Sub
   Public Sub ShowFormCustString(ByVal compare As FormCustString)
      _FormCustString = compare
   End Sub
   Public Delegate Function FormToolTip(ByVal valueName As String, ByVal form As String) As Boolean
   Public Delegate Function FormCustString(ByVal Ctrl As Object, ByVal valueName As String, ByVal form As String) As Boolean

   'public properties
   <ComponentModel.DefaultValue("")> _
   <System.ComponentModel.Browsable(False)> _
   Public WriteOnly Property ValueSuperTip() As DevExpress.Utils.SuperToolTip
      Set(ByVal Value As DevExpress.Utils.SuperToolTip)
         ' The same super tooltip shows on the caption and on the box.
         Me.lbHeader.SuperTip = Value
         Me.cbValue.SuperTip = Value
      End Set
   End Property
   ''' <summary>
   ''' Get / Set caption of control
   ''' </summary>
   ''' <value>caption as string value</value>
   ''' <returns>caption as string value</returns>
   ''' <remarks>if not set, caption will be empty</remarks>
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
   ''' Get / Set property to lock / unlock value
   ''' </summary>
   ''' <value>true/false variable to lock / unlock value control</value>
   ''' <returns>true/false variable lock/ unlock value</returns>
   ''' <remarks>if not set, value is unlocked (false value)</remarks>
   <System.ComponentModel.DefaultValue(False)> _
   Public Property ValueLock() As Boolean
      Get
         Return _ValueLock
      End Get
      Set(ByVal Value As Boolean)
         _ValueLock = Value
         'The control object and the parent of that is none the same
         DirectCast(cbValue.Parent, ucCheckbox).TabStop = Not Value
         cbValue.TabStop = Not Value
         'To enable and disable the control this have a different performance te performance from the read only
         cbValue.Enabled = Not Value
         SetSizeValue()
      End Set
   End Property
   ''' <summary>
   ''' Set caption tooltip
   ''' </summary>
   ''' <value>text of tooltip as string value</value>
   ''' <remarks>if not set, value is empty</remarks>
   <System.ComponentModel.DefaultValue("")> _
   Public Property ValueCaptionToolTip() As String
      Get
         Return lbHeader.ToolTip
      End Get
      Set(ByVal Value As String)
         lbHeader.ToolTip = Value
      End Set
   End Property
   ''' <summary>
   ''' Get / Set property to align caption on the left or right of value
   ''' </summary>
   ''' <value>true/false - control design first caption then value / first caption then value</value>
   ''' <returns>true/false - first caption then value / first caption then value</returns>
   ''' <remarks>if not set, caption is on the left of control value</remarks>
   <System.ComponentModel.DefaultValue(False)> _
   Public Property ValueAlignRight() As Boolean
      Get
         Return _ValueAlignRight
      End Get
      Set(ByVal Value As Boolean)
         If Value Then
         Else
         End If
         _ValueAlignRight = Value
         SetSizeValue()
      End Set
   End Property
   ''' <summary>
   ''' Get / Set property to set checkvalue
   ''' </summary>
   ''' <value>true/false variable to set checked value as bool</value>
   ''' <returns>true/false variable checked value as bool</returns>
   ''' <remarks>if not set, value is unchecked (false value)</remarks>
   <System.ComponentModel.DefaultValue(False)> _
   Public Property ValueChecked() As Boolean
      Get
         Return cbValue.Checked
      End Get
      Set(ByVal Value As Boolean)
         ' bolLoad marks the change as coming from code. It suppresses ValueChanged and the
         ' read-only revert, and it lets a radio check through.
         bolLoad = True
         cbValue.Checked = Value
         bolLoad = False
      End Set
   End Property
   ''' <summary>
   ''' Get / Set property/ unlock value
   ''' </summary>
   ''' <value>value as int - default 100 - min 100 - max depending on the size of the control</value>
   ''' <returns>value as int - default 100 - min 100 - max depending on the size of the control</returns>
   ''' <remarks>if not set, value of zoom is 100</remarks>
   <System.ComponentModel.DefaultValue(100)> _
   Public Property ValueZoom() As Integer
      Get
         Return _ValueZoom
      End Get
      Set(ByVal Value As Integer)
         ' A zoom of 60 or less, where the scaled height is no longer positive, falls back to 100.
         _ValueZoom = CInt(IIf(Value <= 60, 100, Value))
         SetSizeValue()
      End Set
   End Property
   ''' <summary>
   ''' Get / Set property to view the check box length
   ''' </summary>
   ''' <value>value as bool - True ( in this case the checkbox will have a fix lenght of 340), False to set the minimal lenght</value>
   ''' <returns>value as bool - True ( in this case the checkbox will have a fix lenght of 340), False to set the minimal lenght</returns>
   ''' <remarks>if not set, default lenght is set to 340</remarks>
   <System.ComponentModel.DefaultValue(True)> _
   Public Property ValueLongVisible() As Boolean
      Get
         Return _ValueLongVisible
      End Get
      Set(ByVal Value As Boolean)
         _ValueLongVisible = Value
         SetSizeValue()
      End Set
   End Property
   ''' <summary>
   ''' Get / Set property to enable/disable checkbox value
   ''' </summary>
   ''' <value>True/False - Enable or disable value of checkbox control</value>
   ''' <returns>True/False - Enabled or disabled value of checkbox controly</returns>
   ''' <remarks>if not set, value is enabled (true value)</remarks>
   <System.ComponentModel.DefaultValue(True)> _
   <System.ComponentModel.Browsable(False)> _
   Public Property ValueEnabled() As Boolean
      Get
         Return _ValueEnabled
      End Get
      Set(ByVal Value As Boolean)
         _ValueEnabled = Value
      End Set
   End Property
   ''' <summary>
   ''' Get / Set property to set RadioGroupIndex of Checkedit properties
   ''' </summary>
   ''' <value>RadioGroupIndex - int value of CheckEdit Properties</value>
   ''' <returns>RadioGroupIndex - int value of CheckEdit Properties</returns>
   ''' <remarks>if not set, default value is -1</remarks>
   <ComponentModel.DefaultValue(-1)> _
   Public Property ValueRadioGroupIndex() As Integer
      Get
         Return cbValue.Properties.RadioGroupIndex
      End Get
      Set(ByVal Value As Integer)
         ' At any zoom other than 100 this value is silently dropped, because the glyph is then
         ' drawn from pictures. Set the group index while ValueZoom is still 100.
         If _ValueZoom <> 100 Then Exit Property

         cbValue.Properties.RadioGroupIndex = Value
         If Value <> -1 Then
            ' A group index other than -1 switches the glyph to a radio button.
            cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgRadio1
         Else
            cbValue.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgCheckBox1
         End If
      End Set
   End Property
   Private Sub cbValue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbValue.DoubleClick
      ' Double click only acts when the control is read-only (ValueEnabled False). It then asks
      ' the ribbon for edit mode.
      If _ValueEnabled = True Then Exit Sub
      SetPressOnBearbeiten()
   End Sub
   Private Sub SetPressOnBearbeiten()
      Dim rif As DevExpress.XtraBars.Ribbon.RibbonBarItems
      rif = Nothing

      ' Only the listed product names look for the ribbon. Every other product does nothing.
      Select Case Application.ProductName
         Case "VallevelPro NG"
         Case "ObneZoSN"
         Case "ObneZoHBF"
         Case "ObneZoBB"
         Case "ObneZoMV"
         Case "VallevelPro NG PHA"
         Case "MidetorGenResDB"
         Case Else
            Exit Sub
      End Select

      Dim objRib As Object = MyBase.Parent.GetContainerControl
      ' Decides between searching the container's child controls for a RibbonControl and using the
      ' ribbon of the top-level form.
      If Not (objRib.GetType.BaseType.Name <> "XtraUserControl" AndAlso objRib.GetType.BaseType.Name <> "BaseWizzardPage") OrElse _
                  objRib.GetType.BaseType.Name = "RibbonForm" AndAlso Me.cbValue.TopLevelControl.GetType.BaseType.Name = "XtraForm" AndAlso Me.cbValue.TopLevelControl.Name = "F_MdiArbeitsbereich" Then
         For intR As Integer = 0 To objRib.controls.count - 1
            Dim contr As Object = objRib.controls.Item(intR)
            If contr.GetType.Name = "RibbonControl" Then
               rif = contr.manager.items
               Exit For
            End If
         Next
      Else
         objRib = Me.cbValue.TopLevelControl
         If objRib.GetType.BaseType.Name = "RibbonForm" Then
            rif = objRib.ribbon.manager.items
         ElseIf Application.ProductName = "VallevelPro NG PHA" AndAlso objRib.GetType.BaseType.Name = "XtraForm" Then
            objRib = MyBase.Parent.GetContainerControl
            If objRib.GetType.BaseType.Name = "RibbonForm" Then rif = objRib.ribbon.manager.items
         End If
      End If

      Dim ppa As DevExpress.XtraBars.Ribbon.RibbonControl
      ' Falls back to the parent ribbon. Without one, the double click does nothing.
      If rif Is Nothing Then
         ppa = ucControls.GetParentRibbon(Me)
         If Not ppa Is Nothing Then rif = ppa.Manager.Items
         If rif Is Nothing Then Exit Sub
      End If

      For intR As Integer = 0 To rif.count - 1
         If rif.Item(intR).Name = "bbiBearbeiten" Then
            rif.Item(intR).PerformClick()
            'after sendclick the bearbeiten menu is disabled only for ONE CLICK (from the return check of Isformndern) the object can be readonly.
            ' If there was not a succeful click, we cannot do nothing, so we don't focus on the value
            If rif.Item(intR).Enabled = False Then
               ' BeginInvoke delays the focus until the click handling has finished. Focus is only
               ' given when the control has become editable.
               If _ValueEnabled = True And _ValueLock = False Then objRib.BeginInvoke(New Action(Sub() Me.cbValue.Focus()))
               Exit For
            End If
         End If
      Next intR
   End Sub
   Private Sub cbValue_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbValue.Enter
      bolPressTab = False
   End Sub
   Private Sub cbValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbValue.GotFocus
      bolPressTab = False
   End Sub
   Private Sub cbValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbValue.CheckedChanged
      If bolLoad Then Exit Sub

      ' When read-only, a user toggle is reverted at once. bolLoad stops this handler from running
      ' again on the revert.
      If _ValueEnabled = False Then
         bolLoad = True
         cbValue.Checked = Not cbValue.Checked

         bolLoad = False
         Exit Sub
      End If

      ' ValueChangedEvent is the hidden handler list of ValueChanged, and cbValue.Parent is this
      ' control. The event is only raised when someone has subscribed.
      If DirectCast(Me.cbValue.Parent, ucCheckbox).ValueChangedEvent Is Nothing Then Exit Sub
      RaiseEvent ValueChanged()
   End Sub
   ''' <summary>
   ''' Get / Set property to show no caption of value
   ''' </summary>
   ''' <value>true/false variable to show no caption of value</value>
   ''' <returns>true/false variable for no caption display</returns>
   ''' <remarks>if not set, there will be caption </remarks>
   <System.ComponentModel.DefaultValue(False)> _
   Public Property ValueNoCaption() As Boolean
      Get
         Return _ValueNoCaption
      End Get
      Set(ByVal Value As Boolean)
         _ValueNoCaption = Value
         ' Setting ValueNoCaption always forces ValueAlignRight on, which also re-runs
         ' SetSizeValue. Turning ValueNoCaption off leaves ValueAlignRight on.
         ValueAlignRight = True
      End Set
   End Property
  Private _ValueAlignRight As Boolean
  Private _ValueLongVisible As Boolean = True
  Private _ValueNoCaption As Boolean
  Private _ValueLock As Boolean
  Private _ValueEnabled As Boolean = True
  Private _ValueZoom As Integer = 100
  Private bolLoad As Boolean
  Private bolPressTab As Boolean = False
  Private _FormToolTip As FormToolTip
  Private _FormCustString As FormCustString

  Private Sub SetSizeValue()
    ' Height grows 2.5 times faster than the zoom. For example, zoom 120 gives 20 * (1 + 2.5 *
    ' 0.2) = 30 pixels, and zoom 100 gives 20. A ValueZoom of zero or less is turned into 100.
    Me.Height = CInt(20 * (1 + 2.5 * (_ValueZoom - 100) / 100))
    If _ValueNoCaption Then
      ' With no caption the control is a square of the glyph height.
      Me.Width = Me.Height
      Me.lbHeader.Width = 0
    Else
      If _ValueLongVisible = False Then
        ' Short width is the label part plus the glyph part. For example, zoom 120 gives 100 *
        ' 1.27 + 70 * 1.2 = 211.
        Me.Width = CInt(100 * (1 + 1.35 * (_ValueZoom - 100) / 100) + 70 * (1 + (_ValueZoom - 100) / 100))
      Else
        ' Long width scales linearly with the zoom. For example, zoom 120 gives 408.
        Me.Width = CInt(340 * (1 + (_ValueZoom - 100) / 100))
      End If
      ' The label is 100 wide, or 300 when aligned right, and both are scaled by 1.35 per zoom
      ' step. For example, zoom 120 gives 127 or 381.
      Me.lbHeader.Width = CInt(IIf(_ValueAlignRight = False, 100, 300) * (1 + 1.35 * (_ValueZoom - 100) / 100))
      ' The label sits 5 pixels down, so it is 5 pixels shorter than the control.
      Me.lbHeader.Height = Me.Height - 5
      ' Font size 8.25 grows 1.3 times with the zoom. For example, zoom 120 gives about 10.4.
      Me.lbHeader.Font = New System.Drawing.Font(Me.lbHeader.Font.Name, CSng(8.25 * (1 + 1.3 * (_ValueZoom - 100) / 100)))
      ucControls.SetRequiredFontStyle(lbHeader, False)
    End If
    If _ValueZoom = 100 Then
      Me.cbValue.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
      Me.cbValue.Properties.PictureChecked = Nothing
      Me.cbValue.Properties.PictureChecked = Nothing
      Me.cbValue.Width = CInt(16 + (IIf(_ValueAlignRight, 2, 2)))
    Else
      Dim img As System.Drawing.Image = icCheckBox.Images("unchecked")
      ' The pictures are scaled so their height equals the control height. For example, zoom 120
      ' gives 30 / 225 ≈ 0.133, which makes a 30x30 bitmap.
      Dim scal As Double = CDbl(Me.Height) / CDbl(img.Height)
      Dim oImg As System.Drawing.Image = ResizeImage(img, CSng(scal))
      Me.cbValue.Properties.PictureUnchecked = oImg
      Me.cbValue.Properties.PictureChecked = ResizeImage(icCheckBox.Images("checked"), CSng(scal))
      Me.cbValue.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
      Me.cbValue.Width = oImg.Width
    End If
    ' When aligned right, the label starts after the square glyph area, which is Height pixels
    ' wide.
    Me.lbHeader.Left = CInt(IIf(_ValueAlignRight = False, 0, Me.Height))
    Me.cbValue.Height = Me.Height
    If _ValueNoCaption Then
      Me.cbValue.Left = -1
    Else
      If _ValueAlignRight Then
        Me.cbValue.Left = -2
      Else
        ' The glyph overlaps the label end by 2 pixels.
        Me.cbValue.Left = Me.lbHeader.Width - 2
      End If
    End If
  End Sub

  Public Shared Function ResizeImage(ByVal pImage As System.Drawing.Image, ByVal pScaleFactor As Single) As System.Drawing.Image
    Dim iImage As New Bitmap(pImage)
    Dim oImage As New Bitmap(CInt(iImage.Width * pScaleFactor), CInt(iImage.Height * pScaleFactor))
    Dim Graphic As Graphics = Graphics.FromImage(oImage)
    ' The picture is drawn 4 pixels smaller than the bitmap, leaving a blank strip at the right
    ' and bottom. A 30x30 bitmap gets a 26x26 picture.
    Graphic.DrawImage(iImage, 0, 0, oImage.Width - 4, oImage.Height - 4)
    Graphic.Dispose()
    iImage.Dispose()
    ResizeImage = oImage
  End Function

  ''' <summary>
  ''' If ValuePressTab has subscribers, the consumer handles Tab and normal focus navigation does
  ''' not run.
  ''' </summary>
  Protected Overrides Function ProcessTabKey(ByVal pForward As Boolean) As Boolean
     If Not DirectCast(Me.cbValue.Parent, ucCheckbox).ValuePressTabEvent Is Nothing Then
        RaiseEvent ValuePressTab(pForward)
        Return True
     Else
        ProcessTabKey = MyBase.ProcessTabKey(pForward)
        ' This flag is read by cbValue_Validating and cleared again whenever cbValue is entered or
        ' gets focus.
        bolPressTab = True
     End If
  End Function
  ''' <summary>
  ''' Walks the nested ActiveControl chain down to the innermost control. If that is one of the
  ''' listed input controls, focus stays where it is. Otherwise the first enabled bSpeichern found
  ''' gets focus.
  ''' </summary>
  Private Sub SetFocusOnSpeichern(ByRef pForm As Object)
    If pForm.Controls.Find("bSpeichern", True).Length = 0 Then Exit Sub
    If pForm.Controls.Find("bSpeichern", True)(0).Enabled = False Then Exit Sub
    Dim BevForm As Object = pForm.ActiveControl
    While True
      ' Stops when a link in the chain has no ActiveControl property.
      If BevForm.GetType.GetProperty("ActiveControl") Is Nothing Then Exit Sub
      If IsNothing(BevForm.activecontrol) Then Exit While
      BevForm = BevForm.activecontrol
    End While
    Select Case BevForm.GetType.Name
      Case "ucRTF", "ucDate", "ucNumber", "ucHelp", "ucText", "ucCheckbox", "ucPathChooser"
        Exit Sub
      Case "ucRTFRLP", "ucDateGALBEVIK", "ucNumberGALBEVIK", "ucHelpGALBEVIK", "ucTextGALBEVIK", "ucCheckboxGALBEVIK"
        Exit Sub
      Case Else
    End Select
    pForm.Controls.Find("bSpeichern", True)(0).Focus()
  End Sub

   Private Sub cbValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cbValue.Validating
      If bolPressTab Then
         SetFocusOnSpeichern(cbValue.TopLevelControl)
         bolPressTab = False
      End If
   End Sub
   Private Sub ucCheckbox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
      'je nach Bedarf die Anzeige aktualisieren
      SetSizeValue()
   End Sub
#Region " Windows Form Designer generated code "

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()
      ' Every branch ends by calling ExtendWithContextMenu exactly once.
      Select Case Application.ProductName
         Case "ObneZoSN"
            ExtendWithContextMenu()
            Exit Sub
         Case "ObneZoBB"
            ExtendWithContextMenu()
            Exit Sub
      End Select

      ExtendWithContextMenu()
   End Sub
   Public Sub ExtendWithContextMenu()
      Dim mnu As New System.Windows.Forms.ContextMenuStrip
      Dim cls As New IxreTro.C_LocStrings
      '' mnu aktualisieren
      mnu.Items.Add(New ToolStripMenuItem With {.Text = cls.GetString("CUT"), .Name = "CUT"})
      mnu.Items.Add(New ToolStripMenuItem With {.Text = cls.GetString("COPY"), .Name = "COPY"})
      mnu.Items.Add(New ToolStripMenuItem With {.Text = cls.GetString("PASTE"), .Name = "PASTE"})
      mnu.Items.Add(New ToolStripMenuItem With {.Text = cls.GetString("TOOLTIP"), .Name = "TOOLTIP"})
      mnu.Items.Add(New ToolStripMenuItem With {.Text = cls.GetString("CUST_STRING"), .Name = "CUST_STRING"})
      Select Case Application.ProductName
         Case "ObneZoNRW"
            mnu.RenderMode = System.Windows.Forms.ToolStripRenderMode.[System]
         Case Else
      End Select
      AddHandler mnu.Opening, AddressOf ContextMenuOpening
      AddHandler mnu.ItemClicked, AddressOf ClickHandler
      ' One menu is shared by label and checkbox, so ContextMenuOpening works through the label's
      ' menu for both.
      lbHeader.ContextMenuStrip = mnu
      cbValue.ContextMenuStrip = mnu

   End Sub
  Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
    Select Case e.ClickedItem.Name
      ' SendKeys goes to whichever control has focus.
      Case "CUT" : SendKeys.Send("^(x)")
      Case "COPY" : SendKeys.Send("^(c)")
      Case "PASTE" : SendKeys.Send("^(v)")
      ' This entry is only visible when ShowFormToolTip has supplied a delegate.
      Case "TOOLTIP" : _FormToolTip.Invoke(Me.Name, ucControls.GetParentFormName(Me))
      Case "CUST_STRING" : _FormCustString.Invoke(Me, Me.Name, ucControls.GetParentFormName(Me))
    End Select
  End Sub
  Public Sub ContextMenuOpening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    ' Cut, copy and paste are always hidden. Only the tooltip and custom-text entries can be
    ' shown.
    lbHeader.ContextMenuStrip.Items(0).Visible = False
    lbHeader.ContextMenuStrip.Items(1).Visible = False
    lbHeader.ContextMenuStrip.Items(2).Visible = False
    lbHeader.ContextMenuStrip.Items("TOOLTIP").Visible = Not IsNothing(_FormToolTip)
    lbHeader.ContextMenuStrip.Items("CUST_STRING").Visible = Not IsNothing(_FormCustString)
    ' The menu does not open at all when neither delegate has been given.
    If IsNothing(_FormToolTip) AndAlso IsNothing(_FormCustString) Then e.Cancel = True
  End Sub

#End Region
  ''' <summary>
  ''' In radio mode a check is only accepted when set from code (bolLoad) or on the focused editor.
  ''' Any other attempt is cancelled.
  ''' </summary>
  Private Sub cbValue_EditValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ChangingEventArgs) Handles cbValue.EditValueChanging
    If cbValue.Properties.RadioGroupIndex <> -1 Then
      If e.NewValue = True Then
        If bolLoad OrElse sender.focused Then
          ' When read-only, siblings stay as they are and the change is not cancelled here.
          ' cbValue_CheckedChanged then reverts it.
          If _ValueEnabled = False Then Exit Sub
          ' Siblings are searched in the container that holds this control. They are unchecked
          ' through ValueChecked, so bolLoad suppresses their ValueChanged, and their own
          ' unchecking is not handled here because NewValue is False.
          For Each ctr As Windows.Forms.Control In cbValue.Parent.Parent.Controls
            If ctr.GetType.Name = "ucCheckbox" Then
              Dim cc As IxreTro.ucCheckbox = CType(ctr, IxreTro.ucCheckbox)
              If cc.ValueRadioGroupIndex = cbValue.Properties.RadioGroupIndex AndAlso cc.Name <> sender.name AndAlso cc.ValueChecked Then
                cc.ValueChecked = False
              End If
            End If
          Next
        Else
          e.Cancel = True
        End If
      End If
    End If
  End Sub

   ''' <summary>
   ''' Keeps cbValue.TabStop tied to the lock, whatever else changes it.
   ''' </summary>
   Private Sub cbValue_TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbValue.TabStopChanged
      sender.TabStop = Not _ValueLock
   End Sub
End Class
