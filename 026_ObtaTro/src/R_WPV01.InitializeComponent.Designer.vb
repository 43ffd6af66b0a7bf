Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.UI

Partial Public Class R_WPV01
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Microsoft Windows Form Designer
    'It can be modified using the Microsoft Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim customStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim storedProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim storedProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim storedProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim storedProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim storedProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim storedProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim queryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim queryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim masterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo4 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo4 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim masterDetailInfo5 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim relationColumnInfo5 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_WPV01))
        Dim xrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim xrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim xrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim xrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim xrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.dbWPVKopf = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWPVBemerkung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpbWPVLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.xrlAdresseWaldbesitzer = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAclAdrName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFwjKurz = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSlash = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWPV_Nr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWaldpflegeVertrag = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAclAdrEmailData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAclAdrEmail = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAclAdrTlfData = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAclAdrTlf = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAclAdrStrasse = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrlHeader = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLineHeader = New DevExpress.XtraReports.UI.XRLine()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrlFooter = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLineFooter = New DevExpress.XtraReports.UI.XRLine()
        Me.drbWPVPlan = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbWPVPlan = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtPlanData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrPlanData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcPlanGemarkungData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanQuasatorData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanOrtsnameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanMaßnahmeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanBeschreibungData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanNAData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanHAGData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanHSGData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanPlanData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanIstData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanMEData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanAusführendeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanErlData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbWPVPlan = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlPlanung = New DevExpress.XtraReports.UI.XRLabel()
        Me.ghWPVPlan = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtPlan = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrPlan = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcPlanGemarkung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanQuasator = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanOrtsname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanMaßnahme = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanBeschreibung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanNA = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanHAG = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanHSG = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanPlan = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanIst = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanME = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanAusführende = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcPlanErl = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.drbWPVNachweis = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbWPVNachweis = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtNachweisData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrNachweisData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcNachweisGemarkungData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisQuasatorData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisREDatumData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisRENummerData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisLeistDatumData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisMaßnahmeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisBemerkungData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisEinnahmeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisAusgabeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbWPVNachweis = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlLeistungsnachweis = New DevExpress.XtraReports.UI.XRLabel()
        Me.rfWPVNachweis = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ghWPVNachweis = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtNachweis = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrNachweis = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcNachweisGemarkung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisQuasator = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisREDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisRENummer = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisLeistDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisMaßnahme = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisBemerkung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisEinnahme = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisAusgabe = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfWPVNachweis = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrtNachweisSum = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrNachweisGesamt = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcNachweisGBlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisGesamt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisSumBlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisGesamtEinnahme = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisGesamtAusgabe = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrNachweisErgebnis = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcNachweisEBlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisErgebnislbl = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisBlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisErgebnis = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcNachweisEABlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.drbTGemarkung = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbTGemarkung = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtGemarkungData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGemarkungData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGemarkIdData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGamarkungData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkFlurstückData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGemeindeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkOrtsnameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkFlächeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhbTGemarkung = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlFlächenverzeichnis = New DevExpress.XtraReports.UI.XRLabel()
        Me.rfTGemarkung = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ghTGemarkung = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtGemarkung = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGemarkung = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcGemarkId = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGamarkung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkFlurstück = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGemeinde = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkOrtsname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkFläche = New DevExpress.XtraReports.UI.XRTableCell()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrtGemarkungSum = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrGemarkungSum = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcBlankId = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBlankGemark = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBlankFlurstück = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcBlankGemeinde = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkGesamtfläche = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcGemarkSumFläche = New DevExpress.XtraReports.UI.XRTableCell()
        Me.drbTQuasator = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbTQuasator = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtQuasatorData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrQuasatorData = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcQuasatorIdData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo1Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo2Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo3Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo4Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo5Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo6Data = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorOrtsnameData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorFlächeData = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rhTQuasator = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.xrlQuasatorverzeichnis = New DevExpress.XtraReports.UI.XRLabel()
        Me.rfTQuasator = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.ghTQuasator = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtQuasator = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrQuasator = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcQuasatorId = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorWo6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorOrtsname = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorFläche = New DevExpress.XtraReports.UI.XRTableCell()
        Me.gfTQuasator = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrtQuasatorSum = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrQuasatorSum = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcQuasatorBlank = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorGesamtfläche = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcQuasatorSumFläche = New DevExpress.XtraReports.UI.XRTableCell()
        Me.pIDs_Kopf = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.xrtPlanData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtPlan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtNachweisData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtNachweis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtNachweisSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGemarkungData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGemarkung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtGemarkungSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtQuasatorData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtQuasator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtQuasatorSum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbWPVKopf
        '
        Me.dbWPVKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.xrlWPVBemerkung, Me.xrpbWPVLogo, Me.xrlAdresseWaldbesitzer, Me.xrlAclAdrName, Me.xrlFwjKurz, Me.xrlSlash, Me.xrlWPV_Nr, Me.xrlWaldpflegeVertrag, Me.xrlAclAdrEmailData, Me.xrlAclAdrEmail, Me.xrlAclAdrTlfData, Me.xrlAclAdrTlf, Me.xrlAclAdrStrasse})
        Me.dbWPVKopf.HeightF = 263.5417!
        Me.dbWPVKopf.Name = "dbWPVKopf"
        Me.dbWPVKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbWPVKopf.PageBreak = DevExpress.XtraReports.UI.PageBreak.BeforeBand
        Me.dbWPVKopf.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel1
        '
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(1.041635!, 67.37499!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(247.2106!, 23.0!)
        Me.XrLabel1.Text = "[ADR_ACL_PLZ] [ADR_ACL_ORT] "
        '
        'xrlWPVBemerkung
        '
        Me.xrlWPVBemerkung.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG]")})
        Me.xrlWPVBemerkung.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 240.54!)
        Me.xrlWPVBemerkung.Multiline = True
        Me.xrlWPVBemerkung.Name = "xrlWPVBemerkung"
        Me.xrlWPVBemerkung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWPVBemerkung.SizeF = New System.Drawing.SizeF(998.9999!, 22.99998!)
        '
        'xrpbWPVLogo
        '
        Me.xrpbWPVLogo.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "ImageSource", "[ADR_ACL_LOGO]")})
        Me.xrpbWPVLogo.LocationFloat = New DevExpress.Utils.PointFloat(819.0!, 21.37489!)
        Me.xrpbWPVLogo.Name = "xrpbWPVLogo"
        Me.xrpbWPVLogo.SizeF = New System.Drawing.SizeF(180.0!, 120.0!)
        Me.xrpbWPVLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'xrlAdresseWaldbesitzer
        '
        Me.xrlAdresseWaldbesitzer.AutoWidth = True
        Me.xrlAdresseWaldbesitzer.CanGrow = False
        Me.xrlAdresseWaldbesitzer.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAdresseWaldbesitzer.LocationFloat = New DevExpress.Utils.PointFloat(254.71!, 203.5418!)
        Me.xrlAdresseWaldbesitzer.Name = "xrlAdresseWaldbesitzer"
        Me.xrlAdresseWaldbesitzer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAdresseWaldbesitzer.SizeF = New System.Drawing.SizeF(498.0356!, 23.0!)
        Me.xrlAdresseWaldbesitzer.StylePriority.UseFont = False
        Me.xrlAdresseWaldbesitzer.StylePriority.UseTextAlignment = False
        Me.xrlAdresseWaldbesitzer.Text = "[ADR_VORNAME] [ADR_NAME], [ADR_STRASSE] ,[ADR_PLZ] [ADR_ORT]"
        Me.xrlAdresseWaldbesitzer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.xrlAdresseWaldbesitzer.WordWrap = False
        '
        'xrlAclAdrName
        '
        Me.xrlAclAdrName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ACL_NAME]")})
        Me.xrlAclAdrName.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAclAdrName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.37489!)
        Me.xrlAclAdrName.Name = "xrlAclAdrName"
        Me.xrlAclAdrName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAclAdrName.SizeF = New System.Drawing.SizeF(249.1667!, 23.0!)
        Me.xrlAclAdrName.StylePriority.UseFont = False
        '
        'xrlFwjKurz
        '
        Me.xrlFwjKurz.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_FWJ_KURZ]")})
        Me.xrlFwjKurz.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlFwjKurz.LocationFloat = New DevExpress.Utils.PointFloat(638.2526!, 173.2917!)
        Me.xrlFwjKurz.Name = "xrlFwjKurz"
        Me.xrlFwjKurz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFwjKurz.SizeF = New System.Drawing.SizeF(112.4999!, 30.25002!)
        Me.xrlFwjKurz.StylePriority.UseFont = False
        '
        'xrlSlash
        '
        Me.xrlSlash.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlSlash.LocationFloat = New DevExpress.Utils.PointFloat(623.6692!, 173.2917!)
        Me.xrlSlash.Name = "xrlSlash"
        Me.xrlSlash.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSlash.SizeF = New System.Drawing.SizeF(14.58337!, 30.25008!)
        Me.xrlSlash.StylePriority.UseFont = False
        Me.xrlSlash.Text = "/"
        '
        'xrlWPV_Nr
        '
        Me.xrlWPV_Nr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrlWPV_Nr.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlWPV_Nr.LocationFloat = New DevExpress.Utils.PointFloat(482.0025!, 173.2917!)
        Me.xrlWPV_Nr.Name = "xrlWPV_Nr"
        Me.xrlWPV_Nr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWPV_Nr.SizeF = New System.Drawing.SizeF(141.6667!, 30.25002!)
        Me.xrlWPV_Nr.StylePriority.UseFont = False
        '
        'xrlWaldpflegeVertrag
        '
        Me.xrlWaldpflegeVertrag.Font = New DevExpress.Drawing.DXFont("Arial", 18.0!, DevExpress.Drawing.DXFontStyle.Bold, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(238, Byte))})
        Me.xrlWaldpflegeVertrag.LocationFloat = New DevExpress.Utils.PointFloat(254.71!, 173.29!)
        Me.xrlWaldpflegeVertrag.Name = "xrlWaldpflegeVertrag"
        Me.xrlWaldpflegeVertrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWaldpflegeVertrag.SizeF = New System.Drawing.SizeF(227.2925!, 30.24995!)
        Me.xrlWaldpflegeVertrag.StylePriority.UseFont = False
        Me.xrlWaldpflegeVertrag.Text = "Waldpflegevertrag"
        '
        'xrlAclAdrEmailData
        '
        Me.xrlAclAdrEmailData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ACL_EMAIL]")})
        Me.xrlAclAdrEmailData.LocationFloat = New DevExpress.Utils.PointFloat(59.16665!, 133.8334!)
        Me.xrlAclAdrEmailData.Name = "xrlAclAdrEmailData"
        Me.xrlAclAdrEmailData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAclAdrEmailData.SizeF = New System.Drawing.SizeF(190.0!, 23.0!)
        '
        'xrlAclAdrEmail
        '
        Me.xrlAclAdrEmail.LocationFloat = New DevExpress.Utils.PointFloat(1.041635!, 133.8334!)
        Me.xrlAclAdrEmail.Name = "xrlAclAdrEmail"
        Me.xrlAclAdrEmail.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAclAdrEmail.SizeF = New System.Drawing.SizeF(58.125!, 23.0!)
        Me.xrlAclAdrEmail.Text = "E-Mail:"
        '
        'xrlAclAdrTlfData
        '
        Me.xrlAclAdrTlfData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ACL_TELEFON]")})
        Me.xrlAclAdrTlfData.LocationFloat = New DevExpress.Utils.PointFloat(59.37497!, 110.8334!)
        Me.xrlAclAdrTlfData.Name = "xrlAclAdrTlfData"
        Me.xrlAclAdrTlfData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAclAdrTlfData.SizeF = New System.Drawing.SizeF(189.7917!, 23.0!)
        '
        'xrlAclAdrTlf
        '
        Me.xrlAclAdrTlf.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 110.8333!)
        Me.xrlAclAdrTlf.Name = "xrlAclAdrTlf"
        Me.xrlAclAdrTlf.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAclAdrTlf.SizeF = New System.Drawing.SizeF(59.16663!, 23.0!)
        Me.xrlAclAdrTlf.Text = "Telefon:"
        '
        'xrlAclAdrStrasse
        '
        Me.xrlAclAdrStrasse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ACL_STRASSE]")})
        Me.xrlAclAdrStrasse.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 44.37491!)
        Me.xrlAclAdrStrasse.Name = "xrlAclAdrStrasse"
        Me.xrlAclAdrStrasse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAclAdrStrasse.SizeF = New System.Drawing.SizeF(249.1667!, 23.00001!)
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiDate, Me.xrlHeader, Me.xrlLineHeader})
        Me.TopMargin.HeightF = 72.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.StylePriority.UseFont = False
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpiDate
        '
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(900.0!, 40.00001!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(99.0!, 23.0!)
        Me.xrpiDate.TextFormatString = "{0:d.M.yyyy}"
        '
        'xrlHeader
        '
        Me.xrlHeader.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ACL_NAME]")})
        Me.xrlHeader.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 39.99999!)
        Me.xrlHeader.Name = "xrlHeader"
        Me.xrlHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlHeader.SizeF = New System.Drawing.SizeF(248.9584!, 23.0!)
        Me.xrlHeader.StylePriority.UseFont = False
        '
        'xrlLineHeader
        '
        Me.xrlLineHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 63.0!)
        Me.xrlLineHeader.Name = "xrlLineHeader"
        Me.xrlLineHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrlLineHeader.SizeF = New System.Drawing.SizeF(999.0!, 9.0!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiSeiteNummer, Me.xrlFooter, Me.xrlLineFooter})
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpiSeiteNummer
        '
        Me.xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(914.625!, 9.000015!)
        Me.xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        Me.xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        Me.xrpiSeiteNummer.SizeF = New System.Drawing.SizeF(84.37494!, 23.0!)
        Me.xrpiSeiteNummer.TextFormatString = "Seite {0}"
        '
        'xrlFooter
        '
        Me.xrlFooter.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlFooter.LocationFloat = New DevExpress.Utils.PointFloat(0.2083302!, 9.000015!)
        Me.xrlFooter.Name = "xrlFooter"
        Me.xrlFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFooter.SizeF = New System.Drawing.SizeF(377.7083!, 23.0!)
        Me.xrlFooter.StylePriority.UseFont = False
        Me.xrlFooter.Text = "Waldpflegevertrag [NUMMER] / [T_FWJ_KURZ] [ADR_VORNAME] [ADR_NAME] "
        '
        'xrlLineFooter
        '
        Me.xrlLineFooter.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrlLineFooter.Name = "xrlLineFooter"
        Me.xrlLineFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrlLineFooter.SizeF = New System.Drawing.SizeF(999.0!, 9.0!)
        '
        'drbWPVPlan
        '
        Me.drbWPVPlan.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbWPVPlan, Me.rhbWPVPlan, Me.ghWPVPlan})
        Me.drbWPVPlan.DataMember = "wfp_REP_WPV_KOPF_SEL.wfp_REP_WPV_KOPF_SELwfp_REP_WPV_PLAN_SEL"
        Me.drbWPVPlan.DataSource = Me.sdsReport
        Me.drbWPVPlan.Level = 2
        Me.drbWPVPlan.Name = "drbWPVPlan"
        Me.drbWPVPlan.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'dbWPVPlan
        '
        Me.dbWPVPlan.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtPlanData})
        Me.dbWPVPlan.HeightF = 25.0!
        Me.dbWPVPlan.Name = "dbWPVPlan"
        '
        'xrtPlanData
        '
        Me.xrtPlanData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtPlanData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtPlanData.Name = "xrtPlanData"
        Me.xrtPlanData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtPlanData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrPlanData})
        Me.xrtPlanData.SizeF = New System.Drawing.SizeF(999.0!, 25.0!)
        Me.xrtPlanData.StylePriority.UseBorders = False
        Me.xrtPlanData.StylePriority.UsePadding = False
        '
        'xrtrPlanData
        '
        Me.xrtrPlanData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcPlanGemarkungData, Me.xrtcPlanQuasatorData, Me.xrtcPlanOrtsnameData, Me.xrtcPlanMaßnahmeData, Me.xrtcPlanBeschreibungData, Me.xrtcPlanNAData, Me.xrtcPlanHAGData, Me.xrtcPlanHSGData, Me.xrtcPlanPlanData, Me.xrtcPlanIstData, Me.xrtcPlanMEData, Me.xrtcPlanAusführendeData, Me.xrtcPlanErlData})
        Me.xrtrPlanData.Name = "xrtrPlanData"
        Me.xrtrPlanData.Weight = 1.0R
        '
        'xrtcPlanGemarkungData
        '
        Me.xrtcPlanGemarkungData.Name = "xrtcPlanGemarkungData"
        Me.xrtcPlanGemarkungData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanGemarkungData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanGemarkungData.Weight = 0.439799754343147R
        '
        'xrtcPlanQuasatorData
        '
        Me.xrtcPlanQuasatorData.Name = "xrtcPlanQuasatorData"
        Me.xrtcPlanQuasatorData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanQuasatorData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanQuasatorData.Weight = 0.534289444665234R
        '
        'xrtcPlanOrtsnameData
        '
        Me.xrtcPlanOrtsnameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORTSNAME]")})
        Me.xrtcPlanOrtsnameData.Name = "xrtcPlanOrtsnameData"
        Me.xrtcPlanOrtsnameData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanOrtsnameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanOrtsnameData.Weight = 1.12487123255311R
        '
        'xrtcPlanMaßnahmeData
        '
        Me.xrtcPlanMaßnahmeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_MASSNAHME_LANG]")})
        Me.xrtcPlanMaßnahmeData.Name = "xrtcPlanMaßnahmeData"
        Me.xrtcPlanMaßnahmeData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanMaßnahmeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanMaßnahmeData.Weight = 1.38550741469389R
        '
        'xrtcPlanBeschreibungData
        '
        Me.xrtcPlanBeschreibungData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BESCHREIBUNG]")})
        Me.xrtcPlanBeschreibungData.Name = "xrtcPlanBeschreibungData"
        Me.xrtcPlanBeschreibungData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanBeschreibungData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanBeschreibungData.Weight = 1.71590320087926R
        '
        'xrtcPlanNAData
        '
        Me.xrtcPlanNAData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_NA_KURZ]")})
        Me.xrtcPlanNAData.Name = "xrtcPlanNAData"
        Me.xrtcPlanNAData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanNAData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanNAData.Weight = 0.283081687034151R
        '
        'xrtcPlanHAGData
        '
        Me.xrtcPlanHAGData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TSM_HAG_WPV_KURZ]")})
        Me.xrtcPlanHAGData.Name = "xrtcPlanHAGData"
        Me.xrtcPlanHAGData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanHAGData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanHAGData.Weight = 0.358047320240751R
        '
        'xrtcPlanHSGData
        '
        Me.xrtcPlanHSGData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TSM_HSG_WPV_KURZ]")})
        Me.xrtcPlanHSGData.Name = "xrtcPlanHSGData"
        Me.xrtcPlanHSGData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanHSGData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanHSGData.Weight = 0.358047925006006R
        '
        'xrtcPlanPlanData
        '
        Me.xrtcPlanPlanData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE_PLAN]")})
        Me.xrtcPlanPlanData.Name = "xrtcPlanPlanData"
        Me.xrtcPlanPlanData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanPlanData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcPlanPlanData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.00}"
        Me.xrtcPlanPlanData.Weight = 0.558710328543092R
        '
        'xrtcPlanIstData
        '
        Me.xrtcPlanIstData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE_IST]")})
        Me.xrtcPlanIstData.Name = "xrtcPlanIstData"
        Me.xrtcPlanIstData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanIstData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcPlanIstData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.00}"
        Me.xrtcPlanIstData.Weight = 0.558709754186695R
        '
        'xrtcPlanMEData
        '
        Me.xrtcPlanMEData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_ME_KURZ]")})
        Me.xrtcPlanMEData.Name = "xrtcPlanMEData"
        Me.xrtcPlanMEData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanMEData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanMEData.Weight = 0.436876298368437R
        '
        'xrtcPlanAusführendeData
        '
        Me.xrtcPlanAusführendeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AUSFUEHRUNG]")})
        Me.xrtcPlanAusführendeData.Name = "xrtcPlanAusführendeData"
        Me.xrtcPlanAusführendeData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanAusführendeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanAusführendeData.Weight = 0.802466589637892R
        '
        'xrtcPlanErlData
        '
        Me.xrtcPlanErlData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ERLEDIGT_TEXT]")})
        Me.xrtcPlanErlData.Name = "xrtcPlanErlData"
        Me.xrtcPlanErlData.StylePriority.UseTextAlignment = False
        Me.xrtcPlanErlData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanErlData.Weight = 0.412855499450245R
        '
        'rhbWPVPlan
        '
        Me.rhbWPVPlan.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlPlanung})
        Me.rhbWPVPlan.Expanded = False
        Me.rhbWPVPlan.HeightF = 58.0!
        Me.rhbWPVPlan.KeepTogether = True
        Me.rhbWPVPlan.Name = "rhbWPVPlan"
        '
        'xrlPlanung
        '
        Me.xrlPlanung.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlPlanung.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 20.99997!)
        Me.xrlPlanung.Name = "xrlPlanung"
        Me.xrlPlanung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlPlanung.SizeF = New System.Drawing.SizeF(143.6892!, 23.0!)
        Me.xrlPlanung.StylePriority.UseFont = False
        Me.xrlPlanung.Text = "Planung"
        '
        'ghWPVPlan
        '
        Me.ghWPVPlan.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtPlan})
        Me.ghWPVPlan.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghWPVPlan.HeightF = 25.0!
        Me.ghWPVPlan.Name = "ghWPVPlan"
        Me.ghWPVPlan.RepeatEveryPage = True
        '
        'xrtPlan
        '
        Me.xrtPlan.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.xrtPlan.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtPlan.Name = "xrtPlan"
        Me.xrtPlan.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtPlan.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrPlan})
        Me.xrtPlan.SizeF = New System.Drawing.SizeF(998.9999!, 25.0!)
        Me.xrtPlan.StylePriority.UseBorders = False
        Me.xrtPlan.StylePriority.UsePadding = False
        '
        'xrtrPlan
        '
        Me.xrtrPlan.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcPlanGemarkung, Me.xrtcPlanQuasator, Me.xrtcPlanOrtsname, Me.xrtcPlanMaßnahme, Me.xrtcPlanBeschreibung, Me.xrtcPlanNA, Me.xrtcPlanHAG, Me.xrtcPlanHSG, Me.xrtcPlanPlan, Me.xrtcPlanIst, Me.xrtcPlanME, Me.xrtcPlanAusführende, Me.xrtcPlanErl})
        Me.xrtrPlan.Name = "xrtrPlan"
        Me.xrtrPlan.Weight = 1.0R
        '
        'xrtcPlanGemarkung
        '
        Me.xrtcPlanGemarkung.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanGemarkung.Name = "xrtcPlanGemarkung"
        Me.xrtcPlanGemarkung.StylePriority.UseFont = False
        Me.xrtcPlanGemarkung.StylePriority.UseTextAlignment = False
        Me.xrtcPlanGemarkung.Text = "FNr."
        Me.xrtcPlanGemarkung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanGemarkung.Weight = 0.439799813843472R
        '
        'xrtcPlanQuasator
        '
        Me.xrtcPlanQuasator.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanQuasator.Name = "xrtcPlanQuasator"
        Me.xrtcPlanQuasator.StylePriority.UseFont = False
        Me.xrtcPlanQuasator.StylePriority.UseTextAlignment = False
        Me.xrtcPlanQuasator.Text = "WNr."
        Me.xrtcPlanQuasator.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanQuasator.Weight = 0.534289421297979R
        '
        'xrtcPlanOrtsname
        '
        Me.xrtcPlanOrtsname.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanOrtsname.Name = "xrtcPlanOrtsname"
        Me.xrtcPlanOrtsname.StylePriority.UseFont = False
        Me.xrtcPlanOrtsname.StylePriority.UseTextAlignment = False
        Me.xrtcPlanOrtsname.Text = "Ortsname"
        Me.xrtcPlanOrtsname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanOrtsname.Weight = 1.12487177441686R
        '
        'xrtcPlanMaßnahme
        '
        Me.xrtcPlanMaßnahme.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanMaßnahme.Name = "xrtcPlanMaßnahme"
        Me.xrtcPlanMaßnahme.StylePriority.UseFont = False
        Me.xrtcPlanMaßnahme.StylePriority.UseTextAlignment = False
        Me.xrtcPlanMaßnahme.Text = "Maßnahme"
        Me.xrtcPlanMaßnahme.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanMaßnahme.Weight = 1.38550748940361R
        '
        'xrtcPlanBeschreibung
        '
        Me.xrtcPlanBeschreibung.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanBeschreibung.Name = "xrtcPlanBeschreibung"
        Me.xrtcPlanBeschreibung.StylePriority.UseFont = False
        Me.xrtcPlanBeschreibung.StylePriority.UseTextAlignment = False
        Me.xrtcPlanBeschreibung.Text = "Beschreibung"
        Me.xrtcPlanBeschreibung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanBeschreibung.Weight = 1.71590304434031R
        '
        'xrtcPlanNA
        '
        Me.xrtcPlanNA.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanNA.Name = "xrtcPlanNA"
        Me.xrtcPlanNA.StylePriority.UseFont = False
        Me.xrtcPlanNA.StylePriority.UseTextAlignment = False
        Me.xrtcPlanNA.Text = "NA"
        Me.xrtcPlanNA.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanNA.Weight = 0.283080935564357R
        '
        'xrtcPlanHAG
        '
        Me.xrtcPlanHAG.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanHAG.Name = "xrtcPlanHAG"
        Me.xrtcPlanHAG.StylePriority.UseFont = False
        Me.xrtcPlanHAG.StylePriority.UseTextAlignment = False
        Me.xrtcPlanHAG.Text = "HAG"
        Me.xrtcPlanHAG.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanHAG.Weight = 0.358048447631929R
        '
        'xrtcPlanHSG
        '
        Me.xrtcPlanHSG.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanHSG.Name = "xrtcPlanHSG"
        Me.xrtcPlanHSG.StylePriority.UseFont = False
        Me.xrtcPlanHSG.StylePriority.UseTextAlignment = False
        Me.xrtcPlanHSG.Text = "HSG"
        Me.xrtcPlanHSG.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanHSG.Weight = 0.358048452013418R
        '
        'xrtcPlanPlan
        '
        Me.xrtcPlanPlan.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanPlan.Name = "xrtcPlanPlan"
        Me.xrtcPlanPlan.StylePriority.UseFont = False
        Me.xrtcPlanPlan.StylePriority.UseTextAlignment = False
        Me.xrtcPlanPlan.Text = "Plan"
        Me.xrtcPlanPlan.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcPlanPlan.Weight = 0.558709995317226R
        '
        'xrtcPlanIst
        '
        Me.xrtcPlanIst.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanIst.Name = "xrtcPlanIst"
        Me.xrtcPlanIst.StylePriority.UseFont = False
        Me.xrtcPlanIst.StylePriority.UseTextAlignment = False
        Me.xrtcPlanIst.Text = "Ist"
        Me.xrtcPlanIst.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcPlanIst.Weight = 0.558709995610016R
        '
        'xrtcPlanME
        '
        Me.xrtcPlanME.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanME.Name = "xrtcPlanME"
        Me.xrtcPlanME.StylePriority.UseFont = False
        Me.xrtcPlanME.StylePriority.UseTextAlignment = False
        Me.xrtcPlanME.Text = "ME"
        Me.xrtcPlanME.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanME.Weight = 0.436876540967075R
        '
        'xrtcPlanAusführende
        '
        Me.xrtcPlanAusführende.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanAusführende.Name = "xrtcPlanAusführende"
        Me.xrtcPlanAusführende.StylePriority.UseFont = False
        Me.xrtcPlanAusführende.StylePriority.UseTextAlignment = False
        Me.xrtcPlanAusführende.Text = "Ausführende"
        Me.xrtcPlanAusführende.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanAusführende.Weight = 0.80246662459005R
        '
        'xrtcPlanErl
        '
        Me.xrtcPlanErl.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcPlanErl.Name = "xrtcPlanErl"
        Me.xrtcPlanErl.StylePriority.UseFont = False
        Me.xrtcPlanErl.StylePriority.UseTextAlignment = False
        Me.xrtcPlanErl.Text = "Erl."
        Me.xrtcPlanErl.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcPlanErl.Weight = 0.412854322770333R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        customStringConnectionParameters1.ConnectionString = "data source=sqlserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated secu" & _
            "rity=True"
        Me.sdsReport.ConnectionParameters = customStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        storedProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""164"" Height=""621"" />"
        storedProcQuery1.Name = "wfp_REP_WPV_KOPF_SEL"
        queryParameter1.Name = "@ID_WPVs"
        queryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter1.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        storedProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter1})
        storedProcQuery1.StoredProcName = "wfp_REP_WPV_KOPF_SEL"
        storedProcQuery2.MetaSerializable = "<Meta X=""204"" Y=""20"" Width=""195"" Height=""541"" />"
        storedProcQuery2.Name = "wfp_REP_WPV_NACHWEIS_SEL"
        storedProcQuery2.StoredProcName = "wfp_REP_WPV_NACHWEIS_SEL"
        storedProcQuery3.MetaSerializable = "<Meta X=""419"" Y=""20"" Width=""166"" Height=""701"" />"
        storedProcQuery3.Name = "wfp_REP_WPV_PLAN_SEL"
        storedProcQuery3.StoredProcName = "wfp_REP_WPV_PLAN_SEL"
        storedProcQuery4.MetaSerializable = "<Meta X=""605"" Y=""20"" Width=""220"" Height=""261"" />"
        storedProcQuery4.Name = "wfp_REP_WPV_T_GEMARKUNG_SEL"
        storedProcQuery4.StoredProcName = "wfp_REP_WPV_T_GEMARKUNG_SEL"
        storedProcQuery5.MetaSerializable = "<Meta X=""845"" Y=""20"" Width=""206"" Height=""241"" />"
        storedProcQuery5.Name = "wfp_REP_WPV_T_QUASATOR_SEL"
        storedProcQuery5.StoredProcName = "wfp_REP_WPV_T_QUASATOR_SEL"
        storedProcQuery6.MetaSerializable = "<Meta X=""1071"" Y=""20"" Width=""223"" Height=""3201"" />"
        storedProcQuery6.Name = "wfp_REP_ADR_Mandant_SEL"
        queryParameter2.Name = "@ID_ADRs"
        queryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        queryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        queryParameter3.Name = "@ID_KLEINKUNDE_VERM"
        queryParameter3.Type = GetType(Integer)
        queryParameter3.ValueInfo = "0"
        storedProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {queryParameter2, queryParameter3})
        storedProcQuery6.StoredProcName = "wfp_REP_ADR_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {storedProcQuery1, storedProcQuery2, storedProcQuery3, storedProcQuery4, storedProcQuery5, storedProcQuery6})
        masterDetailInfo1.DetailQueryName = "wfp_REP_WPV_NACHWEIS_SEL"
        relationColumnInfo1.NestedKeyColumn = "ID_WPV_KOPF"
        relationColumnInfo1.ParentKeyColumn = "ID"
        masterDetailInfo1.KeyColumns.Add(relationColumnInfo1)
        masterDetailInfo1.MasterQueryName = "wfp_REP_WPV_KOPF_SEL"
        masterDetailInfo2.DetailQueryName = "wfp_REP_WPV_PLAN_SEL"
        relationColumnInfo2.NestedKeyColumn = "ID_WPV_KOPF"
        relationColumnInfo2.ParentKeyColumn = "ID"
        masterDetailInfo2.KeyColumns.Add(relationColumnInfo2)
        masterDetailInfo2.MasterQueryName = "wfp_REP_WPV_KOPF_SEL"
        masterDetailInfo3.DetailQueryName = "wfp_REP_WPV_T_GEMARKUNG_SEL"
        relationColumnInfo3.NestedKeyColumn = "WPV_KOPF_ID"
        relationColumnInfo3.ParentKeyColumn = "ID"
        masterDetailInfo3.KeyColumns.Add(relationColumnInfo3)
        masterDetailInfo3.MasterQueryName = "wfp_REP_WPV_KOPF_SEL"
        masterDetailInfo4.DetailQueryName = "wfp_REP_WPV_T_QUASATOR_SEL"
        relationColumnInfo4.NestedKeyColumn = "WPV_KOPF_ID"
        relationColumnInfo4.ParentKeyColumn = "ID"
        masterDetailInfo4.KeyColumns.Add(relationColumnInfo4)
        masterDetailInfo4.MasterQueryName = "wfp_REP_WPV_KOPF_SEL"
        masterDetailInfo5.DetailQueryName = "wfp_REP_ADR_Mandant_SEL"
        relationColumnInfo5.NestedKeyColumn = "ID"
        relationColumnInfo5.ParentKeyColumn = "ID_ADR_MANDANT"
        masterDetailInfo5.KeyColumns.Add(relationColumnInfo5)
        masterDetailInfo5.MasterQueryName = "wfp_REP_WPV_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {masterDetailInfo1, masterDetailInfo2, masterDetailInfo3, masterDetailInfo4, masterDetailInfo5})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'drbWPVNachweis
        '
        Me.drbWPVNachweis.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbWPVNachweis, Me.rhbWPVNachweis, Me.rfWPVNachweis, Me.ghWPVNachweis, Me.gfWPVNachweis})
        Me.drbWPVNachweis.DataMember = "wfp_REP_WPV_KOPF_SEL.wfp_REP_WPV_KOPF_SELwfp_REP_WPV_NACHWEIS_SEL"
        Me.drbWPVNachweis.DataSource = Me.sdsReport
        Me.drbWPVNachweis.Level = 3
        Me.drbWPVNachweis.Name = "drbWPVNachweis"
        Me.drbWPVNachweis.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'dbWPVNachweis
        '
        Me.dbWPVNachweis.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.dbWPVNachweis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtNachweisData})
        Me.dbWPVNachweis.HeightF = 25.0!
        Me.dbWPVNachweis.Name = "dbWPVNachweis"
        Me.dbWPVNachweis.StylePriority.UseBorders = False
        '
        'xrtNachweisData
        '
        Me.xrtNachweisData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtNachweisData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtNachweisData.Name = "xrtNachweisData"
        Me.xrtNachweisData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtNachweisData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrNachweisData})
        Me.xrtNachweisData.SizeF = New System.Drawing.SizeF(999.0!, 25.0!)
        Me.xrtNachweisData.StylePriority.UseBorders = False
        Me.xrtNachweisData.StylePriority.UsePadding = False
        '
        'xrtrNachweisData
        '
        Me.xrtrNachweisData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcNachweisGemarkungData, Me.xrtcNachweisQuasatorData, Me.xrtcNachweisREDatumData, Me.xrtcNachweisRENummerData, Me.xrtcNachweisLeistDatumData, Me.xrtcNachweisMaßnahmeData, Me.xrtcNachweisBemerkungData, Me.xrtcNachweisEinnahmeData, Me.xrtcNachweisAusgabeData})
        Me.xrtrNachweisData.Name = "xrtrNachweisData"
        Me.xrtrNachweisData.Weight = 1.0R
        '
        'xrtcNachweisGemarkungData
        '
        Me.xrtcNachweisGemarkungData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID_T_GEMARKUNG]")})
        Me.xrtcNachweisGemarkungData.Name = "xrtcNachweisGemarkungData"
        Me.xrtcNachweisGemarkungData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisGemarkungData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisGemarkungData.Weight = 0.440310448306044R
        '
        'xrtcNachweisQuasatorData
        '
        Me.xrtcNachweisQuasatorData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID_T_QUASATOR]")})
        Me.xrtcNachweisQuasatorData.Name = "xrtcNachweisQuasatorData"
        Me.xrtcNachweisQuasatorData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisQuasatorData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisQuasatorData.Weight = 0.543718862649122R
        '
        'xrtcNachweisREDatumData
        '
        Me.xrtcNachweisREDatumData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_RECH]")})
        Me.xrtcNachweisREDatumData.Name = "xrtcNachweisREDatumData"
        Me.xrtcNachweisREDatumData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisREDatumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        CType(Me.xrtcNachweisREDatumData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcNachweisREDatumData.Weight = 0.798634392926407R
        '
        'xrtcNachweisRENummerData
        '
        Me.xrtcNachweisRENummerData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER_RECH]")})
        Me.xrtcNachweisRENummerData.Name = "xrtcNachweisRENummerData"
        Me.xrtcNachweisRENummerData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisRENummerData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisRENummerData.Weight = 1.2134574970856R
        '
        'xrtcNachweisLeistDatumData
        '
        Me.xrtcNachweisLeistDatumData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_LEIST]")})
        Me.xrtcNachweisLeistDatumData.Name = "xrtcNachweisLeistDatumData"
        Me.xrtcNachweisLeistDatumData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisLeistDatumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        CType(Me.xrtcNachweisLeistDatumData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcNachweisLeistDatumData.Weight = 0.791173349186994R
        '
        'xrtcNachweisMaßnahmeData
        '
        Me.xrtcNachweisMaßnahmeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_MASSNAHME_LANG]")})
        Me.xrtcNachweisMaßnahmeData.Name = "xrtcNachweisMaßnahmeData"
        Me.xrtcNachweisMaßnahmeData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisMaßnahmeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisMaßnahmeData.Weight = 2.06099030837413R
        '
        'xrtcNachweisBemerkungData
        '
        Me.xrtcNachweisBemerkungData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG]")})
        Me.xrtcNachweisBemerkungData.Name = "xrtcNachweisBemerkungData"
        Me.xrtcNachweisBemerkungData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisBemerkungData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisBemerkungData.Weight = 1.90665564956628R
        '
        'xrtcNachweisEinnahmeData
        '
        Me.xrtcNachweisEinnahmeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[EINNAHMEN]")})
        Me.xrtcNachweisEinnahmeData.Name = "xrtcNachweisEinnahmeData"
        Me.xrtcNachweisEinnahmeData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisEinnahmeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcNachweisEinnahmeData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.00}"
        Me.xrtcNachweisEinnahmeData.Weight = 0.647176042181345R
        '
        'xrtcNachweisAusgabeData
        '
        Me.xrtcNachweisAusgabeData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtcNachweisAusgabeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AUSGABEN]")})
        Me.xrtcNachweisAusgabeData.Name = "xrtcNachweisAusgabeData"
        Me.xrtcNachweisAusgabeData.StylePriority.UseBorders = False
        Me.xrtcNachweisAusgabeData.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisAusgabeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcNachweisAusgabeData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.00}"
        Me.xrtcNachweisAusgabeData.Weight = 0.577465854372821R
        '
        'rhbWPVNachweis
        '
        Me.rhbWPVNachweis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlLeistungsnachweis})
        Me.rhbWPVNachweis.HeightF = 58.0!
        Me.rhbWPVNachweis.KeepTogether = True
        Me.rhbWPVNachweis.Name = "rhbWPVNachweis"
        '
        'xrlLeistungsnachweis
        '
        Me.xrlLeistungsnachweis.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlLeistungsnachweis.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.00004!)
        Me.xrlLeistungsnachweis.Name = "xrlLeistungsnachweis"
        Me.xrlLeistungsnachweis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLeistungsnachweis.SizeF = New System.Drawing.SizeF(143.6892!, 23.0!)
        Me.xrlLeistungsnachweis.StylePriority.UseFont = False
        Me.xrlLeistungsnachweis.Text = "Leistungsnachweis"
        '
        'rfWPVNachweis
        '
        Me.rfWPVNachweis.HeightF = 60.5!
        Me.rfWPVNachweis.Name = "rfWPVNachweis"
        '
        'ghWPVNachweis
        '
        Me.ghWPVNachweis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtNachweis})
        Me.ghWPVNachweis.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghWPVNachweis.HeightF = 25.0!
        Me.ghWPVNachweis.Name = "ghWPVNachweis"
        Me.ghWPVNachweis.RepeatEveryPage = True
        '
        'xrtNachweis
        '
        Me.xrtNachweis.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.xrtNachweis.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtNachweis.Name = "xrtNachweis"
        Me.xrtNachweis.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtNachweis.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrNachweis})
        Me.xrtNachweis.SizeF = New System.Drawing.SizeF(998.9999!, 25.0!)
        Me.xrtNachweis.StylePriority.UseBorders = False
        Me.xrtNachweis.StylePriority.UsePadding = False
        '
        'xrtrNachweis
        '
        Me.xrtrNachweis.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcNachweisGemarkung, Me.xrtcNachweisQuasator, Me.xrtcNachweisREDatum, Me.xrtcNachweisRENummer, Me.xrtcNachweisLeistDatum, Me.xrtcNachweisMaßnahme, Me.xrtcNachweisBemerkung, Me.xrtcNachweisEinnahme, Me.xrtcNachweisAusgabe})
        Me.xrtrNachweis.Name = "xrtrNachweis"
        Me.xrtrNachweis.Weight = 1.0R
        '
        'xrtcNachweisGemarkung
        '
        Me.xrtcNachweisGemarkung.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisGemarkung.Name = "xrtcNachweisGemarkung"
        Me.xrtcNachweisGemarkung.StylePriority.UseFont = False
        Me.xrtcNachweisGemarkung.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisGemarkung.Text = "FNr."
        Me.xrtcNachweisGemarkung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisGemarkung.Weight = 0.48928834221053R
        '
        'xrtcNachweisQuasator
        '
        Me.xrtcNachweisQuasator.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisQuasator.Name = "xrtcNachweisQuasator"
        Me.xrtcNachweisQuasator.StylePriority.UseFont = False
        Me.xrtcNachweisQuasator.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisQuasator.Text = "WNr."
        Me.xrtcNachweisQuasator.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisQuasator.Weight = 0.604199021946994R
        '
        'xrtcNachweisREDatum
        '
        Me.xrtcNachweisREDatum.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisREDatum.Name = "xrtcNachweisREDatum"
        Me.xrtcNachweisREDatum.StylePriority.UseFont = False
        Me.xrtcNachweisREDatum.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisREDatum.Text = "RE-Datum"
        Me.xrtcNachweisREDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisREDatum.Weight = 0.887470375977001R
        '
        'xrtcNachweisRENummer
        '
        Me.xrtcNachweisRENummer.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisRENummer.Name = "xrtcNachweisRENummer"
        Me.xrtcNachweisRENummer.StylePriority.UseFont = False
        Me.xrtcNachweisRENummer.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisRENummer.Text = "RE-Nummer"
        Me.xrtcNachweisRENummer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisRENummer.Weight = 1.34843557277298R
        '
        'xrtcNachweisLeistDatum
        '
        Me.xrtcNachweisLeistDatum.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisLeistDatum.Name = "xrtcNachweisLeistDatum"
        Me.xrtcNachweisLeistDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.xrtcNachweisLeistDatum.StylePriority.UseFont = False
        Me.xrtcNachweisLeistDatum.StylePriority.UsePadding = False
        Me.xrtcNachweisLeistDatum.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisLeistDatum.Text = "Leist.-Datum"
        Me.xrtcNachweisLeistDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisLeistDatum.Weight = 0.879179939227623R
        '
        'xrtcNachweisMaßnahme
        '
        Me.xrtcNachweisMaßnahme.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisMaßnahme.Name = "xrtcNachweisMaßnahme"
        Me.xrtcNachweisMaßnahme.StylePriority.UseFont = False
        Me.xrtcNachweisMaßnahme.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisMaßnahme.Text = "Maßnahme"
        Me.xrtcNachweisMaßnahme.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisMaßnahme.Weight = 2.29164116285788R
        '
        'xrtcNachweisBemerkung
        '
        Me.xrtcNachweisBemerkung.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisBemerkung.Name = "xrtcNachweisBemerkung"
        Me.xrtcNachweisBemerkung.StylePriority.UseFont = False
        Me.xrtcNachweisBemerkung.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisBemerkung.Text = "Bemerkung"
        Me.xrtcNachweisBemerkung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisBemerkung.Weight = 2.11734347704237R
        '
        'xrtcNachweisEinnahme
        '
        Me.xrtcNachweisEinnahme.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisEinnahme.Name = "xrtcNachweisEinnahme"
        Me.xrtcNachweisEinnahme.StylePriority.UseFont = False
        Me.xrtcNachweisEinnahme.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisEinnahme.Text = "Einnahme"
        Me.xrtcNachweisEinnahme.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcNachweisEinnahme.Weight = 0.719165618628131R
        '
        'xrtcNachweisAusgabe
        '
        Me.xrtcNachweisAusgabe.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisAusgabe.Name = "xrtcNachweisAusgabe"
        Me.xrtcNachweisAusgabe.StylePriority.UseFont = False
        Me.xrtcNachweisAusgabe.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisAusgabe.Text = "Ausgabe"
        Me.xrtcNachweisAusgabe.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcNachweisAusgabe.Weight = 0.641699099460401R
        '
        'gfWPVNachweis
        '
        Me.gfWPVNachweis.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtNachweisSum})
        Me.gfWPVNachweis.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfWPVNachweis.HeightF = 50.0!
        Me.gfWPVNachweis.Name = "gfWPVNachweis"
        '
        'xrtNachweisSum
        '
        Me.xrtNachweisSum.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtNachweisSum.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtNachweisSum.Name = "xrtNachweisSum"
        Me.xrtNachweisSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtNachweisSum.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrNachweisGesamt, Me.xrtrNachweisErgebnis})
        Me.xrtNachweisSum.SizeF = New System.Drawing.SizeF(998.9999!, 50.0!)
        Me.xrtNachweisSum.StylePriority.UseBorders = False
        Me.xrtNachweisSum.StylePriority.UsePadding = False
        '
        'xrtrNachweisGesamt
        '
        Me.xrtrNachweisGesamt.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcNachweisGBlank, Me.xrtcNachweisGesamt, Me.xrtcNachweisSumBlank, Me.xrtcNachweisGesamtEinnahme, Me.xrtcNachweisGesamtAusgabe})
        Me.xrtrNachweisGesamt.Name = "xrtrNachweisGesamt"
        Me.xrtrNachweisGesamt.Weight = 1.0R
        '
        'xrtcNachweisGBlank
        '
        Me.xrtcNachweisGBlank.Name = "xrtcNachweisGBlank"
        Me.xrtcNachweisGBlank.Weight = 3.78608128677113R
        '
        'xrtcNachweisGesamt
        '
        Me.xrtcNachweisGesamt.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisGesamt.Name = "xrtcNachweisGesamt"
        Me.xrtcNachweisGesamt.StylePriority.UseBorders = False
        Me.xrtcNachweisGesamt.StylePriority.UseFont = False
        Me.xrtcNachweisGesamt.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisGesamt.Text = "Gesamt"
        Me.xrtcNachweisGesamt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisGesamt.Weight = 2.06158548498711R
        '
        'xrtcNachweisSumBlank
        '
        Me.xrtcNachweisSumBlank.Name = "xrtcNachweisSumBlank"
        Me.xrtcNachweisSumBlank.StylePriority.UseBorders = False
        Me.xrtcNachweisSumBlank.Weight = 1.90478681538025R
        '
        'xrtcNachweisGesamtEinnahme
        '
        Me.xrtcNachweisGesamtEinnahme.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([EINNAHMEN])")})
        Me.xrtcNachweisGesamtEinnahme.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisGesamtEinnahme.Name = "xrtcNachweisGesamtEinnahme"
        Me.xrtcNachweisGesamtEinnahme.StylePriority.UseFont = False
        Me.xrtcNachweisGesamtEinnahme.StylePriority.UseTextAlignment = False
        xrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        CType(Me.xrtcNachweisGesamtEinnahme, DevExpress.XtraReports.UI.XRLabel).Summary = xrSummary1
        Me.xrtcNachweisGesamtEinnahme.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcNachweisGesamtEinnahme, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.00}"
        Me.xrtcNachweisGesamtEinnahme.Weight = 0.64696905735363R
        '
        'xrtcNachweisGesamtAusgabe
        '
        Me.xrtcNachweisGesamtAusgabe.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([AUSGABEN])")})
        Me.xrtcNachweisGesamtAusgabe.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisGesamtAusgabe.Name = "xrtcNachweisGesamtAusgabe"
        Me.xrtcNachweisGesamtAusgabe.StylePriority.UseFont = False
        Me.xrtcNachweisGesamtAusgabe.StylePriority.UseTextAlignment = False
        xrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        CType(Me.xrtcNachweisGesamtAusgabe, DevExpress.XtraReports.UI.XRLabel).Summary = xrSummary2
        Me.xrtcNachweisGesamtAusgabe.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcNachweisGesamtAusgabe, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.00}"
        Me.xrtcNachweisGesamtAusgabe.Weight = 0.577280218792709R
        '
        'xrtrNachweisErgebnis
        '
        Me.xrtrNachweisErgebnis.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcNachweisEBlank, Me.xrtcNachweisErgebnislbl, Me.xrtcNachweisBlank, Me.xrtcNachweisErgebnis, Me.xrtcNachweisEABlank})
        Me.xrtrNachweisErgebnis.Name = "xrtrNachweisErgebnis"
        Me.xrtrNachweisErgebnis.Weight = 1.0R
        '
        'xrtcNachweisEBlank
        '
        Me.xrtcNachweisEBlank.Name = "xrtcNachweisEBlank"
        Me.xrtcNachweisEBlank.Weight = 3.78608060192452R
        '
        'xrtcNachweisErgebnislbl
        '
        Me.xrtcNachweisErgebnislbl.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisErgebnislbl.Name = "xrtcNachweisErgebnislbl"
        Me.xrtcNachweisErgebnislbl.StylePriority.UseBorders = False
        Me.xrtcNachweisErgebnislbl.StylePriority.UseFont = False
        Me.xrtcNachweisErgebnislbl.StylePriority.UseTextAlignment = False
        Me.xrtcNachweisErgebnislbl.Text = "Ergebnis"
        Me.xrtcNachweisErgebnislbl.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcNachweisErgebnislbl.Weight = 2.06158651945295R
        '
        'xrtcNachweisBlank
        '
        Me.xrtcNachweisBlank.Name = "xrtcNachweisBlank"
        Me.xrtcNachweisBlank.StylePriority.UseBorders = False
        Me.xrtcNachweisBlank.Weight = 1.90478570306613R
        '
        'xrtcNachweisErgebnis
        '
        Me.xrtcNachweisErgebnis.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcNachweisErgebnis.Name = "xrtcNachweisErgebnis"
        Me.xrtcNachweisErgebnis.StylePriority.UseFont = False
        Me.xrtcNachweisErgebnis.StylePriority.UseTextAlignment = False
        xrSummary3.FormatString = "{0:#0.00}"
        CType(Me.xrtcNachweisErgebnis, DevExpress.XtraReports.UI.XRLabel).Summary = xrSummary3
        Me.xrtcNachweisErgebnis.Text = "xrtcNachweisErgebnis"
        Me.xrtcNachweisErgebnis.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcNachweisErgebnis.Weight = 0.646968504138009R
        '
        'xrtcNachweisEABlank
        '
        Me.xrtcNachweisEABlank.Name = "xrtcNachweisEABlank"
        Me.xrtcNachweisEABlank.Weight = 0.57728153470322R
        '
        'drbTGemarkung
        '
        Me.drbTGemarkung.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbTGemarkung, Me.rhbTGemarkung, Me.rfTGemarkung, Me.ghTGemarkung, Me.GroupFooter1})
        Me.drbTGemarkung.DataMember = "wfp_REP_WPV_KOPF_SEL.wfp_REP_WPV_KOPF_SELwfp_REP_WPV_T_GEMARKUNG_SEL"
        Me.drbTGemarkung.DataSource = Me.sdsReport
        Me.drbTGemarkung.Expanded = False
        Me.drbTGemarkung.Level = 0
        Me.drbTGemarkung.Name = "drbTGemarkung"
        Me.drbTGemarkung.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'dbTGemarkung
        '
        Me.dbTGemarkung.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemarkungData})
        Me.dbTGemarkung.HeightF = 25.0!
        Me.dbTGemarkung.Name = "dbTGemarkung"
        '
        'xrtGemarkungData
        '
        Me.xrtGemarkungData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtGemarkungData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemarkungData.Name = "xrtGemarkungData"
        Me.xrtGemarkungData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGemarkungData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemarkungData})
        Me.xrtGemarkungData.SizeF = New System.Drawing.SizeF(998.9999!, 25.0!)
        Me.xrtGemarkungData.StylePriority.UseBorders = False
        Me.xrtGemarkungData.StylePriority.UsePadding = False
        '
        'xrtrGemarkungData
        '
        Me.xrtrGemarkungData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGemarkIdData, Me.xrtcGemarkGamarkungData, Me.xrtcGemarkFlurstückData, Me.xrtcGemarkGemeindeData, Me.xrtcGemarkOrtsnameData, Me.xrtcGemarkFlächeData})
        Me.xrtrGemarkungData.Name = "xrtrGemarkungData"
        Me.xrtrGemarkungData.Weight = 1.0R
        '
        'xrtcGemarkIdData
        '
        Me.xrtcGemarkIdData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID]")})
        Me.xrtcGemarkIdData.Name = "xrtcGemarkIdData"
        Me.xrtcGemarkIdData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtcGemarkIdData.StylePriority.UsePadding = False
        Me.xrtcGemarkIdData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkIdData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkIdData.Weight = 0.147274713964187R
        '
        'xrtcGemarkGamarkungData
        '
        Me.xrtcGemarkGamarkungData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GEMARKUNG]")})
        Me.xrtcGemarkGamarkungData.Name = "xrtcGemarkGamarkungData"
        Me.xrtcGemarkGamarkungData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkGamarkungData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkGamarkungData.Weight = 0.599093215106186R
        '
        'xrtcGemarkFlurstückData
        '
        Me.xrtcGemarkFlurstückData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FLURSTUECK]")})
        Me.xrtcGemarkFlurstückData.Name = "xrtcGemarkFlurstückData"
        Me.xrtcGemarkFlurstückData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkFlurstückData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkFlurstückData.Weight = 0.285992187244808R
        '
        'xrtcGemarkGemeindeData
        '
        Me.xrtcGemarkGemeindeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GEMEINDE]")})
        Me.xrtcGemarkGemeindeData.Name = "xrtcGemarkGemeindeData"
        Me.xrtcGemarkGemeindeData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkGemeindeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkGemeindeData.Weight = 0.229490177317906R
        '
        'xrtcGemarkOrtsnameData
        '
        Me.xrtcGemarkOrtsnameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORTSNAME]")})
        Me.xrtcGemarkOrtsnameData.Name = "xrtcGemarkOrtsnameData"
        Me.xrtcGemarkOrtsnameData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkOrtsnameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkOrtsnameData.Weight = 1.47109647645261R
        '
        'xrtcGemarkFlächeData
        '
        Me.xrtcGemarkFlächeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HEKTAR]")})
        Me.xrtcGemarkFlächeData.Name = "xrtcGemarkFlächeData"
        Me.xrtcGemarkFlächeData.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkFlächeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcGemarkFlächeData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.000}"
        Me.xrtcGemarkFlächeData.Weight = 0.270536752007025R
        '
        'rhbTGemarkung
        '
        Me.rhbTGemarkung.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlFlächenverzeichnis})
        Me.rhbTGemarkung.HeightF = 57.99999!
        Me.rhbTGemarkung.KeepTogether = True
        Me.rhbTGemarkung.Name = "rhbTGemarkung"
        '
        'xrlFlächenverzeichnis
        '
        Me.xrlFlächenverzeichnis.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlFlächenverzeichnis.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlFlächenverzeichnis.Name = "xrlFlächenverzeichnis"
        Me.xrlFlächenverzeichnis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFlächenverzeichnis.SizeF = New System.Drawing.SizeF(143.6892!, 23.0!)
        Me.xrlFlächenverzeichnis.StylePriority.UseFont = False
        Me.xrlFlächenverzeichnis.Text = "Flächenverzeichnis"
        '
        'rfTGemarkung
        '
        Me.rfTGemarkung.HeightF = 25.0!
        Me.rfTGemarkung.Name = "rfTGemarkung"
        '
        'ghTGemarkung
        '
        Me.ghTGemarkung.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemarkung})
        Me.ghTGemarkung.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghTGemarkung.HeightF = 25.0!
        Me.ghTGemarkung.Name = "ghTGemarkung"
        Me.ghTGemarkung.RepeatEveryPage = True
        '
        'xrtGemarkung
        '
        Me.xrtGemarkung.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.xrtGemarkung.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemarkung.Name = "xrtGemarkung"
        Me.xrtGemarkung.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGemarkung.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemarkung})
        Me.xrtGemarkung.SizeF = New System.Drawing.SizeF(998.9999!, 25.0!)
        Me.xrtGemarkung.StylePriority.UseBorders = False
        Me.xrtGemarkung.StylePriority.UsePadding = False
        '
        'xrtrGemarkung
        '
        Me.xrtrGemarkung.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGemarkId, Me.xrtcGemarkGamarkung, Me.xrtcGemarkFlurstück, Me.xrtcGemarkGemeinde, Me.xrtcGemarkOrtsname, Me.xrtcGemarkFläche})
        Me.xrtrGemarkung.Name = "xrtrGemarkung"
        Me.xrtrGemarkung.Weight = 1.0R
        '
        'xrtcGemarkId
        '
        Me.xrtcGemarkId.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkId.Name = "xrtcGemarkId"
        Me.xrtcGemarkId.StylePriority.UseFont = False
        Me.xrtcGemarkId.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkId.Text = "FNr."
        Me.xrtcGemarkId.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkId.Weight = 0.147103922006265R
        '
        'xrtcGemarkGamarkung
        '
        Me.xrtcGemarkGamarkung.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkGamarkung.Name = "xrtcGemarkGamarkung"
        Me.xrtcGemarkGamarkung.StylePriority.UseFont = False
        Me.xrtcGemarkGamarkung.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkGamarkung.Text = "Gemarkung"
        Me.xrtcGemarkGamarkung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkGamarkung.Weight = 0.59839863787013R
        '
        'xrtcGemarkFlurstück
        '
        Me.xrtcGemarkFlurstück.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkFlurstück.Name = "xrtcGemarkFlurstück"
        Me.xrtcGemarkFlurstück.StylePriority.UseFont = False
        Me.xrtcGemarkFlurstück.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkFlurstück.Text = "Flurstück"
        Me.xrtcGemarkFlurstück.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkFlurstück.Weight = 0.285660403951938R
        '
        'xrtcGemarkGemeinde
        '
        Me.xrtcGemarkGemeinde.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkGemeinde.Name = "xrtcGemarkGemeinde"
        Me.xrtcGemarkGemeinde.StylePriority.UseFont = False
        Me.xrtcGemarkGemeinde.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkGemeinde.Text = "Gemeinde"
        Me.xrtcGemarkGemeinde.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkGemeinde.Weight = 0.229224529185639R
        '
        'xrtcGemarkOrtsname
        '
        Me.xrtcGemarkOrtsname.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkOrtsname.Name = "xrtcGemarkOrtsname"
        Me.xrtcGemarkOrtsname.StylePriority.UseFont = False
        Me.xrtcGemarkOrtsname.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkOrtsname.Text = "Ortsname"
        Me.xrtcGemarkOrtsname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkOrtsname.Weight = 1.46940621794881R
        '
        'xrtcGemarkFläche
        '
        Me.xrtcGemarkFläche.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkFläche.Name = "xrtcGemarkFläche"
        Me.xrtcGemarkFläche.StylePriority.UseFont = False
        Me.xrtcGemarkFläche.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkFläche.Text = "Fläche"
        Me.xrtcGemarkFläche.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGemarkFläche.Weight = 0.270206493187132R
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemarkungSum})
        Me.GroupFooter1.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.GroupFooter1.HeightF = 25.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'xrtGemarkungSum
        '
        Me.xrtGemarkungSum.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtGemarkungSum.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemarkungSum.Name = "xrtGemarkungSum"
        Me.xrtGemarkungSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGemarkungSum.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemarkungSum})
        Me.xrtGemarkungSum.SizeF = New System.Drawing.SizeF(998.9999!, 25.0!)
        Me.xrtGemarkungSum.StylePriority.UseBorders = False
        Me.xrtGemarkungSum.StylePriority.UsePadding = False
        '
        'xrtrGemarkungSum
        '
        Me.xrtrGemarkungSum.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBlankId, Me.xrtcBlankGemark, Me.xrtcBlankFlurstück, Me.xrtcBlankGemeinde, Me.xrtcGemarkGesamtfläche, Me.xrtcGemarkSumFläche})
        Me.xrtrGemarkungSum.Name = "xrtrGemarkungSum"
        Me.xrtrGemarkungSum.Weight = 1.0R
        '
        'xrtcBlankId
        '
        Me.xrtcBlankId.Name = "xrtcBlankId"
        Me.xrtcBlankId.Weight = 0.439799922108055R
        '
        'xrtcBlankGemark
        '
        Me.xrtcBlankGemark.Name = "xrtcBlankGemark"
        Me.xrtcBlankGemark.Weight = 1.78904568554951R
        '
        'xrtcBlankFlurstück
        '
        Me.xrtcBlankFlurstück.Name = "xrtcBlankFlurstück"
        Me.xrtcBlankFlurstück.Weight = 0.85404585027045R
        '
        'xrtcBlankGemeinde
        '
        Me.xrtcBlankGemeinde.Name = "xrtcBlankGemeinde"
        Me.xrtcBlankGemeinde.Weight = 0.685316169768816R
        '
        'xrtcGemarkGesamtfläche
        '
        Me.xrtcGemarkGesamtfläche.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkGesamtfläche.Name = "xrtcGemarkGesamtfläche"
        Me.xrtcGemarkGesamtfläche.StylePriority.UseFont = False
        Me.xrtcGemarkGesamtfläche.StylePriority.UseTextAlignment = False
        Me.xrtcGemarkGesamtfläche.Text = "Gesamtfläche"
        Me.xrtcGemarkGesamtfläche.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkGesamtfläche.Weight = 4.39307153873805R
        '
        'xrtcGemarkSumFläche
        '
        Me.xrtcGemarkSumFläche.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([HEKTAR])")})
        Me.xrtcGemarkSumFläche.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcGemarkSumFläche.Name = "xrtcGemarkSumFläche"
        Me.xrtcGemarkSumFläche.StylePriority.UseFont = False
        Me.xrtcGemarkSumFläche.StylePriority.UseTextAlignment = False
        xrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        CType(Me.xrtcGemarkSumFläche, DevExpress.XtraReports.UI.XRLabel).Summary = xrSummary4
        Me.xrtcGemarkSumFläche.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcGemarkSumFläche, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.000}"
        Me.xrtcGemarkSumFläche.Weight = 0.807889198151706R
        '
        'drbTQuasator
        '
        Me.drbTQuasator.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbTQuasator, Me.rhTQuasator, Me.rfTQuasator, Me.ghTQuasator, Me.gfTQuasator})
        Me.drbTQuasator.DataMember = "wfp_REP_WPV_KOPF_SEL.wfp_REP_WPV_KOPF_SELwfp_REP_WPV_T_QUASATOR_SEL"
        Me.drbTQuasator.DataSource = Me.sdsReport
        Me.drbTQuasator.Level = 1
        Me.drbTQuasator.Name = "drbTQuasator"
        Me.drbTQuasator.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'dbTQuasator
        '
        Me.dbTQuasator.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtQuasatorData})
        Me.dbTQuasator.HeightF = 25.0!
        Me.dbTQuasator.Name = "dbTQuasator"
        '
        'xrtQuasatorData
        '
        Me.xrtQuasatorData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtQuasatorData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtQuasatorData.Name = "xrtQuasatorData"
        Me.xrtQuasatorData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtQuasatorData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrQuasatorData})
        Me.xrtQuasatorData.SizeF = New System.Drawing.SizeF(999.0!, 25.0!)
        Me.xrtQuasatorData.StylePriority.UseBorders = False
        Me.xrtQuasatorData.StylePriority.UsePadding = False
        '
        'xrtrQuasatorData
        '
        Me.xrtrQuasatorData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcQuasatorIdData, Me.xrtcQuasatorWo1Data, Me.xrtcQuasatorWo2Data, Me.xrtcQuasatorWo3Data, Me.xrtcQuasatorWo4Data, Me.xrtcQuasatorWo5Data, Me.xrtcQuasatorWo6Data, Me.xrtcQuasatorOrtsnameData, Me.xrtcQuasatorFlächeData})
        Me.xrtrQuasatorData.Name = "xrtrQuasatorData"
        Me.xrtrQuasatorData.Weight = 1.0R
        '
        'xrtcQuasatorIdData
        '
        Me.xrtcQuasatorIdData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ID]")})
        Me.xrtcQuasatorIdData.Name = "xrtcQuasatorIdData"
        Me.xrtcQuasatorIdData.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorIdData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorIdData.Weight = 0.147274723517885R
        '
        'xrtcQuasatorWo1Data
        '
        Me.xrtcQuasatorWo1Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO1]")})
        Me.xrtcQuasatorWo1Data.Name = "xrtcQuasatorWo1Data"
        Me.xrtcQuasatorWo1Data.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo1Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo1Data.Weight = 0.377875470180832R
        '
        'xrtcQuasatorWo2Data
        '
        Me.xrtcQuasatorWo2Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO2]")})
        Me.xrtcQuasatorWo2Data.Name = "xrtcQuasatorWo2Data"
        Me.xrtcQuasatorWo2Data.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo2Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo2Data.Weight = 0.282610011246081R
        '
        'xrtcQuasatorWo3Data
        '
        Me.xrtcQuasatorWo3Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO3]")})
        Me.xrtcQuasatorWo3Data.Name = "xrtcQuasatorWo3Data"
        Me.xrtcQuasatorWo3Data.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo3Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo3Data.Weight = 0.259049385008585R
        '
        'xrtcQuasatorWo4Data
        '
        Me.xrtcQuasatorWo4Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO4]")})
        Me.xrtcQuasatorWo4Data.Name = "xrtcQuasatorWo4Data"
        Me.xrtcQuasatorWo4Data.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo4Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo4Data.Weight = 0.282610240590484R
        '
        'xrtcQuasatorWo5Data
        '
        Me.xrtcQuasatorWo5Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO5]")})
        Me.xrtcQuasatorWo5Data.Name = "xrtcQuasatorWo5Data"
        Me.xrtcQuasatorWo5Data.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo5Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo5Data.Weight = 0.28260987365245R
        '
        'xrtcQuasatorWo6Data
        '
        Me.xrtcQuasatorWo6Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO6]")})
        Me.xrtcQuasatorWo6Data.Name = "xrtcQuasatorWo6Data"
        Me.xrtcQuasatorWo6Data.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo6Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo6Data.Weight = 0.282610240590505R
        '
        'xrtcQuasatorOrtsnameData
        '
        Me.xrtcQuasatorOrtsnameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORTSNAME]")})
        Me.xrtcQuasatorOrtsnameData.Name = "xrtcQuasatorOrtsnameData"
        Me.xrtcQuasatorOrtsnameData.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorOrtsnameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorOrtsnameData.Weight = 0.818306772297577R
        '
        'xrtcQuasatorFlächeData
        '
        Me.xrtcQuasatorFlächeData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HEKTAR]")})
        Me.xrtcQuasatorFlächeData.Name = "xrtcQuasatorFlächeData"
        Me.xrtcQuasatorFlächeData.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorFlächeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcQuasatorFlächeData, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.000}"
        Me.xrtcQuasatorFlächeData.Weight = 0.270536868722107R
        '
        'rhTQuasator
        '
        Me.rhTQuasator.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlQuasatorverzeichnis})
        Me.rhTQuasator.HeightF = 58.0!
        Me.rhTQuasator.KeepTogether = True
        Me.rhTQuasator.Name = "rhTQuasator"
        '
        'xrlQuasatorverzeichnis
        '
        Me.xrlQuasatorverzeichnis.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlQuasatorverzeichnis.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 20.99997!)
        Me.xrlQuasatorverzeichnis.Name = "xrlQuasatorverzeichnis"
        Me.xrlQuasatorverzeichnis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlQuasatorverzeichnis.SizeF = New System.Drawing.SizeF(143.6892!, 23.0!)
        Me.xrlQuasatorverzeichnis.StylePriority.UseFont = False
        Me.xrlQuasatorverzeichnis.Text = "Quasatorverzeichnis"
        '
        'rfTQuasator
        '
        Me.rfTQuasator.HeightF = 26.04167!
        Me.rfTQuasator.Name = "rfTQuasator"
        '
        'ghTQuasator
        '
        Me.ghTQuasator.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtQuasator})
        Me.ghTQuasator.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghTQuasator.HeightF = 25.0!
        Me.ghTQuasator.Name = "ghTQuasator"
        Me.ghTQuasator.RepeatEveryPage = True
        '
        'xrtQuasator
        '
        Me.xrtQuasator.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.xrtQuasator.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtQuasator.Name = "xrtQuasator"
        Me.xrtQuasator.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtQuasator.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrQuasator})
        Me.xrtQuasator.SizeF = New System.Drawing.SizeF(998.9999!, 25.0!)
        Me.xrtQuasator.StylePriority.UseBorders = False
        Me.xrtQuasator.StylePriority.UsePadding = False
        '
        'xrtrQuasator
        '
        Me.xrtrQuasator.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcQuasatorId, Me.xrtcQuasatorWo1, Me.xrtcQuasatorWo2, Me.xrtcQuasatorWo3, Me.xrtcQuasatorWo4, Me.xrtcQuasatorWo5, Me.xrtcQuasatorWo6, Me.xrtcQuasatorOrtsname, Me.xrtcQuasatorFläche})
        Me.xrtrQuasator.Name = "xrtrQuasator"
        Me.xrtrQuasator.Weight = 1.0R
        '
        'xrtcQuasatorId
        '
        Me.xrtcQuasatorId.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorId.Name = "xrtcQuasatorId"
        Me.xrtcQuasatorId.StylePriority.UseFont = False
        Me.xrtcQuasatorId.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorId.Text = "WNr."
        Me.xrtcQuasatorId.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorId.Weight = 0.440373715749403R
        '
        'xrtcQuasatorWo1
        '
        Me.xrtcQuasatorWo1.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorWo1.Name = "xrtcQuasatorWo1"
        Me.xrtcQuasatorWo1.StylePriority.UseFont = False
        Me.xrtcQuasatorWo1.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo1.Text = "WO1"
        Me.xrtcQuasatorWo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo1.Weight = 1.12990499285898R
        '
        'xrtcQuasatorWo2
        '
        Me.xrtcQuasatorWo2.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorWo2.Name = "xrtcQuasatorWo2"
        Me.xrtcQuasatorWo2.StylePriority.UseFont = False
        Me.xrtcQuasatorWo2.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo2.Text = "WO2"
        Me.xrtcQuasatorWo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo2.Weight = 0.845047011052602R
        '
        'xrtcQuasatorWo3
        '
        Me.xrtcQuasatorWo3.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorWo3.Name = "xrtcQuasatorWo3"
        Me.xrtcQuasatorWo3.StylePriority.UseFont = False
        Me.xrtcQuasatorWo3.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo3.Text = "WO3"
        Me.xrtcQuasatorWo3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo3.Weight = 0.774597244354693R
        '
        'xrtcQuasatorWo4
        '
        Me.xrtcQuasatorWo4.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorWo4.Name = "xrtcQuasatorWo4"
        Me.xrtcQuasatorWo4.StylePriority.UseFont = False
        Me.xrtcQuasatorWo4.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo4.Text = "WO4"
        Me.xrtcQuasatorWo4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo4.Weight = 0.845047026096423R
        '
        'xrtcQuasatorWo5
        '
        Me.xrtcQuasatorWo5.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorWo5.Name = "xrtcQuasatorWo5"
        Me.xrtcQuasatorWo5.StylePriority.UseFont = False
        Me.xrtcQuasatorWo5.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo5.Text = "WO5"
        Me.xrtcQuasatorWo5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo5.Weight = 0.845046984869529R
        '
        'xrtcQuasatorWo6
        '
        Me.xrtcQuasatorWo6.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorWo6.Name = "xrtcQuasatorWo6"
        Me.xrtcQuasatorWo6.StylePriority.UseFont = False
        Me.xrtcQuasatorWo6.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorWo6.Text = "WO6"
        Me.xrtcQuasatorWo6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorWo6.Weight = 0.845047005386305R
        '
        'xrtcQuasatorOrtsname
        '
        Me.xrtcQuasatorOrtsname.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorOrtsname.Name = "xrtcQuasatorOrtsname"
        Me.xrtcQuasatorOrtsname.StylePriority.UseFont = False
        Me.xrtcQuasatorOrtsname.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorOrtsname.Text = "Ortsname"
        Me.xrtcQuasatorOrtsname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorOrtsname.Weight = 2.44690982774194R
        '
        'xrtcQuasatorFläche
        '
        Me.xrtcQuasatorFläche.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorFläche.Name = "xrtcQuasatorFläche"
        Me.xrtcQuasatorFläche.StylePriority.UseFont = False
        Me.xrtcQuasatorFläche.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorFläche.Text = "Fläche"
        Me.xrtcQuasatorFläche.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcQuasatorFläche.Weight = 0.80889746867477R
        '
        'gfTQuasator
        '
        Me.gfTQuasator.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtQuasatorSum})
        Me.gfTQuasator.GroupUnion = DevExpress.XtraReports.UI.GroupFooterUnion.WithLastDetail
        Me.gfTQuasator.HeightF = 25.0!
        Me.gfTQuasator.Name = "gfTQuasator"
        '
        'xrtQuasatorSum
        '
        Me.xrtQuasatorSum.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrtQuasatorSum.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtQuasatorSum.Name = "xrtQuasatorSum"
        Me.xrtQuasatorSum.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtQuasatorSum.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrQuasatorSum})
        Me.xrtQuasatorSum.SizeF = New System.Drawing.SizeF(999.0!, 25.0!)
        Me.xrtQuasatorSum.StylePriority.UseBorders = False
        Me.xrtQuasatorSum.StylePriority.UsePadding = False
        '
        'xrtrQuasatorSum
        '
        Me.xrtrQuasatorSum.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcQuasatorBlank, Me.xrtcQuasatorGesamtfläche, Me.xrtcQuasatorSumFläche})
        Me.xrtrQuasatorSum.Name = "xrtrQuasatorSum"
        Me.xrtrQuasatorSum.Weight = 1.0R
        '
        'xrtcQuasatorBlank
        '
        Me.xrtcQuasatorBlank.Name = "xrtcQuasatorBlank"
        Me.xrtcQuasatorBlank.Weight = 5.72506417083886R
        '
        'xrtcQuasatorGesamtfläche
        '
        Me.xrtcQuasatorGesamtfläche.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorGesamtfläche.Name = "xrtcQuasatorGesamtfläche"
        Me.xrtcQuasatorGesamtfläche.StylePriority.UseFont = False
        Me.xrtcQuasatorGesamtfläche.StylePriority.UseTextAlignment = False
        Me.xrtcQuasatorGesamtfläche.Text = "Gesamtfläche"
        Me.xrtcQuasatorGesamtfläche.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcQuasatorGesamtfläche.Weight = 2.44686138220077R
        '
        'xrtcQuasatorSumFläche
        '
        Me.xrtcQuasatorSumFläche.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "sumSum([HEKTAR])")})
        Me.xrtcQuasatorSumFläche.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtcQuasatorSumFläche.Name = "xrtcQuasatorSumFläche"
        Me.xrtcQuasatorSumFläche.StylePriority.UseFont = False
        Me.xrtcQuasatorSumFläche.StylePriority.UseTextAlignment = False
        xrSummary5.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        CType(Me.xrtcQuasatorSumFläche, DevExpress.XtraReports.UI.XRLabel).Summary = xrSummary5
        Me.xrtcQuasatorSumFläche.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        CType(Me.xrtcQuasatorSumFläche, DevExpress.XtraReports.UI.XRLabel).TextFormatString = "{0:#0.000}"
        Me.xrtcQuasatorSumFläche.Weight = 0.808946028991616R
        '
        'pIDs_Kopf
        '
        Me.pIDs_Kopf.Name = "pIDs_Kopf"
        Me.pIDs_Kopf.Visible = False
        '
        'pID_AdrMandant
        '
        Me.pID_AdrMandant.Name = "pID_AdrMandant"
        Me.pID_AdrMandant.Type = GetType(Integer)
        Me.pID_AdrMandant.ValueInfo = "0"
        Me.pID_AdrMandant.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Enabled = False
        Me.pID_ACL.Name = "pID_ACL"
        Me.pID_ACL.Type = GetType(Integer)
        Me.pID_ACL.ValueInfo = "0"
        Me.pID_ACL.Visible = False
        '
        'pID_USERS
        '
        Me.pID_USERS.Description = "pID_USERS"
        Me.pID_USERS.Enabled = False
        Me.pID_USERS.Name = "pID_USERS"
        Me.pID_USERS.Type = GetType(Integer)
        Me.pID_USERS.ValueInfo = "0"
        Me.pID_USERS.Visible = False
        '
        'R_WPV01
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.BottomMargin, Me.dbWPVKopf, Me.TopMargin, Me.drbWPVPlan, Me.drbWPVNachweis, Me.drbTGemarkung, Me.drbTQuasator})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_WPV_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!)
        Me.Landscape = True
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 51.0!, 72.0!, 100.0!)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pIDs_Kopf, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pIDs_Kopf, Me.pID_ACL, Me.pID_USERS, Me.pID_AdrMandant})
        Me.Version = "22.1"
        CType(Me.xrtPlanData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtPlan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtNachweisData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtNachweis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtNachweisSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemarkungData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemarkung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemarkungSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtQuasatorData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtQuasator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtQuasatorSum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
