<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAufgabeNGList
  Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Component Designer generated code "

  'UserControl overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAufgabeNGList))
    Me.headerPane = New DevExpress.Utils.Layout.TablePanel()
    Me.lblCount = New DevExpress.XtraEditors.LabelControl()
    Me.btnNew = New DevExpress.XtraEditors.SimpleButton()
    Me.titleLabel = New DevExpress.XtraEditors.LabelControl()
    Me.filterPane = New DevExpress.Utils.Layout.TablePanel()
    Me.ddbPriority = New DevExpress.XtraEditors.DropDownButton()
    Me.pmPriority = New DevExpress.XtraBars.PopupMenu(Me.components)
    Me.barManager = New DevExpress.XtraBars.BarManager(Me.components)
    Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
    Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
    Me.ddbStatus = New DevExpress.XtraEditors.DropDownButton()
    Me.pmStatus = New DevExpress.XtraBars.PopupMenu(Me.components)
    Me.onbFilter = New DevExpress.XtraBars.Navigation.OfficeNavigationBar()
    Me.nbiAlle = New DevExpress.XtraBars.Navigation.NavigationBarItem()
    Me.nbiMine = New DevExpress.XtraBars.Navigation.NavigationBarItem()
    Me.nbiCreated = New DevExpress.XtraBars.Navigation.NavigationBarItem()
    Me.pnlView = New DevExpress.XtraEditors.PanelControl()
    Me.footerPane = New DevExpress.Utils.Layout.TablePanel()
    Me.onbView = New DevExpress.XtraBars.Navigation.OfficeNavigationBar()
    Me.nbiViewList = New DevExpress.XtraBars.Navigation.NavigationBarItem()
    Me.nbiViewStatus = New DevExpress.XtraBars.Navigation.NavigationBarItem()
    Me.nbiViewPriority = New DevExpress.XtraBars.Navigation.NavigationBarItem()
    CType(Me.headerPane, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.headerPane.SuspendLayout()
    CType(Me.filterPane, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.filterPane.SuspendLayout()
    CType(Me.pmPriority, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.barManager, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pmStatus, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.onbFilter, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.pnlView, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.footerPane, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.footerPane.SuspendLayout()
    CType(Me.onbView, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'headerPane
    '
    Me.headerPane.AutoSize = True
    Me.headerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!)})
    Me.headerPane.Controls.Add(Me.lblCount)
    Me.headerPane.Controls.Add(Me.btnNew)
    Me.headerPane.Controls.Add(Me.titleLabel)
    Me.headerPane.Dock = System.Windows.Forms.DockStyle.Top
    Me.headerPane.Location = New System.Drawing.Point(24, 12)
    Me.headerPane.Margin = New System.Windows.Forms.Padding(0)
    Me.headerPane.Name = "headerPane"
    Me.headerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!)})
    Me.headerPane.Size = New System.Drawing.Size(852, 38)
    Me.headerPane.TabIndex = 0
    '
    'lblCount
    '
    Me.lblCount.Appearance.FontSizeDelta = 1
    Me.lblCount.Appearance.Options.UseFont = True
    Me.lblCount.Appearance.Options.UseTextOptions = True
    Me.lblCount.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
    Me.lblCount.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
    Me.headerPane.SetColumn(Me.lblCount, 1)
    Me.lblCount.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lblCount.Location = New System.Drawing.Point(105, 0)
    Me.lblCount.Margin = New System.Windows.Forms.Padding(0)
    Me.lblCount.Name = "lblCount"
    Me.lblCount.Padding = New System.Windows.Forms.Padding(12, 4, 0, 0)
    Me.headerPane.SetRow(Me.lblCount, 0)
    Me.lblCount.Size = New System.Drawing.Size(709, 38)
    Me.lblCount.TabIndex = 2
    Me.lblCount.Text = "0"
    '
    'btnNew
    '
    Me.btnNew.AllowFocus = False
    Me.btnNew.AutoSize = True
    Me.headerPane.SetColumn(Me.btnNew, 2)
    Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
    Me.btnNew.ImageOptions.SvgImage = CType(resources.GetObject("btnNew.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
    Me.btnNew.Location = New System.Drawing.Point(814, 0)
    Me.btnNew.Margin = New System.Windows.Forms.Padding(0)
    Me.btnNew.Name = "btnNew"
    Me.btnNew.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
    Me.headerPane.SetRow(Me.btnNew, 0)
    Me.btnNew.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.[False]
    Me.btnNew.Size = New System.Drawing.Size(38, 38)
    Me.btnNew.TabIndex = 1
    '
    'titleLabel
    '
    Me.titleLabel.Appearance.FontSizeDelta = 4
    Me.titleLabel.Appearance.Options.UseFont = True
    Me.titleLabel.Appearance.Options.UseTextOptions = True
    Me.titleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
    Me.titleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
    Me.headerPane.SetColumn(Me.titleLabel, 0)
    Me.titleLabel.Dock = System.Windows.Forms.DockStyle.Fill
    Me.titleLabel.Location = New System.Drawing.Point(0, 0)
    Me.titleLabel.Margin = New System.Windows.Forms.Padding(0)
    Me.titleLabel.Name = "titleLabel"
    Me.headerPane.SetRow(Me.titleLabel, 0)
    Me.titleLabel.Size = New System.Drawing.Size(105, 38)
    Me.titleLabel.TabIndex = 0
    Me.titleLabel.Text = "Aufgabenliste$"
    '
    'filterPane
    '
    Me.filterPane.AutoSize = True
    Me.filterPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!)})
    Me.filterPane.Controls.Add(Me.ddbPriority)
    Me.filterPane.Controls.Add(Me.ddbStatus)
    Me.filterPane.Controls.Add(Me.onbFilter)
    Me.filterPane.Dock = System.Windows.Forms.DockStyle.Top
    Me.filterPane.Location = New System.Drawing.Point(24, 50)
    Me.filterPane.Margin = New System.Windows.Forms.Padding(0)
    Me.filterPane.Name = "filterPane"
    Me.filterPane.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
    Me.filterPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!)})
    Me.filterPane.Size = New System.Drawing.Size(852, 72)
    Me.filterPane.TabIndex = 1
    '
    'ddbPriority
    '
    Me.ddbPriority.AllowFocus = False
    Me.ddbPriority.Appearance.FontSizeDelta = 1
    Me.ddbPriority.Appearance.Options.UseFont = True
    Me.ddbPriority.AutoSize = True
    Me.ddbPriority.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.filterPane.SetColumn(Me.ddbPriority, 2)
    Me.ddbPriority.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ddbPriority.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
    Me.ddbPriority.DropDownControl = Me.pmPriority
    Me.ddbPriority.Location = New System.Drawing.Point(787, 4)
    Me.ddbPriority.Margin = New System.Windows.Forms.Padding(0)
    Me.ddbPriority.MenuManager = Me.barManager
    Me.ddbPriority.Name = "ddbPriority"
    Me.filterPane.SetRow(Me.ddbPriority, 0)
    Me.ddbPriority.Size = New System.Drawing.Size(65, 64)
    Me.ddbPriority.TabIndex = 2
    Me.ddbPriority.Text = "Priorität$"
    '
    'pmPriority
    '
    Me.pmPriority.Manager = Me.barManager
    Me.pmPriority.Name = "pmPriority"
    '
    'barManager
    '
    Me.barManager.DockControls.Add(Me.barDockControlTop)
    Me.barManager.DockControls.Add(Me.barDockControlBottom)
    Me.barManager.DockControls.Add(Me.barDockControlLeft)
    Me.barManager.DockControls.Add(Me.barDockControlRight)
    Me.barManager.Form = Me
    '
    'barDockControlTop
    '
    Me.barDockControlTop.CausesValidation = False
    Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.barDockControlTop.Location = New System.Drawing.Point(24, 12)
    Me.barDockControlTop.Manager = Me.barManager
    Me.barDockControlTop.Size = New System.Drawing.Size(852, 0)
    '
    'barDockControlBottom
    '
    Me.barDockControlBottom.CausesValidation = False
    Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.barDockControlBottom.Location = New System.Drawing.Point(24, 588)
    Me.barDockControlBottom.Manager = Me.barManager
    Me.barDockControlBottom.Size = New System.Drawing.Size(852, 0)
    '
    'barDockControlLeft
    '
    Me.barDockControlLeft.CausesValidation = False
    Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
    Me.barDockControlLeft.Location = New System.Drawing.Point(24, 12)
    Me.barDockControlLeft.Manager = Me.barManager
    Me.barDockControlLeft.Size = New System.Drawing.Size(0, 576)
    '
    'barDockControlRight
    '
    Me.barDockControlRight.CausesValidation = False
    Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
    Me.barDockControlRight.Location = New System.Drawing.Point(876, 12)
    Me.barDockControlRight.Manager = Me.barManager
    Me.barDockControlRight.Size = New System.Drawing.Size(0, 576)
    '
    'ddbStatus
    '
    Me.ddbStatus.AllowFocus = False
    Me.ddbStatus.Appearance.FontSizeDelta = 1
    Me.ddbStatus.Appearance.Options.UseFont = True
    Me.ddbStatus.AutoSize = True
    Me.ddbStatus.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.filterPane.SetColumn(Me.ddbStatus, 1)
    Me.ddbStatus.Dock = System.Windows.Forms.DockStyle.Fill
    Me.ddbStatus.DropDownArrowStyle = DevExpress.XtraEditors.DropDownArrowStyle.Hide
    Me.ddbStatus.DropDownControl = Me.pmStatus
    Me.ddbStatus.Location = New System.Drawing.Point(717, 4)
    Me.ddbStatus.Margin = New System.Windows.Forms.Padding(0, 0, 12, 0)
    Me.ddbStatus.MenuManager = Me.barManager
    Me.ddbStatus.Name = "ddbStatus"
    Me.filterPane.SetRow(Me.ddbStatus, 0)
    Me.ddbStatus.Size = New System.Drawing.Size(58, 64)
    Me.ddbStatus.TabIndex = 1
    Me.ddbStatus.Text = "Status$"
    '
    'pmStatus
    '
    Me.pmStatus.Manager = Me.barManager
    Me.pmStatus.Name = "pmStatus"
    '
    'onbFilter
    '
    Me.onbFilter.AnimateItemPressing = False
    Me.onbFilter.AppearanceItem.Normal.FontSizeDelta = 2
    Me.onbFilter.AppearanceItem.Normal.Options.UseFont = True
    Me.onbFilter.AutoSize = False
    Me.onbFilter.BackColor = System.Drawing.Color.Transparent
    Me.filterPane.SetColumn(Me.onbFilter, 0)
    Me.onbFilter.CustomizationButtonVisibility = DevExpress.XtraBars.Navigation.CustomizationButtonVisibility.Hidden
    Me.onbFilter.Dock = System.Windows.Forms.DockStyle.Fill
    Me.onbFilter.Items.AddRange(New DevExpress.XtraBars.Navigation.NavigationBarItem() {Me.nbiAlle, Me.nbiMine, Me.nbiCreated})
    Me.onbFilter.Location = New System.Drawing.Point(0, 4)
    Me.onbFilter.Margin = New System.Windows.Forms.Padding(0)
    Me.onbFilter.Name = "onbFilter"
    Me.filterPane.SetRow(Me.onbFilter, 0)
    Me.onbFilter.SelectedItem = Me.nbiAlle
    Me.onbFilter.Size = New System.Drawing.Size(717, 64)
    Me.onbFilter.TabIndex = 0
    Me.onbFilter.ViewMode = DevExpress.XtraBars.Navigation.OfficeNavigationBarViewMode.ButtonGroup
    '
    'nbiAlle
    '
    Me.nbiAlle.Name = "nbiAlle"
    Me.nbiAlle.Text = "Alle$"
    '
    'nbiMine
    '
    Me.nbiMine.Name = "nbiMine"
    Me.nbiMine.Text = "Mir zugeordnet$"
    '
    'nbiCreated
    '
    Me.nbiCreated.Name = "nbiCreated"
    Me.nbiCreated.Text = "Von mir erstellt$"
    '
    'pnlView
    '
    Me.pnlView.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
    Me.pnlView.Dock = System.Windows.Forms.DockStyle.Fill
    Me.pnlView.Location = New System.Drawing.Point(24, 142)
    Me.pnlView.Margin = New System.Windows.Forms.Padding(0)
    Me.pnlView.Name = "pnlView"
    Me.pnlView.Padding = New System.Windows.Forms.Padding(0, 8, 0, 0)
    Me.pnlView.Size = New System.Drawing.Size(852, 392)
    Me.pnlView.TabIndex = 3
    '
    'footerPane
    '
    Me.footerPane.AutoSize = True
    Me.footerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1.0!)})
    Me.footerPane.Controls.Add(Me.onbView)
    Me.footerPane.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.footerPane.Location = New System.Drawing.Point(24, 534)
    Me.footerPane.Margin = New System.Windows.Forms.Padding(0)
    Me.footerPane.Name = "footerPane"
    Me.footerPane.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
    Me.footerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1.0!)})
    Me.footerPane.Size = New System.Drawing.Size(852, 54)
    Me.footerPane.TabIndex = 4
    '
    'onbView
    '
    Me.onbView.AnimateItemPressing = False
    Me.onbView.AutoSize = False
    Me.onbView.BackColor = System.Drawing.Color.Transparent
    Me.footerPane.SetColumn(Me.onbView, 0)
    Me.onbView.CustomizationButtonVisibility = DevExpress.XtraBars.Navigation.CustomizationButtonVisibility.Hidden
    Me.onbView.Dock = System.Windows.Forms.DockStyle.Fill
    Me.onbView.ItemImageAlignment = DevExpress.XtraBars.Navigation.ItemImageAlignment.FarCenter
    Me.onbView.Items.AddRange(New DevExpress.XtraBars.Navigation.NavigationBarItem() {Me.nbiViewList, Me.nbiViewStatus, Me.nbiViewPriority})
    Me.onbView.Location = New System.Drawing.Point(0, 4)
    Me.onbView.Margin = New System.Windows.Forms.Padding(0)
    Me.onbView.Name = "onbView"
    Me.onbView.OptionsTabView.LinePosition = DevExpress.XtraBars.Navigation.LinePosition.Top
    Me.onbView.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.footerPane.SetRow(Me.onbView, 0)
    Me.onbView.SelectedItem = Me.nbiViewList
    Me.onbView.Size = New System.Drawing.Size(852, 50)
    Me.onbView.TabIndex = 0
    Me.onbView.ViewMode = DevExpress.XtraBars.Navigation.OfficeNavigationBarViewMode.ButtonGroup
    '
    'nbiViewList
    '
    Me.nbiViewList.Name = "nbiViewList"
    Me.nbiViewList.Text = "Liste$"
    '
    'nbiViewStatus
    '
    Me.nbiViewStatus.Name = "nbiViewStatus"
    Me.nbiViewStatus.Text = "Status$"
    '
    'nbiViewPriority
    '
    Me.nbiViewPriority.Name = "nbiViewPriority"
    Me.nbiViewPriority.Text = "Priorität$"
    '
    'ucAufgabeNGList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.Controls.Add(Me.pnlView)
    Me.Controls.Add(Me.footerPane)
    Me.Controls.Add(Me.filterPane)
    Me.Controls.Add(Me.headerPane)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Name = "ucAufgabeNGList"
    Me.Padding = New System.Windows.Forms.Padding(24, 12, 24, 12)
    Me.Size = New System.Drawing.Size(900, 600)
    CType(Me.headerPane, System.ComponentModel.ISupportInitialize).EndInit()
    Me.headerPane.ResumeLayout(False)
    Me.headerPane.PerformLayout()
    CType(Me.filterPane, System.ComponentModel.ISupportInitialize).EndInit()
    Me.filterPane.ResumeLayout(False)
    Me.filterPane.PerformLayout()
    CType(Me.pmPriority, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.barManager, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pmStatus, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.onbFilter, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnlView, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.footerPane, System.ComponentModel.ISupportInitialize).EndInit()
    Me.footerPane.ResumeLayout(False)
    CType(Me.onbView, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

  Friend WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
  Friend WithEvents titleLabel As DevExpress.XtraEditors.LabelControl
  Friend WithEvents btnNew As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents filterPane As DevExpress.Utils.Layout.TablePanel
  Friend WithEvents onbFilter As DevExpress.XtraBars.Navigation.OfficeNavigationBar
  Friend WithEvents nbiAlle As DevExpress.XtraBars.Navigation.NavigationBarItem
  Friend WithEvents nbiMine As DevExpress.XtraBars.Navigation.NavigationBarItem
  Friend WithEvents nbiCreated As DevExpress.XtraBars.Navigation.NavigationBarItem
  Friend WithEvents ddbStatus As DevExpress.XtraEditors.DropDownButton
  Friend WithEvents pmStatus As DevExpress.XtraBars.PopupMenu
  Friend WithEvents ddbPriority As DevExpress.XtraEditors.DropDownButton
  Friend WithEvents pmPriority As DevExpress.XtraBars.PopupMenu
  Friend WithEvents barManager As DevExpress.XtraBars.BarManager
  Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
  Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
  Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
  Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
  Friend WithEvents pnlView As DevExpress.XtraEditors.PanelControl
  Friend WithEvents lblCount As DevExpress.XtraEditors.LabelControl
  Friend WithEvents footerPane As DevExpress.Utils.Layout.TablePanel
  Friend WithEvents onbView As DevExpress.XtraBars.Navigation.OfficeNavigationBar
  Friend WithEvents nbiViewList As DevExpress.XtraBars.Navigation.NavigationBarItem
  Friend WithEvents nbiViewStatus As DevExpress.XtraBars.Navigation.NavigationBarItem
  Friend WithEvents nbiViewPriority As DevExpress.XtraBars.Navigation.NavigationBarItem

#End Region

End Class
