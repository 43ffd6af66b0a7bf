<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_EUDR_Neu
    Inherits DevExpress.XtraEditors.XtraForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_EUDR_Neu))
        Dim tiSelbstElement1 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim tiSelbstElement2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim tiVertreterElement1 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Dim tiVertreterElement2 As DevExpress.XtraEditors.TileItemElement = New DevExpress.XtraEditors.TileItemElement()
        Me.gcMain = New DevExpress.XtraEditors.GroupControl()
        Me.nfMain = New DevExpress.XtraBars.Navigation.NavigationFrame()
        Me.npModus = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.tcModus = New DevExpress.XtraEditors.TileControl()
        Me.tgModus = New DevExpress.XtraEditors.TileGroup()
        Me.tiSelbst = New DevExpress.XtraEditors.TileItem()
        Me.tiVertreter = New DevExpress.XtraEditors.TileItem()
        Me.npAdresse = New DevExpress.XtraBars.Navigation.NavigationPage()
        Me.lcAdrInfo = New DevExpress.XtraEditors.LabelControl()
        Me.bAdrAendern = New DevExpress.XtraEditors.SimpleButton()
        Me.lcAdresse = New DevExpress.XtraEditors.LabelControl()
        Me.tnpAction = New DevExpress.XtraBars.Navigation.TileNavPane()
        Me.nbBack = New DevExpress.XtraBars.Navigation.NavButton()
        Me.nbNext = New DevExpress.XtraBars.Navigation.NavButton()
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcMain.SuspendLayout()
        CType(Me.nfMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.nfMain.SuspendLayout()
        Me.npModus.SuspendLayout()
        Me.npAdresse.SuspendLayout()
        CType(Me.tnpAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcMain
        '
        Me.gcMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcMain.AppearanceCaption.Options.UseTextOptions = True
        Me.gcMain.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcMain.Controls.Add(Me.nfMain)
        Me.gcMain.Location = New System.Drawing.Point(5, 5)
        Me.gcMain.Name = "gcMain"
        Me.gcMain.Size = New System.Drawing.Size(530, 300)
        Me.gcMain.TabIndex = 0
        Me.gcMain.Text = "Bitte wählen Sie die Art der Erklärung$"
        '
        'nfMain
        '
        Me.nfMain.AllowTransitionAnimation = DevExpress.Utils.DefaultBoolean.[False]
        Me.nfMain.Controls.Add(Me.npModus)
        Me.nfMain.Controls.Add(Me.npAdresse)
        Me.nfMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.nfMain.Location = New System.Drawing.Point(2, 23)
        Me.nfMain.Name = "nfMain"
        Me.nfMain.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.npModus, Me.npAdresse})
        Me.nfMain.SelectedPage = Me.npModus
        Me.nfMain.Size = New System.Drawing.Size(526, 275)
        Me.nfMain.TabIndex = 0
        Me.nfMain.Text = "nfMain"
        '
        'npModus
        '
        Me.npModus.Caption = "Modus"
        Me.npModus.Controls.Add(Me.tcModus)
        Me.npModus.Name = "npModus"
        Me.npModus.Size = New System.Drawing.Size(526, 275)
        '
        'tcModus
        '
        Me.tcModus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcModus.Groups.Add(Me.tgModus)
        Me.tcModus.ItemCheckMode = DevExpress.XtraEditors.TileItemCheckMode.Single
        Me.tcModus.Location = New System.Drawing.Point(0, 0)
        Me.tcModus.MaxId = 2
        Me.tcModus.Name = "tcModus"
        Me.tcModus.Size = New System.Drawing.Size(526, 275)
        Me.tcModus.TabIndex = 0
        Me.tcModus.Text = "tcModus"
        '
        'tgModus
        '
        Me.tgModus.Items.Add(Me.tiSelbst)
        Me.tgModus.Items.Add(Me.tiVertreter)
        Me.tgModus.Name = "tgModus"
        '
        'tiSelbst
        '
        Me.tiSelbst.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.tiSelbst.AppearanceItem.Normal.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(2, Byte), Integer))
        Me.tiSelbst.AppearanceItem.Normal.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.tiSelbst.AppearanceItem.Normal.Options.UseBackColor = True
        Me.tiSelbst.AppearanceItem.Normal.Options.UseFont = True
        tiSelbstElement1.Text = "Selbst$"
        tiSelbstElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        tiSelbstElement2.Appearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!)
        tiSelbstElement2.Appearance.Normal.Options.UseFont = True
        tiSelbstElement2.Text = "Erklärung im eigenen Namen (Mandant)$"
        tiSelbstElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomLeft
        Me.tiSelbst.Elements.Add(tiSelbstElement1)
        Me.tiSelbst.Elements.Add(tiSelbstElement2)
        Me.tiSelbst.Id = 0
        Me.tiSelbst.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiSelbst.Name = "tiSelbst"
        '
        'tiVertreter
        '
        Me.tiVertreter.AppearanceItem.Normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.tiVertreter.AppearanceItem.Normal.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.tiVertreter.AppearanceItem.Normal.Font = New System.Drawing.Font("Tahoma", 10.25!)
        Me.tiVertreter.AppearanceItem.Normal.Options.UseBackColor = True
        Me.tiVertreter.AppearanceItem.Normal.Options.UseFont = True
        tiVertreterElement1.Text = "Als Bevollmächtigter$"
        tiVertreterElement1.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.TopLeft
        tiVertreterElement2.Appearance.Normal.Font = New System.Drawing.Font("Tahoma", 8.25!)
        tiVertreterElement2.Appearance.Normal.Options.UseFont = True
        tiVertreterElement2.Text = "Erklärung im Namen einer vertretenen Adresse$"
        tiVertreterElement2.TextAlignment = DevExpress.XtraEditors.TileItemContentAlignment.BottomLeft
        Me.tiVertreter.Elements.Add(tiVertreterElement1)
        Me.tiVertreter.Elements.Add(tiVertreterElement2)
        Me.tiVertreter.Id = 1
        Me.tiVertreter.ItemSize = DevExpress.XtraEditors.TileItemSize.Wide
        Me.tiVertreter.Name = "tiVertreter"
        '
        'npAdresse
        '
        Me.npAdresse.Caption = "Adresse"
        Me.npAdresse.Controls.Add(Me.lcAdrInfo)
        Me.npAdresse.Controls.Add(Me.bAdrAendern)
        Me.npAdresse.Controls.Add(Me.lcAdresse)
        Me.npAdresse.Name = "npAdresse"
        Me.npAdresse.Padding = New System.Windows.Forms.Padding(10)
        Me.npAdresse.Size = New System.Drawing.Size(526, 275)
        '
        'lcAdrInfo
        '
        Me.lcAdrInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcAdrInfo.Appearance.Options.UseTextOptions = True
        Me.lcAdrInfo.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.lcAdrInfo.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcAdrInfo.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcAdrInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.lcAdrInfo.Location = New System.Drawing.Point(10, 45)
        Me.lcAdrInfo.Name = "lcAdrInfo"
        Me.lcAdrInfo.AllowHtmlString = True
        Me.lcAdrInfo.Padding = New System.Windows.Forms.Padding(5)
        Me.lcAdrInfo.Size = New System.Drawing.Size(506, 185)
        Me.lcAdrInfo.TabIndex = 1
        '
        'bAdrAendern
        '
        Me.bAdrAendern.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAdrAendern.Location = New System.Drawing.Point(386, 240)
        Me.bAdrAendern.Name = "bAdrAendern"
        Me.bAdrAendern.Size = New System.Drawing.Size(130, 25)
        Me.bAdrAendern.TabIndex = 2
        Me.bAdrAendern.Text = "Adresse ändern$"
        '
        'lcAdresse
        '
        Me.lcAdresse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcAdresse.Appearance.Options.UseTextOptions = True
        Me.lcAdresse.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.lcAdresse.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lcAdresse.Location = New System.Drawing.Point(10, 10)
        Me.lcAdresse.Name = "lcAdresse"
        Me.lcAdresse.Size = New System.Drawing.Size(506, 26)
        Me.lcAdresse.TabIndex = 0
        Me.lcAdresse.Text = "Bitte wählen Sie die Adresse, in deren Namen die Erklärung abgegeben wird$"
        '
        'tnpAction
        '
        Me.tnpAction.Buttons.Add(Me.nbBack)
        Me.tnpAction.Buttons.Add(Me.nbNext)
        Me.tnpAction.DefaultCategory.Name = "TileNavCategory1"
        Me.tnpAction.DefaultCategory.Tile.DropDownOptions.BeakColor = System.Drawing.Color.Empty
        Me.tnpAction.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tnpAction.Location = New System.Drawing.Point(0, 310)
        Me.tnpAction.Name = "tnpAction"
        Me.tnpAction.Size = New System.Drawing.Size(540, 77)
        Me.tnpAction.TabIndex = 1
        Me.tnpAction.Text = "tnpAction"
        '
        'nbBack
        '
        Me.nbBack.Alignment = DevExpress.XtraBars.Navigation.NavButtonAlignment.Left
        Me.nbBack.Caption = "Zurück$"
        Me.nbBack.ImageOptions.SvgImage = CType(resources.GetObject("nbBack.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.nbBack.Name = "nbBack"
        Me.nbBack.Visible = False
        '
        'nbNext
        '
        Me.nbNext.Alignment = DevExpress.XtraBars.Navigation.NavButtonAlignment.Right
        Me.nbNext.Caption = "Weiter$"
        Me.nbNext.Enabled = False
        Me.nbNext.ImageOptions.Alignment = DevExpress.XtraBars.Navigation.NavButtonAlignment.Right
        Me.nbNext.ImageOptions.SvgImage = CType(resources.GetObject("nbNext.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.nbNext.Name = "nbNext"
        '
        'F_EUDR_Neu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 387)
        Me.Controls.Add(Me.gcMain)
        Me.Controls.Add(Me.tnpAction)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_EUDR_Neu"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neue EUDR Erklärung$"
        CType(Me.gcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcMain.ResumeLayout(False)
        CType(Me.nfMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.nfMain.ResumeLayout(False)
        Me.npModus.ResumeLayout(False)
        Me.npAdresse.ResumeLayout(False)
        CType(Me.tnpAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents nfMain As DevExpress.XtraBars.Navigation.NavigationFrame
    Friend WithEvents npModus As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents tcModus As DevExpress.XtraEditors.TileControl
    Friend WithEvents tgModus As DevExpress.XtraEditors.TileGroup
    Friend WithEvents tiSelbst As DevExpress.XtraEditors.TileItem
    Friend WithEvents tiVertreter As DevExpress.XtraEditors.TileItem
    Friend WithEvents npAdresse As DevExpress.XtraBars.Navigation.NavigationPage
    Friend WithEvents lcAdresse As DevExpress.XtraEditors.LabelControl
    Friend WithEvents bAdrAendern As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcAdrInfo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tnpAction As DevExpress.XtraBars.Navigation.TileNavPane
    Friend WithEvents nbBack As DevExpress.XtraBars.Navigation.NavButton
    Friend WithEvents nbNext As DevExpress.XtraBars.Navigation.NavButton
End Class
