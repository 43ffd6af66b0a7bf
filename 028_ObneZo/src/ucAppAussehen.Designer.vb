<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAppAussehen
    Inherits DevExpress.XtraEditors.XtraUserControl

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
        Me.gcGrid = New DevExpress.XtraEditors.GroupControl()
        Me.uchGridSize = New ObraBex.ucHelp()
        Me.uchGridFont = New ObraBex.ucHelp()
        Me.uccColumnChooserAdvanced = New ObraBex.ucCheckbox()
        Me.uccRadialMenu = New ObraBex.ucCheckbox()
        Me.gcTreeview = New DevExpress.XtraEditors.GroupControl()
        Me.uchTreeViewSize = New ObraBex.ucHelp()
        Me.uchTreeViewFont = New ObraBex.ucHelp()
        Me.gcNavBar = New DevExpress.XtraEditors.GroupControl()
        Me.uchNavBarImageSize = New ObraBex.ucHelp()
        Me.uchNavBarSize = New ObraBex.ucHelp()
        Me.uchNavBarFont = New ObraBex.ucHelp()
        Me.gcAppearance = New DevExpress.XtraEditors.GroupControl()
        Me.gcLayoutAdvanced = New DevExpress.XtraEditors.GroupControl()
        Me.gcRibbon = New DevExpress.XtraEditors.GroupControl()
        Me.uchRibbonSize = New ObraBex.ucHelp()
        Me.uchRibbonFont = New ObraBex.ucHelp()
        Me.uccRibbonMinimized = New ObraBex.ucCheckbox()
        Me.gcLayoutBasic = New DevExpress.XtraEditors.GroupControl()
        Me.uccGridCustomFindpanel = New ObraBex.ucCheckbox()
        Me.lcDefaultFontSize = New DevExpress.XtraEditors.LabelControl()
        Me.trcDefaultFontSize = New DevExpress.XtraEditors.TrackBarControl()
        Me.uchRibbonToolbarLoc = New ObraBex.ucHelp()
        Me.uchMode = New ObraBex.ucHelp()
        Me.uchRibbonStyle = New ObraBex.ucHelp()
        Me.uchRibbonCmdLayout = New ObraBex.ucHelp()
        CType(Me.gcGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGrid.SuspendLayout()
        CType(Me.gcTreeview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcTreeview.SuspendLayout()
        CType(Me.gcNavBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcNavBar.SuspendLayout()
        CType(Me.gcAppearance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAppearance.SuspendLayout()
        CType(Me.gcLayoutAdvanced, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLayoutAdvanced.SuspendLayout()
        CType(Me.gcRibbon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcRibbon.SuspendLayout()
        CType(Me.gcLayoutBasic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcLayoutBasic.SuspendLayout()
        CType(Me.trcDefaultFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trcDefaultFontSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcGrid
        '
        Me.gcGrid.Controls.Add(Me.uchGridSize)
        Me.gcGrid.Controls.Add(Me.uchGridFont)
        Me.gcGrid.Location = New System.Drawing.Point(275, 135)
        Me.gcGrid.Name = "gcGrid"
        Me.gcGrid.Size = New System.Drawing.Size(260, 100)
        Me.gcGrid.TabIndex = 3
        Me.gcGrid.Text = "Main Grid$"
        '
        'uchGridSize
        '
        Me.uchGridSize.Location = New System.Drawing.Point(10, 55)
        Me.uchGridSize.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGridSize.Name = "uchGridSize"
        Me.uchGridSize.Size = New System.Drawing.Size(170, 20)
        Me.uchGridSize.TabIndex = 1
        Me.uchGridSize.ValueCaption = "Size$"
        Me.uchGridSize.valueDataTableSQL = Nothing
        Me.uchGridSize.ValueLongVisible = False
        Me.uchGridSize.ValueModel = Nothing
        '
        'uchGridFont
        '
        Me.uchGridFont.Location = New System.Drawing.Point(10, 35)
        Me.uchGridFont.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGridFont.Name = "uchGridFont"
        Me.uchGridFont.Size = New System.Drawing.Size(170, 20)
        Me.uchGridFont.TabIndex = 0
        Me.uchGridFont.ValueCaption = "Font$"
        Me.uchGridFont.valueDataTableSQL = Nothing
        Me.uchGridFont.ValueLongVisible = False
        Me.uchGridFont.ValueModel = Nothing
        '
        'uccColumnChooserAdvanced
        '
        Me.uccColumnChooserAdvanced.Location = New System.Drawing.Point(195, 30)
        Me.uccColumnChooserAdvanced.Margin = New System.Windows.Forms.Padding(0)
        Me.uccColumnChooserAdvanced.Name = "uccColumnChooserAdvanced"
        Me.uccColumnChooserAdvanced.Size = New System.Drawing.Size(170, 20)
        Me.uccColumnChooserAdvanced.TabIndex = 4
        Me.uccColumnChooserAdvanced.ValueCaption = "SpaltenAuswahl advanced$"
        Me.uccColumnChooserAdvanced.ValueLongVisible = False
        '
        'uccRadialMenu
        '
        Me.uccRadialMenu.Location = New System.Drawing.Point(195, 50)
        Me.uccRadialMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRadialMenu.Name = "uccRadialMenu"
        Me.uccRadialMenu.Size = New System.Drawing.Size(170, 20)
        Me.uccRadialMenu.TabIndex = 5
        Me.uccRadialMenu.ValueCaption = "Radial menu$"
        Me.uccRadialMenu.ValueLongVisible = False
        '
        'gcTreeview
        '
        Me.gcTreeview.Controls.Add(Me.uchTreeViewSize)
        Me.gcTreeview.Controls.Add(Me.uchTreeViewFont)
        Me.gcTreeview.Location = New System.Drawing.Point(275, 30)
        Me.gcTreeview.Name = "gcTreeview"
        Me.gcTreeview.Size = New System.Drawing.Size(260, 100)
        Me.gcTreeview.TabIndex = 2
        Me.gcTreeview.Text = "Main Treeview$"
        '
        'uchTreeViewSize
        '
        Me.uchTreeViewSize.Location = New System.Drawing.Point(10, 55)
        Me.uchTreeViewSize.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTreeViewSize.Name = "uchTreeViewSize"
        Me.uchTreeViewSize.Size = New System.Drawing.Size(170, 20)
        Me.uchTreeViewSize.TabIndex = 1
        Me.uchTreeViewSize.ValueCaption = "Size$"
        Me.uchTreeViewSize.valueDataTableSQL = Nothing
        Me.uchTreeViewSize.ValueLongVisible = False
        Me.uchTreeViewSize.ValueModel = Nothing
        '
        'uchTreeViewFont
        '
        Me.uchTreeViewFont.Location = New System.Drawing.Point(10, 35)
        Me.uchTreeViewFont.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTreeViewFont.Name = "uchTreeViewFont"
        Me.uchTreeViewFont.Size = New System.Drawing.Size(170, 20)
        Me.uchTreeViewFont.TabIndex = 0
        Me.uchTreeViewFont.ValueCaption = "Font$"
        Me.uchTreeViewFont.valueDataTableSQL = Nothing
        Me.uchTreeViewFont.ValueLongVisible = False
        Me.uchTreeViewFont.ValueModel = Nothing
        '
        'gcNavBar
        '
        Me.gcNavBar.Controls.Add(Me.uchNavBarImageSize)
        Me.gcNavBar.Controls.Add(Me.uchNavBarSize)
        Me.gcNavBar.Controls.Add(Me.uchNavBarFont)
        Me.gcNavBar.Location = New System.Drawing.Point(5, 30)
        Me.gcNavBar.Name = "gcNavBar"
        Me.gcNavBar.Size = New System.Drawing.Size(260, 102)
        Me.gcNavBar.TabIndex = 0
        Me.gcNavBar.Text = "Main NavigationBar$"
        '
        'uchNavBarImageSize
        '
        Me.uchNavBarImageSize.Location = New System.Drawing.Point(10, 75)
        Me.uchNavBarImageSize.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNavBarImageSize.Name = "uchNavBarImageSize"
        Me.uchNavBarImageSize.Size = New System.Drawing.Size(170, 20)
        Me.uchNavBarImageSize.TabIndex = 2
        Me.uchNavBarImageSize.ValueCaption = "Symbolgröße$"
        Me.uchNavBarImageSize.valueDataTableSQL = Nothing
        Me.uchNavBarImageSize.ValueLongVisible = False
        Me.uchNavBarImageSize.ValueModel = Nothing
        '
        'uchNavBarSize
        '
        Me.uchNavBarSize.Location = New System.Drawing.Point(10, 55)
        Me.uchNavBarSize.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNavBarSize.Name = "uchNavBarSize"
        Me.uchNavBarSize.Size = New System.Drawing.Size(170, 20)
        Me.uchNavBarSize.TabIndex = 1
        Me.uchNavBarSize.ValueCaption = "Size$"
        Me.uchNavBarSize.valueDataTableSQL = Nothing
        Me.uchNavBarSize.ValueLongVisible = False
        Me.uchNavBarSize.ValueModel = Nothing
        '
        'uchNavBarFont
        '
        Me.uchNavBarFont.Location = New System.Drawing.Point(10, 35)
        Me.uchNavBarFont.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNavBarFont.Name = "uchNavBarFont"
        Me.uchNavBarFont.Size = New System.Drawing.Size(170, 20)
        Me.uchNavBarFont.TabIndex = 0
        Me.uchNavBarFont.ValueCaption = "Font$"
        Me.uchNavBarFont.valueDataTableSQL = Nothing
        Me.uchNavBarFont.ValueLongVisible = False
        Me.uchNavBarFont.ValueModel = Nothing
        '
        'gcAppearance
        '
        Me.gcAppearance.Controls.Add(Me.gcLayoutAdvanced)
        Me.gcAppearance.Controls.Add(Me.gcLayoutBasic)
        Me.gcAppearance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAppearance.Location = New System.Drawing.Point(0, 0)
        Me.gcAppearance.Name = "gcAppearance"
        Me.gcAppearance.ShowCaption = False
        Me.gcAppearance.Size = New System.Drawing.Size(575, 380)
        Me.gcAppearance.TabIndex = 1
        Me.gcAppearance.Text = "GroupControl2"
        '
        'gcLayoutAdvanced
        '
        Me.gcLayoutAdvanced.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gcLayoutAdvanced.Controls.Add(Me.gcRibbon)
        Me.gcLayoutAdvanced.Controls.Add(Me.gcGrid)
        Me.gcLayoutAdvanced.Controls.Add(Me.gcTreeview)
        Me.gcLayoutAdvanced.Controls.Add(Me.gcNavBar)
        Me.gcLayoutAdvanced.Location = New System.Drawing.Point(5, 130)
        Me.gcLayoutAdvanced.Name = "gcLayoutAdvanced"
        Me.gcLayoutAdvanced.Size = New System.Drawing.Size(564, 245)
        Me.gcLayoutAdvanced.TabIndex = 1
        Me.gcLayoutAdvanced.Text = "Erweiterte Optionen$"
        '
        'gcRibbon
        '
        Me.gcRibbon.Controls.Add(Me.uchRibbonSize)
        Me.gcRibbon.Controls.Add(Me.uchRibbonFont)
        Me.gcRibbon.Controls.Add(Me.uccRibbonMinimized)
        Me.gcRibbon.Location = New System.Drawing.Point(5, 135)
        Me.gcRibbon.Name = "gcRibbon"
        Me.gcRibbon.Size = New System.Drawing.Size(260, 100)
        Me.gcRibbon.TabIndex = 1
        Me.gcRibbon.Text = "Ribbon$"
        '
        'uchRibbonSize
        '
        Me.uchRibbonSize.Location = New System.Drawing.Point(10, 55)
        Me.uchRibbonSize.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRibbonSize.Name = "uchRibbonSize"
        Me.uchRibbonSize.Size = New System.Drawing.Size(170, 20)
        Me.uchRibbonSize.TabIndex = 1
        Me.uchRibbonSize.ValueCaption = "Size$"
        Me.uchRibbonSize.valueDataTableSQL = Nothing
        Me.uchRibbonSize.ValueLongVisible = False
        Me.uchRibbonSize.ValueModel = Nothing
        '
        'uchRibbonFont
        '
        Me.uchRibbonFont.Location = New System.Drawing.Point(10, 35)
        Me.uchRibbonFont.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRibbonFont.Name = "uchRibbonFont"
        Me.uchRibbonFont.Size = New System.Drawing.Size(170, 20)
        Me.uchRibbonFont.TabIndex = 0
        Me.uchRibbonFont.ValueCaption = "Font$"
        Me.uchRibbonFont.valueDataTableSQL = Nothing
        Me.uchRibbonFont.ValueLongVisible = False
        Me.uchRibbonFont.ValueModel = Nothing
        '
        'uccRibbonMinimized
        '
        Me.uccRibbonMinimized.Location = New System.Drawing.Point(10, 75)
        Me.uccRibbonMinimized.Margin = New System.Windows.Forms.Padding(0)
        Me.uccRibbonMinimized.Name = "uccRibbonMinimized"
        Me.uccRibbonMinimized.Size = New System.Drawing.Size(170, 20)
        Me.uccRibbonMinimized.TabIndex = 2
        Me.uccRibbonMinimized.ValueCaption = "RibbonMinimized$"
        Me.uccRibbonMinimized.ValueLongVisible = False
        '
        'gcLayoutBasic
        '
        Me.gcLayoutBasic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcLayoutBasic.Controls.Add(Me.uccGridCustomFindpanel)
        Me.gcLayoutBasic.Controls.Add(Me.lcDefaultFontSize)
        Me.gcLayoutBasic.Controls.Add(Me.trcDefaultFontSize)
        Me.gcLayoutBasic.Controls.Add(Me.uchRibbonToolbarLoc)
        Me.gcLayoutBasic.Controls.Add(Me.uccColumnChooserAdvanced)
        Me.gcLayoutBasic.Controls.Add(Me.uchMode)
        Me.gcLayoutBasic.Controls.Add(Me.uchRibbonStyle)
        Me.gcLayoutBasic.Controls.Add(Me.uccRadialMenu)
        Me.gcLayoutBasic.Controls.Add(Me.uchRibbonCmdLayout)
        Me.gcLayoutBasic.Location = New System.Drawing.Point(5, 5)
        Me.gcLayoutBasic.Name = "gcLayoutBasic"
        Me.gcLayoutBasic.Size = New System.Drawing.Size(564, 120)
        Me.gcLayoutBasic.TabIndex = 0
        Me.gcLayoutBasic.Text = "Grundlegende Optionen$"
        '
        'uccGridCustomFindpanel
        '
        Me.uccGridCustomFindpanel.Location = New System.Drawing.Point(195, 70)
        Me.uccGridCustomFindpanel.Margin = New System.Windows.Forms.Padding(0)
        Me.uccGridCustomFindpanel.Name = "uccGridCustomFindpanel"
        Me.uccGridCustomFindpanel.Size = New System.Drawing.Size(170, 20)
        Me.uccGridCustomFindpanel.TabIndex = 8
        Me.uccGridCustomFindpanel.ValueCaption = "Suchtext vergrößern$"
        Me.uccGridCustomFindpanel.ValueLongVisible = False
        '
        'lcDefaultFontSize
        '
        Me.lcDefaultFontSize.Location = New System.Drawing.Point(385, 30)
        Me.lcDefaultFontSize.Name = "lcDefaultFontSize"
        Me.lcDefaultFontSize.Size = New System.Drawing.Size(47, 13)
        Me.lcDefaultFontSize.TabIndex = 7
        Me.lcDefaultFontSize.Text = "FontSize$"
        '
        'trcDefaultFontSize
        '
        Me.trcDefaultFontSize.EditValue = Nothing
        Me.trcDefaultFontSize.Location = New System.Drawing.Point(385, 50)
        Me.trcDefaultFontSize.Name = "trcDefaultFontSize"
        Me.trcDefaultFontSize.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.trcDefaultFontSize.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.trcDefaultFontSize.Size = New System.Drawing.Size(150, 45)
        Me.trcDefaultFontSize.TabIndex = 6
        '
        'uchRibbonToolbarLoc
        '
        Me.uchRibbonToolbarLoc.Location = New System.Drawing.Point(10, 70)
        Me.uchRibbonToolbarLoc.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRibbonToolbarLoc.Name = "uchRibbonToolbarLoc"
        Me.uchRibbonToolbarLoc.Size = New System.Drawing.Size(170, 20)
        Me.uchRibbonToolbarLoc.TabIndex = 2
        Me.uchRibbonToolbarLoc.ValueCaption = "Quick Access Toolbar$"
        Me.uchRibbonToolbarLoc.valueDataTableSQL = Nothing
        Me.uchRibbonToolbarLoc.ValueLongVisible = False
        Me.uchRibbonToolbarLoc.ValueModel = Nothing
        '
        'uchMode
        '
        Me.uchMode.Location = New System.Drawing.Point(10, 90)
        Me.uchMode.Margin = New System.Windows.Forms.Padding(0)
        Me.uchMode.Name = "uchMode"
        Me.uchMode.Size = New System.Drawing.Size(170, 20)
        Me.uchMode.TabIndex = 3
        Me.uchMode.ValueAsComboBox = True
        Me.uchMode.ValueCaption = "Dichte$"
        Me.uchMode.ValueLongVisible = False
        '
        'uchRibbonStyle
        '
        Me.uchRibbonStyle.Location = New System.Drawing.Point(10, 30)
        Me.uchRibbonStyle.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRibbonStyle.Name = "uchRibbonStyle"
        Me.uchRibbonStyle.Size = New System.Drawing.Size(170, 20)
        Me.uchRibbonStyle.TabIndex = 0
        Me.uchRibbonStyle.ValueCaption = "RibbonStyle$"
        Me.uchRibbonStyle.valueDataTableSQL = Nothing
        Me.uchRibbonStyle.ValueLongVisible = False
        Me.uchRibbonStyle.ValueModel = Nothing
        '
        'uchRibbonCmdLayout
        '
        Me.uchRibbonCmdLayout.Location = New System.Drawing.Point(10, 50)
        Me.uchRibbonCmdLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRibbonCmdLayout.Name = "uchRibbonCmdLayout"
        Me.uchRibbonCmdLayout.Size = New System.Drawing.Size(170, 20)
        Me.uchRibbonCmdLayout.TabIndex = 1
        Me.uchRibbonCmdLayout.ValueCaption = "RibbonCmdLayout$"
        Me.uchRibbonCmdLayout.valueDataTableSQL = Nothing
        Me.uchRibbonCmdLayout.ValueLongVisible = False
        Me.uchRibbonCmdLayout.ValueModel = Nothing
        '
        'ucAppAussehen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcAppearance)
        Me.MinimumSize = New System.Drawing.Size(575, 380)
        Me.Name = "ucAppAussehen"
        Me.Size = New System.Drawing.Size(575, 380)
        CType(Me.gcGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGrid.ResumeLayout(False)
        CType(Me.gcTreeview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcTreeview.ResumeLayout(False)
        CType(Me.gcNavBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcNavBar.ResumeLayout(False)
        CType(Me.gcAppearance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAppearance.ResumeLayout(False)
        CType(Me.gcLayoutAdvanced, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLayoutAdvanced.ResumeLayout(False)
        CType(Me.gcRibbon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcRibbon.ResumeLayout(False)
        CType(Me.gcLayoutBasic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcLayoutBasic.ResumeLayout(False)
        Me.gcLayoutBasic.PerformLayout()
        CType(Me.trcDefaultFontSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trcDefaultFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcGrid As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchGridSize As ObraBex.ucHelp
    Friend WithEvents uchGridFont As ObraBex.ucHelp
    Friend WithEvents gcTreeview As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchTreeViewSize As ObraBex.ucHelp
    Friend WithEvents uchTreeViewFont As ObraBex.ucHelp
    Friend WithEvents gcNavBar As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchNavBarSize As ObraBex.ucHelp
    Friend WithEvents uchNavBarFont As ObraBex.ucHelp
    Friend WithEvents gcAppearance As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcRibbon As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRibbonSize As ObraBex.ucHelp
    Friend WithEvents uchRibbonFont As ObraBex.ucHelp
    Friend WithEvents uccRibbonMinimized As ObraBex.ucCheckbox
    Friend WithEvents uchRibbonCmdLayout As ObraBex.ucHelp
    Friend WithEvents uchRibbonStyle As ObraBex.ucHelp
    Friend WithEvents uccRadialMenu As ObraBex.ucCheckbox
    Friend WithEvents uccColumnChooserAdvanced As ObraBex.ucCheckbox
    Friend WithEvents uchNavBarImageSize As ObraBex.ucHelp
    Friend WithEvents gcLayoutBasic As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchMode As ObraBex.ucHelp
    Friend WithEvents gcLayoutAdvanced As DevExpress.XtraEditors.GroupControl
    Friend WithEvents uchRibbonToolbarLoc As ObraBex.ucHelp
    Friend WithEvents trcDefaultFontSize As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents lcDefaultFontSize As DevExpress.XtraEditors.LabelControl
    Friend WithEvents uccGridCustomFindpanel As ObraBex.ucCheckbox

End Class
