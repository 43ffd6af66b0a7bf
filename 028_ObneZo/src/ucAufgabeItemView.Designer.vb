<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucAufgabeItemView
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ucAufgabeItemView))
        mvvmContext = New DevExpress.Utils.MVVM.MVVMContext(components)
        dataPane = New DevExpress.Utils.Layout.TablePanel()
        lblDescription = New DevExpress.XtraEditors.LabelControl()
        lblTitle = New DevExpress.XtraEditors.LabelControl()
        teTitle = New DevExpress.XtraEditors.TextEdit()
        aufgabeBindingSource = New BindingSource(components)
        teDescription = New DevExpress.XtraEditors.MemoEdit()
        footerPane = New DevExpress.Utils.Layout.TablePanel()
        tglCompleted = New DevExpress.XtraEditors.ToggleSwitch()
        headerPane = New DevExpress.Utils.Layout.TablePanel()
        btnBack = New DevExpress.XtraEditors.SimpleButton()
        titleLabel = New DevExpress.XtraEditors.LabelControl()
        btnDelete = New DevExpress.XtraEditors.SimpleButton()
        btnSave = New DevExpress.XtraEditors.SimpleButton()
        CType(mvvmContext, ComponentModel.ISupportInitialize).BeginInit()
        CType(dataPane, ComponentModel.ISupportInitialize).BeginInit()
        dataPane.SuspendLayout()
        CType(teTitle.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(aufgabeBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(teDescription.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(footerPane, ComponentModel.ISupportInitialize).BeginInit()
        footerPane.SuspendLayout()
        CType(tglCompleted.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(headerPane, ComponentModel.ISupportInitialize).BeginInit()
        headerPane.SuspendLayout()
        SuspendLayout()
        ' 
        ' mvvmContext
        ' 
        mvvmContext.ContainerControl = Me
        mvvmContext.ViewModelType = GetType(AufgabeItemViewModel)
        ' 
        ' dataPane
        ' 
        dataPane.AutoSize = True
        dataPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)})
        dataPane.Controls.Add(lblDescription)
        dataPane.Controls.Add(lblTitle)
        dataPane.Controls.Add(teTitle)
        dataPane.Controls.Add(teDescription)
        dataPane.Dock = DockStyle.Fill
        dataPane.Location = New Point(20, 40)
        dataPane.Margin = New Padding(0)
        dataPane.Name = "dataPane"
        dataPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 26F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)})
        dataPane.Size = New Size(306, 350)
        dataPane.TabIndex = 11
        ' 
        ' lblDescription
        ' 
        lblDescription.Appearance.FontSizeDelta = 2
        lblDescription.Appearance.Options.UseFont = True
        lblDescription.Appearance.Options.UseTextOptions = True
        lblDescription.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        lblDescription.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        dataPane.SetColumn(lblDescription, 0)
        lblDescription.Dock = DockStyle.Top
        lblDescription.Location = New Point(0, 53)
        lblDescription.Margin = New Padding(0)
        lblDescription.Name = "lblDescription"
        lblDescription.Padding = New Padding(0, 2, 0, 4)
        dataPane.SetRow(lblDescription, 2)
        lblDescription.Size = New Size(306, 23)
        lblDescription.TabIndex = 5
        lblDescription.Text = "Beschreibung$"
        ' 
        ' lblTitle
        ' 
        lblTitle.Appearance.FontSizeDelta = 2
        lblTitle.Appearance.Options.UseFont = True
        lblTitle.Appearance.Options.UseTextOptions = True
        lblTitle.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        lblTitle.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        dataPane.SetColumn(lblTitle, 0)
        lblTitle.Dock = DockStyle.Top
        lblTitle.Location = New Point(0, 0)
        lblTitle.Margin = New Padding(0)
        lblTitle.Name = "lblTitle"
        lblTitle.Padding = New Padding(0, 12, 0, 4)
        dataPane.SetRow(lblTitle, 0)
        lblTitle.Size = New Size(306, 33)
        lblTitle.TabIndex = 4
        lblTitle.Text = "Titel$"
        ' 
        ' teTitle
        ' 
        dataPane.SetColumn(teTitle, 0)
        teTitle.DataBindings.Add(New Binding("EditValue", aufgabeBindingSource, "Title", True, DataSourceUpdateMode.OnPropertyChanged))
        teTitle.Dock = DockStyle.Fill
        teTitle.Location = New Point(0, 33)
        teTitle.Margin = New Padding(0)
        teTitle.Name = "teTitle"
        teTitle.Properties.ValidateOnEnterKey = True
        dataPane.SetRow(teTitle, 1)
        teTitle.Size = New Size(306, 20)
        teTitle.TabIndex = 2
        ' 
        ' aufgabeBindingSource
        ' 
        aufgabeBindingSource.AllowNew = False
        aufgabeBindingSource.DataSource = GetType(AufgabeItem)
        ' 
        ' teDescription
        ' 
        dataPane.SetColumn(teDescription, 0)
        teDescription.DataBindings.Add(New Binding("EditValue", aufgabeBindingSource, "Description", True, DataSourceUpdateMode.OnPropertyChanged))
        teDescription.Dock = DockStyle.Fill
        teDescription.Location = New Point(0, 76)
        teDescription.Margin = New Padding(0)
        teDescription.Name = "teDescription"
        teDescription.Properties.ValidateOnEnterKey = True
        dataPane.SetRow(teDescription, 3)
        teDescription.Size = New Size(306, 274)
        teDescription.TabIndex = 3
        ' 
        ' footerPane
        ' 
        footerPane.AutoSize = True
        footerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F)})
        footerPane.Controls.Add(tglCompleted)
        footerPane.Dock = DockStyle.Bottom
        footerPane.Location = New Point(20, 390)
        footerPane.Margin = New Padding(0)
        footerPane.Name = "footerPane"
        footerPane.Padding = New Padding(0, 8, 0, 0)
        footerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F)})
        footerPane.Size = New Size(306, 36)
        footerPane.TabIndex = 10
        ' 
        ' tglCompleted
        ' 
        footerPane.SetColumn(tglCompleted, 0)
        tglCompleted.DataBindings.Add(New Binding("DataContext", aufgabeBindingSource, "DatumCompleted", True))
        tglCompleted.Dock = DockStyle.Fill
        tglCompleted.EditValue = True
        tglCompleted.Location = New Point(0, 8)
        tglCompleted.Margin = New Padding(0)
        tglCompleted.Name = "tglCompleted"
        tglCompleted.Properties.AllowFocused = False
        tglCompleted.Properties.AutoWidth = True
        tglCompleted.Properties.OffText = "Nicht vollständig$"
        tglCompleted.Properties.OnText = "Vollständig$"
        footerPane.SetRow(tglCompleted, 0)
        tglCompleted.Size = New Size(144, 28)
        tglCompleted.TabIndex = 5
        ' 
        ' headerPane
        ' 
        headerPane.AutoSize = True
        headerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 50F)})
        headerPane.Controls.Add(btnBack)
        headerPane.Controls.Add(titleLabel)
        headerPane.Controls.Add(btnDelete)
        headerPane.Controls.Add(btnSave)
        headerPane.Dock = DockStyle.Top
        headerPane.Location = New Point(20, 2)
        headerPane.Margin = New Padding(0)
        headerPane.Name = "headerPane"
        headerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.AutoSize, 1F)})
        headerPane.Size = New Size(306, 38)
        headerPane.TabIndex = 9
        ' 
        ' btnBack
        ' 
        btnBack.AllowFocus = False
        btnBack.AutoSize = True
        headerPane.SetColumn(btnBack, 0)
        btnBack.Dock = DockStyle.Fill
        btnBack.ImageOptions.SvgImage = CType(resources.GetObject("btnBack.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        btnBack.Location = New Point(0, 0)
        btnBack.Margin = New Padding(0)
        btnBack.Name = "btnBack"
        btnBack.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnBack, 0)
        btnBack.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnBack.Size = New System.Drawing.Size(38, 38)
        btnBack.TabIndex = 3
        ' 
        ' titleLabel
        ' 
        titleLabel.Appearance.FontSizeDelta = 4
        titleLabel.Appearance.Options.UseFont = True
        titleLabel.Appearance.Options.UseTextOptions = True
        titleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        titleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        headerPane.SetColumn(titleLabel, 1)
        titleLabel.Dock = DockStyle.Top
        titleLabel.Location = New Point(38, 0)
        titleLabel.Margin = New Padding(0)
        titleLabel.Name = "titleLabel"
        titleLabel.Padding = New Padding(8, 0, 0, 0)
        headerPane.SetRow(titleLabel, 0)
        titleLabel.Size = New Size(192, 38)
        titleLabel.TabIndex = 2
        titleLabel.Text = "{Title}"
        ' 
        ' btnDelete
        ' 
        btnDelete.AllowFocus = False
        btnDelete.AutoSize = True
        headerPane.SetColumn(btnDelete, 2)
        btnDelete.Dock = DockStyle.Fill
        btnDelete.ImageOptions.SvgImage = CType(resources.GetObject("btnDelete.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        btnDelete.Location = New Point(230, 0)
        btnDelete.Margin = New Padding(0)
        btnDelete.Name = "btnDelete"
        btnDelete.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnDelete, 0)
        btnDelete.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnDelete.Size = New System.Drawing.Size(38, 38)
        btnDelete.TabIndex = 4
        ' 
        ' btnSave
        ' 
        btnSave.AllowFocus = False
        btnSave.AutoSize = True
        headerPane.SetColumn(btnSave, 3)
        btnSave.Dock = DockStyle.Fill
        btnSave.ImageOptions.SvgImage = CType(resources.GetObject("btnSave.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        btnSave.Location = New Point(268, 0)
        btnSave.Margin = New Padding(0)
        btnSave.Name = "btnSave"
        btnSave.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnSave, 0)
        btnSave.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnSave.Size = New System.Drawing.Size(38, 38)
        btnSave.TabIndex = 3
        ' 
        ' ucAufgabeItemView
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(dataPane)
        Controls.Add(footerPane)
        Controls.Add(headerPane)
        Name = "ucAufgabeItemView"
        Padding = New Padding(20, 2, 20, 12)
        Size = New Size(346, 438)
        CType(mvvmContext, ComponentModel.ISupportInitialize).EndInit()
        CType(dataPane, ComponentModel.ISupportInitialize).EndInit()
        dataPane.ResumeLayout(False)
        dataPane.PerformLayout()
        CType(teTitle.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(aufgabeBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(teDescription.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(footerPane, ComponentModel.ISupportInitialize).EndInit()
        footerPane.ResumeLayout(False)
        footerPane.PerformLayout()
        CType(tglCompleted.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(headerPane, ComponentModel.ISupportInitialize).EndInit()
        headerPane.ResumeLayout(False)
        headerPane.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents mvvmContext As DevExpress.Utils.MVVM.MVVMContext
    Private WithEvents dataPane As DevExpress.Utils.Layout.TablePanel
    Private WithEvents lblDescription As DevExpress.XtraEditors.LabelControl
    Private WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Private WithEvents teTitle As DevExpress.XtraEditors.TextEdit
    Private WithEvents teDescription As DevExpress.XtraEditors.MemoEdit
    Private WithEvents footerPane As DevExpress.Utils.Layout.TablePanel
    Private WithEvents tglCompleted As DevExpress.XtraEditors.ToggleSwitch
    Private WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
    Private WithEvents btnBack As DevExpress.XtraEditors.SimpleButton
    Private WithEvents titleLabel As DevExpress.XtraEditors.LabelControl
    Private WithEvents btnDelete As DevExpress.XtraEditors.SimpleButton
    Private WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents aufgabeBindingSource As BindingSource
End Class
