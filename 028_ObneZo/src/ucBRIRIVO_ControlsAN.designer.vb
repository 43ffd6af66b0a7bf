Partial Class ucBRIRIVO_ControlsAN
    Inherits DevExpress.XtraEditors.XtraUserControl

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.gcControls1 = New DevExpress.XtraEditors.GroupControl()
        Me.uchACLOrg = New ObraBex.ucHelp()
        Me.uchVertragKV = New ObraBex.ucHelp()
        Me.uctJALVEVIALieferscheinNr = New ObraBex.ucText()
        Me.uchLieferscheinNr = New ObraBex.ucHelp()
        Me.uctJALVEVIAAnlieferungNr = New ObraBex.ucText()
        Me.uchAnlieferungNr = New ObraBex.ucHelp()
        Me.uctFHPTA = New ObraBex.ucText()
        Me.uctJALVEVIABereitsmeldungNr = New ObraBex.ucText()
        Me.uchTA = New ObraBex.ucHelp()
        Me.uctANNrExt = New ObraBex.ucText()
        Me.ucDatumAN = New ObraBex.ucDate()
        Me.uchBereitsmeldungNr = New ObraBex.ucHelp()
        Me.uctANNr = New ObraBex.ucText()
        Me.gcControls2 = New DevExpress.XtraEditors.GroupControl()
        Me.uctJALVEVIAAbholadresse = New ObraBex.ucText()
        Me.uchAbholadresse = New ObraBex.ucHelp()
        Me.ucnEINGABE_TARA = New ObraBex.ucNumber()
        Me.ucnEINGABE_BRUTTO = New ObraBex.ucNumber()
        Me.ucnFUHR_NETTO = New ObraBex.ucNumber()
        Me.ucnFUHR_TARA = New ObraBex.ucNumber()
        Me.ucnFUHR_BRUTTO = New ObraBex.ucNumber()
        Me.uctEH_GES_MENGE = New ObraBex.ucText()
        Me.uctMESS_TIME_OUT = New ObraBex.ucText()
        Me.uctMESS_TIME_IN = New ObraBex.ucText()
        Me.ucdMESS_DATUM = New ObraBex.ucDate()
        Me.uctKU_UEBRNR_ID = New ObraBex.ucText()
        Me.uctFUHR_ID = New ObraBex.ucText()
        Me.uctUA_ID = New ObraBex.ucText()
        Me.uccWarennahme = New ObraBex.ucCheckbox()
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
        Me.uctKundeVNr = New ObraBex.ucText()
        Me.uctLieferantBNr = New ObraBex.ucText()
        Me.uctLieferantVNr = New ObraBex.ucText()
        Me.uchVerrechnungsmenge = New ObraBex.ucHelp()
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
        Me.gcFormsUC = New DevExpress.XtraEditors.GroupControl()
        Me.XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        Me.ucBemDoc = New ObneZo.ucBRIRIVO_ControlsBemDoc()
        CType(Me.gcControls1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls1.SuspendLayout()
        CType(Me.gcControls2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcControls2.SuspendLayout()
        CType(Me.gcWarenGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcWarenGrid.SuspendLayout()
        CType(Me.gcFormsUC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcFormsUC.SuspendLayout()
        Me.XtraScrollableControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gcControls1
        '
        Me.gcControls1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls1.Controls.Add(Me.uchACLOrg)
        Me.gcControls1.Controls.Add(Me.uchVertragKV)
        Me.gcControls1.Controls.Add(Me.uctJALVEVIALieferscheinNr)
        Me.gcControls1.Controls.Add(Me.uchLieferscheinNr)
        Me.gcControls1.Controls.Add(Me.uctJALVEVIAAnlieferungNr)
        Me.gcControls1.Controls.Add(Me.uchAnlieferungNr)
        Me.gcControls1.Controls.Add(Me.uctFHPTA)
        Me.gcControls1.Controls.Add(Me.uctJALVEVIABereitsmeldungNr)
        Me.gcControls1.Controls.Add(Me.uchTA)
        Me.gcControls1.Controls.Add(Me.uctANNrExt)
        Me.gcControls1.Controls.Add(Me.ucDatumAN)
        Me.gcControls1.Controls.Add(Me.uchBereitsmeldungNr)
        Me.gcControls1.Controls.Add(Me.uctANNr)
        Me.gcControls1.Location = New System.Drawing.Point(5, 5)
        Me.gcControls1.Name = "gcControls1"
        Me.gcControls1.ShowCaption = False
        Me.gcControls1.Size = New System.Drawing.Size(945, 153)
        Me.gcControls1.TabIndex = 1
        '
        'uchACLOrg
        '
        Me.uchACLOrg.Location = New System.Drawing.Point(490, 25)
        Me.uchACLOrg.Margin = New System.Windows.Forms.Padding(0)
        Me.uchACLOrg.Name = "uchACLOrg"
        Me.uchACLOrg.Size = New System.Drawing.Size(340, 20)
        Me.uchACLOrg.TabIndex = 10
        Me.uchACLOrg.ValueCaption = "Org. Einheit$"
        Me.uchACLOrg.ValueRequired = True
        '
        'uchVertragKV
        '
        Me.uchVertragKV.Location = New System.Drawing.Point(490, 5)
        Me.uchVertragKV.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVertragKV.Name = "uchVertragKV"
        Me.uchVertragKV.Size = New System.Drawing.Size(340, 20)
        Me.uchVertragKV.TabIndex = 7
        Me.uchVertragKV.TabStop = False
        Me.uchVertragKV.ValueCaption = "KV-Nr.$"
        Me.uchVertragKV.ValueLock = True
        '
        'uctJALVEVIALieferscheinNr
        '
        Me.uctJALVEVIALieferscheinNr.Location = New System.Drawing.Point(345, 125)
        Me.uctJALVEVIALieferscheinNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIALieferscheinNr.Name = "uctJALVEVIALieferscheinNr"
        Me.uctJALVEVIALieferscheinNr.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIALieferscheinNr.TabIndex = 50
        Me.uctJALVEVIALieferscheinNr.TabStop = False
        Me.uctJALVEVIALieferscheinNr.ValueCaptionVisible = False
        Me.uctJALVEVIALieferscheinNr.ValueLock = True
        Me.uctJALVEVIALieferscheinNr.ValueLongVisible = False
        Me.uctJALVEVIALieferscheinNr.ValueMaxLenght = 0
        Me.uctJALVEVIALieferscheinNr.ValueWidth = 235
        '
        'uchLieferscheinNr
        '
        Me.uchLieferscheinNr.Location = New System.Drawing.Point(5, 125)
        Me.uchLieferscheinNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferscheinNr.Name = "uchLieferscheinNr"
        Me.uchLieferscheinNr.Size = New System.Drawing.Size(335, 20)
        Me.uchLieferscheinNr.TabIndex = 6
        Me.uchLieferscheinNr.ValueCaption = "Li-Nr.$"
        Me.uchLieferscheinNr.ValueLongVisible = False
        Me.uchLieferscheinNr.ValueSizeLong = True
        '
        'uctJALVEVIAAnlieferungNr
        '
        Me.uctJALVEVIAAnlieferungNr.Location = New System.Drawing.Point(345, 85)
        Me.uctJALVEVIAAnlieferungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctJALVEVIAAnlieferungNr.Name = "uctJALVEVIAAnlieferungNr"
        Me.uctJALVEVIAAnlieferungNr.Size = New System.Drawing.Size(235, 20)
        Me.uctJALVEVIAAnlieferungNr.TabIndex = 48
        Me.uctJALVEVIAAnlieferungNr.TabStop = False
        Me.uctJALVEVIAAnlieferungNr.ValueCaptionVisible = False
        Me.uctJALVEVIAAnlieferungNr.ValueLock = True
        Me.uctJALVEVIAAnlieferungNr.ValueLongVisible = False
        Me.uctJALVEVIAAnlieferungNr.ValueMaxLenght = 0
        Me.uctJALVEVIAAnlieferungNr.ValueWidth = 235
        '
        'uchAnlieferungNr
        '
        Me.uchAnlieferungNr.Location = New System.Drawing.Point(5, 85)
        Me.uchAnlieferungNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAnlieferungNr.Name = "uchAnlieferungNr"
        Me.uchAnlieferungNr.Size = New System.Drawing.Size(335, 20)
        Me.uchAnlieferungNr.TabIndex = 4
        Me.uchAnlieferungNr.ValueCaption = "Anlieferungs-Nr.$"
        Me.uchAnlieferungNr.ValueLongVisible = False
        Me.uchAnlieferungNr.ValueSizeLong = True
        '
        'uctFHPTA
        '
        Me.uctFHPTA.Location = New System.Drawing.Point(345, 105)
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
        Me.uchTA.Location = New System.Drawing.Point(5, 105)
        Me.uchTA.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTA.Name = "uchTA"
        Me.uchTA.Size = New System.Drawing.Size(335, 20)
        Me.uchTA.TabIndex = 5
        Me.uchTA.ValueCaption = "TA-Nr.$"
        Me.uchTA.ValueLongVisible = False
        Me.uchTA.ValueSizeLong = True
        '
        'uctANNrExt
        '
        Me.uctANNrExt.Location = New System.Drawing.Point(5, 25)
        Me.uctANNrExt.Margin = New System.Windows.Forms.Padding(0)
        Me.uctANNrExt.Name = "uctANNrExt"
        Me.uctANNrExt.Size = New System.Drawing.Size(335, 20)
        Me.uctANNrExt.TabIndex = 1
        Me.uctANNrExt.ValueCaption = "Annahmeschein-Nr.extern$"
        Me.uctANNrExt.ValueLongVisible = False
        Me.uctANNrExt.ValueMaxLenght = 50
        Me.uctANNrExt.ValueSizeLong = True
        '
        'ucDatumAN
        '
        Me.ucDatumAN.Location = New System.Drawing.Point(5, 45)
        Me.ucDatumAN.Name = "ucDatumAN"
        Me.ucDatumAN.Size = New System.Drawing.Size(170, 20)
        Me.ucDatumAN.TabIndex = 2
        Me.ucDatumAN.Value = ""
        Me.ucDatumAN.ValueCaption = "Erstelldatum$"
        Me.ucDatumAN.ValueLongVisible = False
        Me.ucDatumAN.ValueRequired = True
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
        Me.uchBereitsmeldungNr.ValueLock = True
        Me.uchBereitsmeldungNr.ValueLongVisible = False
        Me.uchBereitsmeldungNr.ValueRequired = True
        Me.uchBereitsmeldungNr.ValueSizeLong = True
        '
        'uctANNr
        '
        Me.uctANNr.Location = New System.Drawing.Point(5, 5)
        Me.uctANNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctANNr.Name = "uctANNr"
        Me.uctANNr.Size = New System.Drawing.Size(335, 20)
        Me.uctANNr.TabIndex = 0
        Me.uctANNr.ValueCaption = "Annahmeschein-Nr.$"
        Me.uctANNr.ValueLongVisible = False
        Me.uctANNr.ValueMaxLenght = 200
        Me.uctANNr.ValueRequired = True
        Me.uctANNr.ValueSizeLong = True
        '
        'gcControls2
        '
        Me.gcControls2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcControls2.Controls.Add(Me.uctJALVEVIAAbholadresse)
        Me.gcControls2.Controls.Add(Me.uchAbholadresse)
        Me.gcControls2.Controls.Add(Me.ucnEINGABE_TARA)
        Me.gcControls2.Controls.Add(Me.ucnEINGABE_BRUTTO)
        Me.gcControls2.Controls.Add(Me.ucnFUHR_NETTO)
        Me.gcControls2.Controls.Add(Me.ucnFUHR_TARA)
        Me.gcControls2.Controls.Add(Me.ucnFUHR_BRUTTO)
        Me.gcControls2.Controls.Add(Me.uctEH_GES_MENGE)
        Me.gcControls2.Controls.Add(Me.uctMESS_TIME_OUT)
        Me.gcControls2.Controls.Add(Me.uctMESS_TIME_IN)
        Me.gcControls2.Controls.Add(Me.ucdMESS_DATUM)
        Me.gcControls2.Controls.Add(Me.uctKU_UEBRNR_ID)
        Me.gcControls2.Controls.Add(Me.uctFUHR_ID)
        Me.gcControls2.Controls.Add(Me.uctUA_ID)
        Me.gcControls2.Controls.Add(Me.uccWarennahme)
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
        Me.gcControls2.Controls.Add(Me.uctKundeVNr)
        Me.gcControls2.Controls.Add(Me.uctLieferantBNr)
        Me.gcControls2.Controls.Add(Me.uctLieferantVNr)
        Me.gcControls2.Controls.Add(Me.uchVerrechnungsmenge)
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
        Me.gcControls2.Location = New System.Drawing.Point(5, 165)
        Me.gcControls2.Name = "gcControls2"
        Me.gcControls2.ShowCaption = False
        Me.gcControls2.Size = New System.Drawing.Size(945, 398)
        Me.gcControls2.TabIndex = 2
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
        '
        'ucnEINGABE_TARA
        '
        Me.ucnEINGABE_TARA.Location = New System.Drawing.Point(595, 375)
        Me.ucnEINGABE_TARA.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnEINGABE_TARA.Name = "ucnEINGABE_TARA"
        Me.ucnEINGABE_TARA.Size = New System.Drawing.Size(170, 20)
        Me.ucnEINGABE_TARA.TabIndex = 41
        Me.ucnEINGABE_TARA.ValueCaption = "EINGABE_TARA$"
        Me.ucnEINGABE_TARA.ValueDecimal = 2
        Me.ucnEINGABE_TARA.ValueLongVisible = False
        '
        'ucnEINGABE_BRUTTO
        '
        Me.ucnEINGABE_BRUTTO.Location = New System.Drawing.Point(595, 355)
        Me.ucnEINGABE_BRUTTO.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnEINGABE_BRUTTO.Name = "ucnEINGABE_BRUTTO"
        Me.ucnEINGABE_BRUTTO.Size = New System.Drawing.Size(170, 20)
        Me.ucnEINGABE_BRUTTO.TabIndex = 40
        Me.ucnEINGABE_BRUTTO.ValueCaption = "EINGABE_BRUTTO$"
        Me.ucnEINGABE_BRUTTO.ValueDecimal = 2
        Me.ucnEINGABE_BRUTTO.ValueLongVisible = False
        '
        'ucnFUHR_NETTO
        '
        Me.ucnFUHR_NETTO.Location = New System.Drawing.Point(595, 335)
        Me.ucnFUHR_NETTO.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFUHR_NETTO.Name = "ucnFUHR_NETTO"
        Me.ucnFUHR_NETTO.Size = New System.Drawing.Size(170, 20)
        Me.ucnFUHR_NETTO.TabIndex = 39
        Me.ucnFUHR_NETTO.ValueCaption = "FUHR_NETTO$"
        Me.ucnFUHR_NETTO.ValueDecimal = 2
        Me.ucnFUHR_NETTO.ValueLongVisible = False
        '
        'ucnFUHR_TARA
        '
        Me.ucnFUHR_TARA.Location = New System.Drawing.Point(595, 315)
        Me.ucnFUHR_TARA.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFUHR_TARA.Name = "ucnFUHR_TARA"
        Me.ucnFUHR_TARA.Size = New System.Drawing.Size(170, 20)
        Me.ucnFUHR_TARA.TabIndex = 38
        Me.ucnFUHR_TARA.ValueCaption = "FUHR_TARA$"
        Me.ucnFUHR_TARA.ValueDecimal = 2
        Me.ucnFUHR_TARA.ValueLongVisible = False
        '
        'ucnFUHR_BRUTTO
        '
        Me.ucnFUHR_BRUTTO.Location = New System.Drawing.Point(595, 295)
        Me.ucnFUHR_BRUTTO.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnFUHR_BRUTTO.Name = "ucnFUHR_BRUTTO"
        Me.ucnFUHR_BRUTTO.Size = New System.Drawing.Size(170, 20)
        Me.ucnFUHR_BRUTTO.TabIndex = 37
        Me.ucnFUHR_BRUTTO.ValueCaption = "FUHR_BRUTTO$"
        Me.ucnFUHR_BRUTTO.ValueDecimal = 2
        Me.ucnFUHR_BRUTTO.ValueLongVisible = False
        '
        'uctEH_GES_MENGE
        '
        Me.uctEH_GES_MENGE.Location = New System.Drawing.Point(5, 375)
        Me.uctEH_GES_MENGE.Margin = New System.Windows.Forms.Padding(0)
        Me.uctEH_GES_MENGE.Name = "uctEH_GES_MENGE"
        Me.uctEH_GES_MENGE.Size = New System.Drawing.Size(335, 20)
        Me.uctEH_GES_MENGE.TabIndex = 33
        Me.uctEH_GES_MENGE.ValueCaption = "EH_GES_MENGE$"
        Me.uctEH_GES_MENGE.ValueLongVisible = False
        Me.uctEH_GES_MENGE.ValueMaxLenght = 50
        Me.uctEH_GES_MENGE.ValueSizeLong = True
        '
        'uctMESS_TIME_OUT
        '
        Me.uctMESS_TIME_OUT.Location = New System.Drawing.Point(350, 360)
        Me.uctMESS_TIME_OUT.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMESS_TIME_OUT.Name = "uctMESS_TIME_OUT"
        Me.uctMESS_TIME_OUT.Size = New System.Drawing.Size(170, 20)
        Me.uctMESS_TIME_OUT.TabIndex = 36
        Me.uctMESS_TIME_OUT.ValueCaption = "MESS_TIME_OUT$"
        Me.uctMESS_TIME_OUT.ValueLongVisible = False
        Me.uctMESS_TIME_OUT.ValueMaxLenght = 10
        '
        'uctMESS_TIME_IN
        '
        Me.uctMESS_TIME_IN.Location = New System.Drawing.Point(350, 340)
        Me.uctMESS_TIME_IN.Margin = New System.Windows.Forms.Padding(0)
        Me.uctMESS_TIME_IN.Name = "uctMESS_TIME_IN"
        Me.uctMESS_TIME_IN.Size = New System.Drawing.Size(170, 20)
        Me.uctMESS_TIME_IN.TabIndex = 35
        Me.uctMESS_TIME_IN.ValueCaption = "MESS_TIME_IN$"
        Me.uctMESS_TIME_IN.ValueLongVisible = False
        Me.uctMESS_TIME_IN.ValueMaxLenght = 10
        '
        'ucdMESS_DATUM
        '
        Me.ucdMESS_DATUM.Location = New System.Drawing.Point(350, 320)
        Me.ucdMESS_DATUM.Name = "ucdMESS_DATUM"
        Me.ucdMESS_DATUM.Size = New System.Drawing.Size(170, 20)
        Me.ucdMESS_DATUM.TabIndex = 34
        Me.ucdMESS_DATUM.Value = ""
        Me.ucdMESS_DATUM.ValueCaption = "MESS_DATUM$"
        Me.ucdMESS_DATUM.ValueLongVisible = False
        '
        'uctKU_UEBRNR_ID
        '
        Me.uctKU_UEBRNR_ID.Location = New System.Drawing.Point(5, 355)
        Me.uctKU_UEBRNR_ID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKU_UEBRNR_ID.Name = "uctKU_UEBRNR_ID"
        Me.uctKU_UEBRNR_ID.Size = New System.Drawing.Size(335, 20)
        Me.uctKU_UEBRNR_ID.TabIndex = 32
        Me.uctKU_UEBRNR_ID.ValueCaption = "KU_UEBRNR_ID$"
        Me.uctKU_UEBRNR_ID.ValueLongVisible = False
        Me.uctKU_UEBRNR_ID.ValueMaxLenght = 50
        Me.uctKU_UEBRNR_ID.ValueSizeLong = True
        '
        'uctFUHR_ID
        '
        Me.uctFUHR_ID.Location = New System.Drawing.Point(5, 335)
        Me.uctFUHR_ID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctFUHR_ID.Name = "uctFUHR_ID"
        Me.uctFUHR_ID.Size = New System.Drawing.Size(335, 20)
        Me.uctFUHR_ID.TabIndex = 31
        Me.uctFUHR_ID.ValueCaption = "FUHR_ID$"
        Me.uctFUHR_ID.ValueLongVisible = False
        Me.uctFUHR_ID.ValueMaxLenght = 50
        Me.uctFUHR_ID.ValueSizeLong = True
        '
        'uctUA_ID
        '
        Me.uctUA_ID.Location = New System.Drawing.Point(5, 315)
        Me.uctUA_ID.Margin = New System.Windows.Forms.Padding(0)
        Me.uctUA_ID.Name = "uctUA_ID"
        Me.uctUA_ID.Size = New System.Drawing.Size(335, 20)
        Me.uctUA_ID.TabIndex = 30
        Me.uctUA_ID.ValueCaption = "UA_ID$"
        Me.uctUA_ID.ValueLongVisible = False
        Me.uctUA_ID.ValueMaxLenght = 50
        Me.uctUA_ID.ValueSizeLong = True
        '
        'uccWarennahme
        '
        Me.uccWarennahme.Location = New System.Drawing.Point(595, 165)
        Me.uccWarennahme.Margin = New System.Windows.Forms.Padding(0)
        Me.uccWarennahme.Name = "uccWarennahme"
        Me.uccWarennahme.Size = New System.Drawing.Size(170, 20)
        Me.uccWarennahme.TabIndex = 22
        Me.uccWarennahme.ValueCaption = "Warenannahmet$"
        Me.uccWarennahme.ValueLongVisible = False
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
        '
        'ucnMenge
        '
        Me.ucnMenge.Location = New System.Drawing.Point(595, 185)
        Me.ucnMenge.Margin = New System.Windows.Forms.Padding(0)
        Me.ucnMenge.Name = "ucnMenge"
        Me.ucnMenge.Size = New System.Drawing.Size(170, 20)
        Me.ucnMenge.TabIndex = 23
        Me.ucnMenge.ValueCaption = "Menge$"
        Me.ucnMenge.ValueDecimal = 3
        Me.ucnMenge.ValueLongVisible = False
        Me.ucnMenge.ValueRequired = True
        Me.ucnMenge.ValueSize = 15
        '
        'uchME
        '
        Me.uchME.Location = New System.Drawing.Point(595, 205)
        Me.uchME.Margin = New System.Windows.Forms.Padding(0)
        Me.uchME.Name = "uchME"
        Me.uchME.Size = New System.Drawing.Size(170, 20)
        Me.uchME.TabIndex = 24
        Me.uchME.ValueCaption = "Einheit$"
        Me.uchME.ValueLongVisible = False
        '
        'uctRevier
        '
        Me.uctRevier.Location = New System.Drawing.Point(595, 65)
        Me.uctRevier.Margin = New System.Windows.Forms.Padding(0)
        Me.uctRevier.Name = "uctRevier"
        Me.uctRevier.Size = New System.Drawing.Size(335, 20)
        Me.uctRevier.TabIndex = 18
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
        '
        'uchTransporteur
        '
        Me.uchTransporteur.Location = New System.Drawing.Point(5, 105)
        Me.uchTransporteur.Margin = New System.Windows.Forms.Padding(0)
        Me.uchTransporteur.Name = "uchTransporteur"
        Me.uchTransporteur.Size = New System.Drawing.Size(340, 20)
        Me.uchTransporteur.TabIndex = 5
        Me.uchTransporteur.ValueCaption = "Transporteur$"
        '
        'uchAbfOrt
        '
        Me.uchAbfOrt.Location = New System.Drawing.Point(595, 5)
        Me.uchAbfOrt.Margin = New System.Windows.Forms.Padding(0)
        Me.uchAbfOrt.Name = "uchAbfOrt"
        Me.uchAbfOrt.Size = New System.Drawing.Size(340, 20)
        Me.uchAbfOrt.TabIndex = 15
        Me.uchAbfOrt.ValueCaption = "Abfr. Ort$"
        Me.uchAbfOrt.ValueSizeLong = True
        '
        'uctKundeVNr
        '
        Me.uctKundeVNr.Location = New System.Drawing.Point(5, 285)
        Me.uctKundeVNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctKundeVNr.Name = "uctKundeVNr"
        Me.uctKundeVNr.Size = New System.Drawing.Size(335, 20)
        Me.uctKundeVNr.TabIndex = 14
        Me.uctKundeVNr.ValueCaption = "Kunde-Vertrag Nr.$"
        Me.uctKundeVNr.ValueLongVisible = False
        Me.uctKundeVNr.ValueMaxLenght = 200
        Me.uctKundeVNr.ValueSizeLong = True
        '
        'uctLieferantBNr
        '
        Me.uctLieferantBNr.Location = New System.Drawing.Point(5, 265)
        Me.uctLieferantBNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLieferantBNr.Name = "uctLieferantBNr"
        Me.uctLieferantBNr.Size = New System.Drawing.Size(335, 20)
        Me.uctLieferantBNr.TabIndex = 13
        Me.uctLieferantBNr.ValueCaption = "Lieferant-Bedarfs Nr.$"
        Me.uctLieferantBNr.ValueLongVisible = False
        Me.uctLieferantBNr.ValueMaxLenght = 200
        Me.uctLieferantBNr.ValueSizeLong = True
        '
        'uctLieferantVNr
        '
        Me.uctLieferantVNr.Location = New System.Drawing.Point(5, 245)
        Me.uctLieferantVNr.Margin = New System.Windows.Forms.Padding(0)
        Me.uctLieferantVNr.Name = "uctLieferantVNr"
        Me.uctLieferantVNr.Size = New System.Drawing.Size(335, 20)
        Me.uctLieferantVNr.TabIndex = 12
        Me.uctLieferantVNr.ValueCaption = "Lieferant-Vertrag Nr.$"
        Me.uctLieferantVNr.ValueLongVisible = False
        Me.uctLieferantVNr.ValueMaxLenght = 200
        Me.uctLieferantVNr.ValueSizeLong = True
        '
        'uchVerrechnungsmenge
        '
        Me.uchVerrechnungsmenge.Location = New System.Drawing.Point(595, 225)
        Me.uchVerrechnungsmenge.Margin = New System.Windows.Forms.Padding(0)
        Me.uchVerrechnungsmenge.Name = "uchVerrechnungsmenge"
        Me.uchVerrechnungsmenge.Size = New System.Drawing.Size(170, 20)
        Me.uchVerrechnungsmenge.TabIndex = 25
        Me.uchVerrechnungsmenge.ValueCaption = "Verrechn. Einheit$"
        Me.uchVerrechnungsmenge.ValueLongVisible = False
        '
        'uctBeladepunkte
        '
        Me.uctBeladepunkte.Location = New System.Drawing.Point(595, 105)
        Me.uctBeladepunkte.Margin = New System.Windows.Forms.Padding(0)
        Me.uctBeladepunkte.Name = "uctBeladepunkte"
        Me.uctBeladepunkte.Size = New System.Drawing.Size(335, 20)
        Me.uctBeladepunkte.TabIndex = 19
        Me.uctBeladepunkte.ValueCaption = "Beladepunkte$"
        Me.uctBeladepunkte.ValueLongVisible = False
        Me.uctBeladepunkte.ValueMaxLenght = 200
        Me.uctBeladepunkte.ValueSizeLong = True
        '
        'uctHerkunft
        '
        Me.uctHerkunft.Location = New System.Drawing.Point(595, 85)
        Me.uctHerkunft.Margin = New System.Windows.Forms.Padding(0)
        Me.uctHerkunft.Name = "uctHerkunft"
        Me.uctHerkunft.Size = New System.Drawing.Size(335, 20)
        Me.uctHerkunft.TabIndex = 18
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
        '
        'uchFahrer
        '
        Me.uchFahrer.Location = New System.Drawing.Point(5, 125)
        Me.uchFahrer.Margin = New System.Windows.Forms.Padding(0)
        Me.uchFahrer.Name = "uchFahrer"
        Me.uchFahrer.Size = New System.Drawing.Size(340, 20)
        Me.uchFahrer.TabIndex = 6
        Me.uchFahrer.ValueCaption = "Fahrer$"
        '
        'uchLogistikoordinator
        '
        Me.uchLogistikoordinator.Location = New System.Drawing.Point(5, 165)
        Me.uchLogistikoordinator.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLogistikoordinator.Name = "uchLogistikoordinator"
        Me.uchLogistikoordinator.Size = New System.Drawing.Size(340, 20)
        Me.uchLogistikoordinator.TabIndex = 8
        Me.uchLogistikoordinator.ValueCaption = "Logistikoordinator$"
        Me.uchLogistikoordinator.ValueRequired = True
        '
        'uccVorfracht
        '
        Me.uccVorfracht.Location = New System.Drawing.Point(595, 145)
        Me.uccVorfracht.Margin = New System.Windows.Forms.Padding(0)
        Me.uccVorfracht.Name = "uccVorfracht"
        Me.uccVorfracht.Size = New System.Drawing.Size(170, 20)
        Me.uccVorfracht.TabIndex = 21
        Me.uccVorfracht.ValueCaption = "Vorfracht$"
        Me.uccVorfracht.ValueLongVisible = False
        '
        'uccSchneeketten
        '
        Me.uccSchneeketten.Location = New System.Drawing.Point(595, 125)
        Me.uccSchneeketten.Margin = New System.Windows.Forms.Padding(0)
        Me.uccSchneeketten.Name = "uccSchneeketten"
        Me.uccSchneeketten.Size = New System.Drawing.Size(170, 20)
        Me.uccSchneeketten.TabIndex = 20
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
        Me.uctGeoLat.ValueMaxLenght = Integer.MaxValue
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
        Me.uctGeoLong.ValueMaxLenght = Integer.MaxValue
        Me.uctGeoLong.ValueWidth = 70
        '
        'uctGeoPositionLong
        '
        Me.uctGeoPositionLong.Location = New System.Drawing.Point(595, 45)
        Me.uctGeoPositionLong.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLong.Name = "uctGeoPositionLong"
        Me.uctGeoPositionLong.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPositionLong.TabIndex = 17
        Me.uctGeoPositionLong.ValueCaption = "Abfr.Ort-Longit(WGS-84)$"
        Me.uctGeoPositionLong.ValueMaxLenght = Integer.MaxValue
        '
        'uctGeoPositionLat
        '
        Me.uctGeoPositionLat.Location = New System.Drawing.Point(595, 25)
        Me.uctGeoPositionLat.Margin = New System.Windows.Forms.Padding(0)
        Me.uctGeoPositionLat.Name = "uctGeoPositionLat"
        Me.uctGeoPositionLat.Size = New System.Drawing.Size(340, 20)
        Me.uctGeoPositionLat.TabIndex = 16
        Me.uctGeoPositionLat.ValueCaption = "Abfr.Ort-Latit(WGS-84)$"
        Me.uctGeoPositionLat.ValueMaxLenght = Integer.MaxValue
        '
        'uchLieferadresse
        '
        Me.uchLieferadresse.Location = New System.Drawing.Point(5, 205)
        Me.uchLieferadresse.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferadresse.Name = "uchLieferadresse"
        Me.uchLieferadresse.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferadresse.TabIndex = 10
        Me.uchLieferadresse.ValueCaption = "Lieferadresse$"
        Me.uchLieferadresse.ValueRequired = True
        '
        'uchLogistikansprechpartner
        '
        Me.uchLogistikansprechpartner.Location = New System.Drawing.Point(5, 185)
        Me.uchLogistikansprechpartner.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLogistikansprechpartner.Name = "uchLogistikansprechpartner"
        Me.uchLogistikansprechpartner.Size = New System.Drawing.Size(340, 20)
        Me.uchLogistikansprechpartner.TabIndex = 9
        Me.uchLogistikansprechpartner.ValueCaption = "Logistikansprechpartner$"
        '
        'uchLieferant
        '
        Me.uchLieferant.Location = New System.Drawing.Point(5, 45)
        Me.uchLieferant.Margin = New System.Windows.Forms.Padding(0)
        Me.uchLieferant.Name = "uchLieferant"
        Me.uchLieferant.Size = New System.Drawing.Size(340, 20)
        Me.uchLieferant.TabIndex = 2
        Me.uchLieferant.ValueCaption = "Lieferant$"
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
        '
        'uchKunde
        '
        Me.uchKunde.Location = New System.Drawing.Point(5, 5)
        Me.uchKunde.Margin = New System.Windows.Forms.Padding(0)
        Me.uchKunde.Name = "uchKunde"
        Me.uchKunde.Size = New System.Drawing.Size(340, 20)
        Me.uchKunde.TabIndex = 0
        Me.uchKunde.ValueCaption = "Kunde$"
        Me.uchKunde.ValueRequired = True
        '
        'gcWarenGrid
        '
        Me.gcWarenGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gcWarenGrid.Controls.Add(Me.ucLogistikWaren)
        Me.gcWarenGrid.Location = New System.Drawing.Point(5, 831)
        Me.gcWarenGrid.Name = "gcWarenGrid"
        Me.gcWarenGrid.Size = New System.Drawing.Size(945, 200)
        Me.gcWarenGrid.TabIndex = 46
        Me.gcWarenGrid.Text = "Abrechnungsinfo$"
        '
        'ucLogistikWaren
        '
        Me.ucLogistikWaren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ucLogistikWaren.Id_Kopf = 0
        Me.ucLogistikWaren.Location = New System.Drawing.Point(2, 23)
        Me.ucLogistikWaren.Name = "ucLogistikWaren"
        Me.ucLogistikWaren.Size = New System.Drawing.Size(941, 175)
        Me.ucLogistikWaren.TabIndex = 0
        Me.ucLogistikWaren.TableName = ""
        '
        'gcFormsUC
        '
        Me.gcFormsUC.Controls.Add(Me.XtraScrollableControl1)
        Me.gcFormsUC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcFormsUC.Location = New System.Drawing.Point(0, 0)
        Me.gcFormsUC.Name = "gcFormsUC"
        Me.gcFormsUC.ShowCaption = False
        Me.gcFormsUC.Size = New System.Drawing.Size(978, 720)
        Me.gcFormsUC.TabIndex = 3
        Me.gcFormsUC.Text = "GroupControl1"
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
        Me.XtraScrollableControl1.Size = New System.Drawing.Size(974, 716)
        Me.XtraScrollableControl1.TabIndex = 3
        '
        'ucBemDoc
        '
        Me.ucBemDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ucBemDoc.Id_Kopf = 0
        Me.ucBemDoc.Location = New System.Drawing.Point(5, 568)
        Me.ucBemDoc.Name = "ucBemDoc"
        Me.ucBemDoc.Size = New System.Drawing.Size(945, 260)
        Me.ucBemDoc.TabIndex = 3
        '
        'ucBRIRIVO_ControlsAN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gcFormsUC)
        Me.Name = "ucBRIRIVO_ControlsAN"
        Me.Size = New System.Drawing.Size(978, 720)
        CType(Me.gcControls1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls1.ResumeLayout(False)
        CType(Me.gcControls2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcControls2.ResumeLayout(False)
        CType(Me.gcWarenGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcWarenGrid.ResumeLayout(False)
        CType(Me.gcFormsUC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcFormsUC.ResumeLayout(False)
        Me.XtraScrollableControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
