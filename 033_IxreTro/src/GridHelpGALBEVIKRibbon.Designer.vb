<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridHelpGALBEVIKRibbon
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GridHelpGALBEVIKRibbon))
        Me.badcTable = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.rcTable = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiOk = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemPageNumberEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPageNumberEdit()
        Me.RepositoryItemPageNumberEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPageNumberEdit()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.ucGrid = New IxreTro.ucGridHelp()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        CType(Me.badcTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rcTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPageNumberEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPageNumberEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcTable
        '
        Me.rcTable.Controller = Me.badcTable
        Me.rcTable.ExpandCollapseItem.Id = 0
        Me.rcTable.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcTable.ExpandCollapseItem, Me.rcTable.SearchEditItem, Me.bbiOk, Me.bbiAbbrechen})
        Me.rcTable.Location = New System.Drawing.Point(0, 0)
        Me.rcTable.MaxItemId = 48
        Me.rcTable.Name = "rcTable"
        Me.rcTable.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcTable.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemPageNumberEdit1, Me.RepositoryItemPageNumberEdit2})
        Me.rcTable.RibbonStyle = DevExpress.XtraBars.Ribbon.RibbonControlStyle.MacOffice
        Me.rcTable.Size = New System.Drawing.Size(800, 143)
        Me.rcTable.StatusBar = Me.RibbonStatusBar
        '
        'bbiOk
        '
        Me.bbiOk.Caption = "Ok"
        Me.bbiOk.CausesValidation = True
        Me.bbiOk.Id = 2
        Me.bbiOk.ImageOptions.Image = CType(resources.GetObject("bbiOk.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiOk.ImageOptions.ImageIndex = 36
        Me.bbiOk.ImageOptions.LargeImage = CType(resources.GetObject("bbiOk.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiOk.ImageOptions.LargeImageIndex = 38
        Me.bbiOk.Name = "bbiOk"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen"
        Me.bbiAbbrechen.Id = 3
        Me.bbiAbbrechen.ImageOptions.Image = CType(resources.GetObject("bbiAbbrechen.ImageOptions.Image"), System.Drawing.Image)
        Me.bbiAbbrechen.ImageOptions.ImageIndex = 5
        Me.bbiAbbrechen.ImageOptions.LargeImage = CType(resources.GetObject("bbiAbbrechen.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.bbiAbbrechen.ImageOptions.LargeImageIndex = 3
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiOk)
        Me.rpgClose.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.ShowCaptionButton = False
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden"
        '
        'RepositoryItemPageNumberEdit1
        '
        Me.RepositoryItemPageNumberEdit1.AutoHeight = False
        Me.RepositoryItemPageNumberEdit1.Mask.EditMask = "########;"
        Me.RepositoryItemPageNumberEdit1.Name = "RepositoryItemPageNumberEdit1"
        '
        'RepositoryItemPageNumberEdit2
        '
        Me.RepositoryItemPageNumberEdit2.AutoHeight = False
        Me.RepositoryItemPageNumberEdit2.Mask.EditMask = "########;"
        Me.RepositoryItemPageNumberEdit2.Name = "RepositoryItemPageNumberEdit2"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 574)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcTable
        Me.RibbonStatusBar.Size = New System.Drawing.Size(800, 26)
        '
        'gcForm
        '
        Me.gcForm.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.gcForm.Controls.Add(Me.ucGrid)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 143)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(800, 431)
        Me.gcForm.TabIndex = 5
        Me.gcForm.Text = "gcForm$"
        '
        'ucGrid
        '
        Me.ucGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucGrid.Location = New System.Drawing.Point(0, 0)
        Me.ucGrid.Name = "ucGrid"
        Me.ucGrid.Size = New System.Drawing.Size(800, 431)
        Me.ucGrid.TabIndex = 0
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'GridHelpGALBEVIKRibbon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcTable)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "GridHelpGALBEVIKRibbon"
        Me.Ribbon = Me.rcTable
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Auswahl$"
        CType(Me.badcTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rcTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPageNumberEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPageNumberEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Private WithEvents badcTable As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rcTable As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiOk As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiAbbrechen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepositoryItemPageNumberEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPageNumberEdit
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemPageNumberEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemPageNumberEdit
    Friend WithEvents RibbonPage2 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents ucGrid As IxreTro.ucGridHelp
End Class
