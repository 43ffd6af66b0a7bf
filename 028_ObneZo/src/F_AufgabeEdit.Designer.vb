<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AufgabeEdit
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(F_AufgabeEdit))
        mvvmContext = New DevExpress.Utils.MVVM.MVVMContext(components)
        aufgabeBindingSource = New BindingSource(components)
        gcForm = New DevExpress.XtraEditors.GroupControl()
        dataPane = New DevExpress.Utils.Layout.TablePanel()
        lueUsers = New DevExpress.XtraEditors.LookUpEdit()
        tsPrivate = New DevExpress.XtraEditors.ToggleSwitch()
        lblDescription = New DevExpress.XtraEditors.LabelControl()
        lblTitle = New DevExpress.XtraEditors.LabelControl()
        teTitle = New DevExpress.XtraEditors.TextEdit()
        teDescription = New DevExpress.XtraEditors.MemoEdit()
        headerPane = New DevExpress.Utils.Layout.TablePanel()
        btnBack = New DevExpress.XtraEditors.SimpleButton()
        titleLabel = New DevExpress.XtraEditors.LabelControl()
        btnSave = New DevExpress.XtraEditors.SimpleButton()
        CType(mvvmContext, ComponentModel.ISupportInitialize).BeginInit()
        CType(aufgabeBindingSource, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcForm, ComponentModel.ISupportInitialize).BeginInit()
        gcForm.SuspendLayout()
        CType(dataPane, ComponentModel.ISupportInitialize).BeginInit()
        dataPane.SuspendLayout()
        CType(lueUsers.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(tsPrivate.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(teTitle.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(teDescription.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(headerPane, ComponentModel.ISupportInitialize).BeginInit()
        headerPane.SuspendLayout()
        SuspendLayout()
        ' 
        ' mvvmContext
        ' 
        mvvmContext.ContainerControl = Me
        mvvmContext.ViewModelType = GetType(AufgabeEditViewModel)
        ' 
        ' aufgabeBindingSource
        ' 
        aufgabeBindingSource.AllowNew = False
        aufgabeBindingSource.DataSource = GetType(AufgabeItem)
        ' 
        ' gcForm
        ' 
        gcForm.Controls.Add(dataPane)
        gcForm.Controls.Add(headerPane)
        gcForm.Dock = DockStyle.Fill
        gcForm.Location = New Point(0, 0)
        gcForm.Name = "gcForm"
        gcForm.Padding = New Padding(20, 2, 20, 12)
        gcForm.ShowCaption = False
        gcForm.Size = New Size(592, 339)
        gcForm.TabIndex = 0
        gcForm.Text = "GroupControl1"
        ' 
        ' dataPane
        ' 
        dataPane.AutoSize = True
        dataPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 50F)})
        dataPane.Controls.Add(lueUsers)
        dataPane.Controls.Add(tsPrivate)
        dataPane.Controls.Add(lblDescription)
        dataPane.Controls.Add(lblTitle)
        dataPane.Controls.Add(teTitle)
        dataPane.Controls.Add(teDescription)
        dataPane.Dock = DockStyle.Fill
        dataPane.Location = New Point(22, 42)
        dataPane.Margin = New Padding(0)
        dataPane.Name = "dataPane"
        dataPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 26F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 26F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F), New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 26F)})
        dataPane.Size = New Size(548, 283)
        dataPane.TabIndex = 14
        ' 
        ' lueUsers
        ' 
        dataPane.SetColumn(lueUsers, 1)
        lueUsers.Dock = DockStyle.Fill
        lueUsers.Location = New Point(277, 256)
        lueUsers.Name = "lueUsers"
        lueUsers.Properties.Appearance.FontSizeDelta = 2
        lueUsers.Properties.Appearance.Options.UseFont = True
        lueUsers.Properties.AppearanceDropDown.FontSizeDelta = 2
        lueUsers.Properties.AppearanceDropDown.Options.UseFont = True
        lueUsers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        lueUsers.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KURZ", "Benutzer")})
        lueUsers.Properties.DisplayMember = "KURZ"
        lueUsers.Properties.ValueMember = "ID"
        dataPane.SetRow(lueUsers, 4)
        lueUsers.Size = New Size(268, 24)
        lueUsers.TabIndex = 6
        ' 
        ' tsPrivate
        ' 
        dataPane.SetColumn(tsPrivate, 0)
        tsPrivate.Location = New Point(3, 256)
        tsPrivate.Name = "tsPrivate"
        tsPrivate.Properties.Appearance.FontSizeDelta = 2
        tsPrivate.Properties.Appearance.Options.UseFont = True
        tsPrivate.Properties.OffText = "Für Benutzer"
        tsPrivate.Properties.OnText = "Persönlich"
        dataPane.SetRow(tsPrivate, 4)
        tsPrivate.Size = New Size(268, 23)
        tsPrivate.TabIndex = 3
        ' 
        ' lblDescription
        ' 
        lblDescription.Appearance.FontSizeDelta = 2
        lblDescription.Appearance.Options.UseFont = True
        lblDescription.Appearance.Options.UseTextOptions = True
        lblDescription.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        lblDescription.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        dataPane.SetColumn(lblDescription, 0)
        dataPane.SetColumnSpan(lblDescription, 2)
        lblDescription.Dock = DockStyle.Top
        lblDescription.Location = New Point(0, 53)
        lblDescription.Margin = New Padding(0)
        lblDescription.Name = "lblDescription"
        lblDescription.Padding = New Padding(0, 2, 0, 4)
        dataPane.SetRow(lblDescription, 2)
        lblDescription.Size = New Size(548, 23)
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
        dataPane.SetColumnSpan(lblTitle, 2)
        lblTitle.Dock = DockStyle.Top
        lblTitle.Location = New Point(0, 0)
        lblTitle.Margin = New Padding(0)
        lblTitle.Name = "lblTitle"
        lblTitle.Padding = New Padding(0, 12, 0, 4)
        dataPane.SetRow(lblTitle, 0)
        lblTitle.Size = New Size(548, 33)
        lblTitle.TabIndex = 4
        lblTitle.Text = "Titel$"
        ' 
        ' teTitle
        ' 
        dataPane.SetColumn(teTitle, 0)
        dataPane.SetColumnSpan(teTitle, 2)
        teTitle.DataBindings.Add(New Binding("EditValue", aufgabeBindingSource, "Title", True, DataSourceUpdateMode.OnPropertyChanged))
        teTitle.Dock = DockStyle.Fill
        teTitle.Location = New Point(0, 33)
        teTitle.Margin = New Padding(0)
        teTitle.Name = "teTitle"
        teTitle.Properties.ValidateOnEnterKey = True
        dataPane.SetRow(teTitle, 1)
        teTitle.Size = New Size(548, 20)
        teTitle.TabIndex = 2
        ' 
        ' teDescription
        ' 
        dataPane.SetColumn(teDescription, 0)
        dataPane.SetColumnSpan(teDescription, 2)
        teDescription.DataBindings.Add(New Binding("EditValue", aufgabeBindingSource, "Description", True, DataSourceUpdateMode.OnPropertyChanged))
        teDescription.Dock = DockStyle.Fill
        teDescription.Location = New Point(0, 76)
        teDescription.Margin = New Padding(0)
        teDescription.Name = "teDescription"
        teDescription.Properties.ValidateOnEnterKey = True
        dataPane.SetRow(teDescription, 3)
        teDescription.Size = New Size(548, 177)
        teDescription.TabIndex = 5
        ' 
        ' headerPane
        ' 
        headerPane.AutoSize = True
        headerPane.Columns.AddRange(New DevExpress.Utils.Layout.TablePanelColumn() {New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Relative, 1F), New DevExpress.Utils.Layout.TablePanelColumn(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 50F)})
        headerPane.Controls.Add(btnBack)
        headerPane.Controls.Add(titleLabel)
        headerPane.Controls.Add(btnSave)
        headerPane.Dock = DockStyle.Top
        headerPane.Location = New Point(22, 4)
        headerPane.Margin = New Padding(0)
        headerPane.Name = "headerPane"
        headerPane.Rows.AddRange(New DevExpress.Utils.Layout.TablePanelRow() {New DevExpress.Utils.Layout.TablePanelRow(DevExpress.Utils.Layout.TablePanelEntityStyle.Absolute, 1F)})
        headerPane.Size = New Size(548, 38)
        headerPane.TabIndex = 12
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
        btnBack.Size = New Size(38, 38)
        btnBack.TabIndex = 3
        ' 
        ' titleLabel
        ' 
        titleLabel.Appearance.FontSizeDelta = 4
        titleLabel.Appearance.Options.UseFont = True
        titleLabel.Appearance.Options.UseTextOptions = True
        titleLabel.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        titleLabel.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        headerPane.SetColumn(titleLabel, 1)
        titleLabel.Dock = DockStyle.Top
        titleLabel.Location = New Point(38, 0)
        titleLabel.Margin = New Padding(0)
        titleLabel.Name = "titleLabel"
        titleLabel.Padding = New Padding(8, 0, 0, 0)
        headerPane.SetRow(titleLabel, 0)
        titleLabel.Size = New Size(472, 38)
        titleLabel.TabIndex = 2
        titleLabel.Text = "{Title}"
        ' 
        ' btnSave
        ' 
        btnSave.AllowFocus = False
        btnSave.AutoSize = True
        headerPane.SetColumn(btnSave, 2)
        btnSave.Dock = DockStyle.Fill
        btnSave.ImageOptions.SvgImage = CType(resources.GetObject("btnSave.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        btnSave.Location = New Point(510, 0)
        btnSave.Margin = New Padding(0)
        btnSave.Name = "btnSave"
        btnSave.PaintStyle = DevExpress.XtraEditors.Controls.PaintStyles.Light
        headerPane.SetRow(btnSave, 0)
        btnSave.ShowFocusRectangle = DevExpress.Utils.DefaultBoolean.False
        btnSave.Size = New Size(38, 38)
        btnSave.TabIndex = 3
        ' 
        ' F_AufgabeEdit
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(592, 339)
        Controls.Add(gcForm)
        FormBorderStyle = FormBorderStyle.FixedDialog
        IconOptions.Image = CType(resources.GetObject("F_AufgabeEdit.IconOptions.Image"), Image)
        MaximizeBox = False
        MinimizeBox = False
        Name = "F_AufgabeEdit"
        StartPosition = FormStartPosition.CenterScreen
        Text = "{Title}"
        CType(mvvmContext, ComponentModel.ISupportInitialize).EndInit()
        CType(aufgabeBindingSource, ComponentModel.ISupportInitialize).EndInit()
        CType(gcForm, ComponentModel.ISupportInitialize).EndInit()
        gcForm.ResumeLayout(False)
        gcForm.PerformLayout()
        CType(dataPane, ComponentModel.ISupportInitialize).EndInit()
        dataPane.ResumeLayout(False)
        dataPane.PerformLayout()
        CType(lueUsers.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(tsPrivate.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(teTitle.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(teDescription.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(headerPane, ComponentModel.ISupportInitialize).EndInit()
        headerPane.ResumeLayout(False)
        headerPane.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents mvvmContext As DevExpress.Utils.MVVM.MVVMContext
    Friend WithEvents aufgabeBindingSource As BindingSource
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Private WithEvents dataPane As DevExpress.Utils.Layout.TablePanel
    Private WithEvents lblDescription As DevExpress.XtraEditors.LabelControl
    Private WithEvents lblTitle As DevExpress.XtraEditors.LabelControl
    Private WithEvents teTitle As DevExpress.XtraEditors.TextEdit
    Private WithEvents teDescription As DevExpress.XtraEditors.MemoEdit
    Private WithEvents headerPane As DevExpress.Utils.Layout.TablePanel
    Private WithEvents btnBack As DevExpress.XtraEditors.SimpleButton
    Private WithEvents titleLabel As DevExpress.XtraEditors.LabelControl
    Private WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tsPrivate As DevExpress.XtraEditors.ToggleSwitch
    Friend WithEvents lueUsers As DevExpress.XtraEditors.LookUpEdit
End Class
