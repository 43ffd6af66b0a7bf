Partial Class ucAdr1
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAdr1))
        Me.gcAdresse1 = New DevExpress.XtraEditors.GroupControl()
        Me.uccBMErhalten = New ObraBex.ucCheckbox()
        Me.uccBelegErhalten = New ObraBex.ucCheckbox()
        Me.peErrorEmailBM = New DevExpress.XtraEditors.PictureEdit()
        Me.peErrorEmailRech = New DevExpress.XtraEditors.PictureEdit()
        Me.peErrorEmailTech = New DevExpress.XtraEditors.PictureEdit()
        Me.peErrorEmail = New DevExpress.XtraEditors.PictureEdit()
        Me.uctEmailBM = New ObraBex.ucText()
        Me.uctPostfach = New ObraBex.ucText()
        Me.uccXRechnungErhalten = New ObraBex.ucCheckbox()
        Me.uctLeitwegID = New ObraBex.ucText()
        Me.uchUnzulassigGrund = New ObraBex.ucHelp()
        Me.uccUnzulassig = New ObraBex.ucCheckbox()
        Me.uchGemeinde = New ObraBex.ucHelp()
        Me.uctEmailRech = New ObraBex.ucText()
        Me.uctJALVEVIAPassword = New ObraBex.ucText()
        Me.uccIstAnlieferung = New ObraBex.ucCheckbox()
        Me.uccIstLogistikKoord = New ObraBex.ucCheckbox()
        Me.uctEmailTech = New ObraBex.ucText()
        Me.uctNamenszusatz = New ObraBex.ucText()
        Me.uctAkademischerTitel = New ObraBex.ucText()
        Me.uctTelefonPrivat = New ObraBex.ucText()
        Me.uctTelefonGesch = New ObraBex.ucText()
        Me.uctMobilGesch = New ObraBex.ucText()
        Me.uctMobilPrivat = New ObraBex.ucText()
        Me.uctOrtteil = New ObraBex.ucText()
        Me.peLogo = New DevExpress.XtraEditors.PictureEdit()
        Me.uctGeoLat = New ObraBex.ucText()
        Me.uctGeoLong = New ObraBex.ucText()
        Me.uctGeoPositionLong = New ObraBex.ucText()
        Me.uchACLOrg = New ObraBex.ucHelp()
        Me.uctGeoPositionLat = New ObraBex.ucText()
        Me.uchLandkreis = New ObraBex.ucHelp()
        Me.uchBundesland = New ObraBex.ucHelp()
        Me.ucrFirma = New ObraBex.ucRTF()
        Me.uctMatchCode = New ObraBex.ucText()
        Me.ucrBemerkung = New ObraBex.ucRTF()
        Me.uctEmail = New ObraBex.ucText()
        Me.uctMobil = New ObraBex.ucText()
        Me.uctTelefax = New ObraBex.ucText()
        Me.uctTelefon = New ObraBex.ucText()
        Me.uchNationen = New ObraBex.ucHelp()
        Me.uctORT = New ObraBex.ucText()
        Me.uctPLZ = New ObraBex.ucText()
        Me.uctStrasse = New ObraBex.ucText()
        Me.uctName = New ObraBex.ucText()
        Me.uctVorName = New ObraBex.ucText()
        Me.uctAnrede = New ObraBex.ucText()
        Me.uctKurzbezeichnung = New ObraBex.ucText()
        Me.ucnNummer = New ObraBex.ucNumber()
        CType(Me.gcAdresse1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAdresse1.SuspendLayout()
        CType(Me.peErrorEmailBM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peErrorEmailRech.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peErrorEmailTech.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peErrorEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcAdresse1
        '
        Me.gcAdresse1.Controls.Add(Me.uccBMErhalten)
        Me.gcAdresse1.Controls.Add(Me.uccBelegErhalten)
        Me.gcAdresse1.Controls.Add(Me.peErrorEmailBM)
        Me.gcAdresse1.Controls.Add(Me.peErrorEmailRech)
        Me.gcAdresse1.Controls.Add(Me.peErrorEmailTech)
        Me.gcAdresse1.Controls.Add(Me.peErrorEmail)
        Me.gcAdresse1.Controls.Add(Me.uctEmailBM)
        Me.gcAdresse1.Controls.Add(Me.uctPostfach)
        Me.gcAdresse1.Controls.Add(Me.uccXRechnungErhalten)
        Me.gcAdresse1.Controls.Add(Me.uctLeitwegID)
        Me.gcAdresse1.Controls.Add(Me.uchUnzulassigGrund)
        Me.gcAdresse1.Controls.Add(Me.uccUnzulassig)
        Me.gcAdresse1.Controls.Add(Me.uchGemeinde)
        Me.gcAdresse1.Controls.Add(Me.uctEmailRech)
        Me.gcAdresse1.Controls.Add(Me.uctJALVEVIAPassword)
        Me.gcAdresse1.Controls.Add(Me.uccIstAnlieferung)
        Me.gcAdresse1.Controls.Add(Me.uccIstLogistikKoord)
        Me.gcAdresse1.Controls.Add(Me.uctEmailTech)
        Me.gcAdresse1.Controls.Add(Me.uctNamenszusatz)
        Me.gcAdresse1.Controls.Add(Me.uctAkademischerTitel)
        Me.gcAdresse1.Controls.Add(Me.uctTelefonPrivat)
        Me.gcAdresse1.Controls.Add(Me.uctTelefonGesch)
        Me.gcAdresse1.Controls.Add(Me.uctMobilGesch)
        Me.gcAdresse1.Controls.Add(Me.uctMobilPrivat)
        Me.gcAdresse1.Controls.Add(Me.uctOrtteil)
        Me.gcAdresse1.Controls.Add(Me.peLogo)
        Me.gcAdresse1.Controls.Add(Me.uctGeoLat)
        Me.gcAdresse1.Controls.Add(Me.uctGeoLong)
        Me.gcAdresse1.Controls.Add(Me.uctGeoPositionLong)
        Me.gcAdresse1.Controls.Add(Me.uchACLOrg)
        Me.gcAdresse1.Controls.Add(Me.uctGeoPositionLat)
        Me.gcAdresse1.Controls.Add(Me.uchLandkreis)
        Me.gcAdresse1.Controls.Add(Me.uchBundesland)
        Me.gcAdresse1.Controls.Add(Me.ucrFirma)
        Me.gcAdresse1.Controls.Add(Me.uctMatchCode)
        Me.gcAdresse1.Controls.Add(Me.ucrBemerkung)
        Me.gcAdresse1.Controls.Add(Me.uctEmail)
        Me.gcAdresse1.Controls.Add(Me.uctMobil)
        Me.gcAdresse1.Controls.Add(Me.uctTelefax)
        Me.gcAdresse1.Controls.Add(Me.uctTelefon)
        Me.gcAdresse1.Controls.Add(Me.uchNationen)
        Me.gcAdresse1.Controls.Add(Me.uctORT)
        Me.gcAdresse1.Controls.Add(Me.uctPLZ)
        Me.gcAdresse1.Controls.Add(Me.uctStrasse)
        Me.gcAdresse1.Controls.Add(Me.uctName)
        Me.gcAdresse1.Controls.Add(Me.uctVorName)
        Me.gcAdresse1.Controls.Add(Me.uctAnrede)
        Me.gcAdresse1.Controls.Add(Me.uctKurzbezeichnung)
        Me.gcAdresse1.Controls.Add(Me.ucnNummer)
        Me.gcAdresse1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAdresse1.Location = New System.Drawing.Point(0, 0)
        Me.gcAdresse1.Name = "gcAdresse1"
        Me.gcAdresse1.ShowCaption = False
        Me.gcAdresse1.Size = New System.Drawing.Size(710, 795)
        Me.gcAdresse1.TabIndex = 2
        Me.gcAdresse1.Text = "GroupControl1"
        '
        'uccBMErhalten
        '
        Me.uccBMErhalten.Location = New System.Drawing.Point(10, 595)
        Me.uccBMErhalten.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBMErhalten.Name = "uccBMErhalten"
        Me.uccBMErhalten.Size = New System.Drawing.Size(340, 20)
        Me.uccBMErhalten.TabIndex = 24
        Me.uccBMErhalten.ValueCaption = "BM erhalten$"
        Me.uccBMErhalten.ValueEnabled = False
        '
        'uccBelegErhalten
        '
        Me.uccBelegErhalten.Location = New System.Drawing.Point(10, 575)
        Me.uccBelegErhalten.Margin = New System.Windows.Forms.Padding(0)
        Me.uccBelegErhalten.Name = "uccBelegErhalten"
        Me.uccBelegErhalten.Size = New System.Drawing.Size(340, 20)
        Me.uccBelegErhalten.TabIndex = 24
        Me.uccBelegErhalten.ValueCaption = "Beleg erhalten$"
        Me.uccBelegErhalten.ValueEnabled = False
        '
        'peErrorEmailBM
        '
        Me.peErrorEmailBM.EditValue = resources.GetObject("peErrorEmailBM.EditValue")
        Me.peErrorEmailBM.Location = New System.Drawing.Point(690, 310)
        Me.peErrorEmailBM.Name = "peErrorEmailBM"
        Me.peErrorEmailBM.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peErrorEmailBM.Properties.Appearance.Options.UseBackColor = True
        Me.peErrorEmailBM.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peErrorEmailBM.Properties.ShowMenu = False
        Me.peErrorEmailBM.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peErrorEmailBM.Size = New System.Drawing.Size(16, 16)
        Me.peErrorEmailBM.TabIndex = 43
        Me.peErrorEmailBM.Visible = False
        '
        'peErrorEmailRech
        '
        Me.peErrorEmailRech.EditValue = resources.GetObject("peErrorEmailRech.EditValue")
        Me.peErrorEmailRech.Location = New System.Drawing.Point(690, 290)
        Me.peErrorEmailRech.Name = "peErrorEmailRech"
        Me.peErrorEmailRech.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peErrorEmailRech.Properties.Appearance.Options.UseBackColor = True
        Me.peErrorEmailRech.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peErrorEmailRech.Properties.ShowMenu = False
        Me.peErrorEmailRech.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peErrorEmailRech.Size = New System.Drawing.Size(16, 16)
        Me.peErrorEmailRech.TabIndex = 42
        Me.peErrorEmailRech.Visible = False
        '
        'peErrorEmailTech
        '
        Me.peErrorEmailTech.EditValue = resources.GetObject("peErrorEmailTech.EditValue")
        Me.peErrorEmailTech.Location = New System.Drawing.Point(690, 270)
        Me.peErrorEmailTech.Name = "peErrorEmailTech"
        Me.peErrorEmailTech.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peErrorEmailTech.Properties.Appearance.Options.UseBackColor = True
        Me.peErrorEmailTech.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peErrorEmailTech.Properties.ShowMenu = False
        Me.peErrorEmailTech.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peErrorEmailTech.Size = New System.Drawing.Size(16, 16)
        Me.peErrorEmailTech.TabIndex = 41
        Me.peErrorEmailTech.Visible = False
        '
        'peErrorEmail
        '
        Me.peErrorEmail.EditValue = resources.GetObject("peErrorEmail.EditValue")
        Me.peErrorEmail.Location = New System.Drawing.Point(690, 250)
        Me.peErrorEmail.Name = "peErrorEmail"
        Me.peErrorEmail.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.peErrorEmail.Properties.Appearance.Options.UseBackColor = True
        Me.peErrorEmail.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.peErrorEmail.Properties.ShowMenu = False
        Me.peErrorEmail.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peErrorEmail.Size = New System.Drawing.Size(16, 16)
        Me.peErrorEmail.TabIndex = 40
        Me.peErrorEmail.Visible = False
        '
        'uctEmailBM
        '
        Me.uctEmailBM.Location = New System.Drawing.Point(350, 310)
        Me.uctEmailBM.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEmailBM.Name = "uctEmailBM"
        Me.uctEmailBM.Size = New System.Drawing.Size(340, 20)
        Me.uctEmailBM.TabIndex = 35
        Me.uctEmailBM.ValueCaption = "BM Email$"
        Me.uctEmailBM.ValueMaxLenght = 200
        Me.uctEmailBM.ValueSizeLong = True
        '
        'uctPostfach
        '
        Me.uctPostfach.Location = New System.Drawing.Point(10, 285)
        Me.uctPostfach.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPostfach.Name = "uctPostfach"
        Me.uctPostfach.Size = New System.Drawing.Size(340, 20)
        Me.uctPostfach.TabIndex = 11
        Me.uctPostfach.ValueCaption = "Postfach$"
        Me.uctPostfach.ValueMaxLenght = 10
        '
        'uccXRechnungErhalten
        '
        Me.uccXRechnungErhalten.Location = New System.Drawing.Point(10, 555)
        Me.uccXRechnungErhalten.Margin = New System.Windows.Forms.Padding(0)
        Me.uccXRechnungErhalten.Name = "uccXRechnungErhalten"
        Me.uccXRechnungErhalten.Size = New System.Drawing.Size(340, 20)
        Me.uccXRechnungErhalten.TabIndex = 23
        Me.uccXRechnungErhalten.ValueCaption = "XRechnung erhalten$"
        Me.uccXRechnungErhalten.ValueEnabled = False
        '
        'uctLeitwegID
        '
        Me.uctLeitwegID.Location = New System.Drawing.Point(10, 535)
        Me.uctLeitwegID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLeitwegID.Name = "uctLeitwegID"
        Me.uctLeitwegID.Size = New System.Drawing.Size(340, 20)
        Me.uctLeitwegID.TabIndex = 22
        Me.uctLeitwegID.ValueCaption = "Leitweg-ID$"
        Me.uctLeitwegID.ValueMaxLenght = 50
        Me.uctLeitwegID.ValueSizeLong = True
        '
        'uchUnzulassigGrund
        '
        Me.uchUnzulassigGrund.Location = New System.Drawing.Point(10, 515)
        Me.uchUnzulassigGrund.Margin = New System.Windows.Forms.Padding(0)
        Me.uchUnzulassigGrund.Name = "uchUnzulassigGrund"
        Me.uchUnzulassigGrund.Size = New System.Drawing.Size(340, 20)
        Me.uchUnzulassigGrund.TabIndex = 21
        Me.uchUnzulassigGrund.ValueCaption = "Deaktiv. Grund$"
        Me.uchUnzulassigGrund.valueDataTableSQL = Nothing
        Me.uchUnzulassigGrund.ValueModel = Nothing
        '
        'uccUnzulassig
        '
        Me.uccUnzulassig.Location = New System.Drawing.Point(10, 495)
        Me.uccUnzulassig.Margin = New System.Windows.Forms.Padding(0)
        Me.uccUnzulassig.Name = "uccUnzulassig"
        Me.uccUnzulassig.Size = New System.Drawing.Size(340, 20)
        Me.uccUnzulassig.TabIndex = 20
        Me.uccUnzulassig.ValueCaption = "Unzülassig$"
        Me.uccUnzulassig.ValueEnabled = False
        '
        'uchGemeinde
        '
        Me.uchGemeinde.Location = New System.Drawing.Point(10, 405)
        Me.uchGemeinde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchGemeinde.Name = "uchGemeinde"
        Me.uchGemeinde.Size = New System.Drawing.Size(340, 20)
        Me.uchGemeinde.TabIndex = 17
        Me.uchGemeinde.ValueCaption = "Gemeinde$"
        Me.uchGemeinde.valueDataTableSQL = Nothing
        Me.uchGemeinde.ValueModel = Nothing
        '
        'uctEmailRech
        '
        Me.uctEmailRech.Location = New System.Drawing.Point(350, 290)
        Me.uctEmailRech.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEmailRech.Name = "uctEmailRech"
        Me.uctEmailRech.Size = New System.Drawing.Size(340, 20)
        Me.uctEmailRech.TabIndex = 34
        Me.uctEmailRech.ValueCaption = "Rechnung Email$"
        Me.uctEmailRech.ValueMaxLenght = 200
        Me.uctEmailRech.ValueSizeLong = True
        '
        'uctJALVEVIAPassword
        '
        Me.uctJALVEVIAPassword.Location = New System.Drawing.Point(350, 330)
        Me.uctJALVEVIAPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAPassword.Name = "uctJALVEVIAPassword"
        Me.uctJALVEVIAPassword.Size = New System.Drawing.Size(340, 20)
        Me.uctJALVEVIAPassword.TabIndex = 36
        Me.uctJALVEVIAPassword.ValueCaption = "JALVEVIA-Passwort$"
        Me.uctJALVEVIAPassword.ValueMaxLenght = 50
        Me.uctJALVEVIAPassword.ValueSizeLong = True
        '
        'uccIstAnlieferung
        '
        Me.uccIstAnlieferung.Location = New System.Drawing.Point(350, 370)
        Me.uccIstAnlieferung.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIstAnlieferung.Name = "uccIstAnlieferung"
        Me.uccIstAnlieferung.Size = New System.Drawing.Size(340, 20)
        Me.uccIstAnlieferung.TabIndex = 38
        Me.uccIstAnlieferung.ValueCaption = "Anlieferbestätigung$"
        Me.uccIstAnlieferung.ValueEnabled = False
        '
        'uccIstLogistikKoord
        '
        Me.uccIstLogistikKoord.Location = New System.Drawing.Point(350, 350)
        Me.uccIstLogistikKoord.Margin = New System.Windows.Forms.Padding(0)
        Me.uccIstLogistikKoord.Name = "uccIstLogistikKoord"
        Me.uccIstLogistikKoord.Size = New System.Drawing.Size(340, 20)
        Me.uccIstLogistikKoord.TabIndex = 37
        Me.uccIstLogistikKoord.ValueCaption = "JALVEVIA-Logistikkoordinator$"
        Me.uccIstLogistikKoord.ValueEnabled = False
        '
        'uctEmailTech
        '
        Me.uctEmailTech.Location = New System.Drawing.Point(350, 270)
        Me.uctEmailTech.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEmailTech.Name = "uctEmailTech"
        Me.uctEmailTech.Size = New System.Drawing.Size(340, 20)
        Me.uctEmailTech.TabIndex = 33
        Me.uctEmailTech.ValueCaption = "Tech. Email$"
        Me.uctEmailTech.ValueMaxLenght = 200
        Me.uctEmailTech.ValueSizeLong = True
        '
        'uctNamenszusatz
        '
        Me.uctNamenszusatz.Location = New System.Drawing.Point(10, 205)
        Me.uctNamenszusatz.Margin = New System.Windows.Forms.Padding(0)
        Me.uctNamenszusatz.Name = "uctNamenszusatz"
        Me.uctNamenszusatz.Size = New System.Drawing.Size(340, 20)
        Me.uctNamenszusatz.TabIndex = 7
        Me.uctNamenszusatz.ValueCaption = "Namenszusatz$"
        Me.uctNamenszusatz.ValueMaxLenght = 75
        Me.uctNamenszusatz.ValueSizeLong = True
        '
        'uctAkademischerTitel
        '
        Me.uctAkademischerTitel.Location = New System.Drawing.Point(10, 165)
        Me.uctAkademischerTitel.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAkademischerTitel.Name = "uctAkademischerTitel"
        Me.uctAkademischerTitel.Size = New System.Drawing.Size(340, 20)
        Me.uctAkademischerTitel.TabIndex = 5
        Me.uctAkademischerTitel.ValueCaption = "Akademischer Titel$"
        Me.uctAkademischerTitel.ValueMaxLenght = 50
        '
        'uctTelefonPrivat
        '
        Me.uctTelefonPrivat.Location = New System.Drawing.Point(350, 130)
        Me.uctTelefonPrivat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTelefonPrivat.Name = "uctTelefonPrivat"
        Me.uctTelefonPrivat.Size = New System.Drawing.Size(340, 20)
        Me.uctTelefonPrivat.TabIndex = 26
        Me.uctTelefonPrivat.ValueCaption = "Telefon Privat$"
        Me.uctTelefonPrivat.ValueMaxLenght = 50
        Me.uctTelefonPrivat.ValueSizeLong = True
        '
        'uctTelefonGesch
        '
        Me.uctTelefonGesch.Location = New System.Drawing.Point(350, 150)
        Me.uctTelefonGesch.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTelefonGesch.Name = "uctTelefonGesch"
        Me.uctTelefonGesch.Size = New System.Drawing.Size(340, 20)
        Me.uctTelefonGesch.TabIndex = 27
        Me.uctTelefonGesch.ValueCaption = "Telefon Gesch.$"
        Me.uctTelefonGesch.ValueMaxLenght = 50
        Me.uctTelefonGesch.ValueSizeLong = True
        '
        'uctMobilGesch
        '
        Me.uctMobilGesch.Location = New System.Drawing.Point(350, 230)
        Me.uctMobilGesch.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMobilGesch.Name = "uctMobilGesch"
        Me.uctMobilGesch.Size = New System.Drawing.Size(340, 20)
        Me.uctMobilGesch.TabIndex = 31
        Me.uctMobilGesch.ValueCaption = "Mobil Gesch.$"
        Me.uctMobilGesch.ValueMaxLenght = 50
        Me.uctMobilGesch.ValueSizeLong = True
        '
        'uctMobilPrivat
        '
        Me.uctMobilPrivat.Location = New System.Drawing.Point(350, 210)
        Me.uctMobilPrivat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMobilPrivat.Name = "uctMobilPrivat"
        Me.uctMobilPrivat.Size = New System.Drawing.Size(340, 20)
        Me.uctMobilPrivat.TabIndex = 30
        Me.uctMobilPrivat.ValueCaption = "Mobil Privat$"
        Me.uctMobilPrivat.ValueMaxLenght = 50
        Me.uctMobilPrivat.ValueSizeLong = True
        '
        'uctOrtteil
        '
        Me.uctOrtteil.Location = New System.Drawing.Point(10, 245)
        Me.uctOrtteil.Margin = New System.Windows.Forms.Padding(0)
        Me.uctOrtteil.Name = "uctOrtteil"
        Me.uctOrtteil.Size = New System.Drawing.Size(340, 20)
        Me.uctOrtteil.TabIndex = 9
        Me.uctOrtteil.ValueCaption = "Ortsteil$"
        Me.uctOrtteil.ValueMaxLenght = 70
        Me.uctOrtteil.ValueSizeLong = True
        '
        'peLogo
        '
        Me.peLogo.Location = New System.Drawing.Point(365, 430)
        Me.peLogo.Name = "peLogo"
        Me.peLogo.Properties.PictureStoreMode = DevExpress.XtraEditors.Controls.PictureStoreMode.Image
        Me.peLogo.Properties.ShowScrollBars = True
        Me.peLogo.Properties.ShowZoomSubMenu = DevExpress.Utils.DefaultBoolean.[True]
        Me.peLogo.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        Me.peLogo.Size = New System.Drawing.Size(335, 220)
        Me.peLogo.TabIndex = 39
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(185, 425)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLat.TabIndex = 28
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionOnTop = True
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueLongVisible = False
        Me.uctGeoLat.ValueMaxLenght = Integer.MaxValue
        Me.uctGeoLat.ValueWidth = 70
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(185, 445)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLong.TabIndex = 29
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionOnTop = True
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueLongVisible = False
        Me.uctGeoLong.ValueMaxLenght = Integer.MaxValue
        Me.uctGeoLong.ValueWidth = 70
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(10, 465)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPositionLong.TabIndex = 19
        Me.uctGeoPositionLong.ValueCaption = "Geo-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueMaxLenght = Integer.MaxValue
        '
        'uchACLOrg
        '
        Me.uchACLOrg.Location = New System.Drawing.Point(350, 390)
        Me.uchACLOrg.Margin = New System.Windows.Forms.Padding(1)
        Me.uchACLOrg.Name = "uchACLOrg"
        Me.uchACLOrg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLOrg.TabIndex = 39
        Me.uchACLOrg.ValueCaption = "Org. Einheit verwendbar$"
        Me.uchACLOrg.valueDataTableSQL = Nothing
        Me.uchACLOrg.ValueModel = Nothing
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(10, 445)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPositionLat.TabIndex = 18
        Me.uctGeoPositionLat.ValueCaption = "Geo-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueMaxLenght = Integer.MaxValue
        '
        'uchLandkreis
        '
        Me.uchLandkreis.Location = New System.Drawing.Point(10, 385)
        Me.uchLandkreis.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLandkreis.Name = "uchLandkreis"
        Me.uchLandkreis.Size = New System.Drawing.Size(340, 20)
        Me.uchLandkreis.TabIndex = 16
        Me.uchLandkreis.ValueCaption = "Landkreis/Bezirk$"
        Me.uchLandkreis.valueDataTableSQL = Nothing
        Me.uchLandkreis.ValueModel = Nothing
        '
        'uchBundesland
        '
        Me.uchBundesland.Location = New System.Drawing.Point(10, 365)
        Me.uchBundesland.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBundesland.Name = "uchBundesland"
        Me.uchBundesland.Size = New System.Drawing.Size(340, 20)
        Me.uchBundesland.TabIndex = 15
        Me.uchBundesland.ValueCaption = "Bundesland$"
        Me.uchBundesland.valueDataTableSQL = Nothing
        Me.uchBundesland.ValueModel = Nothing
        '
        'ucrFirma
        '
        Me.ucrFirma.Location = New System.Drawing.Point(10, 70)
        Me.ucrFirma.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrFirma.Name = "ucrFirma"
        Me.ucrFirma.Size = New System.Drawing.Size(335, 75)
        Me.ucrFirma.TabIndex = 3
        Me.ucrFirma.ValueCaption = "Firmenbezeichnung$"
        Me.ucrFirma.ValueMaxLenght = 500
        '
        'uctMatchCode
        '
        Me.uctMatchCode.Location = New System.Drawing.Point(10, 30)
        Me.uctMatchCode.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMatchCode.Name = "uctMatchCode"
        Me.uctMatchCode.Size = New System.Drawing.Size(340, 20)
        Me.uctMatchCode.TabIndex = 1
        Me.uctMatchCode.ValueCaption = "Matchcode$"
        Me.uctMatchCode.ValueMaxLenght = 20
        Me.uctMatchCode.ValueSizeLong = True
        '
        'ucrBemerkung
        '
        Me.ucrBemerkung.Location = New System.Drawing.Point(350, 10)
        Me.ucrBemerkung.Margin = New System.Windows.Forms.Padding(0)
        Me.ucrBemerkung.Name = "ucrBemerkung"
        Me.ucrBemerkung.Size = New System.Drawing.Size(340, 100)
        Me.ucrBemerkung.TabIndex = 24
        Me.ucrBemerkung.ValueCaption = "Bemerkung$"
        Me.ucrBemerkung.ValueMaxLenght = 2000
        '
        'uctEmail
        '
        Me.uctEmail.Location = New System.Drawing.Point(350, 250)
        Me.uctEmail.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEmail.Name = "uctEmail"
        Me.uctEmail.Size = New System.Drawing.Size(340, 20)
        Me.uctEmail.TabIndex = 32
        Me.uctEmail.ValueCaption = "Email$"
        Me.uctEmail.ValueMaxLenght = 200
        Me.uctEmail.ValueSizeLong = True
        '
        'uctMobil
        '
        Me.uctMobil.Location = New System.Drawing.Point(350, 190)
        Me.uctMobil.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMobil.Name = "uctMobil"
        Me.uctMobil.Size = New System.Drawing.Size(340, 20)
        Me.uctMobil.TabIndex = 29
        Me.uctMobil.ValueCaption = "Mobil$"
        Me.uctMobil.ValueMaxLenght = 50
        Me.uctMobil.ValueSizeLong = True
        '
        'uctTelefax
        '
        Me.uctTelefax.Location = New System.Drawing.Point(350, 170)
        Me.uctTelefax.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTelefax.Name = "uctTelefax"
        Me.uctTelefax.Size = New System.Drawing.Size(340, 20)
        Me.uctTelefax.TabIndex = 28
        Me.uctTelefax.ValueCaption = "Telefax$"
        Me.uctTelefax.ValueMaxLenght = 50
        Me.uctTelefax.ValueSizeLong = True
        '
        'uctTelefon
        '
        Me.uctTelefon.Location = New System.Drawing.Point(350, 110)
        Me.uctTelefon.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTelefon.Name = "uctTelefon"
        Me.uctTelefon.Size = New System.Drawing.Size(340, 20)
        Me.uctTelefon.TabIndex = 25
        Me.uctTelefon.ValueCaption = "Telefon$"
        Me.uctTelefon.ValueMaxLenght = 50
        Me.uctTelefon.ValueSizeLong = True
        '
        'uchNationen
        '
        Me.uchNationen.Location = New System.Drawing.Point(10, 345)
        Me.uchNationen.Margin = New System.Windows.Forms.Padding(0)
        Me.uchNationen.Name = "uchNationen"
        Me.uchNationen.Size = New System.Drawing.Size(340, 20)
        Me.uchNationen.TabIndex = 14
        Me.uchNationen.ValueCaption = "Nation$"
        Me.uchNationen.valueDataTableSQL = Nothing
        Me.uchNationen.ValueModel = Nothing
        Me.uchNationen.ValueRequired = True
        '
        'uctORT
        '
        Me.uctORT.Location = New System.Drawing.Point(10, 325)
        Me.uctORT.Margin = New System.Windows.Forms.Padding(0)
        Me.uctORT.Name = "uctORT"
        Me.uctORT.Size = New System.Drawing.Size(340, 20)
        Me.uctORT.TabIndex = 13
        Me.uctORT.ValueCaption = "ORT$"
        Me.uctORT.ValueMaxLenght = 70
        Me.uctORT.ValueSizeLong = True
        '
        'uctPLZ
        '
        Me.uctPLZ.Location = New System.Drawing.Point(10, 305)
        Me.uctPLZ.Margin = New System.Windows.Forms.Padding(0)
        Me.uctPLZ.Name = "uctPLZ"
        Me.uctPLZ.Size = New System.Drawing.Size(340, 20)
        Me.uctPLZ.TabIndex = 12
        Me.uctPLZ.ValueCaption = "PLZ$"
        Me.uctPLZ.ValueMaxLenght = 10
        '
        'uctStrasse
        '
        Me.uctStrasse.Location = New System.Drawing.Point(10, 265)
        Me.uctStrasse.Margin = New System.Windows.Forms.Padding(0)
        Me.uctStrasse.Name = "uctStrasse"
        Me.uctStrasse.Size = New System.Drawing.Size(340, 20)
        Me.uctStrasse.TabIndex = 10
        Me.uctStrasse.ValueCaption = "Strasse$"
        Me.uctStrasse.ValueMaxLenght = 70
        Me.uctStrasse.ValueSizeLong = True
        '
        'uctName
        '
        Me.uctName.Location = New System.Drawing.Point(10, 225)
        Me.uctName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctName.Name = "uctName"
        Me.uctName.Size = New System.Drawing.Size(340, 20)
        Me.uctName.TabIndex = 8
        Me.uctName.ValueCaption = "Name$"
        Me.uctName.ValueMaxLenght = 70
        Me.uctName.ValueSizeLong = True
        '
        'uctVorName
        '
        Me.uctVorName.Location = New System.Drawing.Point(10, 185)
        Me.uctVorName.Margin = New System.Windows.Forms.Padding(0)
        Me.uctVorName.Name = "uctVorName"
        Me.uctVorName.Size = New System.Drawing.Size(340, 20)
        Me.uctVorName.TabIndex = 6
        Me.uctVorName.ValueCaption = "Vorname$"
        Me.uctVorName.ValueMaxLenght = 70
        Me.uctVorName.ValueSizeLong = True
        '
        'uctAnrede
        '
        Me.uctAnrede.Location = New System.Drawing.Point(10, 145)
        Me.uctAnrede.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAnrede.Name = "uctAnrede"
        Me.uctAnrede.Size = New System.Drawing.Size(340, 20)
        Me.uctAnrede.TabIndex = 4
        Me.uctAnrede.ValueCaption = "Anrede$"
        Me.uctAnrede.ValueMaxLenght = 70
        Me.uctAnrede.ValueSizeLong = True
        '
        'uctKurzbezeichnung
        '
        Me.uctKurzbezeichnung.Location = New System.Drawing.Point(10, 50)
        Me.uctKurzbezeichnung.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKurzbezeichnung.Name = "uctKurzbezeichnung"
        Me.uctKurzbezeichnung.Size = New System.Drawing.Size(340, 20)
        Me.uctKurzbezeichnung.TabIndex = 2
        Me.uctKurzbezeichnung.ValueCaption = "Kurzbezeichnung$"
        Me.uctKurzbezeichnung.ValueMaxLenght = 50
        Me.uctKurzbezeichnung.ValueRequired = True
        Me.uctKurzbezeichnung.ValueSizeLong = True
        '
        'ucnNummer
        '
        Me.ucnNummer.Location = New System.Drawing.Point(10, 10)
        Me.ucnNummer.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnNummer.Name = "ucnNummer"
        Me.ucnNummer.Size = New System.Drawing.Size(340, 20)
        Me.ucnNummer.TabIndex = 0
        Me.ucnNummer.ValueCaption = "Nummer$"
        Me.ucnNummer.ValueRequired = True
        Me.ucnNummer.ValueSize = 12
        '
        'ucAdr1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcAdresse1)
        Me.MinimumSize = New System.Drawing.Size(710, 795)
        Me.Name = "ucAdr1"
        Me.Size = New System.Drawing.Size(710, 795)
        CType(Me.gcAdresse1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAdresse1.ResumeLayout(False)
        CType(Me.peErrorEmailBM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peErrorEmailRech.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peErrorEmailTech.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peErrorEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.peLogo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
