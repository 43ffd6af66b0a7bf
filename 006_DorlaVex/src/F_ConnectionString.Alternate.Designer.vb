<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ConnectionString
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ConnectionString))
        Me.rcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badc = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.bbiOK = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiTest = New DevExpress.XtraBars.BarButtonItem()
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.pmExport = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.gcForm = New DevExpress.XtraEditors.GroupControl()
        Me.gcDataSource = New DevExpress.XtraEditors.GroupControl()
        Me.teDB = New DevExpress.XtraEditors.TextEdit()
        Me.lcDatabase = New DevExpress.XtraEditors.LabelControl()
        Me.lcServer = New DevExpress.XtraEditors.LabelControl()
        Me.teServer = New DevExpress.XtraEditors.TextEdit()
        Me.gcAuthentification = New DevExpress.XtraEditors.GroupControl()
        Me.tePassword = New DevExpress.XtraEditors.TextEdit()
        Me.rbAuthSQLserver = New DevExpress.XtraEditors.CheckEdit()
        Me.rbAuthWindows = New DevExpress.XtraEditors.CheckEdit()
        Me.lcPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lcUser = New DevExpress.XtraEditors.LabelControl()
        Me.teUser = New DevExpress.XtraEditors.TextEdit()
        Me.ceMARS = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcForm.SuspendLayout()
        CType(Me.gcDataSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDataSource.SuspendLayout()
        CType(Me.teDB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcAuthentification, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAuthentification.SuspendLayout()
        CType(Me.tePassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbAuthSQLserver.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rbAuthWindows.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.teUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceMARS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rcMain
        '
        Me.rcMain.ApplicationButtonImageOptions.Image = CType(resources.GetObject("rcMain.ApplicationButtonImageOptions.Image"), System.Drawing.Image)
        Me.rcMain.Controller = Me.badc
        Me.rcMain.ExpandCollapseItem.Id = 0
        Me.rcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcMain.ExpandCollapseItem, Me.bbiOK, Me.bbiClose, Me.bbiTest})
        Me.rcMain.Location = New System.Drawing.Point(0, 0)
        Me.rcMain.MaxItemId = 8
        Me.rcMain.Name = "rcMain"
        Me.rcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcMain.Size = New System.Drawing.Size(373, 158)
        '
        'badc
        '
        Me.badc.PaintStyleName = "Skin"
        Me.badc.PropertiesBar.AllowLinkLighting = False
        '
        'bbiOK
        '
        Me.bbiOK.Caption = "Speichern"
        Me.bbiOK.Id = 2
        Me.bbiOK.ImageOptions.SvgImage = CType(resources.GetObject("bbiOK.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiOK.Name = "bbiOK"
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Abbrechen"
        Me.bbiClose.Id = 3
        Me.bbiClose.ImageOptions.SvgImage = CType(resources.GetObject("bbiClose.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiTest
        '
        Me.bbiTest.Caption = "Testverbindung"
        Me.bbiTest.Id = 7
        Me.bbiTest.ImageOptions.SvgImage = CType(resources.GetObject("bbiTest.ImageOptions.SvgImage"), DevExpress.Utils.Svg.SvgImage)
        Me.bbiTest.Name = "bbiTest"
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgSpecialAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Main"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiTest)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Aktionen"
        '
        'rpgClose
        '
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[True]
        Me.rpgClose.ItemLinks.Add(Me.bbiOK)
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.State = DevExpress.XtraBars.Ribbon.RibbonPageGroupState.Expanded
        Me.rpgClose.Text = "Beenden"
        '
        'pmExport
        '
        Me.pmExport.MenuDrawMode = DevExpress.XtraBars.MenuDrawMode.SmallImagesText
        Me.pmExport.Name = "pmExport"
        '
        'gcForm
        '
        Me.gcForm.Controls.Add(Me.gcDataSource)
        Me.gcForm.Controls.Add(Me.gcAuthentification)
        Me.gcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcForm.Location = New System.Drawing.Point(0, 158)
        Me.gcForm.Name = "gcForm"
        Me.gcForm.ShowCaption = False
        Me.gcForm.Size = New System.Drawing.Size(373, 286)
        Me.gcForm.TabIndex = 0
        Me.gcForm.Text = "GroupControl1"
        '
        'gcDataSource
        '
        Me.gcDataSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcDataSource.Controls.Add(Me.ceMARS)
        Me.gcDataSource.Controls.Add(Me.teDB)
        Me.gcDataSource.Controls.Add(Me.lcDatabase)
        Me.gcDataSource.Controls.Add(Me.lcServer)
        Me.gcDataSource.Controls.Add(Me.teServer)
        Me.gcDataSource.Location = New System.Drawing.Point(5, 5)
        Me.gcDataSource.Name = "gcDataSource"
        Me.gcDataSource.Size = New System.Drawing.Size(365, 110)
        Me.gcDataSource.TabIndex = 0
        Me.gcDataSource.Text = "Datenquelle"
        '
        'teDB
        '
        Me.teDB.Location = New System.Drawing.Point(90, 50)
        Me.teDB.MenuManager = Me.rcMain
        Me.teDB.Name = "teDB"
        Me.teDB.Properties.MaxLength = 200
        Me.teDB.Size = New System.Drawing.Size(265, 20)
        Me.teDB.TabIndex = 1
        '
        'lcDatabase
        '
        Me.lcDatabase.Location = New System.Drawing.Point(10, 55)
        Me.lcDatabase.Name = "lcDatabase"
        Me.lcDatabase.Size = New System.Drawing.Size(78, 13)
        Me.lcDatabase.TabIndex = 8
        Me.lcDatabase.Text = "Datenbankname"
        '
        'lcServer
        '
        Me.lcServer.Location = New System.Drawing.Point(10, 35)
        Me.lcServer.Name = "lcServer"
        Me.lcServer.Size = New System.Drawing.Size(58, 13)
        Me.lcServer.TabIndex = 7
        Me.lcServer.Text = "Servername"
        '
        'teServer
        '
        Me.teServer.Location = New System.Drawing.Point(90, 30)
        Me.teServer.MenuManager = Me.rcMain
        Me.teServer.Name = "teServer"
        Me.teServer.Properties.MaxLength = 200
        Me.teServer.Size = New System.Drawing.Size(265, 20)
        Me.teServer.TabIndex = 0
        '
        'gcAuthentification
        '
        Me.gcAuthentification.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcAuthentification.Controls.Add(Me.tePassword)
        Me.gcAuthentification.Controls.Add(Me.rbAuthSQLserver)
        Me.gcAuthentification.Controls.Add(Me.rbAuthWindows)
        Me.gcAuthentification.Controls.Add(Me.lcPassword)
        Me.gcAuthentification.Controls.Add(Me.lcUser)
        Me.gcAuthentification.Controls.Add(Me.teUser)
        Me.gcAuthentification.Location = New System.Drawing.Point(5, 120)
        Me.gcAuthentification.Name = "gcAuthentification"
        Me.gcAuthentification.Size = New System.Drawing.Size(365, 160)
        Me.gcAuthentification.TabIndex = 1
        Me.gcAuthentification.Text = "Authentifizierung"
        '
        'tePassword
        '
        Me.tePassword.Location = New System.Drawing.Point(240, 95)
        Me.tePassword.MenuManager = Me.rcMain
        Me.tePassword.Name = "tePassword"
        Me.tePassword.Properties.MaxLength = 100
        Me.tePassword.Size = New System.Drawing.Size(115, 20)
        Me.tePassword.TabIndex = 3
        '
        'rbAuthSQLserver
        '
        Me.rbAuthSQLserver.Location = New System.Drawing.Point(10, 55)
        Me.rbAuthSQLserver.MenuManager = Me.rcMain
        Me.rbAuthSQLserver.Name = "rbAuthSQLserver"
        Me.rbAuthSQLserver.Properties.AutoWidth = True
        Me.rbAuthSQLserver.Properties.Caption = "SQL Server-Authentifizierung"
        Me.rbAuthSQLserver.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgRadio
        Me.rbAuthSQLserver.Properties.RadioGroupIndex = 0
        Me.rbAuthSQLserver.Size = New System.Drawing.Size(163, 20)
        Me.rbAuthSQLserver.TabIndex = 1
        Me.rbAuthSQLserver.TabStop = False
        '
        'rbAuthWindows
        '
        Me.rbAuthWindows.Location = New System.Drawing.Point(10, 30)
        Me.rbAuthWindows.MenuManager = Me.rcMain
        Me.rbAuthWindows.Name = "rbAuthWindows"
        Me.rbAuthWindows.Properties.AutoWidth = True
        Me.rbAuthWindows.Properties.Caption = "Windows-Authentifizierung"
        Me.rbAuthWindows.Properties.CheckBoxOptions.Style = DevExpress.XtraEditors.Controls.CheckBoxStyle.SvgRadio
        Me.rbAuthWindows.Properties.RadioGroupIndex = 0
        Me.rbAuthWindows.Size = New System.Drawing.Size(152, 20)
        Me.rbAuthWindows.TabIndex = 0
        Me.rbAuthWindows.TabStop = False
        '
        'lcPassword
        '
        Me.lcPassword.Location = New System.Drawing.Point(185, 100)
        Me.lcPassword.Name = "lcPassword"
        Me.lcPassword.Size = New System.Drawing.Size(44, 13)
        Me.lcPassword.TabIndex = 2
        Me.lcPassword.Text = "Passwort"
        '
        'lcUser
        '
        Me.lcUser.Location = New System.Drawing.Point(165, 80)
        Me.lcUser.Name = "lcUser"
        Me.lcUser.Size = New System.Drawing.Size(69, 13)
        Me.lcUser.TabIndex = 1
        Me.lcUser.Text = "Benutzername"
        '
        'teUser
        '
        Me.teUser.Location = New System.Drawing.Point(240, 75)
        Me.teUser.MenuManager = Me.rcMain
        Me.teUser.Name = "teUser"
        Me.teUser.Properties.MaxLength = 100
        Me.teUser.Size = New System.Drawing.Size(115, 20)
        Me.teUser.TabIndex = 2
        '
        'ceMARS
        '
        Me.ceMARS.EditValue = True
        Me.ceMARS.Location = New System.Drawing.Point(95, 75)
        Me.ceMARS.MenuManager = Me.rcMain
        Me.ceMARS.Name = "ceMARS"
        Me.ceMARS.Properties.AutoWidth = True
        Me.ceMARS.Properties.Caption = "MultipleActiveResultSets"
        Me.ceMARS.Size = New System.Drawing.Size(140, 20)
        Me.ceMARS.TabIndex = 9
        Me.ceMARS.TabStop = False
        '
        'F_ConnectionString
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 444)
        Me.Controls.Add(Me.gcForm)
        Me.Controls.Add(Me.rcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.IconOptions.Icon = CType(resources.GetObject("F_ConnectionString.IconOptions.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "F_ConnectionString"
        Me.Ribbon = Me.rcMain
        Me.Text = "MS SQL-Verbindungseigenschaften"
        CType(Me.rcMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pmExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcForm.ResumeLayout(False)
        CType(Me.gcDataSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDataSource.ResumeLayout(False)
        Me.gcDataSource.PerformLayout()
        CType(Me.teDB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcAuthentification, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAuthentification.ResumeLayout(False)
        Me.gcAuthentification.PerformLayout()
        CType(Me.tePassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbAuthSQLserver.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rbAuthWindows.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.teUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceMARS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
