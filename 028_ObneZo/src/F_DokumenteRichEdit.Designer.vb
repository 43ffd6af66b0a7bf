<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_DokumenteRichEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.rcRichEdit = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcDocDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.recData = New DevExpress.XtraRichEdit.RichEditControl()
        Me.RichEditBarController1 = New DevExpress.XtraRichEdit.UI.RichEditBarController(Me.components)
        Me.FileSaveItem1 = New DevExpress.XtraRichEdit.UI.FileSaveItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.FileRibbonPage1 = New DevExpress.XtraRichEdit.UI.FileRibbonPage()
        Me.CommonRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ReferencesRibbonPage1 = New DevExpress.XtraRichEdit.UI.ReferencesRibbonPage()
        Me.TableOfContentsRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.TableOfContentsRibbonPageGroup()
        Me.CaptionsRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.CaptionsRibbonPageGroup()
        Me.NotesRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.NotesRibbonPageGroup()
        Me.ViewRibbonPage1 = New DevExpress.XtraRichEdit.UI.ViewRibbonPage()
        Me.DocumentViewsRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.DocumentViewsRibbonPageGroup()
        Me.ShowRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.ShowRibbonPageGroup()
        Me.ZoomRibbonPageGroup1 = New DevExpress.XtraRichEdit.UI.ZoomRibbonPageGroup()
        CType(Me.rcRichEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcDocDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcRichEdit
        '
        Me.rcRichEdit.Controller = Me.badcDocDx
        Me.rcRichEdit.Images = Me.svgImageSmall
        Me.rcRichEdit.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.FileSaveItem1, Me.bbiClose})
        Me.rcRichEdit.LargeImages = Me.svgImageLarge
        Me.rcRichEdit.Location = New System.Drawing.Point(0, 0)
        Me.rcRichEdit.Name = "rcRichEdit"
        Me.rcRichEdit.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.FileRibbonPage1, Me.ReferencesRibbonPage1, Me.ViewRibbonPage1})
        Me.rcRichEdit.Size = New System.Drawing.Size(900, 158)
        '
        'badcDocDx
        '
        Me.badcDocDx.PaintStyleName = "Skin"
        Me.badcDocDx.PropertiesBar.AllowLinkLighting = False
        '
        'recData
        '
        Me.recData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.recData.Location = New System.Drawing.Point(0, 158)
        Me.recData.MenuManager = Me.rcRichEdit
        Me.recData.Name = "recData"
        Me.recData.Size = New System.Drawing.Size(900, 442)
        Me.recData.TabIndex = 0
        '
        'RichEditBarController1
        '
        Me.RichEditBarController1.BarItems.Add(Me.FileSaveItem1)
        Me.RichEditBarController1.Control = Me.recData
        '
        'FileSaveItem1
        '
        Me.FileSaveItem1.Name = "FileSaveItem1"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'FileRibbonPage1
        '
        Me.FileRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.CommonRibbonPageGroup1, Me.rpgClose})
        Me.FileRibbonPage1.Name = "FileRibbonPage1"
        '
        'CommonRibbonPageGroup1
        '
        Me.CommonRibbonPageGroup1.ItemLinks.Add(Me.FileSaveItem1)
        Me.CommonRibbonPageGroup1.Name = "CommonRibbonPageGroup1"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        '
        'ReferencesRibbonPage1
        '
        Me.ReferencesRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.TableOfContentsRibbonPageGroup1, Me.CaptionsRibbonPageGroup1, Me.NotesRibbonPageGroup1})
        Me.ReferencesRibbonPage1.Name = "ReferencesRibbonPage1"
        '
        'ViewRibbonPage1
        '
        Me.ViewRibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.DocumentViewsRibbonPageGroup1, Me.ShowRibbonPageGroup1, Me.ZoomRibbonPageGroup1})
        Me.ViewRibbonPage1.Name = "ViewRibbonPage1"
        '
        'F_DokumenteRichEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.recData)
        Me.Controls.Add(Me.rcRichEdit)
        Me.Name = "F_DokumenteRichEdit"
        Me.Ribbon = Me.rcRichEdit
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.rcRichEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcDocDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RichEditBarController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcRichEdit As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents FileRibbonPage1 As DevExpress.XtraRichEdit.UI.FileRibbonPage
    Friend WithEvents CommonRibbonPageGroup1 As DevExpress.XtraRichEdit.UI.CommonRibbonPageGroup
    Friend WithEvents FileSaveItem1 As DevExpress.XtraRichEdit.UI.FileSaveItem
End Class
