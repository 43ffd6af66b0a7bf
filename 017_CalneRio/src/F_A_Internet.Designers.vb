Partial Class F_A_Internet
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_A_Internet))
        Me.gcObneZoPortalService = New DevExpress.XtraEditors.GroupControl()
        Me.uctUriAdressPortal = New ObraBex.ucText()
        Me.rgPortalService = New DevExpress.XtraEditors.RadioGroup()
        Me.gcObneZoService = New DevExpress.XtraEditors.GroupControl()
        Me.uctLizenzServiceWebApiUri = New ObraBex.ucText()
        Me.uccLizenzServiceWebApi = New ObraBex.ucCheckbox()
        Me.uctUriAdressApp = New ObraBex.ucText()
        Me.rgAppService = New DevExpress.XtraEditors.RadioGroup()
        Me.gcGeoService = New DevExpress.XtraEditors.GroupControl()
        Me.uctGeoService = New ObraBex.ucText()
        Me.uctGeoPasswort = New ObraBex.ucText()
        Me.uctGeoBenutzer = New ObraBex.ucText()
        Me.gcProxy = New DevExpress.XtraEditors.GroupControl()
        Me.lcLoadFromIniFile = New DevExpress.XtraEditors.LabelControl()
        Me.ucnProxyPort = New ObraBex.ucNumber()
        Me.uctProxyPsw = New ObraBex.ucText()
        Me.uctProxyUser = New ObraBex.ucText()
        Me.uccProxy = New ObraBex.ucCheckbox()
        Me.uctProxyUrl = New ObraBex.ucText()
        Me.gcBEVService = New DevExpress.XtraEditors.GroupControl()
        Me.uctBEVServiceUrl = New ObraBex.ucText()
        Me.gcWfpNLService = New DevExpress.XtraEditors.GroupControl()
        Me.uctUriAdressNl = New ObraBex.ucText()
        Me.rgNLService = New DevExpress.XtraEditors.RadioGroup()
        Me.lcbSecurityProtocol = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.gcSSLTLSProtokol = New DevExpress.XtraEditors.GroupControl()
        Me.gcAppService = New DevExpress.XtraEditors.GroupControl()
        Me.ucnObrinoLogDelTage = New ObraBex.ucNumber()
        Me.uctAppServiceUrl = New ObraBex.ucText()
        Me.rcEinstellungen = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.badcDx = New DevExpress.XtraBars.BarAndDockingController(Me.components)
        Me.svgImageSmall = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.bbiClose = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiBearbeiten = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiSpeichern = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAbbrechen = New DevExpress.XtraBars.BarButtonItem()
        Me.bbiAktionPrufen = New DevExpress.XtraBars.BarButtonItem()
        Me.svgImageLarge = New DevExpress.Utils.SvgImageCollection(Me.components)
        Me.rpMainMenu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpgAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgSpecialAktionen = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgClose = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rsEinstellungen = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.RibbonPage2 = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.xtcMain = New DevExpress.XtraTab.XtraTabControl()
        Me.xtpUni = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpWfpNetLogistik = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpNgMobileApp = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpObneZoApplicationService = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpObneZoPortalService = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpBEVService = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpGeoLandService = New DevExpress.XtraTab.XtraTabPage()
        Me.xtpOAuth = New DevExpress.XtraTab.XtraTabPage()
        Me.gcOAuth = New DevExpress.XtraEditors.GroupControl()
        Me.uctOAuthClientID = New ObraBex.ucText()
        Me.uctOAuthTenantID = New ObraBex.ucText()
        Me.xtpEUDRService = New DevExpress.XtraTab.XtraTabPage()
        Me.gcEudr = New DevExpress.XtraEditors.GroupControl()
        Me.uctEUDRUrl = New ObraBex.ucText()
        Me.uctEUDRClient = New ObraBex.ucText()
        Me.xtpXrechValidation = New DevExpress.XtraTab.XtraTabPage()
        Me.gcXRech = New DevExpress.XtraEditors.GroupControl()
        Me.uctXrechUrlLat = New ObraBex.ucText()
        Me.uccXrechLat = New ObraBex.ucCheckbox()
        Me.uctXrechUrlExtern = New ObraBex.ucText()
        Me.uccXrechExtern = New ObraBex.ucCheckbox()
        Me.uctOAuthClientSecret = New ObraBex.ucText()
        CType(Me.gcObneZoPortalService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcObneZoPortalService.SuspendLayout()
        CType(Me.rgPortalService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcObneZoService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcObneZoService.SuspendLayout()
        CType(Me.rgAppService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcGeoService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcGeoService.SuspendLayout()
        CType(Me.gcProxy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcProxy.SuspendLayout()
        CType(Me.gcBEVService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcBEVService.SuspendLayout()
        CType(Me.gcWfpNLService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWfpNLService.SuspendLayout()
        CType(Me.rgNLService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcbSecurityProtocol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSSLTLSProtokol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSSLTLSProtokol.SuspendLayout()
        CType(Me.gcAppService, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAppService.SuspendLayout()
        CType(Me.rcEinstellungen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.badcDx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.xtcMain.SuspendLayout()
        Me.xtpUni.SuspendLayout()
        Me.xtpWfpNetLogistik.SuspendLayout()
        Me.xtpNgMobileApp.SuspendLayout()
        Me.xtpObneZoApplicationService.SuspendLayout()
        Me.xtpObneZoPortalService.SuspendLayout()
        Me.xtpBEVService.SuspendLayout()
        Me.xtpGeoLandService.SuspendLayout()
        Me.xtpOAuth.SuspendLayout()
        CType(Me.gcOAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcOAuth.SuspendLayout()
        Me.xtpEUDRService.SuspendLayout()
        CType(Me.gcEudr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEudr.SuspendLayout()
        Me.xtpXrechValidation.SuspendLayout()
        CType(Me.gcXRech, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcXRech.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcObneZoPortalService
        '
        Me.gcObneZoPortalService.Controls.Add(Me.uctUriAdressPortal)
        Me.gcObneZoPortalService.Controls.Add(Me.rgPortalService)
        Me.gcObneZoPortalService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcObneZoPortalService.Location = New System.Drawing.Point(0, 0)
        Me.gcObneZoPortalService.Name = "gcObneZoPortalService"
        Me.gcObneZoPortalService.ShowCaption = False
        Me.gcObneZoPortalService.Size = New System.Drawing.Size(584, 417)
        Me.gcObneZoPortalService.TabIndex = 0
        Me.gcObneZoPortalService.Text = "ObneZoPortal Service$"
        '
        'uctUriAdressPortal
        '
        Me.uctUriAdressPortal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctUriAdressPortal.Location = New System.Drawing.Point(10, 90)
        Me.uctUriAdressPortal.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUriAdressPortal.Name = "uctUriAdressPortal"
        Me.uctUriAdressPortal.Size = New System.Drawing.Size(571, 40)
        Me.uctUriAdressPortal.TabIndex = 9
        Me.uctUriAdressPortal.ValueCaption = "Url$"
        Me.uctUriAdressPortal.ValueCaptionOnTop = True
        Me.uctUriAdressPortal.ValueLongVisible = False
        Me.uctUriAdressPortal.ValueMaxLenght = 0
        Me.uctUriAdressPortal.ValueWidth = 571
        '
        'rgPortalService
        '
        Me.rgPortalService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgPortalService.Location = New System.Drawing.Point(10, 5)
        Me.rgPortalService.Name = "rgPortalService"
        Me.rgPortalService.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("LOCAL", "Local"), New DevExpress.XtraEditors.Controls.RadioGroupItem("SENS", "Sens 2008R2"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MANUALL", "Manually (z.B. http://192.168.0.13/ObneZoPortalService/Service.svc)")})
        Me.rgPortalService.Size = New System.Drawing.Size(566, 80)
        Me.rgPortalService.TabIndex = 0
        '
        'gcObneZoService
        '
        Me.gcObneZoService.Controls.Add(Me.uctLizenzServiceWebApiUri)
        Me.gcObneZoService.Controls.Add(Me.uccLizenzServiceWebApi)
        Me.gcObneZoService.Controls.Add(Me.uctUriAdressApp)
        Me.gcObneZoService.Controls.Add(Me.rgAppService)
        Me.gcObneZoService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcObneZoService.Location = New System.Drawing.Point(0, 0)
        Me.gcObneZoService.Name = "gcObneZoService"
        Me.gcObneZoService.ShowCaption = False
        Me.gcObneZoService.Size = New System.Drawing.Size(584, 417)
        Me.gcObneZoService.TabIndex = 9
        Me.gcObneZoService.Text = "ObneZo Application Service$"
        '
        'uctLizenzServiceWebApiUri
        '
        Me.uctLizenzServiceWebApiUri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctLizenzServiceWebApiUri.Location = New System.Drawing.Point(10, 190)
        Me.uctLizenzServiceWebApiUri.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLizenzServiceWebApiUri.Name = "uctLizenzServiceWebApiUri"
        Me.uctLizenzServiceWebApiUri.Size = New System.Drawing.Size(565, 40)
        Me.uctLizenzServiceWebApiUri.TabIndex = 7
        Me.uctLizenzServiceWebApiUri.ValueCaption = "Lizenz Service Web Api (DEMO) $"
        Me.uctLizenzServiceWebApiUri.ValueCaptionOnTop = True
        Me.uctLizenzServiceWebApiUri.ValueLongVisible = False
        Me.uctLizenzServiceWebApiUri.ValueMaxLenght = 0
        Me.uctLizenzServiceWebApiUri.ValueWidth = 565
        '
        'uccLizenzServiceWebApi
        '
        Me.uccLizenzServiceWebApi.Location = New System.Drawing.Point(10, 170)
        Me.uccLizenzServiceWebApi.Margin = New System.Windows.Forms.Padding(0)
        Me.uccLizenzServiceWebApi.Name = "uccLizenzServiceWebApi"
        Me.uccLizenzServiceWebApi.Size = New System.Drawing.Size(340, 20)
        Me.uccLizenzServiceWebApi.TabIndex = 6
        Me.uccLizenzServiceWebApi.ValueAlignRight = True
        Me.uccLizenzServiceWebApi.ValueCaption = "Use Lizenz Service Web Api (DEMO) $"
        '
        'uctUriAdressApp
        '
        Me.uctUriAdressApp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctUriAdressApp.Location = New System.Drawing.Point(10, 110)
        Me.uctUriAdressApp.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUriAdressApp.Name = "uctUriAdressApp"
        Me.uctUriAdressApp.Size = New System.Drawing.Size(565, 40)
        Me.uctUriAdressApp.TabIndex = 5
        Me.uctUriAdressApp.ValueCaption = "Url$"
        Me.uctUriAdressApp.ValueCaptionOnTop = True
        Me.uctUriAdressApp.ValueLongVisible = False
        Me.uctUriAdressApp.ValueMaxLenght = 0
        Me.uctUriAdressApp.ValueWidth = 565
        '
        'rgAppService
        '
        Me.rgAppService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgAppService.Location = New System.Drawing.Point(10, 5)
        Me.rgAppService.Name = "rgAppService"
        Me.rgAppService.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("PRODUKTIV", "Produktiv"), New DevExpress.XtraEditors.Controls.RadioGroupItem("LOCAL", "Local"), New DevExpress.XtraEditors.Controls.RadioGroupItem("SENS", "Sens 2008R2", False), New DevExpress.XtraEditors.Controls.RadioGroupItem("MANUALL", "Manually (z.B. http://192.168.0.13/ObneZoWebService/Service.svc)")})
        Me.rgAppService.Size = New System.Drawing.Size(566, 100)
        Me.rgAppService.TabIndex = 0
        '
        'gcGeoService
        '
        Me.gcGeoService.Controls.Add(Me.uctGeoService)
        Me.gcGeoService.Controls.Add(Me.uctGeoPasswort)
        Me.gcGeoService.Controls.Add(Me.uctGeoBenutzer)
        Me.gcGeoService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGeoService.Location = New System.Drawing.Point(0, 0)
        Me.gcGeoService.Name = "gcGeoService"
        Me.gcGeoService.ShowCaption = False
        Me.gcGeoService.Size = New System.Drawing.Size(584, 417)
        Me.gcGeoService.TabIndex = 10
        Me.gcGeoService.Text = "Service Adresse Landesvermessungsamt$"
        '
        'uctGeoService
        '
        Me.uctGeoService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctGeoService.Location = New System.Drawing.Point(10, 10)
        Me.uctGeoService.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoService.Name = "uctGeoService"
        Me.uctGeoService.Size = New System.Drawing.Size(566, 40)
        Me.uctGeoService.TabIndex = 0
        Me.uctGeoService.ValueCaption = "WFS  Url Adresse$"
        Me.uctGeoService.ValueCaptionOnTop = True
        Me.uctGeoService.ValueLongVisible = False
        Me.uctGeoService.ValueMaxLenght = 0
        Me.uctGeoService.ValueWidth = 566
        '
        'uctGeoPasswort
        '
        Me.uctGeoPasswort.Location = New System.Drawing.Point(10, 70)
        Me.uctGeoPasswort.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPasswort.Name = "uctGeoPasswort"
        Me.uctGeoPasswort.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPasswort.TabIndex = 2
        Me.uctGeoPasswort.ValueCaption = "Passwort$"
        Me.uctGeoPasswort.ValueMaxLenght = 0
        '
        'uctGeoBenutzer
        '
        Me.uctGeoBenutzer.Location = New System.Drawing.Point(10, 50)
        Me.uctGeoBenutzer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoBenutzer.Name = "uctGeoBenutzer"
        Me.uctGeoBenutzer.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoBenutzer.TabIndex = 1
        Me.uctGeoBenutzer.ValueCaption = "Benutzername$"
        Me.uctGeoBenutzer.ValueMaxLenght = 0
        '
        'gcProxy
        '
        Me.gcProxy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcProxy.Controls.Add(Me.lcLoadFromIniFile)
        Me.gcProxy.Controls.Add(Me.ucnProxyPort)
        Me.gcProxy.Controls.Add(Me.uctProxyPsw)
        Me.gcProxy.Controls.Add(Me.uctProxyUser)
        Me.gcProxy.Controls.Add(Me.uccProxy)
        Me.gcProxy.Controls.Add(Me.uctProxyUrl)
        Me.gcProxy.Location = New System.Drawing.Point(5, 5)
        Me.gcProxy.Name = "gcProxy"
        Me.gcProxy.Size = New System.Drawing.Size(564, 176)
        Me.gcProxy.TabIndex = 11
        Me.gcProxy.Text = "Proxy$"
        '
        'lcLoadFromIniFile
        '
        Me.lcLoadFromIniFile.Location = New System.Drawing.Point(190, 34)
        Me.lcLoadFromIniFile.Name = "lcLoadFromIniFile"
        Me.lcLoadFromIniFile.Size = New System.Drawing.Size(77, 13)
        Me.lcLoadFromIniFile.TabIndex = 5
        Me.lcLoadFromIniFile.Text = "ObneZo_Ini_file$"
        Me.lcLoadFromIniFile.Visible = False
        '
        'ucnProxyPort
        '
        Me.ucnProxyPort.Location = New System.Drawing.Point(10, 95)
        Me.ucnProxyPort.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnProxyPort.Name = "ucnProxyPort"
        Me.ucnProxyPort.Size = New System.Drawing.Size(340, 20)
        Me.ucnProxyPort.TabIndex = 4
        Me.ucnProxyPort.ValueCaption = "Port$"
        '
        'uctProxyPsw
        '
        Me.uctProxyPsw.Location = New System.Drawing.Point(10, 135)
        Me.uctProxyPsw.Margin = New System.Windows.Forms.Padding(0)
        Me.uctProxyPsw.Name = "uctProxyPsw"
        Me.uctProxyPsw.Size = New System.Drawing.Size(170, 20)
        Me.uctProxyPsw.TabIndex = 2
        Me.uctProxyPsw.ValueCaption = "Passwort$"
        Me.uctProxyPsw.ValueLongVisible = False
        Me.uctProxyPsw.ValueMaxLenght = 0
        '
        'uctProxyUser
        '
        Me.uctProxyUser.Location = New System.Drawing.Point(10, 115)
        Me.uctProxyUser.Margin = New System.Windows.Forms.Padding(0)
        Me.uctProxyUser.Name = "uctProxyUser"
        Me.uctProxyUser.Size = New System.Drawing.Size(170, 20)
        Me.uctProxyUser.TabIndex = 1
        Me.uctProxyUser.ValueCaption = "Benutzername$"
        Me.uctProxyUser.ValueLongVisible = False
        Me.uctProxyUser.ValueMaxLenght = 0
        '
        'uccProxy
        '
        Me.uccProxy.Location = New System.Drawing.Point(10, 30)
        Me.uccProxy.Margin = New System.Windows.Forms.Padding(0)
        Me.uccProxy.Name = "uccProxy"
        Me.uccProxy.Size = New System.Drawing.Size(340, 20)
        Me.uccProxy.TabIndex = 0
        Me.uccProxy.ValueCaption = "Proxy$"
        '
        'uctProxyUrl
        '
        Me.uctProxyUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctProxyUrl.Location = New System.Drawing.Point(10, 54)
        Me.uctProxyUrl.Margin = New System.Windows.Forms.Padding(0)
        Me.uctProxyUrl.Name = "uctProxyUrl"
        Me.uctProxyUrl.Size = New System.Drawing.Size(548, 40)
        Me.uctProxyUrl.TabIndex = 3
        Me.uctProxyUrl.ValueCaption = "Url$"
        Me.uctProxyUrl.ValueCaptionOnTop = True
        Me.uctProxyUrl.ValueLongVisible = False
        Me.uctProxyUrl.ValueMaxLenght = 0
        Me.uctProxyUrl.ValueWidth = 548
        '
        'gcBEVService
        '
        Me.gcBEVService.Controls.Add(Me.uctBEVServiceUrl)
        Me.gcBEVService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcBEVService.Location = New System.Drawing.Point(0, 0)
        Me.gcBEVService.Name = "gcBEVService"
        Me.gcBEVService.ShowCaption = False
        Me.gcBEVService.Size = New System.Drawing.Size(584, 417)
        Me.gcBEVService.TabIndex = 12
        Me.gcBEVService.Text = "BEV Schnittstelle$"
        '
        'uctBEVServiceUrl
        '
        Me.uctBEVServiceUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctBEVServiceUrl.Location = New System.Drawing.Point(10, 10)
        Me.uctBEVServiceUrl.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBEVServiceUrl.Name = "uctBEVServiceUrl"
        Me.uctBEVServiceUrl.Size = New System.Drawing.Size(566, 40)
        Me.uctBEVServiceUrl.TabIndex = 2
        Me.uctBEVServiceUrl.ValueCaption = "BEV  Url Adresse$"
        Me.uctBEVServiceUrl.ValueCaptionOnTop = True
        Me.uctBEVServiceUrl.ValueLongVisible = False
        Me.uctBEVServiceUrl.ValueMaxLenght = 0
        Me.uctBEVServiceUrl.ValueWidth = 566
        '
        'gcWfpNLService
        '
        Me.gcWfpNLService.Controls.Add(Me.uctUriAdressNl)
        Me.gcWfpNLService.Controls.Add(Me.rgNLService)
        Me.gcWfpNLService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcWfpNLService.Location = New System.Drawing.Point(0, 0)
        Me.gcWfpNLService.Name = "gcWfpNLService"
        Me.gcWfpNLService.ShowCaption = False
        Me.gcWfpNLService.Size = New System.Drawing.Size(584, 417)
        Me.gcWfpNLService.TabIndex = 13
        Me.gcWfpNLService.Text = "WfpNetLogistik Service$"
        '
        'uctUriAdressNl
        '
        Me.uctUriAdressNl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctUriAdressNl.Location = New System.Drawing.Point(5, 70)
        Me.uctUriAdressNl.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUriAdressNl.Name = "uctUriAdressNl"
        Me.uctUriAdressNl.Size = New System.Drawing.Size(571, 40)
        Me.uctUriAdressNl.TabIndex = 4
        Me.uctUriAdressNl.ValueCaption = "Url$"
        Me.uctUriAdressNl.ValueCaptionOnTop = True
        Me.uctUriAdressNl.ValueLongVisible = False
        Me.uctUriAdressNl.ValueMaxLenght = 0
        Me.uctUriAdressNl.ValueWidth = 571
        '
        'rgNLService
        '
        Me.rgNLService.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rgNLService.Location = New System.Drawing.Point(5, 5)
        Me.rgNLService.Name = "rgNLService"
        Me.rgNLService.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("PRODUKTIV", "Produktiv"), New DevExpress.XtraEditors.Controls.RadioGroupItem("MANUALL", "Manually (z.B. http://WfpNetservicewcf/Service.svc)")})
        Me.rgNLService.Size = New System.Drawing.Size(571, 60)
        Me.rgNLService.TabIndex = 0
        '
        'lcbSecurityProtocol
        '
        Me.lcbSecurityProtocol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcbSecurityProtocol.EditValue = ""
        Me.lcbSecurityProtocol.Location = New System.Drawing.Point(10, 34)
        Me.lcbSecurityProtocol.Name = "lcbSecurityProtocol"
        Me.lcbSecurityProtocol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lcbSecurityProtocol.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.CheckedListBoxItem() {New DevExpress.XtraEditors.Controls.CheckedListBoxItem("0", "XXX")})
        Me.lcbSecurityProtocol.Size = New System.Drawing.Size(547, 20)
        Me.lcbSecurityProtocol.TabIndex = 14
        '
        'gcSSLTLSProtokol
        '
        Me.gcSSLTLSProtokol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcSSLTLSProtokol.Controls.Add(Me.lcbSecurityProtocol)
        Me.gcSSLTLSProtokol.Location = New System.Drawing.Point(5, 185)
        Me.gcSSLTLSProtokol.Name = "gcSSLTLSProtokol"
        Me.gcSSLTLSProtokol.Size = New System.Drawing.Size(563, 60)
        Me.gcSSLTLSProtokol.TabIndex = 15
        Me.gcSSLTLSProtokol.Text = "Verschlüsselungsprotokoll (SSL/TLS)$"
        '
        'gcAppService
        '
        Me.gcAppService.Controls.Add(Me.ucnObrinoLogDelTage)
        Me.gcAppService.Controls.Add(Me.uctAppServiceUrl)
        Me.gcAppService.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAppService.Location = New System.Drawing.Point(0, 0)
        Me.gcAppService.Name = "gcAppService"
        Me.gcAppService.ShowCaption = False
        Me.gcAppService.Size = New System.Drawing.Size(584, 417)
        Me.gcAppService.TabIndex = 16
        Me.gcAppService.Text = "Webschnittstelle-App$"
        '
        'ucnObrinoLogDelTage
        '
        Me.ucnObrinoLogDelTage.Location = New System.Drawing.Point(5, 50)
        Me.ucnObrinoLogDelTage.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnObrinoLogDelTage.Name = "ucnObrinoLogDelTage"
        Me.ucnObrinoLogDelTage.Size = New System.Drawing.Size(195, 40)
        Me.ucnObrinoLogDelTage.TabIndex = 3
        Me.ucnObrinoLogDelTage.ValueCaption = "Anzahl der Tage in der LOG-Tabelle$"
        Me.ucnObrinoLogDelTage.ValueCaptionOnTop = True
        Me.ucnObrinoLogDelTage.ValueLongVisible = False
        Me.ucnObrinoLogDelTage.ValueSize = 4
        Me.ucnObrinoLogDelTage.ValueWidth = 195
        '
        'uctAppServiceUrl
        '
        Me.uctAppServiceUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctAppServiceUrl.Location = New System.Drawing.Point(5, 10)
        Me.uctAppServiceUrl.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAppServiceUrl.Name = "uctAppServiceUrl"
        Me.uctAppServiceUrl.Size = New System.Drawing.Size(571, 40)
        Me.uctAppServiceUrl.TabIndex = 2
        Me.uctAppServiceUrl.ValueCaption = "Webschnittstelle-App$"
        Me.uctAppServiceUrl.ValueCaptionOnTop = True
        Me.uctAppServiceUrl.ValueLongVisible = False
        Me.uctAppServiceUrl.ValueMaxLenght = 0
        Me.uctAppServiceUrl.ValueWidth = 571
        '
        'rcEinstellungen
        '
        Me.rcEinstellungen.Controller = Me.badcDx
        Me.rcEinstellungen.ExpandCollapseItem.Id = 0
        Me.rcEinstellungen.Images = Me.svgImageSmall
        Me.rcEinstellungen.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.rcEinstellungen.ExpandCollapseItem, Me.bbiClose, Me.bbiBearbeiten, Me.bbiSpeichern, Me.bbiAbbrechen, Me.bbiAktionPrufen})
        Me.rcEinstellungen.LargeImages = Me.svgImageLarge
        Me.rcEinstellungen.Location = New System.Drawing.Point(0, 0)
        Me.rcEinstellungen.MaxItemId = 6
        Me.rcEinstellungen.Name = "rcEinstellungen"
        Me.rcEinstellungen.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpMainMenu})
        Me.rcEinstellungen.Size = New System.Drawing.Size(802, 158)
        Me.rcEinstellungen.StatusBar = Me.rsEinstellungen
        '
        'badcDx
        '
        Me.badcDx.PaintStyleName = "Skin"
        Me.badcDx.PropertiesBar.AllowLinkLighting = False
        Me.badcDx.PropertiesDocking.ViewStyle = DevExpress.XtraBars.Docking2010.Views.DockingViewStyle.Light
        '
        'svgImageSmall
        '
        Me.svgImageSmall.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        Me.svgImageSmall.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        '
        'bbiClose
        '
        Me.bbiClose.Caption = "Schließen$"
        Me.bbiClose.Id = 1
        Me.bbiClose.ImageOptions.ImageKey = "close"
        Me.bbiClose.ImageOptions.LargeImageKey = "close"
        Me.bbiClose.Name = "bbiClose"
        '
        'bbiBearbeiten
        '
        Me.bbiBearbeiten.Caption = "Bearbeiten$"
        Me.bbiBearbeiten.Id = 2
        Me.bbiBearbeiten.ImageOptions.ImageKey = "edit"
        Me.bbiBearbeiten.ImageOptions.LargeImageKey = "edit"
        Me.bbiBearbeiten.Name = "bbiBearbeiten"
        '
        'bbiSpeichern
        '
        Me.bbiSpeichern.Caption = "Speichern$"
        Me.bbiSpeichern.CausesValidation = True
        Me.bbiSpeichern.Id = 3
        Me.bbiSpeichern.ImageOptions.ImageKey = "save"
        Me.bbiSpeichern.ImageOptions.LargeImageKey = "save"
        Me.bbiSpeichern.Name = "bbiSpeichern"
        '
        'bbiAbbrechen
        '
        Me.bbiAbbrechen.Caption = "Abbrechen$"
        Me.bbiAbbrechen.Id = 4
        Me.bbiAbbrechen.ImageOptions.ImageKey = "undo"
        Me.bbiAbbrechen.ImageOptions.LargeImageKey = "undo"
        Me.bbiAbbrechen.Name = "bbiAbbrechen"
        '
        'bbiAktionPrufen
        '
        Me.bbiAktionPrufen.Caption = "Prufen$"
        Me.bbiAktionPrufen.Id = 5
        Me.bbiAktionPrufen.ImageOptions.ImageKey = "singlemasterfilter"
        Me.bbiAktionPrufen.ImageOptions.LargeImageKey = "singlemasterfilter"
        Me.bbiAktionPrufen.Name = "bbiAktionPrufen"
        '
        'svgImageLarge
        '
        Me.svgImageLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.svgImageLarge.Add("3flags", "WfpSVGImageGallery.Icons.3flags.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("3trafficlightsrimmed", "WfpSVGImageGallery.Icons.3trafficlightsrimmed.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("5quarters", "WfpSVGImageGallery.Icons.5quarters.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("about", "WfpSVGImageGallery.Icons.about.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("accounting", "WfpSVGImageGallery.Icons.accounting.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_add", "WfpSVGImageGallery.Icons.actions_add.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_calendar", "WfpSVGImageGallery.Icons.actions_calendar.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Check", "WfpSVGImageGallery.Icons.Actions_Check.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Clear", "WfpSVGImageGallery.Icons.Actions_Clear.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_comment", "WfpSVGImageGallery.Icons.actions_comment.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_deletecircled", "WfpSVGImageGallery.Icons.actions_deletecircled.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_edit", "WfpSVGImageGallery.Icons.actions_edit.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag", "WfpSVGImageGallery.Icons.actions_flag.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_forbid", "WfpSVGImageGallery.Icons.actions_forbid.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_fullscreen", "WfpSVGImageGallery.Icons.actions_fullscreen.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_list", "WfpSVGImageGallery.Icons.actions_list.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_refresh", "WfpSVGImageGallery.Icons.actions_refresh.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_remove", "WfpSVGImageGallery.Icons.actions_remove.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_send", "WfpSVGImageGallery.Icons.actions_send.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_table", "WfpSVGImageGallery.Icons.actions_table.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_trash", "WfpSVGImageGallery.Icons.actions_trash.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_user", "WfpSVGImageGallery.Icons.actions_user.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_zoom", "WfpSVGImageGallery.Icons.actions_zoom.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("addfile", "WfpSVGImageGallery.Icons.addfile.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("alignhorizontalbottom", "WfpSVGImageGallery.Icons.alignhorizontalbottom.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("alignhorizontalcenter", "WfpSVGImageGallery.Icons.alignhorizontalcenter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("alignhorizontaltop", "WfpSVGImageGallery.Icons.alignhorizontaltop.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("alignverticalcenter", "WfpSVGImageGallery.Icons.alignverticalcenter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("allowuserstoeditranges", "WfpSVGImageGallery.Icons.allowuserstoeditranges.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("applychanges", "WfpSVGImageGallery.Icons.applychanges.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("assigntask", "WfpSVGImageGallery.Icons.assigntask.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("boundimage", "WfpSVGImageGallery.Icons.boundimage.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_appointment", "WfpSVGImageGallery.Icons.bo_appointment.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_contact", "WfpSVGImageGallery.Icons.bo_contact.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_contract", "WfpSVGImageGallery.Icons.bo_contract.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_department", "WfpSVGImageGallery.Icons.bo_department.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_employee", "WfpSVGImageGallery.Icons.bo_employee.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_lead", "WfpSVGImageGallery.Icons.bo_lead.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_localization", "WfpSVGImageGallery.Icons.bo_localization.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_mydetails", "WfpSVGImageGallery.Icons.bo_mydetails.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_notifications", "WfpSVGImageGallery.Icons.bo_notifications.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_order", "WfpSVGImageGallery.Icons.bo_order.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_order_item", "WfpSVGImageGallery.Icons.bo_order_item.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_person", "WfpSVGImageGallery.Icons.bo_person.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_position", "WfpSVGImageGallery.Icons.bo_position.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_price", "WfpSVGImageGallery.Icons.bo_price.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_product_group", "WfpSVGImageGallery.Icons.bo_product_group.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_security_permission", "WfpSVGImageGallery.Icons.bo_security_permission.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_security_permission_member", "WfpSVGImageGallery.Icons.bo_security_permission_member.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_statemachine", "WfpSVGImageGallery.Icons.bo_statemachine.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_user", "WfpSVGImageGallery.Icons.bo_user.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("bo_Vendor", "WfpSVGImageGallery.Icons.bo_Vendor.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("business_businesswoman", "WfpSVGImageGallery.Icons.business_businesswoman.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("business_cash", "WfpSVGImageGallery.Icons.business_cash.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("business_euro", "WfpSVGImageGallery.Icons.business_euro.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("business_eurocircled", "WfpSVGImageGallery.Icons.business_eurocircled.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("business_money", "WfpSVGImageGallery.Icons.business_money.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("business_world", "WfpSVGImageGallery.Icons.business_world.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("calculatenow", "WfpSVGImageGallery.Icons.calculatenow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("cancel", "WfpSVGImageGallery.Icons.cancel.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("cellsautoheight", "WfpSVGImageGallery.Icons.cellsautoheight.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("chart", "WfpSVGImageGallery.Icons.chart.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("chartdatalabels_linecenter", "WfpSVGImageGallery.Icons.chartdatalabels_linecenter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_bar3d", "WfpSVGImageGallery.Icons.charttype_bar3d.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_point", "WfpSVGImageGallery.Icons.charttype_point.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_polararea", "WfpSVGImageGallery.Icons.charttype_polararea.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_rangebar", "WfpSVGImageGallery.Icons.charttype_rangebar.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("chartverticalaxis_logscale", "WfpSVGImageGallery.Icons.chartverticalaxis_logscale.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("checkbox", "WfpSVGImageGallery.Icons.checkbox.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("choroplethmap", "WfpSVGImageGallery.Icons.choroplethmap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("circularlayout", "WfpSVGImageGallery.Icons.circularlayout.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("clearhyperlinks", "WfpSVGImageGallery.Icons.clearhyperlinks.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("close", "WfpSVGImageGallery.Icons.close.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("colors", "WfpSVGImageGallery.Icons.colors.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("conditionalformatting", "WfpSVGImageGallery.Icons.conditionalformatting.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("copy", "WfpSVGImageGallery.Icons.copy.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("createconemanhattanbarchart", "WfpSVGImageGallery.Icons.createconemanhattanbarchart.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("crossdatasourcefiltering", "WfpSVGImageGallery.Icons.crossdatasourcefiltering.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("customercontactdirectory", "WfpSVGImageGallery.Icons.customercontactdirectory.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("customerquicklocations", "WfpSVGImageGallery.Icons.customerquicklocations.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("customerquicksales", "WfpSVGImageGallery.Icons.customerquicksales.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("datapanel", "WfpSVGImageGallery.Icons.datapanel.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("defaultmap", "WfpSVGImageGallery.Icons.defaultmap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("defaultprinter", "WfpSVGImageGallery.Icons.defaultprinter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("definednameuseinformula", "WfpSVGImageGallery.Icons.definednameuseinformula.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("definename", "WfpSVGImageGallery.Icons.definename.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("del", "WfpSVGImageGallery.Icons.del.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("deletequery", "WfpSVGImageGallery.Icons.deletequery.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("deletetable", "WfpSVGImageGallery.Icons.deletetable.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("documentpdf", "WfpSVGImageGallery.Icons.documentpdf.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("drilldown", "WfpSVGImageGallery.Icons.drilldown.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("droplinesnone", "WfpSVGImageGallery.Icons.droplinesnone.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("edit", "WfpSVGImageGallery.Icons.edit.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("editdatetimeperiods", "WfpSVGImageGallery.Icons.editdatetimeperiods.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("editfilter", "WfpSVGImageGallery.Icons.editfilter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("editnames", "WfpSVGImageGallery.Icons.editnames.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("editquery", "WfpSVGImageGallery.Icons.editquery.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("editrangepermission", "WfpSVGImageGallery.Icons.editrangepermission.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("employeeprofile", "WfpSVGImageGallery.Icons.employeeprofile.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("employeequickexellece", "WfpSVGImageGallery.Icons.employeequickexellece.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("employeequickwelcome", "WfpSVGImageGallery.Icons.employeequickwelcome.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("expandbookmark", "WfpSVGImageGallery.Icons.expandbookmark.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("expandcollapse", "WfpSVGImageGallery.Icons.expandcollapse.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("expandfieldpivottable", "WfpSVGImageGallery.Icons.expandfieldpivottable.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Export", "WfpSVGImageGallery.Icons.Export.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("exportas", "WfpSVGImageGallery.Icons.exportas.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("exportdiagram_jpeg", "WfpSVGImageGallery.Icons.exportdiagram_jpeg.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("exportfile", "WfpSVGImageGallery.Icons.exportfile.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToCSV", "WfpSVGImageGallery.Icons.ExportToCSV.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToDOC", "WfpSVGImageGallery.Icons.ExportToDOC.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToDOCX", "WfpSVGImageGallery.Icons.ExportToDOCX.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToEPUB", "WfpSVGImageGallery.Icons.ExportToEPUB.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToHTML", "WfpSVGImageGallery.Icons.ExportToHTML.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToIMG", "WfpSVGImageGallery.Icons.ExportToIMG.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToMHT", "WfpSVGImageGallery.Icons.ExportToMHT.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToODT", "WfpSVGImageGallery.Icons.ExportToODT.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToPDF", "WfpSVGImageGallery.Icons.ExportToPDF.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToRTF", "WfpSVGImageGallery.Icons.ExportToRTF.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToTXT", "WfpSVGImageGallery.Icons.ExportToTXT.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXLS", "WfpSVGImageGallery.Icons.ExportToXLS.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXPS", "WfpSVGImageGallery.Icons.ExportToXPS.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("filldown", "WfpSVGImageGallery.Icons.filldown.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("find", "WfpSVGImageGallery.Icons.find.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("floatingobjectsendbehindtext", "WfpSVGImageGallery.Icons.floatingobjectsendbehindtext.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("folderpanel", "WfpSVGImageGallery.Icons.folderpanel.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("footer", "WfpSVGImageGallery.Icons.footer.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("functionscompatibility", "WfpSVGImageGallery.Icons.functionscompatibility.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("functionsinformation", "WfpSVGImageGallery.Icons.functionsinformation.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("functionsweb", "WfpSVGImageGallery.Icons.functionsweb.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("geopointmaps", "WfpSVGImageGallery.Icons.geopointmaps.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("glyph_mail", "WfpSVGImageGallery.Icons.glyph_mail.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("glyph_phone", "WfpSVGImageGallery.Icons.glyph_phone.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("gridcolumnfixedwidth", "WfpSVGImageGallery.Icons.gridcolumnfixedwidth.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("group", "WfpSVGImageGallery.Icons.group.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("header", "WfpSVGImageGallery.Icons.header.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("highlight", "WfpSVGImageGallery.Icons.highlight.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("imageimport", "WfpSVGImageGallery.Icons.imageimport.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("imageload", "WfpSVGImageGallery.Icons.imageload.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("image_stretchmode", "WfpSVGImageGallery.Icons.image_stretchmode.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("import", "WfpSVGImageGallery.Icons.import.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("importmap", "WfpSVGImageGallery.Icons.importmap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("initialstate", "WfpSVGImageGallery.Icons.initialstate.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertbubblemap", "WfpSVGImageGallery.Icons.insertbubblemap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertdatafield", "WfpSVGImageGallery.Icons.insertdatafield.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertfield", "WfpSVGImageGallery.Icons.insertfield.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertpiemap", "WfpSVGImageGallery.Icons.insertpiemap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertsheet", "WfpSVGImageGallery.Icons.insertsheet.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("inserttablecells", "WfpSVGImageGallery.Icons.inserttablecells.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("inserttableofcontents", "WfpSVGImageGallery.Icons.inserttableofcontents.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("inserttablerowsbelow", "WfpSVGImageGallery.Icons.inserttablerowsbelow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("itemtypechecked", "WfpSVGImageGallery.Icons.itemtypechecked.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("loadimage", "WfpSVGImageGallery.Icons.loadimage.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mailmerge", "WfpSVGImageGallery.Icons.mailmerge.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit", "WfpSVGImageGallery.Icons.mapit.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("markcomplete", "WfpSVGImageGallery.Icons.markcomplete.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("movedown", "WfpSVGImageGallery.Icons.movedown.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("movepivottable", "WfpSVGImageGallery.Icons.movepivottable.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("moveup", "WfpSVGImageGallery.Icons.moveup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("multipledocuments", "WfpSVGImageGallery.Icons.multipledocuments.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("namemanager", "WfpSVGImageGallery.Icons.namemanager.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("navigation", "WfpSVGImageGallery.Icons.navigation.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("new", "WfpSVGImageGallery.Icons.new.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("neworder", "WfpSVGImageGallery.Icons.neworder.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("newproduct", "WfpSVGImageGallery.Icons.newproduct.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("newtask", "WfpSVGImageGallery.Icons.newtask.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("next", "WfpSVGImageGallery.Icons.next.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("nextview", "WfpSVGImageGallery.Icons.nextview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("none", "WfpSVGImageGallery.Icons.none.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("open", "WfpSVGImageGallery.Icons.open.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("open2", "WfpSVGImageGallery.Icons.open2.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("outlookimport", "WfpSVGImageGallery.Icons.outlookimport.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("panelbottom", "WfpSVGImageGallery.Icons.panelbottom.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("payment", "WfpSVGImageGallery.Icons.payment.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("paymentunpaid", "WfpSVGImageGallery.Icons.paymentunpaid.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("pencolor", "WfpSVGImageGallery.Icons.pencolor.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("pinbutton", "WfpSVGImageGallery.Icons.pinbutton.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("pivottablecalculationsfieldsitemssetsgroup", "WfpSVGImageGallery.Icons.pivottablecalculationsfieldsitemssetsgroup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("preview", "WfpSVGImageGallery.Icons.preview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("print", "WfpSVGImageGallery.Icons.print.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("printarea", "WfpSVGImageGallery.Icons.printarea.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("printlayoutview", "WfpSVGImageGallery.Icons.printlayoutview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("printquick", "WfpSVGImageGallery.Icons.printquick.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("productorderdetail-21", "WfpSVGImageGallery.Icons.productorderdetail-21.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("productquickshippments", "WfpSVGImageGallery.Icons.productquickshippments.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("reddatabargradient", "WfpSVGImageGallery.Icons.reddatabargradient.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("redtoblack", "WfpSVGImageGallery.Icons.redtoblack.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("refund", "WfpSVGImageGallery.Icons.refund.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("removecellscommandgroup", "WfpSVGImageGallery.Icons.removecellscommandgroup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("removegroupfooter", "WfpSVGImageGallery.Icons.removegroupfooter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("repeatcolumnheadersoneverypage", "WfpSVGImageGallery.Icons.repeatcolumnheadersoneverypage.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("replace", "WfpSVGImageGallery.Icons.replace.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("resetrange", "WfpSVGImageGallery.Icons.resetrange.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("salesanalysis", "WfpSVGImageGallery.Icons.salesanalysis.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("save", "WfpSVGImageGallery.Icons.save.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("saveall", "WfpSVGImageGallery.Icons.saveall.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("saveandclose", "WfpSVGImageGallery.Icons.saveandclose.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("saveas", "WfpSVGImageGallery.Icons.saveas.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("security_key", "WfpSVGImageGallery.Icons.security_key.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("security_unlock", "WfpSVGImageGallery.Icons.security_unlock.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("sendpdf", "WfpSVGImageGallery.Icons.sendpdf.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("shipment", "WfpSVGImageGallery.Icons.shipment.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("shopping_delivery", "WfpSVGImageGallery.Icons.shopping_delivery.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("shortdate", "WfpSVGImageGallery.Icons.shortdate.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("showprintpreview", "WfpSVGImageGallery.Icons.showprintpreview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("showranges", "WfpSVGImageGallery.Icons.showranges.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("singlemasterfilter", "WfpSVGImageGallery.Icons.singlemasterfilter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("singlepageview", "WfpSVGImageGallery.Icons.singlepageview.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("snapdeletelist", "WfpSVGImageGallery.Icons.snapdeletelist.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("subtotal", "WfpSVGImageGallery.Icons.subtotal.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("subtotalspivottable", "WfpSVGImageGallery.Icons.subtotalspivottable.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("tableautofitcontents", "WfpSVGImageGallery.Icons.tableautofitcontents.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("tableconverttorange", "WfpSVGImageGallery.Icons.tableconverttorange.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("textannotation", "WfpSVGImageGallery.Icons.textannotation.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("trackingchanges_allmarkup", "WfpSVGImageGallery.Icons.trackingchanges_allmarkup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("trackingchanges_locktracking", "WfpSVGImageGallery.Icons.trackingchanges_locktracking.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_doorhanger", "WfpSVGImageGallery.Icons.travel_doorhanger.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_map", "WfpSVGImageGallery.Icons.travel_map.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_passport", "WfpSVGImageGallery.Icons.travel_passport.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_train", "WfpSVGImageGallery.Icons.travel_train.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("travel_walk", "WfpSVGImageGallery.Icons.travel_walk.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("treemap", "WfpSVGImageGallery.Icons.treemap.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("undo", "WfpSVGImageGallery.Icons.undo.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ungroup", "WfpSVGImageGallery.Icons.ungroup.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("unpinbutton", "WfpSVGImageGallery.Icons.unpinbutton.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("workinghours", "WfpSVGImageGallery.Icons.workinghours.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("yaxissettings", "WfpSVGImageGallery.Icons.yaxissettings.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Actions_Attach", "WfpSVGImageGallery.Icons.Actions_Attach.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag-yellow", "WfpSVGImageGallery.Icons.actions_flag-yellow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_blue", "WfpSVGImageGallery.Icons.actions_flag_blue.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("actions_flag_green", "WfpSVGImageGallery.Icons.actions_flag_green.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("adddatasource", "WfpSVGImageGallery.Icons.adddatasource.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("addquery", "WfpSVGImageGallery.Icons.addquery.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("alignmentcentercenter", "WfpSVGImageGallery.Icons.alignmentcentercenter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("Business_Target", "WfpSVGImageGallery.Icons.Business_Target.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("CalcBool", "WfpSVGImageGallery.Icons.CalcBool.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_polarline", "WfpSVGImageGallery.Icons.charttype_polarline.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radararea", "WfpSVGImageGallery.Icons.charttype_radararea.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("charttype_radarline", "WfpSVGImageGallery.Icons.charttype_radarline.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("deletedatasource", "WfpSVGImageGallery.Icons.deletedatasource.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("enableclustering", "WfpSVGImageGallery.Icons.enableclustering.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("ExportToXLSX", "WfpSVGImageGallery.Icons.ExportToXLSX.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("first", "WfpSVGImageGallery.Icons.first.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("last", "WfpSVGImageGallery.Icons.last.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit_blue", "WfpSVGImageGallery.Icons.mapit_blue.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit_green", "WfpSVGImageGallery.Icons.mapit_green.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("mapit_yellow", "WfpSVGImageGallery.Icons.mapit_yellow.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("multiplemasterfilter", "WfpSVGImageGallery.Icons.multiplemasterfilter.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("next2", "WfpSVGImageGallery.Icons.next2.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("prev", "WfpSVGImageGallery.Icons.prev.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("sparklineline", "WfpSVGImageGallery.Icons.sparklineline.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("zoomin", "WfpSVGImageGallery.Icons.zoomin.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("zoomout", "WfpSVGImageGallery.Icons.zoomout.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("insertcombobox", "WfpSVGImageGallery.Icons.insertcombobox.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("listbullets", "WfpSVGImageGallery.Icons.listbullets.svg", "WfpSVGImageGallery")
        Me.svgImageLarge.Add("task", "WfpSVGImageGallery.Icons.task.svg", "WfpSVGImageGallery")
        '
        'rpMainMenu
        '
        Me.rpMainMenu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAktionen, Me.rpgSpecialAktionen, Me.rpgClose})
        Me.rpMainMenu.Name = "rpMainMenu"
        Me.rpMainMenu.Text = "Hauptmenu$"
        '
        'rpgAktionen
        '
        Me.rpgAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgAktionen.ItemLinks.Add(Me.bbiBearbeiten)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiSpeichern)
        Me.rpgAktionen.ItemLinks.Add(Me.bbiAbbrechen)
        Me.rpgAktionen.Name = "rpgAktionen"
        Me.rpgAktionen.Text = "Aktionen$"
        '
        'rpgSpecialAktionen
        '
        Me.rpgSpecialAktionen.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgSpecialAktionen.ItemLinks.Add(Me.bbiAktionPrufen)
        Me.rpgSpecialAktionen.Name = "rpgSpecialAktionen"
        Me.rpgSpecialAktionen.Text = "Special Aktionen$"
        '
        'rpgClose
        '
        Me.rpgClose.AllowTextClipping = False
        Me.rpgClose.CaptionButtonVisible = DevExpress.Utils.DefaultBoolean.[False]
        Me.rpgClose.ItemLinks.Add(Me.bbiClose)
        Me.rpgClose.Name = "rpgClose"
        Me.rpgClose.Text = "Close$"
        '
        'rsEinstellungen
        '
        Me.rsEinstellungen.Location = New System.Drawing.Point(0, 577)
        Me.rsEinstellungen.Name = "rsEinstellungen"
        Me.rsEinstellungen.Ribbon = Me.rcEinstellungen
        Me.rsEinstellungen.Size = New System.Drawing.Size(802, 24)
        '
        'RibbonPage2
        '
        Me.RibbonPage2.Name = "RibbonPage2"
        Me.RibbonPage2.Text = "RibbonPage2"
        '
        'xtcMain
        '
        Me.xtcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xtcMain.HeaderLocation = DevExpress.XtraTab.TabHeaderLocation.Left
        Me.xtcMain.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.xtcMain.Location = New System.Drawing.Point(0, 158)
        Me.xtcMain.Name = "xtcMain"
        Me.xtcMain.SelectedTabPage = Me.xtpUni
        Me.xtcMain.Size = New System.Drawing.Size(802, 419)
        Me.xtcMain.TabIndex = 19
        Me.xtcMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.xtpUni, Me.xtpWfpNetLogistik, Me.xtpNgMobileApp, Me.xtpObneZoApplicationService, Me.xtpObneZoPortalService, Me.xtpBEVService, Me.xtpGeoLandService, Me.xtpOAuth, Me.xtpEUDRService, Me.xtpXrechValidation})
        '
        'xtpUni
        '
        Me.xtpUni.Controls.Add(Me.gcSSLTLSProtokol)
        Me.xtpUni.Controls.Add(Me.gcProxy)
        Me.xtpUni.Name = "xtpUni"
        Me.xtpUni.Size = New System.Drawing.Size(584, 417)
        Me.xtpUni.Text = "Allegeimain$"
        '
        'xtpWfpNetLogistik
        '
        Me.xtpWfpNetLogistik.Controls.Add(Me.gcWfpNLService)
        Me.xtpWfpNetLogistik.Name = "xtpWfpNetLogistik"
        Me.xtpWfpNetLogistik.Size = New System.Drawing.Size(584, 417)
        Me.xtpWfpNetLogistik.Text = "WfpNetLogistik Service$"
        '
        'xtpNgMobileApp
        '
        Me.xtpNgMobileApp.Controls.Add(Me.gcAppService)
        Me.xtpNgMobileApp.Name = "xtpNgMobileApp"
        Me.xtpNgMobileApp.Size = New System.Drawing.Size(584, 417)
        Me.xtpNgMobileApp.Text = "Webschnittstelle-App$"
        '
        'xtpObneZoApplicationService
        '
        Me.xtpObneZoApplicationService.Controls.Add(Me.gcObneZoService)
        Me.xtpObneZoApplicationService.Name = "xtpObneZoApplicationService"
        Me.xtpObneZoApplicationService.Size = New System.Drawing.Size(584, 417)
        Me.xtpObneZoApplicationService.Text = "ObneZo Application Service$"
        '
        'xtpObneZoPortalService
        '
        Me.xtpObneZoPortalService.Controls.Add(Me.gcObneZoPortalService)
        Me.xtpObneZoPortalService.Name = "xtpObneZoPortalService"
        Me.xtpObneZoPortalService.PageVisible = False
        Me.xtpObneZoPortalService.Size = New System.Drawing.Size(584, 417)
        Me.xtpObneZoPortalService.Text = "ObneZoPortal Service$"
        '
        'xtpBEVService
        '
        Me.xtpBEVService.Controls.Add(Me.gcBEVService)
        Me.xtpBEVService.Name = "xtpBEVService"
        Me.xtpBEVService.Size = New System.Drawing.Size(584, 417)
        Me.xtpBEVService.Text = "BEV Schnittstelle$"
        '
        'xtpGeoLandService
        '
        Me.xtpGeoLandService.Controls.Add(Me.gcGeoService)
        Me.xtpGeoLandService.Name = "xtpGeoLandService"
        Me.xtpGeoLandService.Size = New System.Drawing.Size(584, 417)
        Me.xtpGeoLandService.Text = "Service Adresse Landesvermessungsamt$"
        '
        'xtpOAuth
        '
        Me.xtpOAuth.Controls.Add(Me.gcOAuth)
        Me.xtpOAuth.Name = "xtpOAuth"
        Me.xtpOAuth.Size = New System.Drawing.Size(584, 417)
        Me.xtpOAuth.Text = "OAuth Einstellugen$"
        '
        'gcOAuth
        '
        Me.gcOAuth.Controls.Add(Me.uctOAuthClientSecret)
        Me.gcOAuth.Controls.Add(Me.uctOAuthClientID)
        Me.gcOAuth.Controls.Add(Me.uctOAuthTenantID)
        Me.gcOAuth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcOAuth.Location = New System.Drawing.Point(0, 0)
        Me.gcOAuth.Name = "gcOAuth"
        Me.gcOAuth.ShowCaption = False
        Me.gcOAuth.Size = New System.Drawing.Size(584, 417)
        Me.gcOAuth.TabIndex = 0
        Me.gcOAuth.Text = "GroupControl1"
        '
        'uctOAuthClientID
        '
        Me.uctOAuthClientID.Location = New System.Drawing.Point(10, 50)
        Me.uctOAuthClientID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctOAuthClientID.Name = "uctOAuthClientID"
        Me.uctOAuthClientID.Size = New System.Drawing.Size(365, 40)
        Me.uctOAuthClientID.TabIndex = 1
        Me.uctOAuthClientID.ValueCaption = "Client-ID/Application-ID$"
        Me.uctOAuthClientID.ValueCaptionOnTop = True
        Me.uctOAuthClientID.ValueLongVisible = False
        Me.uctOAuthClientID.ValueMaxLenght = 60
        Me.uctOAuthClientID.ValueWidth = 365
        '
        'uctOAuthTenantID
        '
        Me.uctOAuthTenantID.Location = New System.Drawing.Point(10, 10)
        Me.uctOAuthTenantID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctOAuthTenantID.Name = "uctOAuthTenantID"
        Me.uctOAuthTenantID.Size = New System.Drawing.Size(365, 40)
        Me.uctOAuthTenantID.TabIndex = 0
        Me.uctOAuthTenantID.ValueCaption = "Tenant-ID$"
        Me.uctOAuthTenantID.ValueCaptionOnTop = True
        Me.uctOAuthTenantID.ValueLongVisible = False
        Me.uctOAuthTenantID.ValueMaxLenght = 60
        Me.uctOAuthTenantID.ValueWidth = 365
        '
        'xtpEUDRService
        '
        Me.xtpEUDRService.Controls.Add(Me.gcEudr)
        Me.xtpEUDRService.Name = "xtpEUDRService"
        Me.xtpEUDRService.Size = New System.Drawing.Size(584, 417)
        Me.xtpEUDRService.Text = "EUDR$"
        '
        'gcEudr
        '
        Me.gcEudr.Controls.Add(Me.uctEUDRUrl)
        Me.gcEudr.Controls.Add(Me.uctEUDRClient)
        Me.gcEudr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEudr.Location = New System.Drawing.Point(0, 0)
        Me.gcEudr.Name = "gcEudr"
        Me.gcEudr.ShowCaption = False
        Me.gcEudr.Size = New System.Drawing.Size(584, 417)
        Me.gcEudr.TabIndex = 4
        Me.gcEudr.Text = "GroupControl1"
        '
        'uctEUDRUrl
        '
        Me.uctEUDRUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctEUDRUrl.Location = New System.Drawing.Point(10, 10)
        Me.uctEUDRUrl.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEUDRUrl.Name = "uctEUDRUrl"
        Me.uctEUDRUrl.Size = New System.Drawing.Size(565, 40)
        Me.uctEUDRUrl.TabIndex = 2
        Me.uctEUDRUrl.ValueCaption = "Url Adresse$"
        Me.uctEUDRUrl.ValueCaptionOnTop = True
        Me.uctEUDRUrl.ValueLongVisible = False
        Me.uctEUDRUrl.ValueMaxLenght = 0
        Me.uctEUDRUrl.ValueWidth = 565
        '
        'uctEUDRClient
        '
        Me.uctEUDRClient.Location = New System.Drawing.Point(10, 55)
        Me.uctEUDRClient.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEUDRClient.Name = "uctEUDRClient"
        Me.uctEUDRClient.Size = New System.Drawing.Size(340, 20)
        Me.uctEUDRClient.TabIndex = 3
        Me.uctEUDRClient.ValueCaption = "ServiceClientId$"
        Me.uctEUDRClient.ValueMaxLenght = 50
        Me.uctEUDRClient.ValueSizeLong = True
        '
        'xtpXrechValidation
        '
        Me.xtpXrechValidation.Controls.Add(Me.gcXRech)
        Me.xtpXrechValidation.Name = "xtpXrechValidation"
        Me.xtpXrechValidation.Size = New System.Drawing.Size(584, 417)
        Me.xtpXrechValidation.Text = "X-Rechnung$"
        '
        'gcXRech
        '
        Me.gcXRech.Controls.Add(Me.uctXrechUrlLat)
        Me.gcXRech.Controls.Add(Me.uccXrechLat)
        Me.gcXRech.Controls.Add(Me.uctXrechUrlExtern)
        Me.gcXRech.Controls.Add(Me.uccXrechExtern)
        Me.gcXRech.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcXRech.Location = New System.Drawing.Point(0, 0)
        Me.gcXRech.Name = "gcXRech"
        Me.gcXRech.ShowCaption = False
        Me.gcXRech.Size = New System.Drawing.Size(584, 417)
        Me.gcXRech.TabIndex = 10
        Me.gcXRech.Text = "GroupControl1"
        '
        'uctXrechUrlLat
        '
        Me.uctXrechUrlLat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctXrechUrlLat.Location = New System.Drawing.Point(10, 100)
        Me.uctXrechUrlLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctXrechUrlLat.Name = "uctXrechUrlLat"
        Me.uctXrechUrlLat.Size = New System.Drawing.Size(565, 40)
        Me.uctXrechUrlLat.TabIndex = 5
        Me.uctXrechUrlLat.ValueCaption = "Url Adresse$"
        Me.uctXrechUrlLat.ValueCaptionOnTop = True
        Me.uctXrechUrlLat.ValueLongVisible = False
        Me.uctXrechUrlLat.ValueMaxLenght = 0
        Me.uctXrechUrlLat.ValueWidth = 565
        '
        'uccXrechLat
        '
        Me.uccXrechLat.Location = New System.Drawing.Point(10, 80)
        Me.uccXrechLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uccXrechLat.Name = "uccXrechLat"
        Me.uccXrechLat.Size = New System.Drawing.Size(340, 20)
        Me.uccXrechLat.TabIndex = 4
        Me.uccXrechLat.ValueAlignRight = True
        Me.uccXrechLat.ValueCaption = " Validation Internal$"
        Me.uccXrechLat.ValueRadioGroupIndex = 2
        '
        'uctXrechUrlExtern
        '
        Me.uctXrechUrlExtern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uctXrechUrlExtern.Location = New System.Drawing.Point(10, 30)
        Me.uctXrechUrlExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.uctXrechUrlExtern.Name = "uctXrechUrlExtern"
        Me.uctXrechUrlExtern.Size = New System.Drawing.Size(565, 40)
        Me.uctXrechUrlExtern.TabIndex = 3
        Me.uctXrechUrlExtern.TabStop = False
        Me.uctXrechUrlExtern.ValueCaption = "Url Adresse$"
        Me.uctXrechUrlExtern.ValueCaptionOnTop = True
        Me.uctXrechUrlExtern.ValueLock = True
        Me.uctXrechUrlExtern.ValueLongVisible = False
        Me.uctXrechUrlExtern.ValueMaxLenght = 0
        Me.uctXrechUrlExtern.ValueWidth = 565
        '
        'uccXrechExtern
        '
        Me.uccXrechExtern.Location = New System.Drawing.Point(10, 10)
        Me.uccXrechExtern.Margin = New System.Windows.Forms.Padding(0)
        Me.uccXrechExtern.Name = "uccXrechExtern"
        Me.uccXrechExtern.Size = New System.Drawing.Size(340, 20)
        Me.uccXrechExtern.TabIndex = 0
        Me.uccXrechExtern.ValueAlignRight = True
        Me.uccXrechExtern.ValueCaption = " Validation External$"
        Me.uccXrechExtern.ValueRadioGroupIndex = 2
        '
        'uctOAuthClientSecret
        '
        Me.uctOAuthClientSecret.Location = New System.Drawing.Point(10, 95)
        Me.uctOAuthClientSecret.Margin = New System.Windows.Forms.Padding(0)
        Me.uctOAuthClientSecret.Name = "uctOAuthClientSecret"
        Me.uctOAuthClientSecret.Size = New System.Drawing.Size(365, 40)
        Me.uctOAuthClientSecret.TabIndex = 2
        Me.uctOAuthClientSecret.ValueCaption = "Client-Secret/Application-Secret$"
        Me.uctOAuthClientSecret.ValueCaptionOnTop = True
        Me.uctOAuthClientSecret.ValueLongVisible = False
        Me.uctOAuthClientSecret.ValueMaxLenght = 60
        Me.uctOAuthClientSecret.ValueWidth = 365
        '
        'F_A_Internet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(802, 601)
        Me.Controls.Add(Me.xtcMain)
        Me.Controls.Add(Me.rsEinstellungen)
        Me.Controls.Add(Me.rcEinstellungen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IconOptions.Icon = CType(resources.GetObject("F_A_Internet.IconOptions.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(798, 599)
        Me.Name = "F_A_Internet"
        Me.Ribbon = Me.rcEinstellungen
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.StatusBar = Me.rsEinstellungen
        Me.Text = "Internet Einstellungen$"
        CType(Me.gcObneZoPortalService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcObneZoPortalService.ResumeLayout(False)
        CType(Me.rgPortalService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcObneZoService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcObneZoService.ResumeLayout(False)
        CType(Me.rgAppService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcGeoService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcGeoService.ResumeLayout(False)
        CType(Me.gcProxy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcProxy.ResumeLayout(False)
        Me.gcProxy.PerformLayout()
        CType(Me.gcBEVService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBEVService.ResumeLayout(False)
        CType(Me.gcWfpNLService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWfpNLService.ResumeLayout(False)
        CType(Me.rgNLService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcbSecurityProtocol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSSLTLSProtokol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSSLTLSProtokol.ResumeLayout(False)
        CType(Me.gcAppService, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAppService.ResumeLayout(False)
        CType(Me.rcEinstellungen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.badcDx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.svgImageLarge, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xtcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.xtcMain.ResumeLayout(False)
        Me.xtpUni.ResumeLayout(False)
        Me.xtpWfpNetLogistik.ResumeLayout(False)
        Me.xtpNgMobileApp.ResumeLayout(False)
        Me.xtpObneZoApplicationService.ResumeLayout(False)
        Me.xtpObneZoPortalService.ResumeLayout(False)
        Me.xtpBEVService.ResumeLayout(False)
        Me.xtpGeoLandService.ResumeLayout(False)
        Me.xtpOAuth.ResumeLayout(False)
        CType(Me.gcOAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcOAuth.ResumeLayout(False)
        Me.xtpEUDRService.ResumeLayout(False)
        CType(Me.gcEudr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEudr.ResumeLayout(False)
        Me.xtpXrechValidation.ResumeLayout(False)
        CType(Me.gcXRech, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcXRech.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
