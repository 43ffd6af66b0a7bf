<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_GMapPrintAssistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.rcMap = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bbiPrint = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgPrint = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ucMap = New ZenroRa.ucGMap()
        CType(Me.rcMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcMap
        '
        Me.rcMap.ExpandCollapseItem.Id = 0
        Me.rcMap.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMap.ExpandCollapseItem, Me.bbiPrint, Me.bbiClose})
        Me.rcMap.Location = New System.Drawing.Point(0, 0)
        Me.rcMap.MaxItemId = 3
        Me.rcMap.Name = "rcMap"
        Me.rcMap.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcMap.Size = New System.Drawing.Size(800, 158)
        '
        'bbiPrint
        '
        Me.bbiPrint.Caption = "Drucken"
        Me.bbiPrint.Id = 1
        Me.bbiPrint.ImageOptions.ImageKey = "print"
        Me.bbiPrint.ImageOptions.LargeImageKey = "print"
        Me.bbiPrint.Name = "bbiPrint"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen"
        Me.bbiClose.Id = 2
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgPrint, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        '
        'rpgPrint
        '
        Me.rpgPrint.ItemLinks.Add(Me.bbiPrint)
        Me.rpgPrint.Name = "rpgPrint"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        '
        'ucMap
        '
        Me.ucMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucMap.Location = New System.Drawing.Point(0, 158)
        Me.ucMap.Name = "ucMap"
        Me.ucMap.Size = New System.Drawing.Size(800, 442)
        Me.ucMap.TabIndex = 1
        '
        'F_GMapPrintAssistent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.ucMap)
        Me.Controls.Add(Me.rcMap)
        Me.Name = "F_GMapPrintAssistent"
        Me.Ribbon = Me.rcMap
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.rcMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcMap As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents bbiPrint As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents rpgPrint As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ucMap As ZenroRa.ucGMap
End Class
