Partial Class ucBRIRIVO_ControlsLSCH
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Wird vom Designer benötigt.
    'Es kann mittels des Designers modifiziert werden.
    'Verwenden Sie nicht den Code-Editor zur Bearbeitung.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcControls1 = New DevExpress.XtraEditors.GroupControl()
        Me.uchJALVEVIAKonfig = New ObraBex.ucHelp()
        Me.sbuchTLFS_Sub = New DevExpress.XtraEditors.SimpleButton()
        Me.sbTLFS_Orig = New DevExpress.XtraEditors.SimpleButton()
        Me.uchTLFS_Sub = New ObraBex.ucHelp()
        Me.uchTLFS_Orig = New ObraBex.ucHelp()
        Me.uchACLOrg = New ObraBex.ucHelp()
        Me.uctFHPTA = New ObraBex.ucText()
        Me.uctJALVEVIABereitsmeldungNr = New ObraBex.ucText()
        Me.uchTA = New ObraBex.ucHelp()
        Me.uctTLFSNrExt = New ObraBex.ucText()
        Me.ucdErstelldatum = New ObraBex.ucDate()
        Me.uctDCN = New ObraBex.ucText()
        Me.uctAN = New ObraBex.ucText()
        Me.uchBereitsmeldungNr = New ObraBex.ucHelp()
        Me.uctTLFSNr = New ObraBex.ucText()
        Me.gcControls2 = New DevExpress.XtraEditors.GroupControl()
        Me.uctKundeVNr = New ObraBex.ucText()
        Me.uctJALVEVIAAbholadresse = New ObraBex.ucText()
        Me.uchAbholadresse = New ObraBex.ucHelp()
        Me.uctJALVEVIAFrachtZahler = New ObraBex.ucText()
        Me.uctJALVEVIALieferadresse = New ObraBex.ucText()
        Me.uctJALVEVIALogistikansprechpartner = New ObraBex.ucText()
        Me.uctJALVEVIALogistikoordinator = New ObraBex.ucText()
        Me.uctJALVEVIAFahrer = New ObraBex.ucText()
        Me.uctJALVEVIATransporteur = New ObraBex.ucText()
        Me.uctJALVEVIAErsteller = New ObraBex.ucText()
        Me.uctJALVEVIASublieferant = New ObraBex.ucText()
        Me.uctJALVEVIALieferant = New ObraBex.ucText()
        Me.uctJALVEVIAEinkaufer = New ObraBex.ucText()
        Me.uctJALVEVIAKunde = New ObraBex.ucText()
        Me.uchAdrErsteller = New ObraBex.ucHelp()
        Me.ucnMenge = New ObraBex.ucNumber()
        Me.uchME = New ObraBex.ucHelp()
        Me.uctRevier = New ObraBex.ucText()
        Me.uchSublieferant = New ObraBex.ucHelp()
        Me.uchTransporteur = New ObraBex.ucHelp()
        Me.uchAbfOrt = New ObraBex.ucHelp()
        Me.uctTransportVNr = New ObraBex.ucText()
        Me.uctTransportBNr = New ObraBex.ucText()
        Me.uctLieferantVNr = New ObraBex.ucText()
        Me.uchVerrechnungsmenge = New ObraBex.ucHelp()
        Me.uchRestMengeEinheit = New ObraBex.ucHelp()
        Me.ucnRestmenge = New ObraBex.ucNumber()
        Me.uctBeladepunkte = New ObraBex.ucText()
        Me.uctHerkunft = New ObraBex.ucText()
        Me.uchFrachtZahler = New ObraBex.ucHelp()
        Me.uchFahrer = New ObraBex.ucHelp()
        Me.uchLogistikoordinator = New ObraBex.ucHelp()
        Me.uccVorfracht = New ObraBex.ucCheckbox()
        Me.uccSchneeketten = New ObraBex.ucCheckbox()
        Me.uctGeoLat = New ObraBex.ucText()
        Me.uctGeoLong = New ObraBex.ucText()
        Me.uctGeoPositionLong = New ObraBex.ucText()
        Me.uctGeoPositionLat = New ObraBex.ucText()
        Me.uchLieferadresse = New ObraBex.ucHelp()
        Me.uchLogistikansprechpartner = New ObraBex.ucHelp()
        Me.uchLieferant = New ObraBex.ucHelp()
        Me.uchEinkaufer = New ObraBex.ucHelp()
        Me.uchKunde = New ObraBex.ucHelp()
        Me.gcWarenGrid = New DevExpress.XtraEditors.GroupControl()
        Me.ucLogistikWaren = New ObneZo.ucBRIRIVO_GridWaren()
        Me.gcFormUC = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.ucBemDoc = New ObneZo.ucBRIRIVO_ControlsBemDoc()
        CType(Me.gcControls1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls1.SuspendLayout()
        CType(Me.gcControls2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls2.SuspendLayout()
        CType(Me.gcWarenGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWarenGrid.SuspendLayout()
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFormUC.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcControls1
        '
        Me.gcControls1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls1.Controls.Add(Me.uchJALVEVIAKonfig)
        Me.gcControls1.Controls.Add(Me.sbuchTLFS_Sub)
        Me.gcControls1.Controls.Add(Me.sbTLFS_Orig)
        Me.gcControls1.Controls.Add(Me.uchTLFS_Sub)
        Me.gcControls1.Controls.Add(Me.uchTLFS_Orig)
        Me.gcControls1.Controls.Add(Me.uchACLOrg)
        Me.gcControls1.Controls.Add(Me.uctFHPTA)
        Me.gcControls1.Controls.Add(Me.uctJALVEVIABereitsmeldungNr)
        Me.gcControls1.Controls.Add(Me.uchTA)
        Me.gcControls1.Controls.Add(Me.uctTLFSNrExt)
        Me.gcControls1.Controls.Add(Me.ucdErstelldatum)
        Me.gcControls1.Controls.Add(Me.uctDCN)
        Me.gcControls1.Controls.Add(Me.uctAN)
        Me.gcControls1.Controls.Add(Me.uchBereitsmeldungNr)
        Me.gcControls1.Controls.Add(Me.uctTLFSNr)
        Me.gcControls1.Location = New System.Drawing.Point(5, 5)
        Me.gcControls1.Name = "gcControls1"
        Me.gcControls1.ShowCaption = False
        Me.gcControls1.Size = New System.Drawing.Size(942, 150)
        Me.gcControls1.TabIndex = 1
        '
        'uchJALVEVIAKonfig
        '
        Me.uchJALVEVIAKonfig.Location = New System.Drawing.Point(595, 70)
        Me.uchJALVEVIAKonfig.Margin = New System.Windows.Forms.Padding(0)
        Me.uchJALVEVIAKonfig.Name = "uchJALVEVIAKonfig"
        Me.uchJALVEVIAKonfig.Size = New System.Drawing.Size(340, 20)
        Me.uchJALVEVIAKonfig.TabIndex = 11
        Me.uchJALVEVIAKonfig.ValueCaption = "Konfiguration$"
        Me.uchJALVEVIAKonfig.valueDataTableSQL = Nothing
        Me.uchJALVEVIAKonfig.ValueModel = Nothing
        Me.uchJALVEVIAKonfig.ValueSizeLong = True
        '
        'sbuchTLFS_Sub
        '
        Me.sbuchTLFS_Sub.Location = New System.Drawing.Point(350, 125)
        Me.sbuchTLFS_Sub.Name = "sbuchTLFS_Sub"
        Me.sbuchTLFS_Sub.Size = New System.Drawing.Size(75, 20)
        Me.sbuchTLFS_Sub.TabIndex = 50
        Me.sbuchTLFS_Sub.Text = "..."
        '
        'sbTLFS_Orig
        '
        Me.sbTLFS_Orig.Location = New System.Drawing.Point(350, 105)
        Me.sbTLFS_Orig.Name = "sbTLFS_Orig"
        Me.sbTLFS_Orig.Size = New System.Drawing.Size(75, 20)
        Me.sbTLFS_Orig.TabIndex = 49
        Me.sbTLFS_Orig.Text = "..."
        '
        'uchTLFS_Sub
        '
        Me.uchTLFS_Sub.Location = New System.Drawing.Point(5, 125)
        Me.uchTLFS_Sub.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTLFS_Sub.Name = "uchTLFS_Sub"
        Me.uchTLFS_Sub.Size = New System.Drawing.Size(335, 20)
        Me.uchTLFS_Sub.TabIndex = 48
        Me.uchTLFS_Sub.TabStop = False
        Me.uchTLFS_Sub.ValueCaption = "TLFS-Nr. Sub$"
        Me.uchTLFS_Sub.valueDataTableSQL = Nothing
        Me.uchTLFS_Sub.ValueLock = True
        Me.uchTLFS_Sub.ValueLongVisible = False
        Me.uchTLFS_Sub.ValueModel = Nothing
        Me.uchTLFS_Sub.ValueSizeLong = True
        '
        'uchTLFS_Orig
        '
        Me.uchTLFS_Orig.Location = New System.Drawing.Point(5, 105)
        Me.uchTLFS_Orig.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTLFS_Orig.Name = "uchTLFS_Orig"
        Me.uchTLFS_Orig.Size = New System.Drawing.Size(335, 20)
        Me.uchTLFS_Orig.TabIndex = 47
        Me.uchTLFS_Orig.TabStop = False
        Me.uchTLFS_Orig.ValueCaption = "TLFS-Nr. original$"
        Me.uchTLFS_Orig.valueDataTableSQL = Nothing
        Me.uchTLFS_Orig.ValueLock = True
        Me.uchTLFS_Orig.ValueLongVisible = False
        Me.uchTLFS_Orig.ValueModel = Nothing
        Me.uchTLFS_Orig.ValueSizeLong = True
        '
        'uchACLOrg
        '
        Me.uchACLOrg.Location = New System.Drawing.Point(595, 50)
        Me.uchACLOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLOrg.Name = "uchACLOrg"
        Me.uchACLOrg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLOrg.TabIndex = 10
        Me.uchACLOrg.ValueCaption = "Org. Einheit$"
        Me.uchACLOrg.valueDataTableSQL = Nothing
        Me.uchACLOrg.ValueModel = Nothing
        Me.uchACLOrg.ValueRequired = True
        '
        'uctFHPTA
        '
        Me.uctFHPTA.Location = New System.Drawing.Point(345, 85)
        Me.uctFHPTA.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFHPTA.Name = "uctFHPTA"
        Me.uctFHPTA.Size = New System.Drawing.Size(235, 20)
        Me.uctFHPTA.TabIndex = 46
        Me.uctFHPTA.TabStop = False
        Me.uctFHPTA.ValueCaptionVisible = False
        Me.uctFHPTA.ValueLock = True
        Me.uctFHPTA.ValueLongVisible = False
        Me.uctFHPTA.ValueMaxLenght = 0
        Me.uctFHPTA.ValueWidth = 235
        '
        'uctJALVEVIABereitsmeldungNr
        '
        Me.uctJALVEVIABereitsmeldungNr.Location = New System.Drawing.Point(345, 65)
        Me.uctJALVEVIABereitsmeldungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIABereitsmeldungNr.Name = "uctJALVEVIABereitsmeldungNr"
        Me.uctJALVEVIABereitsmeldungNr.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIABereitsmeldungNr.TabIndex = 45
        Me.uctJALVEVIABereitsmeldungNr.TabStop = False
        Me.uctJALVEVIABereitsmeldungNr.ValueCaptionVisible = False
        Me.uctJALVEVIABereitsmeldungNr.ValueLock = True
        Me.uctJALVEVIABereitsmeldungNr.ValueLongVisible = False
        Me.uctJALVEVIABereitsmeldungNr.ValueMaxLenght = 0
        Me.uctJALVEVIABereitsmeldungNr.ValueWidth = 235
        '
        'uchTA
        '
        Me.uchTA.Location = New System.Drawing.Point(5, 85)
        Me.uchTA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTA.Name = "uchTA"
        Me.uchTA.Size = New System.Drawing.Size(335, 20)
        Me.uchTA.TabIndex = 4
        Me.uchTA.ValueCaption = "TA-Nr.$"
        Me.uchTA.valueDataTableSQL = Nothing
        Me.uchTA.ValueLongVisible = False
        Me.uchTA.ValueModel = Nothing
        Me.uchTA.ValueSizeLong = True
        '
        'uctTLFSNrExt
        '
        Me.uctTLFSNrExt.Location = New System.Drawing.Point(5, 25)
        Me.uctTLFSNrExt.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTLFSNrExt.Name = "uctTLFSNrExt"
        Me.uctTLFSNrExt.Size = New System.Drawing.Size(335, 20)
        Me.uctTLFSNrExt.TabIndex = 1
        Me.uctTLFSNrExt.ValueCaption = "TLFS-Nr.extern$"
        Me.uctTLFSNrExt.ValueLongVisible = False
        Me.uctTLFSNrExt.ValueMaxLenght = 50
        Me.uctTLFSNrExt.ValueSizeLong = True
        '
        'ucdErstelldatum
        '
        Me.ucdErstelldatum.Location = New System.Drawing.Point(5, 45)
        Me.ucdErstelldatum.Name = "ucdErstelldatum"
        Me.ucdErstelldatum.Size = New System.Drawing.Size(170, 20)
        Me.ucdErstelldatum.TabIndex = 2
        Me.ucdErstelldatum.Value = ""
        Me.ucdErstelldatum.ValueCaption = "Erstelldatum$"
        Me.ucdErstelldatum.ValueLongVisible = False
        Me.ucdErstelldatum.ValueRequired = True
        '
        'uctDCN
        '
        Me.uctDCN.Location = New System.Drawing.Point(595, 10)
        Me.uctDCN.Margin = New System.Windows.Forms.Padding(0)
        Me.uctDCN.Name = "uctDCN"
        Me.uctDCN.Size = New System.Drawing.Size(335, 20)
        Me.uctDCN.TabIndex = 8
        Me.uctDCN.ValueCaption = "Anlieferungs-Nr.$"
        Me.uctDCN.ValueLongVisible = False
        Me.uctDCN.ValueMaxLenght = 50
        Me.uctDCN.ValueSizeLong = True
        '
        'uctAN
        '
        Me.uctAN.Location = New System.Drawing.Point(595, 30)
        Me.uctAN.Margin = New System.Windows.Forms.Padding(0)
        Me.uctAN.Name = "uctAN"
        Me.uctAN.Size = New System.Drawing.Size(335, 20)
        Me.uctAN.TabIndex = 9
        Me.uctAN.ValueCaption = "Annahmeschein-Nr.$"
        Me.uctAN.ValueLongVisible = False
        Me.uctAN.ValueMaxLenght = 50
        Me.uctAN.ValueSizeLong = True
        '
        'uchBereitsmeldungNr
        '
        Me.uchBereitsmeldungNr.Location = New System.Drawing.Point(5, 65)
        Me.uchBereitsmeldungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchBereitsmeldungNr.Name = "uchBereitsmeldungNr"
        Me.uchBereitsmeldungNr.Size = New System.Drawing.Size(335, 20)
        Me.uchBereitsmeldungNr.TabIndex = 3
        Me.uchBereitsmeldungNr.TabStop = False
        Me.uchBereitsmeldungNr.ValueCaption = "Bereitstellung-Nr.$"
        Me.uchBereitsmeldungNr.valueDataTableSQL = Nothing
        Me.uchBereitsmeldungNr.ValueLongVisible = False
        Me.uchBereitsmeldungNr.ValueModel = Nothing
        Me.uchBereitsmeldungNr.ValueSizeLong = True
        '
        'uctTLFSNr
        '
        Me.uctTLFSNr.Location = New System.Drawing.Point(5, 5)
        Me.uctTLFSNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTLFSNr.Name = "uctTLFSNr"
        Me.uctTLFSNr.Size = New System.Drawing.Size(335, 20)
        Me.uctTLFSNr.TabIndex = 0
        Me.uctTLFSNr.ValueCaption = "TLFS-Nr.$"
        Me.uctTLFSNr.ValueLongVisible = False
        Me.uctTLFSNr.ValueMaxLenght = 50
        Me.uctTLFSNr.ValueRequired = True
        Me.uctTLFSNr.ValueSizeLong = True
        '
        'gcControls2
        '
        Me.gcControls2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls2.Controls.Add(Me.uctKundeVNr)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAAbholadresse)
        Me.gcControls2.Controls.Add(Me.uchAbholadresse)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAFrachtZahler)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALieferadresse)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALogistikansprechpartner)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALogistikoordinator)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAFahrer)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIATransporteur)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAErsteller)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIASublieferant)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIALieferant)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAEinkaufer)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAKunde)
        Me.gcControls2.Controls.Add(Me.uchAdrErsteller)
        Me.gcControls2.Controls.Add(Me.ucnMenge)
        Me.gcControls2.Controls.Add(Me.uchME)
        Me.gcControls2.Controls.Add(Me.uctRevier)
        Me.gcControls2.Controls.Add(Me.uchSublieferant)
        Me.gcControls2.Controls.Add(Me.uchTransporteur)
        Me.gcControls2.Controls.Add(Me.uchAbfOrt)
        Me.gcControls2.Controls.Add(Me.uctTransportVNr)
        Me.gcControls2.Controls.Add(Me.uctTransportBNr)
        Me.gcControls2.Controls.Add(Me.uctLieferantVNr)
        Me.gcControls2.Controls.Add(Me.uchVerrechnungsmenge)
        Me.gcControls2.Controls.Add(Me.uchRestMengeEinheit)
        Me.gcControls2.Controls.Add(Me.ucnRestmenge)
        Me.gcControls2.Controls.Add(Me.uctBeladepunkte)
        Me.gcControls2.Controls.Add(Me.uctHerkunft)
        Me.gcControls2.Controls.Add(Me.uchFrachtZahler)
        Me.gcControls2.Controls.Add(Me.uchFahrer)
        Me.gcControls2.Controls.Add(Me.uchLogistikoordinator)
        Me.gcControls2.Controls.Add(Me.uccVorfracht)
        Me.gcControls2.Controls.Add(Me.uccSchneeketten)
        Me.gcControls2.Controls.Add(Me.uctGeoLat)
        Me.gcControls2.Controls.Add(Me.uctGeoLong)
        Me.gcControls2.Controls.Add(Me.uctGeoPositionLong)
        Me.gcControls2.Controls.Add(Me.uctGeoPositionLat)
        Me.gcControls2.Controls.Add(Me.uchLieferadresse)
        Me.gcControls2.Controls.Add(Me.uchLogistikansprechpartner)
        Me.gcControls2.Controls.Add(Me.uchLieferant)
        Me.gcControls2.Controls.Add(Me.uchEinkaufer)
        Me.gcControls2.Controls.Add(Me.uchKunde)
        Me.gcControls2.Location = New System.Drawing.Point(5, 160)
        Me.gcControls2.Name = "gcControls2"
        Me.gcControls2.ShowCaption = False
        Me.gcControls2.Size = New System.Drawing.Size(942, 330)
        Me.gcControls2.TabIndex = 2
        '
        'uctKundeVNr
        '
        Me.uctKundeVNr.Location = New System.Drawing.Point(5, 245)
        Me.uctKundeVNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKundeVNr.Name = "uctKundeVNr"
        Me.uctKundeVNr.Size = New System.Drawing.Size(335, 20)
        Me.uctKundeVNr.TabIndex = 12
        Me.uctKundeVNr.ValueCaption = "Kunde-Vertrag Nr.$"
        Me.uctKundeVNr.ValueLongVisible = False
        Me.uctKundeVNr.ValueMaxLenght = 50
        Me.uctKundeVNr.ValueSizeLong = True
        '
        'uctJALVEVIAAbholadresse
        '
        Me.uctJALVEVIAAbholadresse.Location = New System.Drawing.Point(345, 145)
        Me.uctJALVEVIAAbholadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAAbholadresse.Name = "uctJALVEVIAAbholadresse"
        Me.uctJALVEVIAAbholadresse.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAAbholadresse.TabIndex = 58
        Me.uctJALVEVIAAbholadresse.TabStop = False
        Me.uctJALVEVIAAbholadresse.ValueCaptionVisible = False
        Me.uctJALVEVIAAbholadresse.ValueLock = True
        Me.uctJALVEVIAAbholadresse.ValueLongVisible = False
        Me.uctJALVEVIAAbholadresse.ValueMaxLenght = 0
        Me.uctJALVEVIAAbholadresse.ValueWidth = 235
        '
        'uchAbholadresse
        '
        Me.uchAbholadresse.Location = New System.Drawing.Point(5, 145)
        Me.uchAbholadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbholadresse.Name = "uchAbholadresse"
        Me.uchAbholadresse.Size = New System.Drawing.Size(340, 20)
        Me.uchAbholadresse.TabIndex = 7
        Me.uchAbholadresse.ValueCaption = "Abholadresse$"
        Me.uchAbholadresse.valueDataTableSQL = Nothing
        Me.uchAbholadresse.ValueModel = Nothing
        '
        'uctJALVEVIAFrachtZahler
        '
        Me.uctJALVEVIAFrachtZahler.Location = New System.Drawing.Point(345, 225)
        Me.uctJALVEVIAFrachtZahler.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAFrachtZahler.Name = "uctJALVEVIAFrachtZahler"
        Me.uctJALVEVIAFrachtZahler.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAFrachtZahler.TabIndex = 56
        Me.uctJALVEVIAFrachtZahler.TabStop = False
        Me.uctJALVEVIAFrachtZahler.ValueCaptionVisible = False
        Me.uctJALVEVIAFrachtZahler.ValueLock = True
        Me.uctJALVEVIAFrachtZahler.ValueLongVisible = False
        Me.uctJALVEVIAFrachtZahler.ValueMaxLenght = 0
        Me.uctJALVEVIAFrachtZahler.ValueWidth = 235
        '
        'uctJALVEVIALieferadresse
        '
        Me.uctJALVEVIALieferadresse.Location = New System.Drawing.Point(345, 205)
        Me.uctJALVEVIALieferadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALieferadresse.Name = "uctJALVEVIALieferadresse"
        Me.uctJALVEVIALieferadresse.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALieferadresse.TabIndex = 55
        Me.uctJALVEVIALieferadresse.TabStop = False
        Me.uctJALVEVIALieferadresse.ValueCaptionVisible = False
        Me.uctJALVEVIALieferadresse.ValueLock = True
        Me.uctJALVEVIALieferadresse.ValueLongVisible = False
        Me.uctJALVEVIALieferadresse.ValueMaxLenght = 0
        Me.uctJALVEVIALieferadresse.ValueWidth = 235
        '
        'uctJALVEVIALogistikansprechpartner
        '
        Me.uctJALVEVIALogistikansprechpartner.Location = New System.Drawing.Point(345, 185)
        Me.uctJALVEVIALogistikansprechpartner.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALogistikansprechpartner.Name = "uctJALVEVIALogistikansprechpartner"
        Me.uctJALVEVIALogistikansprechpartner.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALogistikansprechpartner.TabIndex = 54
        Me.uctJALVEVIALogistikansprechpartner.TabStop = False
        Me.uctJALVEVIALogistikansprechpartner.ValueCaptionVisible = False
        Me.uctJALVEVIALogistikansprechpartner.ValueLock = True
        Me.uctJALVEVIALogistikansprechpartner.ValueLongVisible = False
        Me.uctJALVEVIALogistikansprechpartner.ValueMaxLenght = 0
        Me.uctJALVEVIALogistikansprechpartner.ValueWidth = 235
        '
        'uctJALVEVIALogistikoordinator
        '
        Me.uctJALVEVIALogistikoordinator.Location = New System.Drawing.Point(345, 165)
        Me.uctJALVEVIALogistikoordinator.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALogistikoordinator.Name = "uctJALVEVIALogistikoordinator"
        Me.uctJALVEVIALogistikoordinator.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALogistikoordinator.TabIndex = 53
        Me.uctJALVEVIALogistikoordinator.TabStop = False
        Me.uctJALVEVIALogistikoordinator.ValueCaptionVisible = False
        Me.uctJALVEVIALogistikoordinator.ValueLock = True
        Me.uctJALVEVIALogistikoordinator.ValueLongVisible = False
        Me.uctJALVEVIALogistikoordinator.ValueMaxLenght = 0
        Me.uctJALVEVIALogistikoordinator.ValueWidth = 235
        '
        'uctJALVEVIAFahrer
        '
        Me.uctJALVEVIAFahrer.Location = New System.Drawing.Point(345, 125)
        Me.uctJALVEVIAFahrer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAFahrer.Name = "uctJALVEVIAFahrer"
        Me.uctJALVEVIAFahrer.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAFahrer.TabIndex = 52
        Me.uctJALVEVIAFahrer.TabStop = False
        Me.uctJALVEVIAFahrer.ValueCaptionVisible = False
        Me.uctJALVEVIAFahrer.ValueLock = True
        Me.uctJALVEVIAFahrer.ValueLongVisible = False
        Me.uctJALVEVIAFahrer.ValueMaxLenght = 0
        Me.uctJALVEVIAFahrer.ValueWidth = 235
        '
        'uctJALVEVIATransporteur
        '
        Me.uctJALVEVIATransporteur.Location = New System.Drawing.Point(345, 105)
        Me.uctJALVEVIATransporteur.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIATransporteur.Name = "uctJALVEVIATransporteur"
        Me.uctJALVEVIATransporteur.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIATransporteur.TabIndex = 51
        Me.uctJALVEVIATransporteur.TabStop = False
        Me.uctJALVEVIATransporteur.ValueCaptionVisible = False
        Me.uctJALVEVIATransporteur.ValueLock = True
        Me.uctJALVEVIATransporteur.ValueLongVisible = False
        Me.uctJALVEVIATransporteur.ValueMaxLenght = 0
        Me.uctJALVEVIATransporteur.ValueWidth = 235
        '
        'uctJALVEVIAErsteller
        '
        Me.uctJALVEVIAErsteller.Location = New System.Drawing.Point(345, 85)
        Me.uctJALVEVIAErsteller.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAErsteller.Name = "uctJALVEVIAErsteller"
        Me.uctJALVEVIAErsteller.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAErsteller.TabIndex = 50
        Me.uctJALVEVIAErsteller.TabStop = False
        Me.uctJALVEVIAErsteller.ValueCaptionVisible = False
        Me.uctJALVEVIAErsteller.ValueLock = True
        Me.uctJALVEVIAErsteller.ValueLongVisible = False
        Me.uctJALVEVIAErsteller.ValueMaxLenght = 0
        Me.uctJALVEVIAErsteller.ValueWidth = 235
        '
        'uctJALVEVIASublieferant
        '
        Me.uctJALVEVIASublieferant.Location = New System.Drawing.Point(345, 65)
        Me.uctJALVEVIASublieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIASublieferant.Name = "uctJALVEVIASublieferant"
        Me.uctJALVEVIASublieferant.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIASublieferant.TabIndex = 49
        Me.uctJALVEVIASublieferant.TabStop = False
        Me.uctJALVEVIASublieferant.ValueCaptionVisible = False
        Me.uctJALVEVIASublieferant.ValueLock = True
        Me.uctJALVEVIASublieferant.ValueLongVisible = False
        Me.uctJALVEVIASublieferant.ValueMaxLenght = 0
        Me.uctJALVEVIASublieferant.ValueWidth = 235
        '
        'uctJALVEVIALieferant
        '
        Me.uctJALVEVIALieferant.Location = New System.Drawing.Point(345, 45)
        Me.uctJALVEVIALieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALieferant.Name = "uctJALVEVIALieferant"
        Me.uctJALVEVIALieferant.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALieferant.TabIndex = 48
        Me.uctJALVEVIALieferant.TabStop = False
        Me.uctJALVEVIALieferant.ValueCaptionVisible = False
        Me.uctJALVEVIALieferant.ValueLock = True
        Me.uctJALVEVIALieferant.ValueLongVisible = False
        Me.uctJALVEVIALieferant.ValueMaxLenght = 0
        Me.uctJALVEVIALieferant.ValueWidth = 235
        '
        'uctJALVEVIAEinkaufer
        '
        Me.uctJALVEVIAEinkaufer.Location = New System.Drawing.Point(345, 25)
        Me.uctJALVEVIAEinkaufer.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAEinkaufer.Name = "uctJALVEVIAEinkaufer"
        Me.uctJALVEVIAEinkaufer.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAEinkaufer.TabIndex = 47
        Me.uctJALVEVIAEinkaufer.TabStop = False
        Me.uctJALVEVIAEinkaufer.ValueCaptionVisible = False
        Me.uctJALVEVIAEinkaufer.ValueLock = True
        Me.uctJALVEVIAEinkaufer.ValueLongVisible = False
        Me.uctJALVEVIAEinkaufer.ValueMaxLenght = 0
        Me.uctJALVEVIAEinkaufer.ValueWidth = 235
        '
        'uctJALVEVIAKunde
        '
        Me.uctJALVEVIAKunde.Location = New System.Drawing.Point(345, 5)
        Me.uctJALVEVIAKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAKunde.Name = "uctJALVEVIAKunde"
        Me.uctJALVEVIAKunde.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAKunde.TabIndex = 44
        Me.uctJALVEVIAKunde.TabStop = False
        Me.uctJALVEVIAKunde.ValueCaptionVisible = False
        Me.uctJALVEVIAKunde.ValueLock = True
        Me.uctJALVEVIAKunde.ValueLongVisible = False
        Me.uctJALVEVIAKunde.ValueMaxLenght = 0
        Me.uctJALVEVIAKunde.ValueWidth = 235
        '
        'uchAdrErsteller
        '
        Me.uchAdrErsteller.Location = New System.Drawing.Point(5, 85)
        Me.uchAdrErsteller.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAdrErsteller.Name = "uchAdrErsteller"
        Me.uchAdrErsteller.Size = New System.Drawing.Size(340, 20)
        Me.uchAdrErsteller.TabIndex = 4
        Me.uchAdrErsteller.ValueCaption = "Ersteller$"
        Me.uchAdrErsteller.valueDataTableSQL = Nothing
        Me.uchAdrErsteller.ValueModel = Nothing
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(595, 165)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnMenge.TabIndex = 24
        Me.ucnMenge.ValueCaption = "Menge$"
        Me.ucnMenge.ValueDecimal = 3
        Me.ucnMenge.ValueLongVisible = False
        Me.ucnMenge.ValueRequired = True
        Me.ucnMenge.ValueSize = 15
        '
        'uchME
        '
        Me.uchME.Location = New System.Drawing.Point(595, 185)
        Me.uchME.Margin = New System.Windows.Forms.Padding(0)
        Me.uchME.Name = "uchME"
        Me.uchME.Size = New System.Drawing.Size(170, 20)
        Me.uchME.TabIndex = 25
        Me.uchME.ValueCaption = "Einheit$"
        Me.uchME.valueDataTableSQL = Nothing
        Me.uchME.ValueLongVisible = False
        Me.uchME.ValueModel = Nothing
        '
        'uctRevier
        '
        Me.uctRevier.Location = New System.Drawing.Point(595, 65)
        Me.uctRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uctRevier.Name = "uctRevier"
        Me.uctRevier.Size = New System.Drawing.Size(335, 20)
        Me.uctRevier.TabIndex = 19
        Me.uctRevier.ValueCaption = "Revier$"
        Me.uctRevier.ValueLongVisible = False
        Me.uctRevier.ValueMaxLenght = 50
        Me.uctRevier.ValueSizeLong = True
        '
        'uchSublieferant
        '
        Me.uchSublieferant.Location = New System.Drawing.Point(5, 65)
        Me.uchSublieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchSublieferant.Name = "uchSublieferant"
        Me.uchSublieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchSublieferant.TabIndex = 3
        Me.uchSublieferant.ValueCaption = "Sublieferant$"
        Me.uchSublieferant.valueDataTableSQL = Nothing
        Me.uchSublieferant.ValueModel = Nothing
        '
        'uchTransporteur
        '
        Me.uchTransporteur.Location = New System.Drawing.Point(5, 105)
        Me.uchTransporteur.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTransporteur.Name = "uchTransporteur"
        Me.uchTransporteur.Size = New System.Drawing.Size(340, 20)
        Me.uchTransporteur.TabIndex = 5
        Me.uchTransporteur.ValueCaption = "Transporteur$"
        Me.uchTransporteur.valueDataTableSQL = Nothing
        Me.uchTransporteur.ValueModel = Nothing
        '
        'uchAbfOrt
        '
        Me.uchAbfOrt.Location = New System.Drawing.Point(595, 5)
        Me.uchAbfOrt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfOrt.Name = "uchAbfOrt"
        Me.uchAbfOrt.Size = New System.Drawing.Size(340, 20)
        Me.uchAbfOrt.TabIndex = 16
        Me.uchAbfOrt.ValueCaption = "Abfr. Ort$"
        Me.uchAbfOrt.valueDataTableSQL = Nothing
        Me.uchAbfOrt.ValueModel = Nothing
        Me.uchAbfOrt.ValueSizeLong = True
        '
        'uctTransportVNr
        '
        Me.uctTransportVNr.Location = New System.Drawing.Point(5, 285)
        Me.uctTransportVNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTransportVNr.Name = "uctTransportVNr"
        Me.uctTransportVNr.Size = New System.Drawing.Size(335, 20)
        Me.uctTransportVNr.TabIndex = 14
        Me.uctTransportVNr.ValueCaption = "Transport-Vertrag Nr.$"
        Me.uctTransportVNr.ValueLongVisible = False
        Me.uctTransportVNr.ValueMaxLenght = 50
        Me.uctTransportVNr.ValueSizeLong = True
        '
        'uctTransportBNr
        '
        Me.uctTransportBNr.Location = New System.Drawing.Point(5, 305)
        Me.uctTransportBNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctTransportBNr.Name = "uctTransportBNr"
        Me.uctTransportBNr.Size = New System.Drawing.Size(335, 20)
        Me.uctTransportBNr.TabIndex = 15
        Me.uctTransportBNr.ValueCaption = "Transport-Bedarfs Nr.$"
        Me.uctTransportBNr.ValueLongVisible = False
        Me.uctTransportBNr.ValueMaxLenght = 50
        Me.uctTransportBNr.ValueSizeLong = True
        '
        'uctLieferantVNr
        '
        Me.uctLieferantVNr.Location = New System.Drawing.Point(5, 265)
        Me.uctLieferantVNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLieferantVNr.Name = "uctLieferantVNr"
        Me.uctLieferantVNr.Size = New System.Drawing.Size(335, 20)
        Me.uctLieferantVNr.TabIndex = 13
        Me.uctLieferantVNr.ValueCaption = "Lieferant-Vertrag Nr.$"
        Me.uctLieferantVNr.ValueLongVisible = False
        Me.uctLieferantVNr.ValueMaxLenght = 50
        Me.uctLieferantVNr.ValueSizeLong = True
        '
        'uchVerrechnungsmenge
        '
        Me.uchVerrechnungsmenge.Location = New System.Drawing.Point(595, 245)
        Me.uchVerrechnungsmenge.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVerrechnungsmenge.Name = "uchVerrechnungsmenge"
        Me.uchVerrechnungsmenge.Size = New System.Drawing.Size(170, 20)
        Me.uchVerrechnungsmenge.TabIndex = 28
        Me.uchVerrechnungsmenge.ValueCaption = "Verrechn. Einheit$"
        Me.uchVerrechnungsmenge.valueDataTableSQL = Nothing
        Me.uchVerrechnungsmenge.ValueLongVisible = False
        Me.uchVerrechnungsmenge.ValueModel = Nothing
        '
        'uchRestMengeEinheit
        '
        Me.uchRestMengeEinheit.Location = New System.Drawing.Point(595, 225)
        Me.uchRestMengeEinheit.Margin = New System.Windows.Forms.Padding(0)
        Me.uchRestMengeEinheit.Name = "uchRestMengeEinheit"
        Me.uchRestMengeEinheit.Size = New System.Drawing.Size(170, 20)
        Me.uchRestMengeEinheit.TabIndex = 27
        Me.uchRestMengeEinheit.ValueCaption = "Restmenge Einheit$"
        Me.uchRestMengeEinheit.valueDataTableSQL = Nothing
        Me.uchRestMengeEinheit.ValueLongVisible = False
        Me.uchRestMengeEinheit.ValueModel = Nothing
        '
        'ucnRestmenge
        '
        Me.ucnRestmenge.Location = New System.Drawing.Point(595, 205)
        Me.ucnRestmenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnRestmenge.Name = "ucnRestmenge"
        Me.ucnRestmenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnRestmenge.TabIndex = 26
        Me.ucnRestmenge.ValueCaption = "Restmenge$"
        Me.ucnRestmenge.ValueDecimal = 3
        Me.ucnRestmenge.ValueLongVisible = False
        Me.ucnRestmenge.ValueSize = 15
        '
        'uctBeladepunkte
        '
        Me.uctBeladepunkte.Location = New System.Drawing.Point(595, 105)
        Me.uctBeladepunkte.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBeladepunkte.Name = "uctBeladepunkte"
        Me.uctBeladepunkte.Size = New System.Drawing.Size(335, 20)
        Me.uctBeladepunkte.TabIndex = 21
        Me.uctBeladepunkte.ValueCaption = "Beladepunkte$"
        Me.uctBeladepunkte.ValueLongVisible = False
        Me.uctBeladepunkte.ValueMaxLenght = 20
        Me.uctBeladepunkte.ValueSizeLong = True
        '
        'uctHerkunft
        '
        Me.uctHerkunft.Location = New System.Drawing.Point(595, 85)
        Me.uctHerkunft.Margin = New System.Windows.Forms.Padding(0)
        Me.uctHerkunft.Name = "uctHerkunft"
        Me.uctHerkunft.Size = New System.Drawing.Size(335, 20)
        Me.uctHerkunft.TabIndex = 20
        Me.uctHerkunft.ValueCaption = "Herkunft$"
        Me.uctHerkunft.ValueLongVisible = False
        Me.uctHerkunft.ValueMaxLenght = 20
        Me.uctHerkunft.ValueSizeLong = True
        '
        'uchFrachtZahler
        '
        Me.uchFrachtZahler.Location = New System.Drawing.Point(5, 225)
        Me.uchFrachtZahler.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFrachtZahler.Name = "uchFrachtZahler"
        Me.uchFrachtZahler.Size = New System.Drawing.Size(340, 20)
        Me.uchFrachtZahler.TabIndex = 11
        Me.uchFrachtZahler.ValueCaption = "Fracht-Zahler$"
        Me.uchFrachtZahler.valueDataTableSQL = Nothing
        Me.uchFrachtZahler.ValueModel = Nothing
        '
        'uchFahrer
        '
        Me.uchFahrer.Location = New System.Drawing.Point(5, 125)
        Me.uchFahrer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFahrer.Name = "uchFahrer"
        Me.uchFahrer.Size = New System.Drawing.Size(340, 20)
        Me.uchFahrer.TabIndex = 6
        Me.uchFahrer.ValueCaption = "Fahrer$"
        Me.uchFahrer.valueDataTableSQL = Nothing
        Me.uchFahrer.ValueModel = Nothing
        '
        'uchLogistikoordinator
        '
        Me.uchLogistikoordinator.Location = New System.Drawing.Point(5, 165)
        Me.uchLogistikoordinator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLogistikoordinator.Name = "uchLogistikoordinator"
        Me.uchLogistikoordinator.Size = New System.Drawing.Size(340, 20)
        Me.uchLogistikoordinator.TabIndex = 8
        Me.uchLogistikoordinator.ValueCaption = "Logistikoordinator$"
        Me.uchLogistikoordinator.valueDataTableSQL = Nothing
        Me.uchLogistikoordinator.ValueModel = Nothing
        '
        'uccVorfracht
        '
        Me.uccVorfracht.Location = New System.Drawing.Point(595, 145)
        Me.uccVorfracht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVorfracht.Name = "uccVorfracht"
        Me.uccVorfracht.Size = New System.Drawing.Size(170, 20)
        Me.uccVorfracht.TabIndex = 23
        Me.uccVorfracht.ValueCaption = "Vorfracht$"
        Me.uccVorfracht.ValueLongVisible = False
        '
        'uccSchneeketten
        '
        Me.uccSchneeketten.Location = New System.Drawing.Point(595, 125)
        Me.uccSchneeketten.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSchneeketten.Name = "uccSchneeketten"
        Me.uccSchneeketten.Size = New System.Drawing.Size(170, 20)
        Me.uccSchneeketten.TabIndex = 22
        Me.uccSchneeketten.ValueCaption = "Schneeketten$"
        Me.uccSchneeketten.ValueLongVisible = False
        '
        'uctGeoLat
        '
        Me.uctGeoLat.Location = New System.Drawing.Point(775, 25)
        Me.uctGeoLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLat.Name = "uctGeoLat"
        Me.uctGeoLat.Size = New System.Drawing.Size(70, 20)
        Me.uctGeoLat.TabIndex = 18
        Me.uctGeoLat.TabStop = False
        Me.uctGeoLat.ValueCaption = ""
        Me.uctGeoLat.ValueCaptionVisible = False
        Me.uctGeoLat.ValueLock = True
        Me.uctGeoLat.ValueLongVisible = False
        Me.uctGeoLat.ValueMaxLenght = 2147483647
        Me.uctGeoLat.ValueWidth = 70
        '
        'uctGeoLong
        '
        Me.uctGeoLong.Location = New System.Drawing.Point(775, 25)
        Me.uctGeoLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoLong.Name = "uctGeoLong"
        Me.uctGeoLong.Size = New System.Drawing.Size(70, 40)
        Me.uctGeoLong.TabIndex = 19
        Me.uctGeoLong.TabStop = False
        Me.uctGeoLong.ValueCaption = ""
        Me.uctGeoLong.ValueCaptionOnTop = True
        Me.uctGeoLong.ValueLock = True
        Me.uctGeoLong.ValueLongVisible = False
        Me.uctGeoLong.ValueMaxLenght = 2147483647
        Me.uctGeoLong.ValueWidth = 70
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(595, 45)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPositionLong.TabIndex = 18
        Me.uctGeoPositionLong.ValueCaption = "Abfr.Ort-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueMaxLenght = 2147483647
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(595, 25)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPositionLat.TabIndex = 17
        Me.uctGeoPositionLat.ValueCaption = "Abfr.Ort-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueMaxLenght = 2147483647
        '
        'uchLieferadresse
        '
        Me.uchLieferadresse.Location = New System.Drawing.Point(5, 205)
        Me.uchLieferadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferadresse.Name = "uchLieferadresse"
        Me.uchLieferadresse.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferadresse.TabIndex = 10
        Me.uchLieferadresse.ValueCaption = "Lieferadresse$"
        Me.uchLieferadresse.valueDataTableSQL = Nothing
        Me.uchLieferadresse.ValueModel = Nothing
        '
        'uchLogistikansprechpartner
        '
        Me.uchLogistikansprechpartner.Location = New System.Drawing.Point(5, 185)
        Me.uchLogistikansprechpartner.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLogistikansprechpartner.Name = "uchLogistikansprechpartner"
        Me.uchLogistikansprechpartner.Size = New System.Drawing.Size(340, 20)
        Me.uchLogistikansprechpartner.TabIndex = 9
        Me.uchLogistikansprechpartner.ValueCaption = "Logistikansprechpartner$"
        Me.uchLogistikansprechpartner.valueDataTableSQL = Nothing
        Me.uchLogistikansprechpartner.ValueModel = Nothing
        '
        'uchLieferant
        '
        Me.uchLieferant.Location = New System.Drawing.Point(5, 45)
        Me.uchLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferant.Name = "uchLieferant"
        Me.uchLieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferant.TabIndex = 2
        Me.uchLieferant.ValueCaption = "Lieferant$"
        Me.uchLieferant.valueDataTableSQL = Nothing
        Me.uchLieferant.ValueModel = Nothing
        Me.uchLieferant.ValueRequired = True
        '
        'uchEinkaufer
        '
        Me.uchEinkaufer.Location = New System.Drawing.Point(5, 25)
        Me.uchEinkaufer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchEinkaufer.Name = "uchEinkaufer"
        Me.uchEinkaufer.Size = New System.Drawing.Size(340, 20)
        Me.uchEinkaufer.TabIndex = 1
        Me.uchEinkaufer.ValueCaption = "Einkäufer$"
        Me.uchEinkaufer.valueDataTableSQL = Nothing
        Me.uchEinkaufer.ValueModel = Nothing
        '
        'uchKunde
        '
        Me.uchKunde.Location = New System.Drawing.Point(5, 5)
        Me.uchKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKunde.Name = "uchKunde"
        Me.uchKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchKunde.TabIndex = 0
        Me.uchKunde.ValueCaption = "Kunde$"
        Me.uchKunde.valueDataTableSQL = Nothing
        Me.uchKunde.ValueModel = Nothing
        Me.uchKunde.ValueRequired = True
        '
        'gcWarenGrid
        '
        Me.gcWarenGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcWarenGrid.Controls.Add(Me.ucLogistikWaren)
        Me.gcWarenGrid.Location = New System.Drawing.Point(5, 770)
        Me.gcWarenGrid.Name = "gcWarenGrid"
        Me.gcWarenGrid.Size = New System.Drawing.Size(940, 200)
        Me.gcWarenGrid.TabIndex = 30
        Me.gcWarenGrid.Text = "Abrechnungsinfo$"
        '
        'ucLogistikWaren
        '
        Me.ucLogistikWaren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucLogistikWaren.Id_Kopf = 0
        Me.ucLogistikWaren.Location = New System.Drawing.Point(2, 23)
        Me.ucLogistikWaren.Name = "ucLogistikWaren"
        Me.ucLogistikWaren.Size = New System.Drawing.Size(936, 175)
        Me.ucLogistikWaren.TabIndex = 0
        Me.ucLogistikWaren.TableName = ""
        '
        'gcFormUC
        '
        Me.gcFormUC.Controls.Add(Me.XtraScrollableControl1)
        Me.gcFormUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFormUC.Location = New System.Drawing.Point(0, 0)
        Me.gcFormUC.Name = "gcFormUC"
        Me.gcFormUC.ShowCaption = False
        Me.gcFormUC.Size = New System.Drawing.Size(970, 625)
        Me.gcFormUC.TabIndex = 3
        Me.gcFormUC.Text = "GroupControl1"
        '
        'XtraScrollableControl1
        '
        Me.XtraScrollableControl1.Controls.Add(Me.ucBemDoc)
        Me.XtraScrollableControl1.Controls.Add(Me.gcControls1)
        Me.XtraScrollableControl1.Controls.Add(Me.gcControls2)
        Me.XtraScrollableControl1.Controls.Add(Me.gcWarenGrid)
        Me.XtraScrollableControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraScrollableControl1.Location = New System.Drawing.Point(2, 2)
        Me.XtraScrollableControl1.Name = "XtraScrollableControl1"
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(966, 621)
        Me.XtraScrollableControl1.TabIndex = 3
        '
        'ucBemDoc
        '
        Me.ucBemDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucBemDoc.Id_Kopf = 0
        Me.ucBemDoc.Location = New System.Drawing.Point(5, 496)
        Me.ucBemDoc.Name = "ucBemDoc"
        Me.ucBemDoc.Size = New System.Drawing.Size(940, 265)
        Me.ucBemDoc.TabIndex = 3
        '
        'ucBRIRIVO_ControlsLSCH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFormUC)
        Me.Name = "ucBRIRIVO_ControlsLSCH"
        Me.Size = New System.Drawing.Size(970, 625)
        CType(Me.gcControls1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls1.ResumeLayout(False)
        CType(Me.gcControls2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls2.ResumeLayout(False)
        CType(Me.gcWarenGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWarenGrid.ResumeLayout(False)
        CType(Me.gcFormUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFormUC.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
