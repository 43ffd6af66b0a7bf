Partial Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    '        Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    '        Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.dbAdr = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlFirmaData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFirma = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpbLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.xrlKontoKreditorLang = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKontoDebitorLang = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKontoKreditorNummer = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKontoDebitorNummer = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrcbUnzulassig = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrlNL_Guid_WebData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKontoKreditor = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKontoDebitor = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlUnzulassig = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNL_Guid_Webfirma = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrcbIst_KleinMengen = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrcbIstBankUeberw = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrcbIstBankEinzug = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrcbIstRechnungBeitrag = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrlIst_KleinMengen = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlIstBankUeberw = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlIstBankEinzug = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlIstRechnungBeitrag = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrcbIstBankeinBeitrag = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrlIstBankeinBeitrag = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNettoTageData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkonto2Data = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoTage2Data = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkonto1Data = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoTage1Data = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFibuKreditorKontoData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFibuDebitorKontoData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNettoTage = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkonto2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoTage2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkonto1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSkontoTage1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFibuKreditorKonto = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFibuDebitorKonto = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlGebDatumData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVOIPData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSocialMediaData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlInternetData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlGeburtsDatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVOIP = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSocialMedia = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlInternet = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNat_LILangData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNat_LIKurzData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlORT_LIData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPLZ_LIData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlStrasse_LIData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlGUIDData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNationen_LI = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlORT_LI = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPLZ_LI = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlStrasse_LI = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlGUID = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBearbData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBenutNameData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlErstelData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlErstNameData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBearbeitung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBenutzerName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlErstellung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlErstellerName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlACLLangData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlACLOrgLangData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlACLKurzData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlACL = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlACLOrgKurzData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlACLOrg = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlEmailData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlEmail = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMobilData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMobil = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLandLangData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLandNummData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBundesLangData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBundesKurzData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLandkreis = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBundesland = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNatLangData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNatKurzData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNationen = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlStrasseData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlStrasse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlORTData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPLZData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlORT = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlPLZ = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNameData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVornameData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlVorname = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAnredeData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAnrede = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTelefaxData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTelefonData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBemerkData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTelefax = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTelefon = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlBemerkung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKurzbData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMatchData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNummerData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKurzbezeichnung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMatchcode = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlNummer = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlIxriraAdresse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrpbWinForstLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrpbIxriraLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.dsAdr02 = New CylaRa.dsAdr02()
        Me.taWfp_REP_ADR_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_SELTableAdapter()
        Me.taWfp_REP_ADR_ANSPRECH_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_ANSPRECH_SELTableAdapter()
        Me.rhBank = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.ghBank = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.drbAnspp = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbAnspp = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtAnspData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrAnspData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcAnspNumData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcAnspKurzbData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcVornameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTelefonData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTelefaxData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMobilData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmailData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBemerkData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcStandartData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbAnspp = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlAnsp = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbAnspp = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtAnsp = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrAnsp = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcAnspNummer = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcAnspKurzbezeichnung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcVorname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTelefon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcTelefax = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcMobil = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmail = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBemerkung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcStandart = New DevExpress.XtraReports.UI.XRTableCell()
        Me.frAnsppVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbBank = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbBank = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtBankData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrBankData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBankBankData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankNameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankBICData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankKontoData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankIBANData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankBemerkData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankKontoIHData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankVonData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankBisData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankStandData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrcbBankStandData = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrtcBankUnzulData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrcbBankUnzulData = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.rhbBank = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlBank = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbBank = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtBank = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrBank = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBankBank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankBankname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankBIC = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankKonto = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankIBAN = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankBemerkung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankKontoinhaber = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankDatVon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankDatBis = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankStandart = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBankUnzulassig = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_BANK_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_BANK_SELTableAdapter()
        Me.frBankVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbZertif = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbZertif = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtZertifData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrZertifData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcZertifArtData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZertifNrData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZertifVonData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZertifBisData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbZertif = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlZertif = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbZertif = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtZertif = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrZertif = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcZertifArt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZertifNr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZertifVon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZertifBis = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_ZERT_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_ZERT_SELTableAdapter()
        Me.frZertifVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbBeitr = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbBeitr = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtBeitrData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrBeitrData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBeitrFixData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrFlacheData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrWeitData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrAngefData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrCheckBox1 = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.xrtcBeitrProHAData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrTypData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbBeitr = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlBeitr = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbBeitr = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtBeitr = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrBeitr = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBeitrFix = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrFlache = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrWeit = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrAngef = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrProHA = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBeitrTyp = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_BEITRAEGE_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_BEITRAEGE_SELTableAdapter()
        Me.frBeitrVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbGebuh = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbGebuh = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtGebuhData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGebuhData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGebuhBezData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGebuhWertData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGebuhKennzData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbGebuh = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlGebuh = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbGebuh = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtGebuh = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGebuh = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGebuhBez = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGebuhWert = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGebuhKennz = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_GEBUHREN_FBG_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_GEBUHREN_FBG_SELTableAdapter()
        Me.frGebuhVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbJour = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbJour = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtJourData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrJourData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcJourVonData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourBisData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourBetreffData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourNotizData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourKatData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourErinData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbJour = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlJour = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbJour = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtJour = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrJour = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcJourVon = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourBis = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourBetreff = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourNotiz = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourKat = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcJourErin = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_JOURNAL_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_JOURNAL_SELTableAdapter()
        Me.frJourVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbDokum = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbDokum = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtDokumData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrDokumData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcDokumPathData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbDokum = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlDokumente = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbDokum = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtDokum = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrDokum = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcDokumPath = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_DOKUMENTE_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_DOKUMENTE_SELTableAdapter()
        Me.frDokumVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbBelege = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbBelege = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtBelegeData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrBelegeData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBelegeArtData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBelegeDatumData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBelegeDokNumData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBelegeBemerkData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbBelege = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlBelege = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbBelege = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtBelege = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrBelege = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBelegeArt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBelegeDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBelegeDokNum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBelegeBemerk = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_WFP32_DOCUMENTE_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_WFP32_DOCUMENTE_SELTableAdapter()
        Me.frBelegeVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbWald = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbWald = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcWOOrgData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO1Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO2Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO3Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO4Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO5Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO6Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWOOrtsnameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWOLangData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWOHektarData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbWald = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlWO = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbWald = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtWO = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrWO = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcWOOrg = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWO6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWOOrtsname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWOLang = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcWOHektar = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_QUASATORE_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_QUASATORE_SELTableAdapter()
        Me.frWaldVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drbGemark = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbGemark = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtGemarkData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGemarkData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGemarkOrgData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkFlurData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGemData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkOrtsData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkHektData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbGemark = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlGemark = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghbGemark = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtGemark = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGemark = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGemarkOrg = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemark = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkFlurstuck = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGemeinde = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkOrtsname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkHektar = New DevExpress.XtraReports.UI.XRTableCell()
        Me.taWfp_REP_ADR_GEMARKUNGEN_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_GEMARKUNGEN_SELTableAdapter()
        Me.frGemarkVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.taWfp_REP_ADR_WB_SEL = New CylaRa.dsAdr02TableAdapters.wfp_REP_ADR_WB_SELTableAdapter()
        CType(Me.dsAdr02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtAnspData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtAnsp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtBankData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtZertifData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtZertif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtBeitrData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtBeitr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGebuhData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGebuh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtJourData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtJour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDokumData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtDokum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtBelegeData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtBelege, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtWO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGemarkData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGemark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbAdr
        '
        Me.dbAdr.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.dbAdr.BorderColor = System.Drawing.Color.White
        Me.dbAdr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.dbAdr.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlFirmaData, Me.xrlFirma, Me.xrpbLogo, Me.xrlKontoKreditorLang, Me.xrlKontoDebitorLang, Me.xrlKontoKreditorNummer, Me.xrlKontoDebitorNummer, Me.xrcbUnzulassig, Me.xrlNL_Guid_WebData, Me.xrlKontoKreditor, Me.xrlKontoDebitor, Me.xrlUnzulassig, Me.xrlNL_Guid_Webfirma, Me.xrcbIst_KleinMengen, Me.xrcbIstBankUeberw, Me.xrcbIstBankEinzug, Me.xrcbIstRechnungBeitrag, Me.xrlIst_KleinMengen, Me.xrlIstBankUeberw, Me.xrlIstBankEinzug, Me.xrlIstRechnungBeitrag, Me.xrcbIstBankeinBeitrag, Me.xrlIstBankeinBeitrag, Me.xrlNettoTageData, Me.xrlSkonto2Data, Me.xrlSkontoTage2Data, Me.xrlSkonto1Data, Me.xrlSkontoTage1Data, Me.xrlFibuKreditorKontoData, Me.xrlFibuDebitorKontoData, Me.xrlNettoTage, Me.xrlSkonto2, Me.xrlSkontoTage2, Me.xrlSkonto1, Me.xrlSkontoTage1, Me.xrlFibuKreditorKonto, Me.xrlFibuDebitorKonto, Me.xrlGebDatumData, Me.xrlVOIPData, Me.xrlSocialMediaData, Me.xrlInternetData, Me.xrlGeburtsDatum, Me.xrlVOIP, Me.xrlSocialMedia, Me.xrlInternet, Me.xrlNat_LILangData, Me.xrlNat_LIKurzData, Me.xrlORT_LIData, Me.xrlPLZ_LIData, Me.xrlStrasse_LIData, Me.xrlGUIDData, Me.xrlNationen_LI, Me.xrlORT_LI, Me.xrlPLZ_LI, Me.xrlStrasse_LI, Me.xrlGUID, Me.xrlBearbData, Me.xrlBenutNameData, Me.xrlErstelData, Me.xrlErstNameData, Me.xrlBearbeitung, Me.xrlBenutzerName, Me.xrlErstellung, Me.xrlErstellerName, Me.xrlACLLangData, Me.xrlACLOrgLangData, Me.xrlACLKurzData, Me.xrlACL, Me.xrlACLOrgKurzData, Me.xrlACLOrg, Me.xrlEmailData, Me.xrlEmail, Me.xrlMobilData, Me.xrlMobil, Me.xrlLandLangData, Me.xrlLandNummData, Me.xrlBundesLangData, Me.xrlBundesKurzData, Me.xrlLandkreis, Me.xrlBundesland, Me.xrlNatLangData, Me.xrlNatKurzData, Me.xrlNationen, Me.xrlStrasseData, Me.xrlStrasse, Me.xrlORTData, Me.xrlPLZData, Me.xrlORT, Me.xrlPLZ, Me.xrlNameData, Me.xrlVornameData, Me.xrlName, Me.xrlVorname, Me.xrlAnredeData, Me.xrlAnrede, Me.xrlTelefaxData, Me.xrlTelefonData, Me.xrlBemerkData, Me.xrlTelefax, Me.xrlTelefon, Me.xrlBemerkung, Me.xrlKurzbData, Me.xrlMatchData, Me.xrlNummerData, Me.xrlKurzbezeichnung, Me.xrlMatchcode, Me.xrlNummer})
        Me.dbAdr.HeightF = 779.4584!
        Me.dbAdr.Name = "dbAdr"
        Me.dbAdr.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbAdr.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        Me.dbAdr.StylePriority.UseBackColor = False
        Me.dbAdr.StylePriority.UseBorderColor = False
        Me.dbAdr.StylePriority.UseBorders = False
        Me.dbAdr.StylePriority.UseTextAlignment = False
        Me.dbAdr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlFirmaData
        '
        Me.xrlFirmaData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.FIRMA")})
        Me.xrlFirmaData.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 94.625!)
        Me.xrlFirmaData.Multiline = True
        Me.xrlFirmaData.Name = "xrlFirmaData"
        Me.xrlFirmaData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFirmaData.SizeF = New System.Drawing.SizeF(237.0!, 23.0!)
        Me.xrlFirmaData.Text = "xrlFirmaData"
        '
        'xrlFirma
        '
        Me.xrlFirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlFirma.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 94.625!)
        Me.xrlFirma.Name = "xrlFirma"
        Me.xrlFirma.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFirma.SizeF = New System.Drawing.SizeF(162.9993!, 23.0!)
        Me.xrlFirma.StylePriority.UseBackColor = False
        Me.xrlFirma.Text = "Firmenbezeichnung"
        '
        'xrpbLogo
        '
        Me.xrpbLogo.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("ImageSource", Nothing, "wfp_REP_ADR_SEL.LOGO")})
        Me.xrpbLogo.LocationFloat = New DevExpress.Utils.PointFloat(800.0!, 530.5002!)
        Me.xrpbLogo.Name = "xrpbLogo"
        Me.xrpbLogo.SizeF = New System.Drawing.SizeF(200.0!, 130.0!)
        '
        'xrlKontoKreditorLang
        '
        Me.xrlKontoKreditorLang.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.KONTO_KREDITORLANG")})
        Me.xrlKontoKreditorLang.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 747.2084!)
        Me.xrlKontoKreditorLang.Name = "xrlKontoKreditorLang"
        Me.xrlKontoKreditorLang.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKontoKreditorLang.SizeF = New System.Drawing.SizeF(156.9993!, 23.0!)
        Me.xrlKontoKreditorLang.Text = "xrlKontoKreditorLang"
        '
        'xrlKontoDebitorLang
        '
        Me.xrlKontoDebitorLang.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.KONTO_DEBITORLANG")})
        Me.xrlKontoDebitorLang.LocationFloat = New DevExpress.Utils.PointFloat(243.0!, 724.2084!)
        Me.xrlKontoDebitorLang.Name = "xrlKontoDebitorLang"
        Me.xrlKontoDebitorLang.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKontoDebitorLang.SizeF = New System.Drawing.SizeF(156.9993!, 22.99994!)
        Me.xrlKontoDebitorLang.Text = "xrlKontoDebitorLang"
        '
        'xrlKontoKreditorNummer
        '
        Me.xrlKontoKreditorNummer.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.KONTO_KREDITORNUMMER")})
        Me.xrlKontoKreditorNummer.LocationFloat = New DevExpress.Utils.PointFloat(162.9995!, 747.2083!)
        Me.xrlKontoKreditorNummer.Name = "xrlKontoKreditorNummer"
        Me.xrlKontoKreditorNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKontoKreditorNummer.SizeF = New System.Drawing.SizeF(80.00067!, 23.0!)
        Me.xrlKontoKreditorNummer.Text = "xrlKontoKreditorNummer"
        '
        'xrlKontoDebitorNummer
        '
        Me.xrlKontoDebitorNummer.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.KONTO_DEBITORNUMMER")})
        Me.xrlKontoDebitorNummer.LocationFloat = New DevExpress.Utils.PointFloat(162.9994!, 724.2083!)
        Me.xrlKontoDebitorNummer.Name = "xrlKontoDebitorNummer"
        Me.xrlKontoDebitorNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKontoDebitorNummer.SizeF = New System.Drawing.SizeF(80.00064!, 23.0!)
        Me.xrlKontoDebitorNummer.Text = "xrlKontoDebitorNummer"
        '
        'xrcbUnzulassig
        '
        Me.xrcbUnzulassig.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.UNZULASSIG")})
        Me.xrcbUnzulassig.LocationFloat = New DevExpress.Utils.PointFloat(162.9993!, 691.5002!)
        Me.xrcbUnzulassig.Name = "xrcbUnzulassig"
        Me.xrcbUnzulassig.SizeF = New System.Drawing.SizeF(20.33325!, 23.0!)
        '
        'xrlNL_Guid_WebData
        '
        Me.xrlNL_Guid_WebData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.NL_GUID_WEBFIRMA")})
        Me.xrlNL_Guid_WebData.LocationFloat = New DevExpress.Utils.PointFloat(162.9994!, 668.5002!)
        Me.xrlNL_Guid_WebData.Name = "xrlNL_Guid_WebData"
        Me.xrlNL_Guid_WebData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNL_Guid_WebData.SizeF = New System.Drawing.SizeF(236.9999!, 23.0!)
        Me.xrlNL_Guid_WebData.Text = "xrlNL_Guid_WebData"
        '
        'xrlKontoKreditor
        '
        Me.xrlKontoKreditor.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlKontoKreditor.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 747.2083!)
        Me.xrlKontoKreditor.Name = "xrlKontoKreditor"
        Me.xrlKontoKreditor.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKontoKreditor.SizeF = New System.Drawing.SizeF(162.9993!, 23.0!)
        Me.xrlKontoKreditor.StylePriority.UseBackColor = False
        Me.xrlKontoKreditor.Text = "Konto Kreditor"
        '
        'xrlKontoDebitor
        '
        Me.xrlKontoDebitor.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlKontoDebitor.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 724.2083!)
        Me.xrlKontoDebitor.Name = "xrlKontoDebitor"
        Me.xrlKontoDebitor.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKontoDebitor.SizeF = New System.Drawing.SizeF(162.9993!, 23.0!)
        Me.xrlKontoDebitor.StylePriority.UseBackColor = False
        Me.xrlKontoDebitor.Text = "Konto Debitor"
        '
        'xrlUnzulassig
        '
        Me.xrlUnzulassig.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlUnzulassig.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 691.5002!)
        Me.xrlUnzulassig.Name = "xrlUnzulassig"
        Me.xrlUnzulassig.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlUnzulassig.SizeF = New System.Drawing.SizeF(162.9993!, 23.0!)
        Me.xrlUnzulassig.StylePriority.UseBackColor = False
        Me.xrlUnzulassig.Text = "Unzülassig"
        '
        'xrlNL_Guid_Webfirma
        '
        Me.xrlNL_Guid_Webfirma.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlNL_Guid_Webfirma.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 668.5001!)
        Me.xrlNL_Guid_Webfirma.Name = "xrlNL_Guid_Webfirma"
        Me.xrlNL_Guid_Webfirma.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNL_Guid_Webfirma.SizeF = New System.Drawing.SizeF(162.9994!, 23.0!)
        Me.xrlNL_Guid_Webfirma.StylePriority.UseBackColor = False
        Me.xrlNL_Guid_Webfirma.Text = "net.logistik Id"
        '
        'xrcbIst_KleinMengen
        '
        Me.xrcbIst_KleinMengen.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.IST_KLEINMENGEN")})
        Me.xrcbIst_KleinMengen.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 645.5001!)
        Me.xrcbIst_KleinMengen.Name = "xrcbIst_KleinMengen"
        Me.xrcbIst_KleinMengen.SizeF = New System.Drawing.SizeF(20.33325!, 23.0!)
        '
        'xrcbIstBankUeberw
        '
        Me.xrcbIstBankUeberw.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.IST_BANK_UEBERW")})
        Me.xrcbIstBankUeberw.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 622.5001!)
        Me.xrcbIstBankUeberw.Name = "xrcbIstBankUeberw"
        Me.xrcbIstBankUeberw.SizeF = New System.Drawing.SizeF(20.33325!, 23.0!)
        '
        'xrcbIstBankEinzug
        '
        Me.xrcbIstBankEinzug.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.IST_BANK_EINZUG")})
        Me.xrcbIstBankEinzug.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 599.5!)
        Me.xrcbIstBankEinzug.Name = "xrcbIstBankEinzug"
        Me.xrcbIstBankEinzug.SizeF = New System.Drawing.SizeF(20.33325!, 23.0!)
        '
        'xrcbIstRechnungBeitrag
        '
        Me.xrcbIstRechnungBeitrag.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.IST_RECHNUNG_BEITRAG")})
        Me.xrcbIstRechnungBeitrag.LocationFloat = New DevExpress.Utils.PointFloat(163.0!, 576.5001!)
        Me.xrcbIstRechnungBeitrag.Name = "xrcbIstRechnungBeitrag"
        Me.xrcbIstRechnungBeitrag.SizeF = New System.Drawing.SizeF(20.33261!, 23.0!)
        '
        'xrlIst_KleinMengen
        '
        Me.xrlIst_KleinMengen.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlIst_KleinMengen.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 645.5001!)
        Me.xrlIst_KleinMengen.Name = "xrlIst_KleinMengen"
        Me.xrlIst_KleinMengen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIst_KleinMengen.SizeF = New System.Drawing.SizeF(162.9998!, 23.0!)
        Me.xrlIst_KleinMengen.StylePriority.UseBackColor = False
        Me.xrlIst_KleinMengen.Text = "Kleinmengenabnehmer"
        '
        'xrlIstBankUeberw
        '
        Me.xrlIstBankUeberw.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlIstBankUeberw.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 622.5001!)
        Me.xrlIstBankUeberw.Name = "xrlIstBankUeberw"
        Me.xrlIstBankUeberw.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIstBankUeberw.SizeF = New System.Drawing.SizeF(162.9996!, 23.0!)
        Me.xrlIstBankUeberw.StylePriority.UseBackColor = False
        Me.xrlIstBankUeberw.Text = "Überweisung-Gutschriften"
        '
        'xrlIstBankEinzug
        '
        Me.xrlIstBankEinzug.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlIstBankEinzug.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 599.5001!)
        Me.xrlIstBankEinzug.Name = "xrlIstBankEinzug"
        Me.xrlIstBankEinzug.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIstBankEinzug.SizeF = New System.Drawing.SizeF(162.9998!, 23.0!)
        Me.xrlIstBankEinzug.StylePriority.UseBackColor = False
        Me.xrlIstBankEinzug.Text = "Bankeinzug- Rechnungen"
        '
        'xrlIstRechnungBeitrag
        '
        Me.xrlIstRechnungBeitrag.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlIstRechnungBeitrag.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 576.5001!)
        Me.xrlIstRechnungBeitrag.Name = "xrlIstRechnungBeitrag"
        Me.xrlIstRechnungBeitrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIstRechnungBeitrag.SizeF = New System.Drawing.SizeF(163.0!, 23.0!)
        Me.xrlIstRechnungBeitrag.StylePriority.UseBackColor = False
        Me.xrlIstRechnungBeitrag.Text = "Rechnungsausdruck Beitr"
        '
        'xrcbIstBankeinBeitrag
        '
        Me.xrcbIstBankeinBeitrag.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("CheckBoxState", Nothing, "wfp_REP_ADR_SEL.IST_BANKEINZUG_BEITRAG")})
        Me.xrcbIstBankeinBeitrag.LocationFloat = New DevExpress.Utils.PointFloat(162.9997!, 553.5001!)
        Me.xrcbIstBankeinBeitrag.Name = "xrcbIstBankeinBeitrag"
        Me.xrcbIstBankeinBeitrag.SizeF = New System.Drawing.SizeF(20.33356!, 23.0!)
        '
        'xrlIstBankeinBeitrag
        '
        Me.xrlIstBankeinBeitrag.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.xrlIstBankeinBeitrag.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 553.5001!)
        Me.xrlIstBankeinBeitrag.Name = "xrlIstBankeinBeitrag"
        Me.xrlIstBankeinBeitrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlIstBankeinBeitrag.SizeF = New System.Drawing.SizeF(162.9998!, 23.0!)
        Me.xrlIstBankeinBeitrag.StylePriority.UseBackColor = False
        Me.xrlIstBankeinBeitrag.Text = "Bankeinzug Beiträge"
        '
        'xrlNettoTageData
        '
        Me.xrlNettoTageData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.NETTOTAGE")})
        Me.xrlNettoTageData.LocationFloat = New DevExpress.Utils.PointFloat(763.0001!, 484.5001!)
        Me.xrlNettoTageData.Name = "xrlNettoTageData"
        Me.xrlNettoTageData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNettoTageData.SizeF = New System.Drawing.SizeF(79.99951!, 23.0!)
        Me.xrlNettoTageData.Text = "xrlNettoTageData"
        Me.xrlNettoTageData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlSkonto2Data
        '
        Me.xrlSkonto2Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.SKONTO2")})
        Me.xrlSkonto2Data.LocationFloat = New DevExpress.Utils.PointFloat(762.9995!, 461.5!)
        Me.xrlSkonto2Data.Name = "xrlSkonto2Data"
        Me.xrlSkonto2Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkonto2Data.SizeF = New System.Drawing.SizeF(80.00061!, 23.0!)
        Me.xrlSkonto2Data.Text = "xrlSkonto2Data"
        Me.xrlSkonto2Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlSkontoTage2Data
        '
        Me.xrlSkontoTage2Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.SKONTOTAGE2")})
        Me.xrlSkontoTage2Data.LocationFloat = New DevExpress.Utils.PointFloat(763.0001!, 438.5!)
        Me.xrlSkontoTage2Data.Name = "xrlSkontoTage2Data"
        Me.xrlSkontoTage2Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoTage2Data.SizeF = New System.Drawing.SizeF(79.99951!, 23.0!)
        Me.xrlSkontoTage2Data.Text = "xrlSkontoTage2Data"
        Me.xrlSkontoTage2Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlSkonto1Data
        '
        Me.xrlSkonto1Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.SKONTO1")})
        Me.xrlSkonto1Data.LocationFloat = New DevExpress.Utils.PointFloat(762.9995!, 415.5!)
        Me.xrlSkonto1Data.Name = "xrlSkonto1Data"
        Me.xrlSkonto1Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkonto1Data.SizeF = New System.Drawing.SizeF(80.00061!, 23.0!)
        Me.xrlSkonto1Data.Text = "xrlSkonto1Data"
        Me.xrlSkonto1Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlSkontoTage1Data
        '
        Me.xrlSkontoTage1Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.SKONTOTAGE1")})
        Me.xrlSkontoTage1Data.LocationFloat = New DevExpress.Utils.PointFloat(762.9999!, 392.5001!)
        Me.xrlSkontoTage1Data.Name = "xrlSkontoTage1Data"
        Me.xrlSkontoTage1Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSkontoTage1Data.SizeF = New System.Drawing.SizeF(79.99969!, 23.0!)
        Me.xrlSkontoTage1Data.Text = "xrlSkontoTage1Data"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
