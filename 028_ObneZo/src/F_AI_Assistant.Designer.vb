<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AI_Assistant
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
        Me.rcForm = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcChat = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiStop = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClearHistory = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiExportChat = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiKnowledgeAdmin = New DevExpress.XtraBars.BarButtonItem()
        Me.bsiStatus = New DevExpress.XtraBars.BarStaticItem()
        Me.bsiToken = New DevExpress.XtraBars.BarStaticItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgExport = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonStatusBar = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.ucAIAssistantChat1 = New ObneZo.ucAIAssistantChat()
        Me.lcAiInfo = New DevExpress.XtraEditors.LabelControl()
        Me.pcHeader = New DevExpress.XtraEditors.PanelControl()
        Me.peLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.pcSessions = New DevExpress.XtraEditors.PanelControl()
        Me.hcSessions = New DevExpress.XtraEditors.HtmlContentControl()
        Me.splSessions = New DevExpress.XtraEditors.SplitterControl()
        CType(Me.rcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcChat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcSessions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'rcForm
        '
        Me.rcForm.ApplicationButtonImageOptions.Image = My.Resources.Images.NG1
        Me.rcForm.Controller = Me.badcChat
        Me.rcForm.ExpandCollapseItem.Id = 0
        Me.rcForm.Images = Me.svgImageSmall
        Me.rcForm.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcForm.ExpandCollapseItem, Me.bbiClose, Me.bbiStop, Me.bbiClearHistory, Me.bbiExportChat, Me.bbiKnowledgeAdmin, Me.bsiStatus, Me.bsiToken})
        Me.rcForm.LargeImages = Me.svgImageLarge
        Me.rcForm.Location = New System.Drawing.Point(0, 0)
        Me.rcForm.MaxItemId = 22
        Me.rcForm.Name = "rcForm"
        Me.rcForm.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcForm.Size = New System.Drawing.Size(498, 158)
        Me.rcForm.StatusBar = Me.RibbonStatusBar
        '
        'badcChat
        '
        Me.badcChat.PaintStyleName = "Skin"
        Me.badcChat.PropertiesBar.AllowLinkLighting = False
        Me.badcChat.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
        '
        'svgImageSmall
        '
        Me.svgImageSmall.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("cancel", "MidetorSVGImageGallery.Icons.cancel.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("close", "MidetorSVGImageGallery.Icons.close.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
        Me.svgImageSmall.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 2
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiStop
        '
        Me.bbiStop.Caption = "Abfrage stoppen$"
        Me.bbiStop.Enabled = False
        Me.bbiStop.Id = 12
        Me.bbiStop.ImageOptions.ImageKey = "cancel"
        Me.bbiStop.ImageOptions.LargeImageKey = "cancel"
        Me.bbiStop.Name = "bbiStop"
        '
        'bbiClearHistory
        '
        Me.bbiClearHistory.Caption = "Neuer Chat$"
        Me.bbiClearHistory.Id = 13
        Me.bbiClearHistory.ImageOptions.ImageKey = "Actions_Clear"
        Me.bbiClearHistory.ImageOptions.LargeImageKey = "Actions_Clear"
        Me.bbiClearHistory.Name = "bbiClearHistory"
        '
        'bbiExportChat
        '
        Me.bbiExportChat.Caption = "Export Chat$"
        Me.bbiExportChat.Id = 14
        Me.bbiExportChat.ImageOptions.ImageKey = "Export"
        Me.bbiExportChat.ImageOptions.LargeImageKey = "Export"
        Me.bbiExportChat.Name = "bbiExportChat"
        '
        'bbiKnowledgeAdmin
        '
        Me.bbiKnowledgeAdmin.Caption = "KI-Einstellungen$"
        Me.bbiKnowledgeAdmin.Id = 16
        Me.bbiKnowledgeAdmin.ImageOptions.ImageKey = "AI"
        Me.bbiKnowledgeAdmin.ImageOptions.LargeImageKey = "AI"
        Me.bbiKnowledgeAdmin.Name = "bbiKnowledgeAdmin"
        Me.bbiKnowledgeAdmin.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'bsiStatus
        '
        Me.bsiStatus.AllowFocus = DevExpress.Utils.DefaultBoolean.[False]
        Me.bsiStatus.Caption = "Status$"
        Me.bsiStatus.Id = 17
        Me.bsiStatus.Name = "bsiStatus"
        '
        'bsiToken
        '
        Me.bsiToken.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
        Me.bsiToken.AllowFocus = DevExpress.Utils.DefaultBoolean.[False]
        Me.bsiToken.Caption = "Tokens$"
        Me.bsiToken.Id = 18
        Me.bsiToken.Name = "bsiToken"
        '
        'svgImageLarge
        '
        Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.svgImageLarge.Add("Actions_Clear", "MidetorSVGImageGallery.Icons.Actions_Clear.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("actions_table", "MidetorSVGImageGallery.Icons.actions_table.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("cancel", "MidetorSVGImageGallery.Icons.cancel.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("close", "MidetorSVGImageGallery.Icons.close.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("Export", "MidetorSVGImageGallery.Icons.Export.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("AI", "MidetorSVGImageGallery.Icons.AI.svg", "MidetorSVGImageGallery")
        Me.svgImageLarge.Add("listbullets", "MidetorSVGImageGallery.Icons.listbullets.svg", "MidetorSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSpecialAktionen, Me.rpgExport, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.AllowTextClipping = False
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiStop)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiClearHistory)
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiKnowledgeAdmin)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgExport
        '
        Me.rpgExport.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgExport.ItemLinks.Add(Me.bbiExportChat)
        Me.rpgExport.Name = "rpgExport"
        Me.rpgExport.Text = "Export$"
        '
        'rpgClose
        '
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden$"
        '
        'RibbonStatusBar
        '
        Me.RibbonStatusBar.ItemLinks.Add(Me.bsiStatus)
        Me.RibbonStatusBar.ItemLinks.Add(Me.bsiToken)
        Me.RibbonStatusBar.Location = New System.Drawing.Point(0, 575)
        Me.RibbonStatusBar.Name = "RibbonStatusBar"
        Me.RibbonStatusBar.Ribbon = Me.rcForm
        Me.RibbonStatusBar.Size = New System.Drawing.Size(498, 24)
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.ucAIAssistantChat1)
        Me.gcForm.Controls.Add(Me.splSessions)
        Me.gcForm.Controls.Add(Me.pcSessions)
        Me.gcForm.Controls.Add(Me.lcAiInfo)
        Me.gcForm.Controls.Add(Me.pcHeader)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(498, 417)
        Me.gcForm.TabIndex = 2
        Me.gcForm.Text = "GroupControl1"
        '
        'ucAIAssistantChat1
        '
        Me.ucAIAssistantChat1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucAIAssistantChat1.Location = New System.Drawing.Point(2, 2)
        Me.ucAIAssistantChat1.Margin = New System.Windows.Forms.Padding(0)
        Me.ucAIAssistantChat1.Name = "ucAIAssistantChat1"
        Me.ucAIAssistantChat1.Size = New System.Drawing.Size(494, 399)
        Me.ucAIAssistantChat1.TabIndex = 0
        '
        'lcAiInfo
        '
        Me.lcAiInfo.AllowHtmlString = True
        Me.lcAiInfo.Appearance.FontSizeDelta = 1
        Me.lcAiInfo.Appearance.ForeColor = DevExpress.LookAndFeel.DXSkinColors.ForeColors.Warning
        Me.lcAiInfo.Appearance.Options.UseFont = True
        Me.lcAiInfo.Appearance.Options.UseForeColor = True
        Me.lcAiInfo.Appearance.Options.UseTextOptions = True
        Me.lcAiInfo.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lcAiInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.lcAiInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lcAiInfo.Location = New System.Drawing.Point(2, 401)
        Me.lcAiInfo.Name = "lcAiInfo"
        Me.lcAiInfo.Size = New System.Drawing.Size(494, 14)
        Me.lcAiInfo.TabIndex = 1
        Me.lcAiInfo.Text = "KI-generierte Inhalte können fehlerhaft sein$"
        '
        'pcHeader
        '
        Me.pcHeader.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcHeader.Controls.Add(Me.peLogo)
        Me.pcHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pcHeader.Location = New System.Drawing.Point(2, 2)
        Me.pcHeader.Name = "pcHeader"
        Me.pcHeader.Padding = New System.Windows.Forms.Padding(6, 4, 8, 4)
        Me.pcHeader.Size = New System.Drawing.Size(494, 38)
        Me.pcHeader.TabIndex = 2
        '
        'peLogo
        '
        Me.peLogo.Dock = System.Windows.Forms.DockStyle.Left
        Me.peLogo.EditValue = My.Resources.Images.signet_LB
        Me.peLogo.Location = New System.Drawing.Point(6, 4)
        Me.peLogo.Name = "peLogo"
        Me.peLogo.Properties.AllowFocused = False
        Me.peLogo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peLogo.Properties.Appearance.Options.UseBackColor = True
        Me.peLogo.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peLogo.Properties.ReadOnly = True
        Me.peLogo.Properties.ShowMenu = False
        Me.peLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peLogo.Size = New System.Drawing.Size(186, 30)
        Me.peLogo.TabIndex = 0
        Me.peLogo.TabStop = False
        '
        'pcSessions
        '
        Me.pcSessions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pcSessions.Controls.Add(Me.hcSessions)
        Me.pcSessions.Dock = System.Windows.Forms.DockStyle.Left
        Me.pcSessions.Location = New System.Drawing.Point(2, 40)
        Me.pcSessions.Name = "pcSessions"
        Me.pcSessions.Size = New System.Drawing.Size(230, 335)
        Me.pcSessions.TabIndex = 3
        '
        'hcSessions
        '
        Me.hcSessions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.hcSessions.Location = New System.Drawing.Point(0, 0)
        Me.hcSessions.Name = "hcSessions"
        Me.hcSessions.Size = New System.Drawing.Size(230, 335)
        Me.hcSessions.TabIndex = 0
        '
        'splSessions
        '
        Me.splSessions.Dock = System.Windows.Forms.DockStyle.Left
        Me.splSessions.Location = New System.Drawing.Point(232, 40)
        Me.splSessions.Name = "splSessions"
        Me.splSessions.Size = New System.Drawing.Size(5, 335)
        Me.splSessions.TabIndex = 4
        Me.splSessions.TabStop = False
        '
        'F_AI_Assistant
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 700)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.RibbonStatusBar)
        Me.Controls.Add(Me.rcForm)
        Me.IconOptions.Image = My.Resources.Images.NG1
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(820, 599)
        Me.Name = "F_AI_Assistant"
        Me.Ribbon = Me.rcForm
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.RibbonStatusBar
        Me.Text = "KI-Assistent$"
        CType(Me.rcForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcChat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcSessions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rcForm As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents rpMainMenu As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonStatusBar As DevExpress.XtraBars.Ribbon.RibbonStatusBar
    Friend WithEvents gcForm As DevExpress.XtraEditors.GroupControl
    Private WithEvents badcChat As DevExpress.XtraBars.BarAndDockingController
    Friend WithEvents rpgClose As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiClose As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection
    Friend WithEvents ucAIAssistantChat1 As ucAIAssistantChat
    Friend WithEvents bbiStop As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiClearHistory As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportChat As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKnowledgeAdmin As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bsiStatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents bsiToken As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents rpgSpecialAktionen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents rpgExport As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents lcAiInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pcHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents peLogo As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcSessions As DevExpress.XtraEditors.PanelControl
    Friend WithEvents hcSessions As DevExpress.XtraEditors.HtmlContentControl
    Friend WithEvents splSessions As DevExpress.XtraEditors.SplitterControl
End Class
