Partial Class ucBRIRIVO_ControlsTA
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim imageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim imageOptions2 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim serializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim serializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        gcControls1 = New DevExpress.XtraEditors.GroupControl()
        ucnLagerZu = New ObraBex.ucNumber()
        uctLagerBezeichnung = New ObraBex.ucText()
        uchJALVEVIAKonfig = New ObraBex.ucHelp()
        uctAuftragNr = New ObraBex.ucText()
        uctVertragTranspNr = New ObraBex.ucText()
        uctVertragKundeNr = New ObraBex.ucText()
        uctVertragKVNr = New ObraBex.ucText()
        uctLieferantenProjekt = New ObraBex.ucText()
        uctTransportbedarf = New ObraBex.ucText()
        uctBeschrankungen = New ObraBex.ucText()
        uchAuftrag = New ObraBex.ucHelp()
        uchVertragTransport = New ObraBex.ucHelp()
        uchIncotermKunde = New ObraBex.ucHelp()
        uchVertragKunde = New ObraBex.ucHelp()
        sbTA_Sub = New DevExpress.XtraEditors.SimpleButton()
        sbTA_Orig = New DevExpress.XtraEditors.SimpleButton()
        uchTA_Sub = New ObraBex.ucHelp()
        uchTA_Orig = New ObraBex.ucHelp()
        uchACLOrg = New ObraBex.ucHelp()
        uctJALVEVIAAnlieferung = New ObraBex.ucText()
        uctJALVEVIABereitsmeldungNr = New ObraBex.ucText()
        uchAnlieferung = New ObraBex.ucHelp()
        uchBereitsmeldungNr = New ObraBex.ucHelp()
        uchIncoterm = New ObraBex.ucHelp()
        uchVertragKV = New ObraBex.ucHelp()
        uctTANrExt = New ObraBex.ucText()
        uctTANr = New ObraBex.ucText()
        gcControls2 = New DevExpress.XtraEditors.GroupControl()
        uchRestMengeEinheit = New ObraBex.ucHelp()
        ucnRestmenge = New ObraBex.ucNumber()
        ucnLange = New ObraBex.ucNumber()
        uchSTKL = New ObraBex.ucHelp()
        teDatumBis = New DevExpress.XtraEditors.TimeEdit()
        teDatumVon = New DevExpress.XtraEditors.TimeEdit()
        uctJALVEVIAAbholadresse = New ObraBex.ucText()
        uchAbholadresse = New ObraBex.ucHelp()
        uctJALVEVIAFrachtZahler = New ObraBex.ucText()
        uctJALVEVIALieferadresse = New ObraBex.ucText()
        uctJALVEVIALogistikansprechpartner = New ObraBex.ucText()
        uctJALVEVIALogistikoordinator = New ObraBex.ucText()
        uctJALVEVIAFahrer = New ObraBex.ucText()
        uctJALVEVIATransporteur = New ObraBex.ucText()
        uctJALVEVIAErsteller = New ObraBex.ucText()
        uctJALVEVIASublieferant = New ObraBex.ucText()
        uctJALVEVIALieferant = New ObraBex.ucText()
        uctJALVEVIAEinkaufer = New ObraBex.ucText()
        uctJALVEVIAKunde = New ObraBex.ucText()
        uchFahrer = New ObraBex.ucHelp()
        uchAdrErsteller = New ObraBex.ucHelp()
        uchFrachtZahler = New ObraBex.ucHelp()
        ucnDistanceKM = New ObraBex.ucNumber()
        uctGeoZiel = New ObraBex.ucText()
        uctGeoStart = New ObraBex.ucText()
        uchAbfOrt = New ObraBex.ucHelp()
        uchGKL = New ObraBex.ucHelp()
        uchHolzsorte = New ObraBex.ucHelp()
        uchLogistikoordinator = New ObraBex.ucHelp()
        ucnMenge = New ObraBex.ucNumber()
        uccVorfracht = New ObraBex.ucCheckbox()
        uchHolzart = New ObraBex.ucHelp()
        uchME = New ObraBex.ucHelp()
        uctTransportmittelNr = New ObraBex.ucText()
        uccImmerBefahrbar = New ObraBex.ucCheckbox()
        uctGeoLat = New ObraBex.ucText()
        ucdAbfuhrBis = New ObraBex.ucDate()
        uctGeoLong = New ObraBex.ucText()
        uctGeoPositionLong = New ObraBex.ucText()
        ucdAbfuhrVon = New ObraBex.ucDate()
        uctGeoPositionLat = New ObraBex.ucText()
        uchTransportmittel = New ObraBex.ucHelp()
        uchLieferadresse = New ObraBex.ucHelp()
        uchSublieferant = New ObraBex.ucHelp()
        uchLogistikansprechpartner = New ObraBex.ucHelp()
        uchTransporteur = New ObraBex.ucHelp()
        uchLieferant = New ObraBex.ucHelp()
        uchEinkaufer = New ObraBex.ucHelp()
        uchKunde = New ObraBex.ucHelp()
        gcFormUC = New DevExpress.XtraEditors.GroupControl()
        XtraScrollableControl1 = New DevExpress.XtraEditors.XtraScrollableControl()
        ucBemDoc = New ucBRIRIVO_ControlsBemDoc()
        CType(gcControls1, ComponentModel.ISupportInitialize).BeginInit()
        gcControls1.SuspendLayout()
        CType(gcControls2, ComponentModel.ISupportInitialize).BeginInit()
        gcControls2.SuspendLayout()
        CType(teDatumBis.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(teDatumVon.Properties, ComponentModel.ISupportInitialize).BeginInit()
        CType(gcFormUC, ComponentModel.ISupportInitialize).BeginInit()
        gcFormUC.SuspendLayout()
        XtraScrollableControl1.SuspendLayout()
        SuspendLayout()
        ' 
        ' gcControls1
        ' 
        gcControls1.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        gcControls1.Controls.Add(ucnLagerZu)
        gcControls1.Controls.Add(uctLagerBezeichnung)
        gcControls1.Controls.Add(uchJALVEVIAKonfig)
        gcControls1.Controls.Add(uctAuftragNr)
        gcControls1.Controls.Add(uctVertragTranspNr)
        gcControls1.Controls.Add(uctVertragKundeNr)
        gcControls1.Controls.Add(uctVertragKVNr)
        gcControls1.Controls.Add(uctLieferantenProjekt)
        gcControls1.Controls.Add(uctTransportbedarf)
        gcControls1.Controls.Add(uctBeschrankungen)
        gcControls1.Controls.Add(uchAuftrag)
        gcControls1.Controls.Add(uchVertragTransport)
        gcControls1.Controls.Add(uchIncotermKunde)
        gcControls1.Controls.Add(uchVertragKunde)
        gcControls1.Controls.Add(sbTA_Sub)
        gcControls1.Controls.Add(sbTA_Orig)
        gcControls1.Controls.Add(uchTA_Sub)
        gcControls1.Controls.Add(uchTA_Orig)
        gcControls1.Controls.Add(uchACLOrg)
        gcControls1.Controls.Add(uctJALVEVIAAnlieferung)
        gcControls1.Controls.Add(uctJALVEVIABereitsmeldungNr)
        gcControls1.Controls.Add(uchAnlieferung)
        gcControls1.Controls.Add(uchBereitsmeldungNr)
        gcControls1.Controls.Add(uchIncoterm)
        gcControls1.Controls.Add(uchVertragKV)
        gcControls1.Controls.Add(uctTANrExt)
        gcControls1.Controls.Add(uctTANr)
        gcControls1.Location = New Point(5, 5)
        gcControls1.Name = "gcControls1"
        gcControls1.ShowCaption = False
        gcControls1.Size = New Size(940, 250)
        gcControls1.TabIndex = 1
        ' 
        ' ucnLagerZu
        ' 
        ucnLagerZu.Location = New Point(585, 85)
        ucnLagerZu.Margin = New Padding(0)
        ucnLagerZu.Name = "ucnLagerZu"
        ucnLagerZu.Size = New Size(340, 20)
        ucnLagerZu.TabIndex = 23
        ucnLagerZu.ValueCaption = "Zu-Abgang$"
        ucnLagerZu.ValueSize = 1
        ' 
        ' uctLagerBezeichnung
        ' 
        uctLagerBezeichnung.Location = New Point(585, 105)
        uctLagerBezeichnung.Margin = New Padding(0)
        uctLagerBezeichnung.Name = "uctLagerBezeichnung"
        uctLagerBezeichnung.Size = New Size(340, 20)
        uctLagerBezeichnung.TabIndex = 24
        uctLagerBezeichnung.ValueCaption = "Lager$"
        uctLagerBezeichnung.ValueMaxLenght = 20
        uctLagerBezeichnung.ValueSizeLong = True
        ' 
        ' uchJALVEVIAKonfig
        ' 
        uchJALVEVIAKonfig.Location = New Point(585, 125)
        uchJALVEVIAKonfig.Margin = New Padding(0)
        uchJALVEVIAKonfig.Name = "uchJALVEVIAKonfig"
        uchJALVEVIAKonfig.Size = New Size(340, 20)
        uchJALVEVIAKonfig.TabIndex = 25
        uchJALVEVIAKonfig.ValueCaption = "Konfiguration$"
        uchJALVEVIAKonfig.ValueSizeLong = True
        ' 
        ' uctAuftragNr
        ' 
        uctAuftragNr.Location = New Point(345, 225)
        uctAuftragNr.Margin = New Padding(0)
        uctAuftragNr.Name = "uctAuftragNr"
        uctAuftragNr.Size = New Size(235, 20)
        uctAuftragNr.TabIndex = 15
        uctAuftragNr.ValueCaption = "Auftrag Bezeichnung$"
        uctAuftragNr.ValueCaptionVisible = False
        uctAuftragNr.ValueLongVisible = False
        uctAuftragNr.ValueMaxLenght = 50
        uctAuftragNr.ValueSizeLong = True
        uctAuftragNr.ValueWidth = 235
        ' 
        ' uctVertragTranspNr
        ' 
        uctVertragTranspNr.Location = New Point(345, 205)
        uctVertragTranspNr.Margin = New Padding(0)
        uctVertragTranspNr.Name = "uctVertragTranspNr"
        uctVertragTranspNr.Size = New Size(235, 20)
        uctVertragTranspNr.TabIndex = 13
        uctVertragTranspNr.ValueCaption = "Transport Vertrag Bezeichnung$"
        uctVertragTranspNr.ValueCaptionVisible = False
        uctVertragTranspNr.ValueLongVisible = False
        uctVertragTranspNr.ValueMaxLenght = 50
        uctVertragTranspNr.ValueSizeLong = True
        uctVertragTranspNr.ValueWidth = 235
        ' 
        ' uctVertragKundeNr
        ' 
        uctVertragKundeNr.Location = New Point(345, 165)
        uctVertragKundeNr.Margin = New Padding(0)
        uctVertragKundeNr.Name = "uctVertragKundeNr"
        uctVertragKundeNr.Size = New Size(235, 20)
        uctVertragKundeNr.TabIndex = 10
        uctVertragKundeNr.ValueCaption = "SB Bezeichnung$"
        uctVertragKundeNr.ValueCaptionVisible = False
        uctVertragKundeNr.ValueLongVisible = False
        uctVertragKundeNr.ValueMaxLenght = 50
        uctVertragKundeNr.ValueSizeLong = True
        uctVertragKundeNr.ValueWidth = 235
        ' 
        ' uctVertragKVNr
        ' 
        uctVertragKVNr.Location = New Point(345, 125)
        uctVertragKVNr.Margin = New Padding(0)
        uctVertragKVNr.Name = "uctVertragKVNr"
        uctVertragKVNr.Size = New Size(235, 20)
        uctVertragKVNr.TabIndex = 7
        uctVertragKVNr.ValueCaption = "KV Bezeichnung$"
        uctVertragKVNr.ValueCaptionVisible = False
        uctVertragKVNr.ValueLongVisible = False
        uctVertragKVNr.ValueMaxLenght = 50
        uctVertragKVNr.ValueSizeLong = True
        uctVertragKVNr.ValueWidth = 235
        ' 
        ' uctLieferantenProjekt
        ' 
        uctLieferantenProjekt.Location = New Point(585, 45)
        uctLieferantenProjekt.Margin = New Padding(0)
        uctLieferantenProjekt.Name = "uctLieferantenProjekt"
        uctLieferantenProjekt.Size = New Size(335, 20)
        uctLieferantenProjekt.TabIndex = 18
        uctLieferantenProjekt.ValueCaption = "Lieferanten Projekt$"
        uctLieferantenProjekt.ValueLongVisible = False
        uctLieferantenProjekt.ValueMaxLenght = 50
        uctLieferantenProjekt.ValueSizeLong = True
        ' 
        ' uctTransportbedarf
        ' 
        uctTransportbedarf.Location = New Point(585, 25)
        uctTransportbedarf.Margin = New Padding(0)
        uctTransportbedarf.Name = "uctTransportbedarf"
        uctTransportbedarf.Size = New Size(335, 20)
        uctTransportbedarf.TabIndex = 17
        uctTransportbedarf.ValueCaption = "Transportbedarf$"
        uctTransportbedarf.ValueLongVisible = False
        uctTransportbedarf.ValueMaxLenght = 50
        uctTransportbedarf.ValueSizeLong = True
        ' 
        ' uctBeschrankungen
        ' 
        uctBeschrankungen.Location = New Point(585, 5)
        uctBeschrankungen.Margin = New Padding(0)
        uctBeschrankungen.Name = "uctBeschrankungen"
        uctBeschrankungen.Size = New Size(335, 20)
        uctBeschrankungen.TabIndex = 16
        uctBeschrankungen.ValueCaption = "Beschränkungen$"
        uctBeschrankungen.ValueLongVisible = False
        uctBeschrankungen.ValueMaxLenght = 50
        uctBeschrankungen.ValueSizeLong = True
        ' 
        ' uchAuftrag
        ' 
        uchAuftrag.Location = New Point(5, 225)
        uchAuftrag.Margin = New Padding(0)
        uchAuftrag.Name = "uchAuftrag"
        uchAuftrag.Size = New Size(340, 20)
        uchAuftrag.TabIndex = 14
        uchAuftrag.ValueCaption = "Auftrag$"
        ' 
        ' uchVertragTransport
        ' 
        uchVertragTransport.Location = New Point(5, 205)
        uchVertragTransport.Margin = New Padding(0)
        uchVertragTransport.Name = "uchVertragTransport"
        uchVertragTransport.Size = New Size(340, 20)
        uchVertragTransport.TabIndex = 12
        uchVertragTransport.ValueCaption = "Transport Vertrag$"
        uchVertragTransport.ValueSizeLong = True
        ' 
        ' uchIncotermKunde
        ' 
        uchIncotermKunde.Location = New Point(5, 185)
        uchIncotermKunde.Margin = New Padding(0)
        uchIncotermKunde.Name = "uchIncotermKunde"
        uchIncotermKunde.Size = New Size(340, 20)
        uchIncotermKunde.TabIndex = 11
        uchIncotermKunde.TabStop = False
        uchIncotermKunde.ValueCaption = "SB Incoterm$"
        uchIncotermKunde.ValueLock = True
        ' 
        ' uchVertragKunde
        ' 
        uchVertragKunde.Location = New Point(5, 165)
        uchVertragKunde.Margin = New Padding(0)
        uchVertragKunde.Name = "uchVertragKunde"
        uchVertragKunde.Size = New Size(340, 20)
        uchVertragKunde.TabIndex = 9
        uchVertragKunde.ValueCaption = "SB-Nr.$"
        uchVertragKunde.ValueSizeLong = True
        ' 
        ' sbTA_Sub
        ' 
        sbTA_Sub.Location = New Point(345, 105)
        sbTA_Sub.Name = "sbTA_Sub"
        sbTA_Sub.Size = New Size(75, 20)
        sbTA_Sub.TabIndex = 53
        sbTA_Sub.Text = "..."
        ' 
        ' sbTA_Orig
        ' 
        sbTA_Orig.Location = New Point(345, 85)
        sbTA_Orig.Name = "sbTA_Orig"
        sbTA_Orig.Size = New Size(75, 20)
        sbTA_Orig.TabIndex = 52
        sbTA_Orig.Text = "..."
        ' 
        ' uchTA_Sub
        ' 
        uchTA_Sub.Location = New Point(5, 105)
        uchTA_Sub.Margin = New Padding(0)
        uchTA_Sub.Name = "uchTA_Sub"
        uchTA_Sub.Size = New Size(335, 20)
        uchTA_Sub.TabIndex = 5
        uchTA_Sub.TabStop = False
        uchTA_Sub.ValueCaption = "TA-Nr. Sub$"
        uchTA_Sub.ValueLock = True
        uchTA_Sub.ValueLongVisible = False
        uchTA_Sub.ValueSizeLong = True
        ' 
        ' uchTA_Orig
        ' 
        uchTA_Orig.Location = New Point(5, 85)
        uchTA_Orig.Margin = New Padding(0)
        uchTA_Orig.Name = "uchTA_Orig"
        uchTA_Orig.Size = New Size(335, 20)
        uchTA_Orig.TabIndex = 4
        uchTA_Orig.TabStop = False
        uchTA_Orig.ValueCaption = "TA-Nr. Original$"
        uchTA_Orig.ValueLock = True
        uchTA_Orig.ValueLongVisible = False
        uchTA_Orig.ValueSizeLong = True
        ' 
        ' uchACLOrg
        ' 
        uchACLOrg.Location = New Point(585, 65)
        uchACLOrg.Margin = New Padding(0)
        uchACLOrg.Name = "uchACLOrg"
        uchACLOrg.Size = New Size(340, 20)
        uchACLOrg.TabIndex = 22
        uchACLOrg.ValueCaption = "Org. Einheit$"
        uchACLOrg.ValueRequired = True
        ' 
        ' uctJALVEVIAAnlieferung
        ' 
        uctJALVEVIAAnlieferung.Location = New Point(345, 45)
        uctJALVEVIAAnlieferung.Margin = New Padding(0)
        uctJALVEVIAAnlieferung.Name = "uctJALVEVIAAnlieferung"
        uctJALVEVIAAnlieferung.Size = New Size(235, 20)
        uctJALVEVIAAnlieferung.TabIndex = 47
        uctJALVEVIAAnlieferung.TabStop = False
        uctJALVEVIAAnlieferung.ValueCaptionVisible = False
        uctJALVEVIAAnlieferung.ValueLock = True
        uctJALVEVIAAnlieferung.ValueLongVisible = False
        uctJALVEVIAAnlieferung.ValueMaxLenght = 0
        uctJALVEVIAAnlieferung.ValueWidth = 235
        ' 
        ' uctJALVEVIABereitsmeldungNr
        ' 
        uctJALVEVIABereitsmeldungNr.Location = New Point(345, 65)
        uctJALVEVIABereitsmeldungNr.Margin = New Padding(0)
        uctJALVEVIABereitsmeldungNr.Name = "uctJALVEVIABereitsmeldungNr"
        uctJALVEVIABereitsmeldungNr.Size = New Size(235, 20)
        uctJALVEVIABereitsmeldungNr.TabIndex = 46
        uctJALVEVIABereitsmeldungNr.TabStop = False
        uctJALVEVIABereitsmeldungNr.ValueCaptionVisible = False
        uctJALVEVIABereitsmeldungNr.ValueLock = True
        uctJALVEVIABereitsmeldungNr.ValueLongVisible = False
        uctJALVEVIABereitsmeldungNr.ValueMaxLenght = 0
        uctJALVEVIABereitsmeldungNr.ValueWidth = 235
        ' 
        ' uchAnlieferung
        ' 
        uchAnlieferung.Location = New Point(5, 45)
        uchAnlieferung.Margin = New Padding(0)
        uchAnlieferung.Name = "uchAnlieferung"
        uchAnlieferung.Size = New Size(335, 20)
        uchAnlieferung.TabIndex = 2
        uchAnlieferung.ValueCaption = "Anlieferung-Nr.$"
        uchAnlieferung.ValueLongVisible = False
        uchAnlieferung.ValueSizeLong = True
        ' 
        ' uchBereitsmeldungNr
        ' 
        uchBereitsmeldungNr.Location = New Point(5, 65)
        uchBereitsmeldungNr.Margin = New Padding(0)
        uchBereitsmeldungNr.Name = "uchBereitsmeldungNr"
        uchBereitsmeldungNr.Size = New Size(335, 20)
        uchBereitsmeldungNr.TabIndex = 3
        uchBereitsmeldungNr.ValueCaption = "Bereitstellung-Nr.$"
        uchBereitsmeldungNr.ValueLongVisible = False
        uchBereitsmeldungNr.ValueSizeLong = True
        ' 
        ' uchIncoterm
        ' 
        uchIncoterm.Location = New Point(5, 145)
        uchIncoterm.Margin = New Padding(0)
        uchIncoterm.Name = "uchIncoterm"
        uchIncoterm.Size = New Size(340, 20)
        uchIncoterm.TabIndex = 8
        uchIncoterm.TabStop = False
        uchIncoterm.ValueCaption = "KV Incoterm$"
        uchIncoterm.ValueLock = True
        ' 
        ' uchVertragKV
        ' 
        uchVertragKV.Location = New Point(5, 125)
        uchVertragKV.Margin = New Padding(0)
        uchVertragKV.Name = "uchVertragKV"
        uchVertragKV.Size = New Size(340, 20)
        uchVertragKV.TabIndex = 6
        uchVertragKV.ValueCaption = "KV-Nr.$"
        uchVertragKV.ValueSizeLong = True
        ' 
        ' uctTANrExt
        ' 
        uctTANrExt.Location = New Point(5, 25)
        uctTANrExt.Margin = New Padding(0)
        uctTANrExt.Name = "uctTANrExt"
        uctTANrExt.Size = New Size(335, 20)
        uctTANrExt.TabIndex = 1
        uctTANrExt.ValueCaption = "TA-Nr. extern$"
        uctTANrExt.ValueLongVisible = False
        uctTANrExt.ValueMaxLenght = 50
        uctTANrExt.ValueSizeLong = True
        ' 
        ' uctTANr
        ' 
        uctTANr.Location = New Point(5, 5)
        uctTANr.Margin = New Padding(0)
        uctTANr.Name = "uctTANr"
        uctTANr.Size = New Size(335, 20)
        uctTANr.TabIndex = 0
        uctTANr.TabStop = False
        uctTANr.ValueCaption = "TA-Nr.$"
        uctTANr.ValueLock = True
        uctTANr.ValueLongVisible = False
        uctTANr.ValueMaxLenght = 50
        uctTANr.ValueSizeLong = True
        ' 
        ' gcControls2
        ' 
        gcControls2.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        gcControls2.Controls.Add(uchRestMengeEinheit)
        gcControls2.Controls.Add(ucnRestmenge)
        gcControls2.Controls.Add(ucnLange)
        gcControls2.Controls.Add(uchSTKL)
        gcControls2.Controls.Add(teDatumBis)
        gcControls2.Controls.Add(teDatumVon)
        gcControls2.Controls.Add(uctJALVEVIAAbholadresse)
        gcControls2.Controls.Add(uchAbholadresse)
        gcControls2.Controls.Add(uctJALVEVIAFrachtZahler)
        gcControls2.Controls.Add(uctJALVEVIALieferadresse)
        gcControls2.Controls.Add(uctJALVEVIALogistikansprechpartner)
        gcControls2.Controls.Add(uctJALVEVIALogistikoordinator)
        gcControls2.Controls.Add(uctJALVEVIAFahrer)
        gcControls2.Controls.Add(uctJALVEVIATransporteur)
        gcControls2.Controls.Add(uctJALVEVIAErsteller)
        gcControls2.Controls.Add(uctJALVEVIASublieferant)
        gcControls2.Controls.Add(uctJALVEVIALieferant)
        gcControls2.Controls.Add(uctJALVEVIAEinkaufer)
        gcControls2.Controls.Add(uctJALVEVIAKunde)
        gcControls2.Controls.Add(uchFahrer)
        gcControls2.Controls.Add(uchAdrErsteller)
        gcControls2.Controls.Add(uchFrachtZahler)
        gcControls2.Controls.Add(ucnDistanceKM)
        gcControls2.Controls.Add(uctGeoZiel)
        gcControls2.Controls.Add(uctGeoStart)
        gcControls2.Controls.Add(uchAbfOrt)
        gcControls2.Controls.Add(uchGKL)
        gcControls2.Controls.Add(uchHolzsorte)
        gcControls2.Controls.Add(uchLogistikoordinator)
        gcControls2.Controls.Add(ucnMenge)
        gcControls2.Controls.Add(uccVorfracht)
        gcControls2.Controls.Add(uchHolzart)
        gcControls2.Controls.Add(uchME)
        gcControls2.Controls.Add(uctTransportmittelNr)
        gcControls2.Controls.Add(uccImmerBefahrbar)
        gcControls2.Controls.Add(uctGeoLat)
        gcControls2.Controls.Add(ucdAbfuhrBis)
        gcControls2.Controls.Add(uctGeoLong)
        gcControls2.Controls.Add(uctGeoPositionLong)
        gcControls2.Controls.Add(ucdAbfuhrVon)
        gcControls2.Controls.Add(uctGeoPositionLat)
        gcControls2.Controls.Add(uchTransportmittel)
        gcControls2.Controls.Add(uchLieferadresse)
        gcControls2.Controls.Add(uchSublieferant)
        gcControls2.Controls.Add(uchLogistikansprechpartner)
        gcControls2.Controls.Add(uchTransporteur)
        gcControls2.Controls.Add(uchLieferant)
        gcControls2.Controls.Add(uchEinkaufer)
        gcControls2.Controls.Add(uchKunde)
        gcControls2.Location = New Point(5, 260)
        gcControls2.Name = "gcControls2"
        gcControls2.ShowCaption = False
        gcControls2.Size = New Size(940, 310)
        gcControls2.TabIndex = 2
        ' 
        ' uchRestMengeEinheit
        ' 
        uchRestMengeEinheit.Location = New Point(590, 285)
        uchRestMengeEinheit.Margin = New Padding(0)
        uchRestMengeEinheit.Name = "uchRestMengeEinheit"
        uchRestMengeEinheit.Size = New Size(170, 20)
        uchRestMengeEinheit.TabIndex = 31
        uchRestMengeEinheit.ValueCaption = "Restmenge Einheit$"
        uchRestMengeEinheit.valueDataTableSQL = Nothing
        uchRestMengeEinheit.ValueLongVisible = False
        uchRestMengeEinheit.ValueModel = Nothing
        ' 
        ' ucnRestmenge
        ' 
        ucnRestmenge.Location = New Point(590, 265)
        ucnRestmenge.Margin = New Padding(0)
        ucnRestmenge.Name = "ucnRestmenge"
        ucnRestmenge.Size = New Size(170, 20)
        ucnRestmenge.TabIndex = 30
        ucnRestmenge.ValueCaption = "Restmenge$"
        ucnRestmenge.ValueDecimal = 3
        ucnRestmenge.ValueLongVisible = False
        ucnRestmenge.ValueSize = 15
        ' 
        ' ucnLange
        ' 
        ucnLange.Location = New Point(590, 185)
        ucnLange.Margin = New Padding(0)
        ucnLange.Name = "ucnLange"
        ucnLange.Size = New Size(170, 20)
        ucnLange.TabIndex = 26
        ucnLange.ValueCaption = "Lange$"
        ucnLange.ValueDecimal = 1
        ucnLange.ValueLongVisible = False
        ucnLange.ValueSize = 3
        ' 
        ' uchSTKL
        ' 
        uchSTKL.Location = New Point(590, 165)
        uchSTKL.Margin = New Padding(0)
        uchSTKL.Name = "uchSTKL"
        uchSTKL.Size = New Size(340, 20)
        uchSTKL.TabIndex = 25
        uchSTKL.ValueCaption = "STKL$"
        ' 
        ' teDatumBis
        ' 
        teDatumBis.EditValue = New Date(0L)
        teDatumBis.Location = New Point(780, 25)
        teDatumBis.Name = "teDatumBis"
        teDatumBis.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        teDatumBis.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, imageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject1, serializableAppearanceObject2, serializableAppearanceObject3, serializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        teDatumBis.Properties.DisplayFormat.FormatString = "HH:mm"
        teDatumBis.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        teDatumBis.Properties.EditFormat.FormatString = "HH:mm"
        teDatumBis.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        teDatumBis.Properties.Mask.EditMask = "HH:mm"
        teDatumBis.Size = New Size(55, 20)
        teDatumBis.TabIndex = 18
        ' 
        ' teDatumVon
        ' 
        teDatumVon.EditValue = New Date(0L)
        teDatumVon.Location = New Point(780, 5)
        teDatumVon.Name = "teDatumVon"
        teDatumVon.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.True
        teDatumVon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", -1, True, False, False, imageOptions2, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), serializableAppearanceObject5, serializableAppearanceObject6, serializableAppearanceObject7, serializableAppearanceObject8, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.Default)})
        teDatumVon.Properties.DisplayFormat.FormatString = "HH:mm"
        teDatumVon.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        teDatumVon.Properties.EditFormat.FormatString = "HH:mm"
        teDatumVon.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        teDatumVon.Properties.Mask.EditMask = "HH:mm"
        teDatumVon.Size = New Size(55, 20)
        teDatumVon.TabIndex = 16
        ' 
        ' uctJALVEVIAAbholadresse
        ' 
        uctJALVEVIAAbholadresse.Location = New Point(345, 145)
        uctJALVEVIAAbholadresse.Margin = New Padding(0)
        uctJALVEVIAAbholadresse.Name = "uctJALVEVIAAbholadresse"
        uctJALVEVIAAbholadresse.Size = New Size(235, 20)
        uctJALVEVIAAbholadresse.TabIndex = 69
        uctJALVEVIAAbholadresse.TabStop = False
        uctJALVEVIAAbholadresse.ValueCaptionVisible = False
        uctJALVEVIAAbholadresse.ValueLock = True
        uctJALVEVIAAbholadresse.ValueLongVisible = False
        uctJALVEVIAAbholadresse.ValueMaxLenght = 0
        uctJALVEVIAAbholadresse.ValueWidth = 235
        ' 
        ' uchAbholadresse
        ' 
        uchAbholadresse.Location = New Point(5, 145)
        uchAbholadresse.Margin = New Padding(0)
        uchAbholadresse.Name = "uchAbholadresse"
        uchAbholadresse.Size = New Size(340, 20)
        uchAbholadresse.TabIndex = 7
        uchAbholadresse.ValueCaption = "Abholadresse$"
        ' 
        ' uctJALVEVIAFrachtZahler
        ' 
        uctJALVEVIAFrachtZahler.Location = New Point(345, 225)
        uctJALVEVIAFrachtZahler.Margin = New Padding(0)
        uctJALVEVIAFrachtZahler.Name = "uctJALVEVIAFrachtZahler"
        uctJALVEVIAFrachtZahler.Size = New Size(235, 20)
        uctJALVEVIAFrachtZahler.TabIndex = 67
        uctJALVEVIAFrachtZahler.TabStop = False
        uctJALVEVIAFrachtZahler.ValueCaptionVisible = False
        uctJALVEVIAFrachtZahler.ValueLock = True
        uctJALVEVIAFrachtZahler.ValueLongVisible = False
        uctJALVEVIAFrachtZahler.ValueMaxLenght = 0
        uctJALVEVIAFrachtZahler.ValueWidth = 235
        ' 
        ' uctJALVEVIALieferadresse
        ' 
        uctJALVEVIALieferadresse.Location = New Point(345, 205)
        uctJALVEVIALieferadresse.Margin = New Padding(0)
        uctJALVEVIALieferadresse.Name = "uctJALVEVIALieferadresse"
        uctJALVEVIALieferadresse.Size = New Size(235, 20)
        uctJALVEVIALieferadresse.TabIndex = 66
        uctJALVEVIALieferadresse.TabStop = False
        uctJALVEVIALieferadresse.ValueCaptionVisible = False
        uctJALVEVIALieferadresse.ValueLock = True
        uctJALVEVIALieferadresse.ValueLongVisible = False
        uctJALVEVIALieferadresse.ValueMaxLenght = 0
        uctJALVEVIALieferadresse.ValueWidth = 235
        ' 
        ' uctJALVEVIALogistikansprechpartner
        ' 
        uctJALVEVIALogistikansprechpartner.Location = New Point(345, 185)
        uctJALVEVIALogistikansprechpartner.Margin = New Padding(0)
        uctJALVEVIALogistikansprechpartner.Name = "uctJALVEVIALogistikansprechpartner"
        uctJALVEVIALogistikansprechpartner.Size = New Size(235, 20)
        uctJALVEVIALogistikansprechpartner.TabIndex = 65
        uctJALVEVIALogistikansprechpartner.TabStop = False
        uctJALVEVIALogistikansprechpartner.ValueCaptionVisible = False
        uctJALVEVIALogistikansprechpartner.ValueLock = True
        uctJALVEVIALogistikansprechpartner.ValueLongVisible = False
        uctJALVEVIALogistikansprechpartner.ValueMaxLenght = 0
        uctJALVEVIALogistikansprechpartner.ValueWidth = 235
        ' 
        ' uctJALVEVIALogistikoordinator
        ' 
        uctJALVEVIALogistikoordinator.Location = New Point(345, 165)
        uctJALVEVIALogistikoordinator.Margin = New Padding(0)
        uctJALVEVIALogistikoordinator.Name = "uctJALVEVIALogistikoordinator"
        uctJALVEVIALogistikoordinator.Size = New Size(235, 20)
        uctJALVEVIALogistikoordinator.TabIndex = 64
        uctJALVEVIALogistikoordinator.TabStop = False
        uctJALVEVIALogistikoordinator.ValueCaptionVisible = False
        uctJALVEVIALogistikoordinator.ValueLock = True
        uctJALVEVIALogistikoordinator.ValueLongVisible = False
        uctJALVEVIALogistikoordinator.ValueMaxLenght = 0
        uctJALVEVIALogistikoordinator.ValueWidth = 235
        ' 
        ' uctJALVEVIAFahrer
        ' 
        uctJALVEVIAFahrer.Location = New Point(345, 125)
        uctJALVEVIAFahrer.Margin = New Padding(0)
        uctJALVEVIAFahrer.Name = "uctJALVEVIAFahrer"
        uctJALVEVIAFahrer.Size = New Size(235, 20)
        uctJALVEVIAFahrer.TabIndex = 63
        uctJALVEVIAFahrer.TabStop = False
        uctJALVEVIAFahrer.ValueCaptionVisible = False
        uctJALVEVIAFahrer.ValueLock = True
        uctJALVEVIAFahrer.ValueLongVisible = False
        uctJALVEVIAFahrer.ValueMaxLenght = 0
        uctJALVEVIAFahrer.ValueWidth = 235
        ' 
        ' uctJALVEVIATransporteur
        ' 
        uctJALVEVIATransporteur.Location = New Point(345, 105)
        uctJALVEVIATransporteur.Margin = New Padding(0)
        uctJALVEVIATransporteur.Name = "uctJALVEVIATransporteur"
        uctJALVEVIATransporteur.Size = New Size(235, 20)
        uctJALVEVIATransporteur.TabIndex = 62
        uctJALVEVIATransporteur.TabStop = False
        uctJALVEVIATransporteur.ValueCaptionVisible = False
        uctJALVEVIATransporteur.ValueLock = True
        uctJALVEVIATransporteur.ValueLongVisible = False
        uctJALVEVIATransporteur.ValueMaxLenght = 0
        uctJALVEVIATransporteur.ValueWidth = 235
        ' 
        ' uctJALVEVIAErsteller
        ' 
        uctJALVEVIAErsteller.Location = New Point(345, 85)
        uctJALVEVIAErsteller.Margin = New Padding(0)
        uctJALVEVIAErsteller.Name = "uctJALVEVIAErsteller"
        uctJALVEVIAErsteller.Size = New Size(235, 20)
        uctJALVEVIAErsteller.TabIndex = 61
        uctJALVEVIAErsteller.TabStop = False
        uctJALVEVIAErsteller.ValueCaptionVisible = False
        uctJALVEVIAErsteller.ValueLock = True
        uctJALVEVIAErsteller.ValueLongVisible = False
        uctJALVEVIAErsteller.ValueMaxLenght = 0
        uctJALVEVIAErsteller.ValueWidth = 235
        ' 
        ' uctJALVEVIASublieferant
        ' 
        uctJALVEVIASublieferant.Location = New Point(345, 65)
        uctJALVEVIASublieferant.Margin = New Padding(0)
        uctJALVEVIASublieferant.Name = "uctJALVEVIASublieferant"
        uctJALVEVIASublieferant.Size = New Size(235, 20)
        uctJALVEVIASublieferant.TabIndex = 60
        uctJALVEVIASublieferant.TabStop = False
        uctJALVEVIASublieferant.ValueCaptionVisible = False
        uctJALVEVIASublieferant.ValueLock = True
        uctJALVEVIASublieferant.ValueLongVisible = False
        uctJALVEVIASublieferant.ValueMaxLenght = 0
        uctJALVEVIASublieferant.ValueWidth = 235
        ' 
        ' uctJALVEVIALieferant
        ' 
        uctJALVEVIALieferant.Location = New Point(345, 45)
        uctJALVEVIALieferant.Margin = New Padding(0)
        uctJALVEVIALieferant.Name = "uctJALVEVIALieferant"
        uctJALVEVIALieferant.Size = New Size(235, 20)
        uctJALVEVIALieferant.TabIndex = 59
        uctJALVEVIALieferant.TabStop = False
        uctJALVEVIALieferant.ValueCaptionVisible = False
        uctJALVEVIALieferant.ValueLock = True
        uctJALVEVIALieferant.ValueLongVisible = False
        uctJALVEVIALieferant.ValueMaxLenght = 0
        uctJALVEVIALieferant.ValueWidth = 235
        ' 
        ' uctJALVEVIAEinkaufer
        ' 
        uctJALVEVIAEinkaufer.Location = New Point(345, 25)
        uctJALVEVIAEinkaufer.Margin = New Padding(0)
        uctJALVEVIAEinkaufer.Name = "uctJALVEVIAEinkaufer"
        uctJALVEVIAEinkaufer.Size = New Size(235, 20)
        uctJALVEVIAEinkaufer.TabIndex = 58
        uctJALVEVIAEinkaufer.TabStop = False
        uctJALVEVIAEinkaufer.ValueCaptionVisible = False
        uctJALVEVIAEinkaufer.ValueLock = True
        uctJALVEVIAEinkaufer.ValueLongVisible = False
        uctJALVEVIAEinkaufer.ValueMaxLenght = 0
        uctJALVEVIAEinkaufer.ValueWidth = 235
        ' 
        ' uctJALVEVIAKunde
        ' 
        uctJALVEVIAKunde.Location = New Point(345, 5)
        uctJALVEVIAKunde.Margin = New Padding(0)
        uctJALVEVIAKunde.Name = "uctJALVEVIAKunde"
        uctJALVEVIAKunde.Size = New Size(235, 20)
        uctJALVEVIAKunde.TabIndex = 57
        uctJALVEVIAKunde.TabStop = False
        uctJALVEVIAKunde.ValueCaptionVisible = False
        uctJALVEVIAKunde.ValueLock = True
        uctJALVEVIAKunde.ValueLongVisible = False
        uctJALVEVIAKunde.ValueMaxLenght = 0
        uctJALVEVIAKunde.ValueWidth = 235
        ' 
        ' uchFahrer
        ' 
        uchFahrer.Location = New Point(5, 125)
        uchFahrer.Margin = New Padding(0)
        uchFahrer.Name = "uchFahrer"
        uchFahrer.Size = New Size(340, 20)
        uchFahrer.TabIndex = 6
        uchFahrer.ValueCaption = "Fahrer$"
        ' 
        ' uchAdrErsteller
        ' 
        uchAdrErsteller.Location = New Point(5, 85)
        uchAdrErsteller.Margin = New Padding(0)
        uchAdrErsteller.Name = "uchAdrErsteller"
        uchAdrErsteller.Size = New Size(340, 20)
        uchAdrErsteller.TabIndex = 4
        uchAdrErsteller.ValueCaption = "Ersteller$"
        ' 
        ' uchFrachtZahler
        ' 
        uchFrachtZahler.Location = New Point(5, 225)
        uchFrachtZahler.Margin = New Padding(0)
        uchFrachtZahler.Name = "uchFrachtZahler"
        uchFrachtZahler.Size = New Size(340, 20)
        uchFrachtZahler.TabIndex = 11
        uchFrachtZahler.ValueCaption = "Fracht-Zahler$"
        ' 
        ' ucnDistanceKM
        ' 
        ucnDistanceKM.Location = New Point(350, 285)
        ucnDistanceKM.Margin = New Padding(0)
        ucnDistanceKM.Name = "ucnDistanceKM"
        ucnDistanceKM.Size = New Size(170, 20)
        ucnDistanceKM.TabIndex = 27
        ucnDistanceKM.TabStop = False
        ucnDistanceKM.ValueCaption = "Abstand$"
        ucnDistanceKM.ValueDecimal = 2
        ucnDistanceKM.ValueLock = True
        ucnDistanceKM.ValueLongVisible = False
        ' 
        ' uctGeoZiel
        ' 
        uctGeoZiel.Location = New Point(350, 265)
        uctGeoZiel.Margin = New Padding(0)
        uctGeoZiel.Name = "uctGeoZiel"
        uctGeoZiel.Size = New Size(170, 20)
        uctGeoZiel.TabIndex = 26
        uctGeoZiel.TabStop = False
        uctGeoZiel.ValueCaption = "Ziel$"
        uctGeoZiel.ValueLock = True
        uctGeoZiel.ValueLongVisible = False
        uctGeoZiel.ValueMaxLenght = 0
        ' 
        ' uctGeoStart
        ' 
        uctGeoStart.Location = New Point(350, 245)
        uctGeoStart.Margin = New Padding(0)
        uctGeoStart.Name = "uctGeoStart"
        uctGeoStart.Size = New Size(170, 20)
        uctGeoStart.TabIndex = 25
        uctGeoStart.TabStop = False
        uctGeoStart.ValueCaption = "Start$"
        uctGeoStart.ValueLock = True
        uctGeoStart.ValueLongVisible = False
        uctGeoStart.ValueMaxLenght = 0
        ' 
        ' uchAbfOrt
        ' 
        uchAbfOrt.Location = New Point(5, 245)
        uchAbfOrt.Margin = New Padding(0)
        uchAbfOrt.Name = "uchAbfOrt"
        uchAbfOrt.Size = New Size(340, 20)
        uchAbfOrt.TabIndex = 12
        uchAbfOrt.ValueCaption = "Abfr. Ort$"
        uchAbfOrt.ValueSizeLong = True
        ' 
        ' uchGKL
        ' 
        uchGKL.Location = New Point(590, 145)
        uchGKL.Margin = New Padding(0)
        uchGKL.Name = "uchGKL"
        uchGKL.Size = New Size(340, 20)
        uchGKL.TabIndex = 24
        uchGKL.ValueCaption = "Qualität$"
        ' 
        ' uchHolzsorte
        ' 
        uchHolzsorte.Location = New Point(590, 105)
        uchHolzsorte.Margin = New Padding(0)
        uchHolzsorte.Name = "uchHolzsorte"
        uchHolzsorte.Size = New Size(340, 20)
        uchHolzsorte.TabIndex = 22
        uchHolzsorte.ValueCaption = "Holzsorte$"
        ' 
        ' uchLogistikoordinator
        ' 
        uchLogistikoordinator.Location = New Point(5, 165)
        uchLogistikoordinator.Margin = New Padding(0)
        uchLogistikoordinator.Name = "uchLogistikoordinator"
        uchLogistikoordinator.Size = New Size(340, 20)
        uchLogistikoordinator.TabIndex = 8
        uchLogistikoordinator.ValueCaption = "Logistikoordinator$"
        uchLogistikoordinator.ValueRequired = True
        ' 
        ' ucnMenge
        ' 
        ucnMenge.Location = New Point(590, 225)
        ucnMenge.Margin = New Padding(0)
        ucnMenge.Name = "ucnMenge"
        ucnMenge.Size = New Size(170, 20)
        ucnMenge.TabIndex = 28
        ucnMenge.ValueCaption = "Menge$"
        ucnMenge.ValueDecimal = 3
        ucnMenge.ValueLongVisible = False
        ucnMenge.ValueRequired = True
        ucnMenge.ValueSize = 15
        ' 
        ' uccVorfracht
        ' 
        uccVorfracht.Location = New Point(590, 205)
        uccVorfracht.Margin = New Padding(0)
        uccVorfracht.Name = "uccVorfracht"
        uccVorfracht.Size = New Size(170, 20)
        uccVorfracht.TabIndex = 27
        uccVorfracht.ValueCaption = "Vorfracht$"
        uccVorfracht.ValueLongVisible = False
        ' 
        ' uchHolzart
        ' 
        uchHolzart.Location = New Point(590, 125)
        uchHolzart.Margin = New Padding(0)
        uchHolzart.Name = "uchHolzart"
        uchHolzart.Size = New Size(340, 20)
        uchHolzart.TabIndex = 23
        uchHolzart.ValueCaption = "Holzart$"
        ' 
        ' uchME
        ' 
        uchME.Location = New Point(590, 245)
        uchME.Margin = New Padding(0)
        uchME.Name = "uchME"
        uchME.Size = New Size(170, 20)
        uchME.TabIndex = 29
        uchME.ValueCaption = "Einheit$"
        uchME.ValueLongVisible = False
        uchME.ValueRequired = True
        ' 
        ' uctTransportmittelNr
        ' 
        uctTransportmittelNr.Location = New Point(590, 85)
        uctTransportmittelNr.Margin = New Padding(0)
        uctTransportmittelNr.Name = "uctTransportmittelNr"
        uctTransportmittelNr.Size = New Size(335, 20)
        uctTransportmittelNr.TabIndex = 21
        uctTransportmittelNr.ValueCaption = "Transportmittel-Nr.$"
        uctTransportmittelNr.ValueLongVisible = False
        uctTransportmittelNr.ValueMaxLenght = 50
        uctTransportmittelNr.ValueSizeLong = True
        ' 
        ' uccImmerBefahrbar
        ' 
        uccImmerBefahrbar.Location = New Point(590, 45)
        uccImmerBefahrbar.Margin = New Padding(0)
        uccImmerBefahrbar.Name = "uccImmerBefahrbar"
        uccImmerBefahrbar.Size = New Size(170, 20)
        uccImmerBefahrbar.TabIndex = 19
        uccImmerBefahrbar.ValueCaption = "Immer befahrbar$"
        uccImmerBefahrbar.ValueLongVisible = False
        ' 
        ' uctGeoLat
        ' 
        uctGeoLat.Location = New Point(185, 265)
        uctGeoLat.Margin = New Padding(0)
        uctGeoLat.Name = "uctGeoLat"
        uctGeoLat.Size = New Size(70, 20)
        uctGeoLat.TabIndex = 32
        uctGeoLat.TabStop = False
        uctGeoLat.ValueCaption = ""
        uctGeoLat.ValueCaptionVisible = False
        uctGeoLat.ValueLock = True
        uctGeoLat.ValueLongVisible = False
        uctGeoLat.ValueMaxLenght = Integer.MaxValue
        uctGeoLat.ValueWidth = 70
        ' 
        ' ucdAbfuhrBis
        ' 
        ucdAbfuhrBis.Location = New Point(590, 25)
        ucdAbfuhrBis.Name = "ucdAbfuhrBis"
        ucdAbfuhrBis.Size = New Size(170, 20)
        ucdAbfuhrBis.TabIndex = 17
        ucdAbfuhrBis.Value = ""
        ucdAbfuhrBis.ValueCaption = "Abfuhr Bis$"
        ucdAbfuhrBis.ValueLongVisible = False
        ucdAbfuhrBis.ValueRequired = True
        ' 
        ' uctGeoLong
        ' 
        uctGeoLong.Location = New Point(185, 265)
        uctGeoLong.Margin = New Padding(0)
        uctGeoLong.Name = "uctGeoLong"
        uctGeoLong.Size = New Size(70, 40)
        uctGeoLong.TabIndex = 33
        uctGeoLong.TabStop = False
        uctGeoLong.ValueCaption = ""
        uctGeoLong.ValueCaptionOnTop = True
        uctGeoLong.ValueLock = True
        uctGeoLong.ValueLongVisible = False
        uctGeoLong.ValueMaxLenght = Integer.MaxValue
        uctGeoLong.ValueWidth = 70
        ' 
        ' uctGeoPositionLong
        ' 
        uctGeoPositionLong.Location = New Point(5, 285)
        uctGeoPositionLong.Margin = New Padding(0)
        uctGeoPositionLong.Name = "uctGeoPositionLong"
        uctGeoPositionLong.Size = New Size(340, 20)
        uctGeoPositionLong.TabIndex = 14
        uctGeoPositionLong.ValueCaption = "Abfr.Ort-Longit(WGS-84)$"
        uctGeoPositionLong.ValueMaxLenght = Integer.MaxValue
        ' 
        ' ucdAbfuhrVon
        ' 
        ucdAbfuhrVon.Location = New Point(590, 5)
        ucdAbfuhrVon.Name = "ucdAbfuhrVon"
        ucdAbfuhrVon.Size = New Size(170, 20)
        ucdAbfuhrVon.TabIndex = 15
        ucdAbfuhrVon.Value = ""
        ucdAbfuhrVon.ValueCaption = "Abfuhr Von$"
        ucdAbfuhrVon.ValueLongVisible = False
        ucdAbfuhrVon.ValueRequired = True
        ' 
        ' uctGeoPositionLat
        ' 
        uctGeoPositionLat.Location = New Point(5, 265)
        uctGeoPositionLat.Margin = New Padding(0)
        uctGeoPositionLat.Name = "uctGeoPositionLat"
        uctGeoPositionLat.Size = New Size(340, 20)
        uctGeoPositionLat.TabIndex = 13
        uctGeoPositionLat.ValueCaption = "Abfr.Ort-Latit(WGS-84)$"
        uctGeoPositionLat.ValueMaxLenght = Integer.MaxValue
        ' 
        ' uchTransportmittel
        ' 
        uchTransportmittel.Location = New Point(590, 65)
        uchTransportmittel.Margin = New Padding(0)
        uchTransportmittel.Name = "uchTransportmittel"
        uchTransportmittel.Size = New Size(170, 20)
        uchTransportmittel.TabIndex = 20
        uchTransportmittel.ValueCaption = "Transportmittel$"
        uchTransportmittel.ValueLongVisible = False
        uchTransportmittel.ValueRequired = True
        ' 
        ' uchLieferadresse
        ' 
        uchLieferadresse.Location = New Point(5, 205)
        uchLieferadresse.Margin = New Padding(0)
        uchLieferadresse.Name = "uchLieferadresse"
        uchLieferadresse.Size = New Size(340, 20)
        uchLieferadresse.TabIndex = 10
        uchLieferadresse.ValueCaption = "Lieferadresse$"
        uchLieferadresse.ValueRequired = True
        ' 
        ' uchSublieferant
        ' 
        uchSublieferant.Location = New Point(5, 65)
        uchSublieferant.Margin = New Padding(0)
        uchSublieferant.Name = "uchSublieferant"
        uchSublieferant.Size = New Size(340, 20)
        uchSublieferant.TabIndex = 3
        uchSublieferant.ValueCaption = "Sublieferant$"
        ' 
        ' uchLogistikansprechpartner
        ' 
        uchLogistikansprechpartner.Location = New Point(5, 185)
        uchLogistikansprechpartner.Margin = New Padding(0)
        uchLogistikansprechpartner.Name = "uchLogistikansprechpartner"
        uchLogistikansprechpartner.Size = New Size(340, 20)
        uchLogistikansprechpartner.TabIndex = 9
        uchLogistikansprechpartner.ValueCaption = "Logistikansprechpartner$"
        ' 
        ' uchTransporteur
        ' 
        uchTransporteur.Location = New Point(5, 105)
        uchTransporteur.Margin = New Padding(0)
        uchTransporteur.Name = "uchTransporteur"
        uchTransporteur.Size = New Size(340, 20)
        uchTransporteur.TabIndex = 5
        uchTransporteur.ValueCaption = "Transporteur$"
        ' 
        ' uchLieferant
        ' 
        uchLieferant.Location = New Point(5, 45)
        uchLieferant.Margin = New Padding(0)
        uchLieferant.Name = "uchLieferant"
        uchLieferant.Size = New Size(340, 20)
        uchLieferant.TabIndex = 2
        uchLieferant.ValueCaption = "Lieferant$"
        uchLieferant.ValueRequired = True
        ' 
        ' uchEinkaufer
        ' 
        uchEinkaufer.Location = New Point(5, 25)
        uchEinkaufer.Margin = New Padding(0)
        uchEinkaufer.Name = "uchEinkaufer"
        uchEinkaufer.Size = New Size(340, 20)
        uchEinkaufer.TabIndex = 1
        uchEinkaufer.ValueCaption = "Einkäufer$"
        ' 
        ' uchKunde
        ' 
        uchKunde.Location = New Point(5, 5)
        uchKunde.Margin = New Padding(0)
        uchKunde.Name = "uchKunde"
        uchKunde.Size = New Size(340, 20)
        uchKunde.TabIndex = 0
        uchKunde.ValueCaption = "Kunde$"
        uchKunde.ValueRequired = True
        ' 
        ' gcFormUC
        ' 
        gcFormUC.Controls.Add(XtraScrollableControl1)
        gcFormUC.Dock = DockStyle.Fill
        gcFormUC.Location = New Point(0, 0)
        gcFormUC.Name = "gcFormUC"
        gcFormUC.ShowCaption = False
        gcFormUC.Size = New Size(970, 630)
        gcFormUC.TabIndex = 3
        gcFormUC.Text = "GroupControl1"
        ' 
        ' XtraScrollableControl1
        ' 
        XtraScrollableControl1.Controls.Add(ucBemDoc)
        XtraScrollableControl1.Controls.Add(gcControls1)
        XtraScrollableControl1.Controls.Add(gcControls2)
        XtraScrollableControl1.Dock = DockStyle.Fill
        XtraScrollableControl1.Location = New Point(2, 2)
        XtraScrollableControl1.Name = "XtraScrollableControl1"
        XtraScrollableControl1.Size = New Size(966, 626)
        XtraScrollableControl1.TabIndex = 3
        ' 
        ' ucBemDoc
        ' 
        ucBemDoc.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left) Or AnchorStyles.Right, AnchorStyles)
        ucBemDoc.Id_Kopf = 0
        ucBemDoc.Location = New Point(5, 575)
        ucBemDoc.Name = "ucBemDoc"
        ucBemDoc.Size = New Size(940, 260)
        ucBemDoc.TabIndex = 3
        ' 
        ' ucBRIRIVO_ControlsTA
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        Controls.Add(gcFormUC)
        Name = "ucBRIRIVO_ControlsTA"
        Size = New Size(970, 630)
        CType(gcControls1, ComponentModel.ISupportInitialize).EndInit()
        gcControls1.ResumeLayout(False)
        CType(gcControls2, ComponentModel.ISupportInitialize).EndInit()
        gcControls2.ResumeLayout(False)
        CType(teDatumBis.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(teDatumVon.Properties, ComponentModel.ISupportInitialize).EndInit()
        CType(gcFormUC, ComponentModel.ISupportInitialize).EndInit()
        gcFormUC.ResumeLayout(False)
        XtraScrollableControl1.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

End Class
