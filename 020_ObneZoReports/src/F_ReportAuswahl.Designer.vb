<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ReportAuswahl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ReportAuswahl))
        Me.RibbonControl = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bciShowAll = New DevExpress.XtraBars.BarCheckItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.lcReports = New DevExpress.XtraEditors.ListBoxControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.RibbonControl.ExpandCollapseItem, Me.bbiClose, Me.bciShowAll, Me.bbiBearbeiten})
        Me.RibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.RibbonControl.MaxItemId = 4
        Me.RibbonControl.Name = "RibbonControl"
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.RibbonControl.ShowApplicationButton = DevExpress.Utils.DefaultBoolean.[False]
        Me.RibbonControl.Size = New System.Drawing.Size(500, 162)
        Me.RibbonControl.StatusBar = Me.RibbonStatusBar
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 1
        Me.bbiClose.Name = "bbiClose"
        '
        'bciShowAll
        '
        Me.bciShowAll.Caption = "Alle anzeigen"
        Me.bciShowAll.CheckBoxVisibility = DevExpress.XtraBars.CheckBoxVisibility.BeforeText
        Me.bciShowAll.Id = 2
        Me.bciShowAll.Name = "bciShowAll"
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten"
        Me.bbiBearbeiten.Id = 3
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenü$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.ItemLinks.Add(Me.bciShowAll)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen"
        '
        'rpgClose
        '
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Beenden"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 424)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.RibbonControl
        Me.RibbonStatusBar.Size = New System.Drawing.Size(500, 26)
        '
        'lcReports
        '
        Me.lcReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcReports.Location = New System.Drawing.Point(0, 162)
        Me.lcReports.Name = "lcReports"
        Me.lcReports.Size = New System.Drawing.Size(500, 262)
        Me.lcReports.TabIndex = 2
        '
        'F_ReportAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 450)
        Me.Controls.Add(Me.lcReports)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.RibbonControl)
        Me.IconOptions.Image = CType(resources.GetObject("F_ReportAuswahl.IconOptions.Image"), System.Drawing.Image)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 450)
        Me.Name = "F_ReportAuswahl"
        Me.Ribbon = Me.RibbonControl
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "Auswahl"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bciShowAll As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents bbiBearbeiten As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents lcReports As DevExpress.XtraEditors.ListBoxControl
End Class
