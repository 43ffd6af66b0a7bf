Imports System.Drawing
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI

Partial Class R_HAB
	Inherits DevExpress.XtraReports.UI.XtraReport

	''' <summary>
	''' Required method for Designer support - do not modify
	''' the contents of this method with the code editor.
	''' </summary>
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
        components = New ComponentModel.Container
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(R_HAB))
        Dim CustomStringConnectionParameters1 As CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter1 As QueryParameter = New QueryParameter()
        Dim StoredProcQuery2 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter2 As QueryParameter = New QueryParameter()
        Dim StoredProcQuery3 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter3 As QueryParameter = New QueryParameter()
        Dim StoredProcQuery4 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter4 As QueryParameter = New QueryParameter()
        Dim StoredProcQuery5 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter5 As QueryParameter = New QueryParameter()
        Dim StoredProcQuery6 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter6 As QueryParameter = New QueryParameter()
        Dim StoredProcQuery7 As StoredProcQuery = New StoredProcQuery()
        Dim QueryParameter7 As QueryParameter = New QueryParameter()
        Dim QueryParameter8 As QueryParameter = New QueryParameter()
        Dim MasterDetailInfo1 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo1 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo2 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo2 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo3 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo3 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo4 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo4 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo5 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo5 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo6 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo6 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo7 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo7 As RelationColumnInfo = New RelationColumnInfo()
        Dim MasterDetailInfo8 As MasterDetailInfo = New MasterDetailInfo()
        Dim RelationColumnInfo8 As RelationColumnInfo = New RelationColumnInfo()
        Dim XrSummary1 As XRSummary = New XRSummary()
        Dim XrSummary2 As XRSummary = New XRSummary()
        Dim XrSummary3 As XRSummary = New XRSummary()
        dbHAB = New DetailBand()
        xrlKopf = New XRLabel()
        xrlHABName = New XRLabel()
        xrlDatumDU = New XRLabel()
        xrlDatumHAB = New XRLabel()
        xrlNummerData = New XRLabel()
        xrlMatchData = New XRLabel()
        xrlKurzbData = New XRLabel()
        xrlForstwirtschaftsjahr = New XRLabel()
        xrlAnredeData = New XRLabel()
        xrlBemerkung = New XRLabel()
        xrlBemerkungData = New XRLabel()
        TopMargin = New TopMarginBand()
        XrPictureBox1 = New XRPictureBox()
        XrLine2 = New XRLine()
        XrLabel1 = New XRLabel()
        xrlIxriraAdresse = New XRLabel()
        xrlDate = New XRLabel()
        xrpiDate = New XRPageInfo()
        xrlTitle = New XRLabel()
        XrLine1 = New XRLine()
        xrpbWinForstLogo = New XRPictureBox()
        BottomMargin = New BottomMarginBand()
        xrpiSeiteNummer = New XRPageInfo()
        xrpbIxriraLogo = New XRPictureBox()
        drbLos = New DetailReportBand()
        Detail = New DetailBand()
        xrlADR_WBdata = New XRLabel()
        xrlADR_WB = New XRLabel()
        xrlLos = New XRLabel()
        xrlLosdatum = New XRLabel()
        xrlLosdatumData = New XRLabel()
        xrlLosnummerData = New XRLabel()
        xrlLosnummer = New XRLabel()
        ReportHeader = New ReportHeaderBand()
        drbHAB = New DetailReportBand()
        Detail1 = New DetailBand()
        xrtAnspData = New XRTable()
        xrtHabdaten = New XRTableRow()
        xrtcNummerData = New XRTableCell()
        xrtcPolterData = New XRTableCell()
        xrtcHolzartData = New XRTableCell()
        xrtcTelefonData = New XRTableCell()
        xrtcTelefaxData = New XRTableCell()
        xrtcEmailData = New XRTableCell()
        xrtcBemerkData = New XRTableCell()
        xrtcStandartData = New XRTableCell()
        ReportHeader1 = New ReportHeaderBand()
        xrlHabdaten = New XRLabel()
        ghAllCaption = New GroupHeaderBand()
        xrtAnsp = New XRTable()
        xrtHabdatenCaption = New XRTableRow()
        xrtcNummer = New XRTableCell()
        xrtcPolter = New XRTableCell()
        xrtcHolzart = New XRTableCell()
        xrtcSorte = New XRTableCell()
        xrtcGüte = New XRTableCell()
        xrtcSTKL = New XRTableCell()
        xrtcMenge = New XRTableCell()
        xrtcMengeneinheit = New XRTableCell()
        gfHab = New GroupFooterBand()
        sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(components)
        drbHABgroup = New DetailReportBand()
        Detail2 = New DetailBand()
        xrtHabdatenSummen = New XRTable()
        XrTableRow2 = New XRTableRow()
        XrTableCell11 = New XRTableCell()
        XrTableCell12 = New XRTableCell()
        XrTableCell13 = New XRTableCell()
        XrTableCell14 = New XRTableCell()
        XrTableCell15 = New XRTableCell()
        XrTableCell16 = New XRTableCell()
        ReportHeader2 = New ReportHeaderBand()
        xrlHabdaten_Summen = New XRLabel()
        ghHa = New GroupHeaderBand()
        ghSorte = New GroupHeaderBand()
        gfSorte = New GroupFooterBand()
        XrLine5 = New XRLine()
        XrLabel31 = New XRLabel()
        XrLabel33 = New XRLabel()
        gfHa = New GroupFooterBand()
        XrLabel4 = New XRLabel()
        XrLabel3 = New XRLabel()
        XrLine3 = New XRLine()
        XrLabel12 = New XRLabel()
        ghGKL = New GroupHeaderBand()
        gfGKL = New GroupFooterBand()
        XrLabel5 = New XRLabel()
        XrLine4 = New XRLine()
        XrLabel10 = New XRLabel()
        XrLabel6 = New XRLabel()
        XrLabel13 = New XRLabel()
        ghGroupCaption = New GroupHeaderBand()
        xrtHabdatenSummenCaption = New XRTable()
        XrTableRow1 = New XRTableRow()
        XrTableCell3 = New XRTableCell()
        XrTableCell4 = New XRTableCell()
        XrTableCell5 = New XRTableCell()
        XrTableCell6 = New XRTableCell()
        XrTableCell7 = New XRTableCell()
        XrTableCell8 = New XRTableCell()
        drbJALVEVIAIndustrie = New DetailReportBand()
        dbJALVEVIAInd = New DetailBand()
        xrtJALVEVIAInd = New XRTable()
        XrTableRow3 = New XRTableRow()
        XrTableCell9 = New XRTableCell()
        XrTableCell17 = New XRTableCell()
        XrTableCell18 = New XRTableCell()
        XrTableCell19 = New XRTableCell()
        XrTableCell2 = New XRTableCell()
        XrTableCell20 = New XRTableCell()
        ghJALVEVIAInd = New GroupHeaderBand()
        xrtJALVEVIAIndCaption = New XRTable()
        XrTableRow4 = New XRTableRow()
        XrTableCell1 = New XRTableCell()
        XrTableCell21 = New XRTableCell()
        XrTableCell22 = New XRTableCell()
        XrTableCell23 = New XRTableCell()
        XrTableCell24 = New XRTableCell()
        XrTableCell25 = New XRTableCell()
        rhJALVEVIAInd = New ReportHeaderBand()
        xrlJALVEVIAIndustrie = New XRLabel()
        gfJALVEVIAInd = New GroupFooterBand()
        drbJALVEVIAEspro = New DetailReportBand()
        dbJALVEVIAEspro = New DetailBand()
        xrtJALVEVIAEspro = New XRTable()
        XrTableRow6 = New XRTableRow()
        XrTableCell31 = New XRTableCell()
        XrTableCell32 = New XRTableCell()
        XrTableCell33 = New XRTableCell()
        XrTableCell34 = New XRTableCell()
        XrTableCell35 = New XRTableCell()
        rhJALVEVIAEspro = New ReportHeaderBand()
        xrlJALVEVIAEspro = New XRLabel()
        ghJALVEVIAEspro = New GroupHeaderBand()
        xrtJALVEVIAEsproCaption = New XRTable()
        XrTableRow5 = New XRTableRow()
        XrTableCell10 = New XRTableCell()
        XrTableCell26 = New XRTableCell()
        XrTableCell27 = New XRTableCell()
        XrTableCell28 = New XRTableCell()
        XrTableCell29 = New XRTableCell()
        gfJALVEVIAEspro = New GroupFooterBand()
        pIDs_Kopf = New DevExpress.XtraReports.Parameters.Parameter()
        pID_AdrMandant = New Parameter()
        pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(xrtAnspData, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtAnsp, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtHabdatenSummen, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtHabdatenSummenCaption, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtJALVEVIAInd, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtJALVEVIAIndCaption, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtJALVEVIAEspro, ComponentModel.ISupportInitialize).BeginInit()
        CType(xrtJALVEVIAEsproCaption, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, ComponentModel.ISupportInitialize).BeginInit()
        ' 
        ' dbHAB
        ' 
        dbHAB.BackColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        dbHAB.BorderColor = Color.White
        dbHAB.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        dbHAB.Controls.AddRange(New XRControl() {xrlKopf, xrlHABName, xrlDatumDU, xrlDatumHAB, xrlNummerData, xrlMatchData, xrlKurzbData, xrlForstwirtschaftsjahr, xrlAnredeData, xrlBemerkung, xrlBemerkungData})
        dbHAB.HeightF = 135.7084F
        dbHAB.Name = "dbHAB"
        dbHAB.Padding = New PaddingInfo(0F, 0F, 0F, 0F, 100F)
        dbHAB.PageBreak = PageBreak.BeforeBand
        dbHAB.StylePriority.UseBackColor = False
        dbHAB.StylePriority.UseBorderColor = False
        dbHAB.StylePriority.UseBorders = False
        dbHAB.StylePriority.UseTextAlignment = False
        dbHAB.TextAlignment = TextAlignment.TopLeft
        ' 
        ' xrlKopf
        ' 
        xrlKopf.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlKopf.LocationFloat = New DevExpress.Utils.PointFloat(425F, 10.00001F)
        xrlKopf.Name = "xrlKopf"
        xrlKopf.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlKopf.SizeF = New SizeF(145F, 23F)
        xrlKopf.StylePriority.UseFont = False
        xrlKopf.StylePriority.UseTextAlignment = False
        xrlKopf.Text = "Habkopf"
        xrlKopf.TextAlignment = TextAlignment.TopCenter
        ' 
        ' xrlHABName
        ' 
        xrlHABName.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlHABName.LocationFloat = New DevExpress.Utils.PointFloat(47.91646F, 50.93753F)
        xrlHABName.Name = "xrlHABName"
        xrlHABName.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlHABName.SizeF = New SizeF(162.9996F, 23F)
        xrlHABName.StylePriority.UseBackColor = False
        xrlHABName.Text = "HAB-Name"
        ' 
        ' xrlDatumDU
        ' 
        xrlDatumDU.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlDatumDU.LocationFloat = New DevExpress.Utils.PointFloat(47.91646F, 73.93755F)
        xrlDatumDU.Name = "xrlDatumDU"
        xrlDatumDU.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlDatumDU.SizeF = New SizeF(162.9996F, 23F)
        xrlDatumDU.StylePriority.UseBackColor = False
        xrlDatumDU.Text = "DÜ-Datum"
        ' 
        ' xrlDatumHAB
        ' 
        xrlDatumHAB.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlDatumHAB.LocationFloat = New DevExpress.Utils.PointFloat(495.8328F, 45.16668F)
        xrlDatumHAB.Name = "xrlDatumHAB"
        xrlDatumHAB.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlDatumHAB.SizeF = New SizeF(162.9996F, 23F)
        xrlDatumHAB.StylePriority.UseBackColor = False
        xrlDatumHAB.Text = "HAB-Datum"
        ' 
        ' xrlNummerData
        ' 
        xrlNummerData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        xrlNummerData.LocationFloat = New DevExpress.Utils.PointFloat(210.9163F, 50.93753F)
        xrlNummerData.Name = "xrlNummerData"
        xrlNummerData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlNummerData.SizeF = New SizeF(236.9999F, 23F)
        xrlNummerData.TextAlignment = TextAlignment.TopLeft
        ' 
        ' xrlMatchData
        ' 
        xrlMatchData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[DATUM_DU]")})
        xrlMatchData.LocationFloat = New DevExpress.Utils.PointFloat(210.9163F, 73.93755F)
        xrlMatchData.Name = "xrlMatchData"
        xrlMatchData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlMatchData.SizeF = New SizeF(236.9999F, 23F)
        ' 
        ' xrlKurzbData
        ' 
        xrlKurzbData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[DATUM_HAB]")})
        xrlKurzbData.LocationFloat = New DevExpress.Utils.PointFloat(658.8326F, 45.16668F)
        xrlKurzbData.Name = "xrlKurzbData"
        xrlKurzbData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlKurzbData.SizeF = New SizeF(236.9999F, 23F)
        ' 
        ' xrlForstwirtschaftsjahr
        ' 
        xrlForstwirtschaftsjahr.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlForstwirtschaftsjahr.LocationFloat = New DevExpress.Utils.PointFloat(495.8336F, 68.25005F)
        xrlForstwirtschaftsjahr.Name = "xrlForstwirtschaftsjahr"
        xrlForstwirtschaftsjahr.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlForstwirtschaftsjahr.SizeF = New SizeF(162.9996F, 23F)
        xrlForstwirtschaftsjahr.StylePriority.UseBackColor = False
        xrlForstwirtschaftsjahr.Text = "Forstwirtschaftsjahr"
        ' 
        ' xrlAnredeData
        ' 
        xrlAnredeData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_FWJKURZ]")})
        xrlAnredeData.LocationFloat = New DevExpress.Utils.PointFloat(658.8333F, 68.25005F)
        xrlAnredeData.Name = "xrlAnredeData"
        xrlAnredeData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlAnredeData.SizeF = New SizeF(236.9999F, 23F)
        ' 
        ' xrlBemerkung
        ' 
        xrlBemerkung.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlBemerkung.LocationFloat = New DevExpress.Utils.PointFloat(495.8336F, 91.25004F)
        xrlBemerkung.Name = "xrlBemerkung"
        xrlBemerkung.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlBemerkung.SizeF = New SizeF(162.9996F, 23F)
        xrlBemerkung.StylePriority.UseBackColor = False
        xrlBemerkung.Text = "Bemerkung intern"
        ' 
        ' xrlBemerkungData
        ' 
        xrlBemerkungData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_INTERN]")})
        xrlBemerkungData.LocationFloat = New DevExpress.Utils.PointFloat(658.8333F, 91.25004F)
        xrlBemerkungData.Name = "xrlBemerkungData"
        xrlBemerkungData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlBemerkungData.SizeF = New SizeF(236.9999F, 23F)
        ' 
        ' TopMargin
        ' 
        TopMargin.Controls.AddRange(New XRControl() {XrPictureBox1, XrLine2, XrLabel1, xrlIxriraAdresse, xrlDate, xrpiDate})
        TopMargin.HeightF = 115.75F
        TopMargin.Name = "TopMargin"
        ' 
        ' XrPictureBox1
        ' 
        XrPictureBox1.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("XrPictureBox1.ImageSource"))
        XrPictureBox1.LocationFloat = New DevExpress.Utils.PointFloat(47.91646F, 0F)
        XrPictureBox1.Name = "XrPictureBox1"
        XrPictureBox1.SizeF = New SizeF(397.0836F, 72F)
        XrPictureBox1.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        ' 
        ' XrLine2
        ' 
        XrLine2.LineWidth = 3F
        XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(9.155273E-05F, 71.99999F)
        XrLine2.Name = "XrLine2"
        XrLine2.SizeF = New SizeF(999.9998F, 10.5F)
        ' 
        ' XrLabel1
        ' 
        XrLabel1.Font = New DevExpress.Drawing.DXFont("Arial", 18F, DevExpress.Drawing.DXFontStyle.Bold)
        XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(688.0018F, 10.00001F)
        XrLabel1.Name = "XrLabel1"
        XrLabel1.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel1.SizeF = New SizeF(134.3749F, 33.41667F)
        XrLabel1.StylePriority.UseFont = False
        XrLabel1.Text = "Holzlistenausdruck"
        ' 
        ' xrlIxriraAdresse
        ' 
        xrlIxriraAdresse.Font = New DevExpress.Drawing.DXFont("Arial", 8.25F, DevExpress.Drawing.DXFontStyle.Italic)
        xrlIxriraAdresse.LocationFloat = New DevExpress.Utils.PointFloat(10.0001F, 82.5F)
        xrlIxriraAdresse.Name = "xrlIxriraAdresse"
        xrlIxriraAdresse.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlIxriraAdresse.SizeF = New SizeF(349.3747F, 33.25001F)
        xrlIxriraAdresse.StylePriority.UseFont = False
        xrlIxriraAdresse.Text = "Musterweg 1, A-1000 Musterstadt  00000                                          " & Global.Microsoft.VisualBasic.ChrW(10) & "Tel.: +43 (1) 000000" &
    " - 100 od. 101  E-Mail: office@firma.example   "
        ' 
        ' xrlDate
        ' 
        xrlDate.Font = New DevExpress.Drawing.DXFont("Arial", 8.25F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(886.1249F, 82.5F)
        xrlDate.Name = "xrlDate"
        xrlDate.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlDate.SizeF = New SizeF(39.91693F, 23F)
        xrlDate.StylePriority.UseFont = False
        xrlDate.Text = "Date"
        ' 
        ' xrpiDate
        ' 
        xrpiDate.Font = New DevExpress.Drawing.DXFont("Arial", 8.25F)
        xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(926.0417F, 82.5F)
        xrpiDate.Name = "xrpiDate"
        xrpiDate.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrpiDate.PageInfo = PageInfo.DateTime
        xrpiDate.SizeF = New SizeF(63.95825F, 23F)
        xrpiDate.StylePriority.UseFont = False
        xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        ' 
        ' xrlTitle
        ' 
        xrlTitle.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
        xrlTitle.Name = "xrlTitle"
        xrlTitle.SizeF = New SizeF(100F, 23F)
        ' 
        ' XrLine1
        ' 
        XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
        XrLine1.Name = "XrLine1"
        XrLine1.SizeF = New SizeF(100F, 23F)
        ' 
        ' xrpbWinForstLogo
        ' 
        xrpbWinForstLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbWinForstLogo.ImageSource"))
        xrpbWinForstLogo.LocationFloat = New DevExpress.Utils.PointFloat(47.91637F, 18F)
        xrpbWinForstLogo.Name = "xrpbWinForstLogo"
        xrpbWinForstLogo.SizeF = New SizeF(397.0836F, 72F)
        xrpbWinForstLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        ' 
        ' BottomMargin
        ' 
        BottomMargin.Controls.AddRange(New XRControl() {xrpiSeiteNummer, xrpbIxriraLogo})
        BottomMargin.HeightF = 65.625F
        BottomMargin.Name = "BottomMargin"
        BottomMargin.Padding = New PaddingInfo(0F, 0F, 0F, 0F, 100F)
        BottomMargin.TextAlignment = TextAlignment.TopLeft
        ' 
        ' xrpiSeiteNummer
        ' 
        xrpiSeiteNummer.Font = New DevExpress.Drawing.DXFont("Arial", 8.25F)
        xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(926.0417F, 9.999974F)
        xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        xrpiSeiteNummer.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrpiSeiteNummer.PageInfo = PageInfo.Number
        xrpiSeiteNummer.SizeF = New SizeF(63.95825F, 23F)
        xrpiSeiteNummer.StylePriority.UseFont = False
        xrpiSeiteNummer.TextFormatString = "Seite {0}"
        ' 
        ' xrpbIxriraLogo
        ' 
        xrpbIxriraLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbIxriraLogo.ImageSource"))
        xrpbIxriraLogo.LocationFloat = New DevExpress.Utils.PointFloat(392.0904F, 9.999974F)
        xrpbIxriraLogo.Name = "xrpbIxriraLogo"
        xrpbIxriraLogo.SizeF = New SizeF(217.7084F, 47.66667F)
        xrpbIxriraLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        ' 
        ' drbLos
        ' 
        drbLos.Bands.AddRange(New Band() {Detail, ReportHeader, drbHAB, drbHABgroup})
        drbLos.DataMember = "cust_wfp_REP_HAB_KOPF_SEL.cust_wfp_REP_HAB_KOPF_SELcust_wfp_REP_HAB_LOS_KOPF_SEL"
        drbLos.DataSource = sdsReport
        drbLos.Level = 0
        drbLos.Name = "drbLos"
        drbLos.ReportPrintOptions.PrintOnEmptyDataSource = False
        ' 
        ' Detail
        ' 
        Detail.Controls.AddRange(New XRControl() {xrlADR_WBdata, xrlADR_WB, xrlLos, xrlLosdatum, xrlLosdatumData, xrlLosnummerData, xrlLosnummer})
        Detail.Expanded = False
        Detail.HeightF = 109.875F
        Detail.Name = "Detail"
        ' 
        ' xrlADR_WBdata
        ' 
        xrlADR_WBdata.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[ADR_KURZ]")})
        xrlADR_WBdata.LocationFloat = New DevExpress.Utils.PointFloat(658.8333F, 49.70837F)
        xrlADR_WBdata.Name = "xrlADR_WBdata"
        xrlADR_WBdata.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlADR_WBdata.SizeF = New SizeF(320.3333F, 23F)
        ' 
        ' xrlADR_WB
        ' 
        xrlADR_WB.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlADR_WB.LocationFloat = New DevExpress.Utils.PointFloat(495.8336F, 49.70837F)
        xrlADR_WB.Name = "xrlADR_WB"
        xrlADR_WB.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlADR_WB.SizeF = New SizeF(162.9996F, 23F)
        xrlADR_WB.StylePriority.UseBackColor = False
        xrlADR_WB.Text = "Waldbesitzer"
        ' 
        ' xrlLos
        ' 
        xrlLos.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlLos.LocationFloat = New DevExpress.Utils.PointFloat(425F, 0F)
        xrlLos.Name = "xrlLos"
        xrlLos.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlLos.SizeF = New SizeF(145F, 23F)
        xrlLos.StylePriority.UseFont = False
        xrlLos.StylePriority.UseTextAlignment = False
        xrlLos.Text = "Loskopf"
        xrlLos.TextAlignment = TextAlignment.TopCenter
        ' 
        ' xrlLosdatum
        ' 
        xrlLosdatum.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlLosdatum.LocationFloat = New DevExpress.Utils.PointFloat(47.91646F, 72.70838F)
        xrlLosdatum.Name = "xrlLosdatum"
        xrlLosdatum.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlLosdatum.SizeF = New SizeF(162.9996F, 23F)
        xrlLosdatum.StylePriority.UseBackColor = False
        xrlLosdatum.Text = "Losdatum"
        ' 
        ' xrlLosdatumData
        ' 
        xrlLosdatumData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[DATUM_LOS]")})
        xrlLosdatumData.LocationFloat = New DevExpress.Utils.PointFloat(210.916F, 72.70838F)
        xrlLosdatumData.Name = "xrlLosdatumData"
        xrlLosdatumData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlLosdatumData.SizeF = New SizeF(236.9999F, 23F)
        ' 
        ' xrlLosnummerData
        ' 
        xrlLosnummerData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[LOSNR]")})
        xrlLosnummerData.LocationFloat = New DevExpress.Utils.PointFloat(210.916F, 49.70836F)
        xrlLosnummerData.Name = "xrlLosnummerData"
        xrlLosnummerData.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlLosnummerData.SizeF = New SizeF(236.9999F, 23F)
        xrlLosnummerData.TextAlignment = TextAlignment.TopLeft
        ' 
        ' xrlLosnummer
        ' 
        xrlLosnummer.BackColor = Color.FromArgb(CByte(212), CByte(212), CByte(212))
        xrlLosnummer.LocationFloat = New DevExpress.Utils.PointFloat(47.91646F, 49.70837F)
        xrlLosnummer.Name = "xrlLosnummer"
        xrlLosnummer.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlLosnummer.SizeF = New SizeF(162.9996F, 23F)
        xrlLosnummer.StylePriority.UseBackColor = False
        xrlLosnummer.Text = "Losnummer"
        ' 
        ' ReportHeader
        ' 
        ReportHeader.HeightF = 0F
        ReportHeader.Name = "ReportHeader"
        ' 
        ' drbHAB
        ' 
        drbHAB.Bands.AddRange(New Band() {Detail1, ReportHeader1, ghAllCaption, gfHab})
        drbHAB.DataMember = "cust_wfp_REP_HAB_KOPF_SEL.cust_wfp_REP_HAB_KOPF_SELcust_wfp_REP_HAB_LOS_KOPF_SEL.cust_wfp_REP_HAB_LOS_KOPF_SELcust_wfp_REP_HAB" &
    "_SEL"
        drbHAB.DataSource = sdsReport
        drbHAB.Expanded = False
        drbHAB.Level = 1
        drbHAB.Name = "drbHAB"
        drbHAB.ReportPrintOptions.PrintOnEmptyDataSource = False
        ' 
        ' Detail1
        ' 
        Detail1.Controls.AddRange(New XRControl() {xrtAnspData})
        Detail1.HeightF = 25F
        Detail1.Name = "Detail1"
        ' 
        ' xrtAnspData
        ' 
        xrtAnspData.BackColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        xrtAnspData.BorderColor = Color.White
        xrtAnspData.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtAnspData.LocationFloat = New DevExpress.Utils.PointFloat(0.0001430511F, 0F)
        xrtAnspData.Name = "xrtAnspData"
        xrtAnspData.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtAnspData.Rows.AddRange(New XRTableRow() {xrtHabdaten})
        xrtAnspData.SizeF = New SizeF(1000F, 25F)
        xrtAnspData.StylePriority.UseBackColor = False
        xrtAnspData.StylePriority.UseBorderColor = False
        xrtAnspData.StylePriority.UseBorders = False
        xrtAnspData.StylePriority.UsePadding = False
        xrtAnspData.StylePriority.UseTextAlignment = False
        xrtAnspData.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' xrtHabdaten
        ' 
        xrtHabdaten.Cells.AddRange(New XRTableCell() {xrtcNummerData, xrtcPolterData, xrtcHolzartData, xrtcTelefonData, xrtcTelefaxData, xrtcEmailData, xrtcBemerkData, xrtcStandartData})
        xrtHabdaten.Name = "xrtHabdaten"
        xrtHabdaten.Weight = 1R
        ' 
        ' xrtcNummerData
        ' 
        xrtcNummerData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        xrtcNummerData.Name = "xrtcNummerData"
        xrtcNummerData.Weight = 0.5711244115607528R
        ' 
        ' xrtcPolterData
        ' 
        xrtcPolterData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[POLTER_NUMMER]")})
        xrtcPolterData.Name = "xrtcPolterData"
        xrtcPolterData.TextAlignment = TextAlignment.MiddleLeft
        xrtcPolterData.Weight = 0.2528350497643912R
        ' 
        ' xrtcHolzartData
        ' 
        xrtcHolzartData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZSORTE_KURZ]")})
        xrtcHolzartData.Name = "xrtcHolzartData"
        xrtcHolzartData.Weight = 0.3523113040607307R
        ' 
        ' xrtcTelefonData
        ' 
        xrtcTelefonData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZART_KURZ]")})
        xrtcTelefonData.Name = "xrtcTelefonData"
        xrtcTelefonData.Weight = 0.35231138489137326R
        ' 
        ' xrtcTelefaxData
        ' 
        xrtcTelefaxData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_GKL_KURZ]")})
        xrtcTelefaxData.Name = "xrtcTelefaxData"
        xrtcTelefaxData.Weight = 0.35231121320199077R
        ' 
        ' xrtcEmailData
        ' 
        xrtcEmailData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_STKL_KURZ]")})
        xrtcEmailData.Name = "xrtcEmailData"
        xrtcEmailData.Weight = 0.43866245906656914R
        ' 
        ' xrtcBemerkData
        ' 
        xrtcBemerkData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[MENGE]")})
        xrtcBemerkData.Multiline = True
        xrtcBemerkData.Name = "xrtcBemerkData"
        xrtcBemerkData.StylePriority.UseTextAlignment = False
        xrtcBemerkData.TextAlignment = TextAlignment.MiddleRight
        xrtcBemerkData.Weight = 0.26596068563741426R
        ' 
        ' xrtcStandartData
        ' 
        xrtcStandartData.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_ME_KURZ]")})
        xrtcStandartData.Name = "xrtcStandartData"
        xrtcStandartData.Weight = 0.4144837716033399R
        ' 
        ' ReportHeader1
        ' 
        ReportHeader1.Controls.AddRange(New XRControl() {xrlHabdaten})
        ReportHeader1.Expanded = False
        ReportHeader1.HeightF = 50F
        ReportHeader1.Name = "ReportHeader1"
        ' 
        ' xrlHabdaten
        ' 
        xrlHabdaten.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlHabdaten.LocationFloat = New DevExpress.Utils.PointFloat(430.2081F, 9.999974F)
        xrlHabdaten.Name = "xrlHabdaten"
        xrlHabdaten.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlHabdaten.SizeF = New SizeF(145F, 23F)
        xrlHabdaten.StylePriority.UseFont = False
        xrlHabdaten.StylePriority.UseTextAlignment = False
        xrlHabdaten.Text = "Habdaten"
        xrlHabdaten.TextAlignment = TextAlignment.TopCenter
        ' 
        ' ghAllCaption
        ' 
        ghAllCaption.Controls.AddRange(New XRControl() {xrtAnsp})
        ghAllCaption.HeightF = 25F
        ghAllCaption.KeepTogether = True
        ghAllCaption.Name = "ghAllCaption"
        ghAllCaption.RepeatEveryPage = True
        ' 
        ' xrtAnsp
        ' 
        xrtAnsp.BackColor = Color.FromArgb(CByte(255), CByte(167), CByte(73))
        xrtAnsp.BorderColor = Color.White
        xrtAnsp.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtAnsp.ForeColor = Color.White
        xrtAnsp.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
        xrtAnsp.Name = "xrtAnsp"
        xrtAnsp.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtAnsp.Rows.AddRange(New XRTableRow() {xrtHabdatenCaption})
        xrtAnsp.SizeF = New SizeF(1000F, 25F)
        xrtAnsp.StylePriority.UseBackColor = False
        xrtAnsp.StylePriority.UseBorderColor = False
        xrtAnsp.StylePriority.UseBorders = False
        xrtAnsp.StylePriority.UseForeColor = False
        xrtAnsp.StylePriority.UsePadding = False
        xrtAnsp.StylePriority.UseTextAlignment = False
        xrtAnsp.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' xrtHabdatenCaption
        ' 
        xrtHabdatenCaption.Cells.AddRange(New XRTableCell() {xrtcNummer, xrtcPolter, xrtcHolzart, xrtcSorte, xrtcGüte, xrtcSTKL, xrtcMenge, xrtcMengeneinheit})
        xrtHabdatenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrtHabdatenCaption.Name = "xrtHabdatenCaption"
        xrtHabdatenCaption.StylePriority.UseBackColor = False
        xrtHabdatenCaption.StylePriority.UseFont = False
        xrtHabdatenCaption.Weight = 1R
        ' 
        ' xrtcNummer
        ' 
        xrtcNummer.Name = "xrtcNummer"
        xrtcNummer.StylePriority.UseBackColor = False
        xrtcNummer.StylePriority.UseBorderColor = False
        xrtcNummer.Text = "Nummer"
        xrtcNummer.Weight = 0.4133749923706054R
        ' 
        ' xrtcPolter
        ' 
        xrtcPolter.Name = "xrtcPolter"
        xrtcPolter.StylePriority.UseBackColor = False
        xrtcPolter.StylePriority.UseBorderColor = False
        xrtcPolter.Text = "Polter"
        xrtcPolter.TextAlignment = TextAlignment.MiddleLeft
        xrtcPolter.Weight = 0.18299999237060544R
        ' 
        ' xrtcHolzart
        ' 
        xrtcHolzart.Name = "xrtcHolzart"
        xrtcHolzart.StylePriority.UseBackColor = False
        xrtcHolzart.StylePriority.UseBorderColor = False
        xrtcHolzart.Text = "Sorte"
        xrtcHolzart.Weight = 0.2550000076293946R
        ' 
        ' xrtcSorte
        ' 
        xrtcSorte.Name = "xrtcSorte"
        xrtcSorte.StylePriority.UseBackColor = False
        xrtcSorte.StylePriority.UseBorderColor = False
        xrtcSorte.Text = "Holzart"
        xrtcSorte.Weight = 0.25500000762939457R
        ' 
        ' xrtcGüte
        ' 
        xrtcGüte.Name = "xrtcGüte"
        xrtcGüte.StylePriority.UseBackColor = False
        xrtcGüte.StylePriority.UseBorderColor = False
        xrtcGüte.Text = "Güte"
        xrtcGüte.Weight = 0.25500000762939445R
        ' 
        ' xrtcSTKL
        ' 
        xrtcSTKL.Name = "xrtcSTKL"
        xrtcSTKL.StylePriority.UseBackColor = False
        xrtcSTKL.StylePriority.UseBorderColor = False
        xrtcSTKL.Text = "Stärkeklasse"
        xrtcSTKL.Weight = 0.31749994659423825R
        ' 
        ' xrtcMenge
        ' 
        xrtcMenge.Name = "xrtcMenge"
        xrtcMenge.StylePriority.UseBackColor = False
        xrtcMenge.StylePriority.UseBorderColor = False
        xrtcMenge.Text = "Menge"
        xrtcMenge.Weight = 0.19250006484985355R
        ' 
        ' xrtcMengeneinheit
        ' 
        xrtcMengeneinheit.Name = "xrtcMengeneinheit"
        xrtcMengeneinheit.StylePriority.UseBackColor = False
        xrtcMengeneinheit.StylePriority.UseBorderColor = False
        xrtcMengeneinheit.Text = "Mengeneinheit"
        xrtcMengeneinheit.Weight = 0.3000000057220458R
        ' 
        ' gfHab
        ' 
        gfHab.HeightF = 15.625F
        gfHab.Name = "gfHab"
        ' 
        ' sdsReport
        ' 
        sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=sqlserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated sec" &
    "urity=True"
        sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""236"" Height=""181"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_HAB_JALVEVIA_ESTPRO_SEL"
        QueryParameter1.Name = "@ID_KOPFs"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery1.Parameters.AddRange(New QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_HAB_JALVEVIA_ESTPRO_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""40"" Y=""220"" Width=""213"" Height=""201"" />"
        StoredProcQuery2.Name = "cust_wfp_REP_HAB_JALVEVIA_IND_SEL"
        QueryParameter2.Name = "@ID_KOPFs"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery2.Parameters.AddRange(New QueryParameter() {QueryParameter2})
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_HAB_JALVEVIA_IND_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""40"" Y=""450"" Width=""204"" Height=""221"" />"
        StoredProcQuery3.Name = "cust_wfp_REP_HAB_GROUP_SEL"
        QueryParameter3.Name = "@ID_KOPFs"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery3.Parameters.AddRange(New QueryParameter() {QueryParameter3})
        StoredProcQuery3.StoredProcName = "cust_wfp_REP_HAB_GROUP_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""290"" Y=""20"" Width=""198"" Height=""1241"" />"
        StoredProcQuery4.Name = "cust_wfp_REP_HAB_KOPF_SEL"
        QueryParameter4.Name = "@ID_KOPFs"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery4.Parameters.AddRange(New QueryParameter() {QueryParameter4})
        StoredProcQuery4.StoredProcName = "cust_wfp_REP_HAB_KOPF_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""640"" Y=""20"" Width=""221"" Height=""1121"" />"
        StoredProcQuery5.Name = "cust_wfp_REP_HAB_LOS_KOPF_SEL"
        QueryParameter5.Name = "@ID_KOPFs"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery5.Parameters.AddRange(New QueryParameter() {QueryParameter5})
        StoredProcQuery5.StoredProcName = "cust_wfp_REP_HAB_LOS_KOPF_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""900"" Y=""20"" Width=""171"" Height=""1901"" />"
        StoredProcQuery6.Name = "cust_wfp_REP_HAB_SEL"
        QueryParameter6.Name = "@ID_KOPFs"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("?pIDs_Kopf", GetType(String))
        StoredProcQuery6.Parameters.AddRange(New QueryParameter() {QueryParameter6})
        StoredProcQuery6.StoredProcName = "cust_wfp_REP_HAB_SEL"
        StoredProcQuery7.MetaSerializable = "<Meta X=""1100"" Y=""20"" Width=""223"" Height=""3201"" />"
        StoredProcQuery7.Name = "wfp_REP_ADR_Mandant_SEL"
        QueryParameter7.Name = "@ID_ADRs"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter8.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter8.Type = GetType(Integer)
        QueryParameter8.ValueInfo = "0"
        StoredProcQuery7.Parameters.AddRange(New QueryParameter() {QueryParameter7, QueryParameter8})
        StoredProcQuery7.StoredProcName = "wfp_REP_ADR_SEL"
        sdsReport.Queries.AddRange(New SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7})
        MasterDetailInfo1.DetailQueryName = "cust_wfp_REP_HAB_JALVEVIA_ESTPRO_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_HAB_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_REP_HAB_JALVEVIA_IND_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_HAB_KOPF"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "cust_wfp_REP_HAB_GROUP_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_HAB_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        MasterDetailInfo4.DetailQueryName = "cust_wfp_REP_HAB_LOS_KOPF_SEL"
        RelationColumnInfo4.NestedKeyColumn = "ID_HAB_KOPF"
        RelationColumnInfo4.ParentKeyColumn = "ID"
        MasterDetailInfo4.KeyColumns.Add(RelationColumnInfo4)
        MasterDetailInfo4.MasterQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        MasterDetailInfo5.DetailQueryName = "cust_wfp_REP_HAB_SEL"
        RelationColumnInfo5.NestedKeyColumn = "ID_HAB_KOPF"
        RelationColumnInfo5.ParentKeyColumn = "ID"
        MasterDetailInfo5.KeyColumns.Add(RelationColumnInfo5)
        MasterDetailInfo5.MasterQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        MasterDetailInfo6.DetailQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        RelationColumnInfo6.NestedKeyColumn = "ID"
        RelationColumnInfo6.ParentKeyColumn = "ID"
        MasterDetailInfo6.KeyColumns.Add(RelationColumnInfo6)
        MasterDetailInfo6.MasterQueryName = "cust_wfp_REP_HAB_KOPF_SEL"
        MasterDetailInfo7.DetailQueryName = "cust_wfp_REP_HAB_GROUP_SEL"
        RelationColumnInfo7.NestedKeyColumn = "ID_LOS_KOPF"
        RelationColumnInfo7.ParentKeyColumn = "ID"
        MasterDetailInfo7.KeyColumns.Add(RelationColumnInfo7)
        MasterDetailInfo7.MasterQueryName = "cust_wfp_REP_HAB_LOS_KOPF_SEL"
        MasterDetailInfo8.DetailQueryName = "cust_wfp_REP_HAB_SEL"
        RelationColumnInfo8.NestedKeyColumn = "ID_LOS_KOPF"
        RelationColumnInfo8.ParentKeyColumn = "ID"
        MasterDetailInfo8.KeyColumns.Add(RelationColumnInfo8)
        MasterDetailInfo8.MasterQueryName = "cust_wfp_REP_HAB_LOS_KOPF_SEL"
        sdsReport.Relations.AddRange(New MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3, MasterDetailInfo4, MasterDetailInfo5, MasterDetailInfo6, MasterDetailInfo7, MasterDetailInfo8})
        sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        ' 
        ' drbHABgroup
        ' 
        drbHABgroup.Bands.AddRange(New Band() {Detail2, ReportHeader2, ghHa, ghSorte, gfSorte, gfHa, ghGKL, gfGKL, ghGroupCaption})
        drbHABgroup.DataMember = "cust_wfp_REP_HAB_KOPF_SEL.cust_wfp_REP_HAB_KOPF_SELcust_wfp_REP_HAB_LOS_KOPF_SEL.cust_wfp_REP_HAB_LOS_KOPF_SELcust_wfp_REP_HAB" &
    "_GROUP_SEL"
        drbHABgroup.DataSource = sdsReport
        drbHABgroup.Expanded = False
        drbHABgroup.Level = 0
        drbHABgroup.Name = "drbHABgroup"
        drbHABgroup.ReportPrintOptions.PrintOnEmptyDataSource = False
        ' 
        ' Detail2
        ' 
        Detail2.Controls.AddRange(New XRControl() {xrtHabdatenSummen})
        Detail2.HeightF = 25F
        Detail2.Name = "Detail2"
        Detail2.SortFields.AddRange(New GroupField() {New GroupField("T_STKL_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending), New GroupField("T_ME_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        ' 
        ' xrtHabdatenSummen
        ' 
        xrtHabdatenSummen.BackColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        xrtHabdatenSummen.BorderColor = Color.White
        xrtHabdatenSummen.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtHabdatenSummen.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
        xrtHabdatenSummen.Name = "xrtHabdatenSummen"
        xrtHabdatenSummen.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtHabdatenSummen.Rows.AddRange(New XRTableRow() {XrTableRow2})
        xrtHabdatenSummen.SizeF = New SizeF(999.9999F, 25F)
        xrtHabdatenSummen.StylePriority.UseBackColor = False
        xrtHabdatenSummen.StylePriority.UseBorderColor = False
        xrtHabdatenSummen.StylePriority.UseBorders = False
        xrtHabdatenSummen.StylePriority.UsePadding = False
        xrtHabdatenSummen.StylePriority.UseTextAlignment = False
        xrtHabdatenSummen.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' XrTableRow2
        ' 
        XrTableRow2.Cells.AddRange(New XRTableCell() {XrTableCell11, XrTableCell12, XrTableCell13, XrTableCell14, XrTableCell15, XrTableCell16})
        XrTableRow2.Name = "XrTableRow2"
        XrTableRow2.Weight = 1R
        ' 
        ' XrTableCell11
        ' 
        XrTableCell11.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZSORTE_KURZ]")})
        XrTableCell11.Name = "XrTableCell11"
        XrTableCell11.Weight = 0.3523113040607307R
        ' 
        ' XrTableCell12
        ' 
        XrTableCell12.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZART_KURZ]")})
        XrTableCell12.Name = "XrTableCell12"
        XrTableCell12.Weight = 0.35231138489137326R
        ' 
        ' XrTableCell13
        ' 
        XrTableCell13.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_GKL_KURZ]")})
        XrTableCell13.Name = "XrTableCell13"
        XrTableCell13.Weight = 0.35231121320199077R
        ' 
        ' XrTableCell14
        ' 
        XrTableCell14.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_STKL_KURZ]")})
        XrTableCell14.Name = "XrTableCell14"
        XrTableCell14.Weight = 0.43866245906656914R
        ' 
        ' XrTableCell15
        ' 
        XrTableCell15.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[SUM_MENGE]")})
        XrTableCell15.Multiline = True
        XrTableCell15.Name = "XrTableCell15"
        XrTableCell15.StylePriority.UseTextAlignment = False
        XrTableCell15.TextAlignment = TextAlignment.MiddleRight
        XrTableCell15.Weight = 0.26596068563741426R
        ' 
        ' XrTableCell16
        ' 
        XrTableCell16.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_ME_KURZ]")})
        XrTableCell16.Name = "XrTableCell16"
        XrTableCell16.Weight = 0.4144837716033399R
        ' 
        ' ReportHeader2
        ' 
        ReportHeader2.Controls.AddRange(New XRControl() {xrlHabdaten_Summen})
        ReportHeader2.HeightF = 27.79528F
        ReportHeader2.Name = "ReportHeader2"
        ' 
        ' xrlHabdaten_Summen
        ' 
        xrlHabdaten_Summen.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlHabdaten_Summen.LocationFloat = New DevExpress.Utils.PointFloat(425F, 0F)
        xrlHabdaten_Summen.Name = "xrlHabdaten_Summen"
        xrlHabdaten_Summen.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlHabdaten_Summen.SizeF = New SizeF(145F, 23F)
        xrlHabdaten_Summen.StylePriority.UseFont = False
        xrlHabdaten_Summen.StylePriority.UseTextAlignment = False
        xrlHabdaten_Summen.Text = "Habdaten-Summen"
        xrlHabdaten_Summen.TextAlignment = TextAlignment.TopCenter
        ' 
        ' ghHa
        ' 
        ghHa.GroupFields.AddRange(New GroupField() {New GroupField("T_HOLZART_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        ghHa.HeightF = 7.598918F
        ghHa.Level = 1
        ghHa.Name = "ghHa"
        ' 
        ' ghSorte
        ' 
        ghSorte.GroupFields.AddRange(New GroupField() {New GroupField("T_HOLZSORTE_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        ghSorte.HeightF = 9.6223F
        ghSorte.Level = 2
        ghSorte.Name = "ghSorte"
        ' 
        ' gfSorte
        ' 
        gfSorte.Controls.AddRange(New XRControl() {XrLine5, XrLabel31, XrLabel33})
        gfSorte.GroupUnion = GroupFooterUnion.WithLastDetail
        gfSorte.HeightF = 33.64763F
        gfSorte.Level = 2
        gfSorte.Name = "gfSorte"
        gfSorte.PrintAtBottom = True
        ' 
        ' XrLine5
        ' 
        XrLine5.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        XrLine5.LineStyle = DevExpress.Drawing.DXDashStyle.Dot
        XrLine5.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
        XrLine5.Name = "XrLine5"
        XrLine5.SizeF = New SizeF(161.9047F, 8.873327F)
        XrLine5.StylePriority.UseBorderDashStyle = False
        ' 
        ' XrLabel31
        ' 
        XrLabel31.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZSORTE_KURZ]")})
        XrLabel31.LocationFloat = New DevExpress.Utils.PointFloat(0.0001852461F, 10.64762F)
        XrLabel31.Name = "XrLabel31"
        XrLabel31.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel31.SizeF = New SizeF(161.9044F, 23F)
        ' 
        ' XrLabel33
        ' 
        XrLabel33.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "sumSum([SUM_MENGE])")})
        XrLabel33.LocationFloat = New DevExpress.Utils.PointFloat(688.0018F, 7.522614F)
        XrLabel33.Name = "XrLabel33"
        XrLabel33.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel33.SizeF = New SizeF(121.5219F, 26.125F)
        XrLabel33.StylePriority.UseTextAlignment = False
        XrSummary1.Running = SummaryRunning.Group
        XrLabel33.Summary = XrSummary1
        XrLabel33.TextAlignment = TextAlignment.TopRight
        ' 
        ' gfHa
        ' 
        gfHa.Controls.AddRange(New XRControl() {XrLabel4, XrLabel3, XrLine3, XrLabel12})
        gfHa.GroupUnion = GroupFooterUnion.WithLastDetail
        gfHa.HeightF = 32.78444F
        gfHa.Level = 1
        gfHa.Name = "gfHa"
        gfHa.PrintAtBottom = True
        ' 
        ' XrLabel4
        ' 
        XrLabel4.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZSORTE_KURZ]")})
        XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(0F, 8.87337F)
        XrLabel4.Name = "XrLabel4"
        XrLabel4.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel4.SizeF = New SizeF(161.9046F, 23F)
        ' 
        ' XrLabel3
        ' 
        XrLabel3.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZART_KURZ]")})
        XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(161.9048F, 8.873329F)
        XrLabel3.Name = "XrLabel3"
        XrLabel3.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel3.SizeF = New SizeF(161.9047F, 23F)
        ' 
        ' XrLine3
        ' 
        XrLine3.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        XrLine3.LineStyle = DevExpress.Drawing.DXDashStyle.Dot
        XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0001831055F, 0F)
        XrLine3.Name = "XrLine3"
        XrLine3.SizeF = New SizeF(323.8094F, 8.873327F)
        XrLine3.StylePriority.UseBorderDashStyle = False
        ' 
        ' XrLabel12
        ' 
        XrLabel12.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "sumSum([SUM_MENGE])")})
        XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(687.3017F, 5.748322F)
        XrLabel12.Name = "XrLabel12"
        XrLabel12.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel12.SizeF = New SizeF(121.5219F, 26.125F)
        XrLabel12.StylePriority.UseTextAlignment = False
        XrSummary2.Running = SummaryRunning.Group
        XrLabel12.Summary = XrSummary2
        XrLabel12.TextAlignment = TextAlignment.TopRight
        ' 
        ' ghGKL
        ' 
        ghGKL.GroupFields.AddRange(New GroupField() {New GroupField("T_GKL_KURZ", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        ghGKL.HeightF = 3.552156F
        ghGKL.Name = "ghGKL"
        ' 
        ' gfGKL
        ' 
        gfGKL.Controls.AddRange(New XRControl() {XrLabel5, XrLine4, XrLabel10, XrLabel6, XrLabel13})
        gfGKL.GroupUnion = GroupFooterUnion.WithLastDetail
        gfGKL.HeightF = 34.54478F
        gfGKL.Name = "gfGKL"
        gfGKL.PrintAtBottom = True
        ' 
        ' XrLabel5
        ' 
        XrLabel5.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZSORTE_KURZ]")})
        XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(0.0001852461F, 8.87337F)
        XrLabel5.Name = "XrLabel5"
        XrLabel5.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel5.SizeF = New SizeF(161.9044F, 23F)
        ' 
        ' XrLine4
        ' 
        XrLine4.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Solid
        XrLine4.LineStyle = DevExpress.Drawing.DXDashStyle.Dot
        XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(0F, 0F)
        XrLine4.Name = "XrLine4"
        XrLine4.SizeF = New SizeF(485.7139F, 8.873327F)
        XrLine4.StylePriority.UseBorderDashStyle = False
        ' 
        ' XrLabel10
        ' 
        XrLabel10.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_HOLZART_KURZ]")})
        XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(161.9046F, 11.54476F)
        XrLabel10.Name = "XrLabel10"
        XrLabel10.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel10.SizeF = New SizeF(161.9047F, 23F)
        ' 
        ' XrLabel6
        ' 
        XrLabel6.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "sumSum([SUM_MENGE])")})
        XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(687.3017F, 8.419762F)
        XrLabel6.Name = "XrLabel6"
        XrLabel6.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel6.SizeF = New SizeF(121.5219F, 26.125F)
        XrLabel6.StylePriority.UseTextAlignment = False
        XrSummary3.Running = SummaryRunning.Group
        XrLabel6.Summary = XrSummary3
        XrLabel6.TextAlignment = TextAlignment.TopRight
        ' 
        ' XrLabel13
        ' 
        XrLabel13.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[T_GKL_KURZ]")})
        XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(323.8093F, 11.54478F)
        XrLabel13.Name = "XrLabel13"
        XrLabel13.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        XrLabel13.SizeF = New SizeF(161.9046F, 23F)
        ' 
        ' ghGroupCaption
        ' 
        ghGroupCaption.Controls.AddRange(New XRControl() {xrtHabdatenSummenCaption})
        ghGroupCaption.HeightF = 27.50003F
        ghGroupCaption.Level = 3
        ghGroupCaption.Name = "ghGroupCaption"
        ghGroupCaption.RepeatEveryPage = True
        ' 
        ' xrtHabdatenSummenCaption
        ' 
        xrtHabdatenSummenCaption.BackColor = Color.FromArgb(CByte(255), CByte(167), CByte(73))
        xrtHabdatenSummenCaption.BorderColor = Color.White
        xrtHabdatenSummenCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtHabdatenSummenCaption.ForeColor = Color.White
        xrtHabdatenSummenCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0002675777F, 0F)
        xrtHabdatenSummenCaption.Name = "xrtHabdatenSummenCaption"
        xrtHabdatenSummenCaption.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtHabdatenSummenCaption.Rows.AddRange(New XRTableRow() {XrTableRow1})
        xrtHabdatenSummenCaption.SizeF = New SizeF(999.9999F, 27.50003F)
        xrtHabdatenSummenCaption.StylePriority.UseBackColor = False
        xrtHabdatenSummenCaption.StylePriority.UseBorderColor = False
        xrtHabdatenSummenCaption.StylePriority.UseBorders = False
        xrtHabdatenSummenCaption.StylePriority.UseForeColor = False
        xrtHabdatenSummenCaption.StylePriority.UsePadding = False
        xrtHabdatenSummenCaption.StylePriority.UseTextAlignment = False
        xrtHabdatenSummenCaption.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' XrTableRow1
        ' 
        XrTableRow1.Cells.AddRange(New XRTableCell() {XrTableCell3, XrTableCell4, XrTableCell5, XrTableCell6, XrTableCell7, XrTableCell8})
        XrTableRow1.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableRow1.Name = "XrTableRow1"
        XrTableRow1.StylePriority.UseBackColor = False
        XrTableRow1.StylePriority.UseFont = False
        XrTableRow1.Weight = 1R
        ' 
        ' XrTableCell3
        ' 
        XrTableCell3.Name = "XrTableCell3"
        XrTableCell3.StylePriority.UseBackColor = False
        XrTableCell3.StylePriority.UseBorderColor = False
        XrTableCell3.Text = "Sorte"
        XrTableCell3.Weight = 0.2549995437736523R
        ' 
        ' XrTableCell4
        ' 
        XrTableCell4.Name = "XrTableCell4"
        XrTableCell4.StylePriority.UseBackColor = False
        XrTableCell4.StylePriority.UseBorderColor = False
        XrTableCell4.Text = "Holzart"
        XrTableCell4.Weight = 0.25500000762939457R
        ' 
        ' XrTableCell5
        ' 
        XrTableCell5.Name = "XrTableCell5"
        XrTableCell5.StylePriority.UseBackColor = False
        XrTableCell5.StylePriority.UseBorderColor = False
        XrTableCell5.Text = "Güte"
        XrTableCell5.Weight = 0.25500000762939445R
        ' 
        ' XrTableCell6
        ' 
        XrTableCell6.Name = "XrTableCell6"
        XrTableCell6.StylePriority.UseBackColor = False
        XrTableCell6.StylePriority.UseBorderColor = False
        XrTableCell6.Text = "Stärkeklasse"
        XrTableCell6.Weight = 0.31749994659423825R
        ' 
        ' XrTableCell7
        ' 
        XrTableCell7.Name = "XrTableCell7"
        XrTableCell7.StylePriority.UseBackColor = False
        XrTableCell7.StylePriority.UseBorderColor = False
        XrTableCell7.Text = "Menge"
        XrTableCell7.Weight = 0.19250006484985355R
        ' 
        ' XrTableCell8
        ' 
        XrTableCell8.Name = "XrTableCell8"
        XrTableCell8.StylePriority.UseBackColor = False
        XrTableCell8.StylePriority.UseBorderColor = False
        XrTableCell8.Text = "Mengeneinheit"
        XrTableCell8.Weight = 0.3000000057220458R
        ' 
        ' drbJALVEVIAIndustrie
        ' 
        drbJALVEVIAIndustrie.Bands.AddRange(New Band() {dbJALVEVIAInd, ghJALVEVIAInd, rhJALVEVIAInd, gfJALVEVIAInd})
        drbJALVEVIAIndustrie.DataMember = "cust_wfp_REP_HAB_KOPF_SEL.cust_wfp_REP_HAB_KOPF_SELcust_wfp_REP_HAB_JALVEVIA_IND_S" &
    "EL"
        drbJALVEVIAIndustrie.DataSource = sdsReport
        drbJALVEVIAIndustrie.Expanded = False
        drbJALVEVIAIndustrie.Level = 1
        drbJALVEVIAIndustrie.Name = "drbJALVEVIAIndustrie"
        drbJALVEVIAIndustrie.ReportPrintOptions.PrintOnEmptyDataSource = False
        ' 
        ' dbJALVEVIAInd
        ' 
        dbJALVEVIAInd.Controls.AddRange(New XRControl() {xrtJALVEVIAInd})
        dbJALVEVIAInd.HeightF = 25F
        dbJALVEVIAInd.Name = "dbJALVEVIAInd"
        ' 
        ' xrtJALVEVIAInd
        ' 
        xrtJALVEVIAInd.BackColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        xrtJALVEVIAInd.BorderColor = Color.White
        xrtJALVEVIAInd.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtJALVEVIAInd.LocationFloat = New DevExpress.Utils.PointFloat(0.0002543131F, 0F)
        xrtJALVEVIAInd.Name = "xrtJALVEVIAInd"
        xrtJALVEVIAInd.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtJALVEVIAInd.Rows.AddRange(New XRTableRow() {XrTableRow3})
        xrtJALVEVIAInd.SizeF = New SizeF(999.9996F, 25F)
        xrtJALVEVIAInd.StylePriority.UseBackColor = False
        xrtJALVEVIAInd.StylePriority.UseBorderColor = False
        xrtJALVEVIAInd.StylePriority.UseBorders = False
        xrtJALVEVIAInd.StylePriority.UsePadding = False
        xrtJALVEVIAInd.StylePriority.UseTextAlignment = False
        xrtJALVEVIAInd.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' XrTableRow3
        ' 
        XrTableRow3.Cells.AddRange(New XRTableCell() {XrTableCell9, XrTableCell17, XrTableCell18, XrTableCell19, XrTableCell2, XrTableCell20})
        XrTableRow3.Name = "XrTableRow3"
        XrTableRow3.Weight = 1R
        ' 
        ' XrTableCell9
        ' 
        XrTableCell9.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[POS_ID]")})
        XrTableCell9.Name = "XrTableCell9"
        XrTableCell9.Weight = 0.27688335188351R
        ' 
        ' XrTableCell17
        ' 
        XrTableCell17.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[HOLZ_SORTIMENT]")})
        XrTableCell17.Name = "XrTableCell17"
        XrTableCell17.Weight = 0.27688334450851393R
        ' 
        ' XrTableCell18
        ' 
        XrTableCell18.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[HA_ID]")})
        XrTableCell18.Name = "XrTableCell18"
        XrTableCell18.Weight = 0.2451510088563727R
        ' 
        ' XrTableCell19
        ' 
        XrTableCell19.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[Q_REG_ID]")})
        XrTableCell19.Multiline = True
        XrTableCell19.Name = "XrTableCell19"
        XrTableCell19.StylePriority.UseTextAlignment = False
        XrTableCell19.TextAlignment = TextAlignment.MiddleLeft
        XrTableCell19.Weight = 0.3444958471056418R
        ' 
        ' XrTableCell2
        ' 
        XrTableCell2.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[POS_MENGE]")})
        XrTableCell2.Name = "XrTableCell2"
        XrTableCell2.StylePriority.UseTextAlignment = False
        XrTableCell2.TextAlignment = TextAlignment.MiddleRight
        XrTableCell2.Weight = 0.34015794060800314R
        ' 
        ' XrTableCell20
        ' 
        XrTableCell20.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[EH_POS_MENGE]")})
        XrTableCell20.Name = "XrTableCell20"
        XrTableCell20.Weight = 0.34015794060800314R
        ' 
        ' ghJALVEVIAInd
        ' 
        ghJALVEVIAInd.Controls.AddRange(New XRControl() {xrtJALVEVIAIndCaption})
        ghJALVEVIAInd.HeightF = 25F
        ghJALVEVIAInd.Name = "ghJALVEVIAInd"
        ghJALVEVIAInd.RepeatEveryPage = True
        ' 
        ' xrtJALVEVIAIndCaption
        ' 
        xrtJALVEVIAIndCaption.BackColor = Color.FromArgb(CByte(255), CByte(167), CByte(73))
        xrtJALVEVIAIndCaption.BorderColor = Color.White
        xrtJALVEVIAIndCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtJALVEVIAIndCaption.ForeColor = Color.White
        xrtJALVEVIAIndCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0002543131F, 0F)
        xrtJALVEVIAIndCaption.Name = "xrtJALVEVIAIndCaption"
        xrtJALVEVIAIndCaption.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtJALVEVIAIndCaption.Rows.AddRange(New XRTableRow() {XrTableRow4})
        xrtJALVEVIAIndCaption.SizeF = New SizeF(999.9996F, 25F)
        xrtJALVEVIAIndCaption.StylePriority.UseBackColor = False
        xrtJALVEVIAIndCaption.StylePriority.UseBorderColor = False
        xrtJALVEVIAIndCaption.StylePriority.UseBorders = False
        xrtJALVEVIAIndCaption.StylePriority.UseForeColor = False
        xrtJALVEVIAIndCaption.StylePriority.UsePadding = False
        xrtJALVEVIAIndCaption.StylePriority.UseTextAlignment = False
        xrtJALVEVIAIndCaption.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' XrTableRow4
        ' 
        XrTableRow4.Cells.AddRange(New XRTableCell() {XrTableCell1, XrTableCell21, XrTableCell22, XrTableCell23, XrTableCell24, XrTableCell25})
        XrTableRow4.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableRow4.Name = "XrTableRow4"
        XrTableRow4.StylePriority.UseBackColor = False
        XrTableRow4.StylePriority.UseFont = False
        XrTableRow4.Weight = 1R
        ' 
        ' XrTableCell1
        ' 
        XrTableCell1.Name = "XrTableCell1"
        XrTableCell1.Text = "POS_ID"
        XrTableCell1.Weight = 0.2066874961853027R
        ' 
        ' XrTableCell21
        ' 
        XrTableCell21.Name = "XrTableCell21"
        XrTableCell21.StylePriority.UseBackColor = False
        XrTableCell21.StylePriority.UseBorderColor = False
        XrTableCell21.Text = "HOLZ_SORTIMENT"
        XrTableCell21.Weight = 0.2066874961853027R
        ' 
        ' XrTableCell22
        ' 
        XrTableCell22.Name = "XrTableCell22"
        XrTableCell22.StylePriority.UseBackColor = False
        XrTableCell22.StylePriority.UseBorderColor = False
        XrTableCell22.Text = "HA_ID"
        XrTableCell22.TextAlignment = TextAlignment.MiddleLeft
        XrTableCell22.Weight = 0.18299999237060544R
        ' 
        ' XrTableCell23
        ' 
        XrTableCell23.Name = "XrTableCell23"
        XrTableCell23.StylePriority.UseBackColor = False
        XrTableCell23.StylePriority.UseBorderColor = False
        XrTableCell23.Text = "Q_REG_ID"
        XrTableCell23.Weight = 0.2550000076293946R
        ' 
        ' XrTableCell24
        ' 
        XrTableCell24.Name = "XrTableCell24"
        XrTableCell24.StylePriority.UseBackColor = False
        XrTableCell24.StylePriority.UseBorderColor = False
        XrTableCell24.Text = "POS_MENGE"
        XrTableCell24.Weight = 0.25500000762939457R
        ' 
        ' XrTableCell25
        ' 
        XrTableCell25.Name = "XrTableCell25"
        XrTableCell25.StylePriority.UseBackColor = False
        XrTableCell25.StylePriority.UseBorderColor = False
        XrTableCell25.Text = "EH_POS_MENGE"
        XrTableCell25.Weight = 0.25500000762939445R
        ' 
        ' rhJALVEVIAInd
        ' 
        rhJALVEVIAInd.Controls.AddRange(New XRControl() {xrlJALVEVIAIndustrie})
        rhJALVEVIAInd.HeightF = 37.5F
        rhJALVEVIAInd.Name = "rhJALVEVIAInd"
        ' 
        ' xrlJALVEVIAIndustrie
        ' 
        xrlJALVEVIAIndustrie.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlJALVEVIAIndustrie.LocationFloat = New DevExpress.Utils.PointFloat(425F, 10.00001F)
        xrlJALVEVIAIndustrie.Name = "xrlJALVEVIAIndustrie"
        xrlJALVEVIAIndustrie.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlJALVEVIAIndustrie.SizeF = New SizeF(145F, 23F)
        xrlJALVEVIAIndustrie.StylePriority.UseFont = False
        xrlJALVEVIAIndustrie.StylePriority.UseTextAlignment = False
        xrlJALVEVIAIndustrie.Text = "JALVEVIA Industrie"
        xrlJALVEVIAIndustrie.TextAlignment = TextAlignment.TopCenter
        ' 
        ' gfJALVEVIAInd
        ' 
        gfJALVEVIAInd.HeightF = 14.58333F
        gfJALVEVIAInd.Name = "gfJALVEVIAInd"
        ' 
        ' drbJALVEVIAEspro
        ' 
        drbJALVEVIAEspro.Bands.AddRange(New Band() {dbJALVEVIAEspro, rhJALVEVIAEspro, ghJALVEVIAEspro, gfJALVEVIAEspro})
        drbJALVEVIAEspro.DataMember = "cust_wfp_REP_HAB_KOPF_SEL.cust_wfp_REP_HAB_KOPF_SELcust_wfp_REP_HAB_JALVEVIA_ESTPRO_SE" &
    "L"
        drbJALVEVIAEspro.DataSource = sdsReport
        drbJALVEVIAEspro.Level = 2
        drbJALVEVIAEspro.Name = "drbJALVEVIAEspro"
        drbJALVEVIAEspro.ReportPrintOptions.PrintOnEmptyDataSource = False
        ' 
        ' dbJALVEVIAEspro
        ' 
        dbJALVEVIAEspro.Controls.AddRange(New XRControl() {xrtJALVEVIAEspro})
        dbJALVEVIAEspro.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount]==0,False ,True )")})
        dbJALVEVIAEspro.HeightF = 25F
        dbJALVEVIAEspro.Name = "dbJALVEVIAEspro"
        ' 
        ' xrtJALVEVIAEspro
        ' 
        xrtJALVEVIAEspro.BackColor = Color.FromArgb(CByte(238), CByte(238), CByte(238))
        xrtJALVEVIAEspro.BorderColor = Color.White
        xrtJALVEVIAEspro.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtJALVEVIAEspro.LocationFloat = New DevExpress.Utils.PointFloat(0.000549575F, 0F)
        xrtJALVEVIAEspro.Name = "xrtJALVEVIAEspro"
        xrtJALVEVIAEspro.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtJALVEVIAEspro.Rows.AddRange(New XRTableRow() {XrTableRow6})
        xrtJALVEVIAEspro.SizeF = New SizeF(999.9993F, 25F)
        xrtJALVEVIAEspro.StylePriority.UseBackColor = False
        xrtJALVEVIAEspro.StylePriority.UseBorderColor = False
        xrtJALVEVIAEspro.StylePriority.UseBorders = False
        xrtJALVEVIAEspro.StylePriority.UsePadding = False
        xrtJALVEVIAEspro.StylePriority.UseTextAlignment = False
        xrtJALVEVIAEspro.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' XrTableRow6
        ' 
        XrTableRow6.Cells.AddRange(New XRTableCell() {XrTableCell31, XrTableCell32, XrTableCell33, XrTableCell34, XrTableCell35})
        XrTableRow6.Name = "XrTableRow6"
        XrTableRow6.Weight = 1R
        ' 
        ' XrTableCell31
        ' 
        XrTableCell31.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[HA_ID]")})
        XrTableCell31.Name = "XrTableCell31"
        XrTableCell31.Weight = 0.27688335188351R
        ' 
        ' XrTableCell32
        ' 
        XrTableCell32.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[Q_REG_ID]")})
        XrTableCell32.Name = "XrTableCell32"
        XrTableCell32.Weight = 0.27688334450851393R
        ' 
        ' XrTableCell33
        ' 
        XrTableCell33.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[LAENGE_GEM_VK]")})
        XrTableCell33.Name = "XrTableCell33"
        XrTableCell33.StylePriority.UseTextAlignment = False
        XrTableCell33.TextAlignment = TextAlignment.MiddleRight
        XrTableCell33.Weight = 0.2451510088563727R
        ' 
        ' XrTableCell34
        ' 
        XrTableCell34.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[MD_GER]")})
        XrTableCell34.Multiline = True
        XrTableCell34.Name = "XrTableCell34"
        XrTableCell34.StylePriority.UseTextAlignment = False
        XrTableCell34.TextAlignment = TextAlignment.MiddleRight
        XrTableCell34.Weight = 0.3444958471056418R
        ' 
        ' XrTableCell35
        ' 
        XrTableCell35.ExpressionBindings.AddRange(New ExpressionBinding() {New ExpressionBinding("BeforePrint", "Text", "[FM_VOL_OR]")})
        XrTableCell35.Name = "XrTableCell35"
        XrTableCell35.StylePriority.UseTextAlignment = False
        XrTableCell35.TextAlignment = TextAlignment.MiddleRight
        XrTableCell35.Weight = 0.34015794060800314R
        ' 
        ' rhJALVEVIAEspro
        ' 
        rhJALVEVIAEspro.Controls.AddRange(New XRControl() {xrlJALVEVIAEspro})
        rhJALVEVIAEspro.HeightF = 36.45833F
        rhJALVEVIAEspro.Name = "rhJALVEVIAEspro"
        ' 
        ' xrlJALVEVIAEspro
        ' 
        xrlJALVEVIAEspro.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        xrlJALVEVIAEspro.LocationFloat = New DevExpress.Utils.PointFloat(425F, 10.00001F)
        xrlJALVEVIAEspro.Name = "xrlJALVEVIAEspro"
        xrlJALVEVIAEspro.Padding = New PaddingInfo(2.0F, 2.0F, 0F, 0F, 100F)
        xrlJALVEVIAEspro.SizeF = New SizeF(145F, 23F)
        xrlJALVEVIAEspro.StylePriority.UseFont = False
        xrlJALVEVIAEspro.StylePriority.UseTextAlignment = False
        xrlJALVEVIAEspro.Text = "JALVEVIA Sägewerk"
        xrlJALVEVIAEspro.TextAlignment = TextAlignment.TopCenter
        ' 
        ' ghJALVEVIAEspro
        ' 
        ghJALVEVIAEspro.Controls.AddRange(New XRControl() {xrtJALVEVIAEsproCaption})
        ghJALVEVIAEspro.HeightF = 25F
        ghJALVEVIAEspro.Name = "ghJALVEVIAEspro"
        ghJALVEVIAEspro.RepeatEveryPage = True
        ' 
        ' xrtJALVEVIAEsproCaption
        ' 
        xrtJALVEVIAEsproCaption.BackColor = Color.FromArgb(CByte(255), CByte(167), CByte(73))
        xrtJALVEVIAEsproCaption.BorderColor = Color.White
        xrtJALVEVIAEsproCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Bottom Or DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        xrtJALVEVIAEsproCaption.ForeColor = Color.White
        xrtJALVEVIAEsproCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0002586235F, 0F)
        xrtJALVEVIAEsproCaption.Name = "xrtJALVEVIAEsproCaption"
        xrtJALVEVIAEsproCaption.Padding = New PaddingInfo(1.0F, 1.0F, 0F, 0F, 100F)
        xrtJALVEVIAEsproCaption.Rows.AddRange(New XRTableRow() {XrTableRow5})
        xrtJALVEVIAEsproCaption.SizeF = New SizeF(999.9996F, 25F)
        xrtJALVEVIAEsproCaption.StylePriority.UseBackColor = False
        xrtJALVEVIAEsproCaption.StylePriority.UseBorderColor = False
        xrtJALVEVIAEsproCaption.StylePriority.UseBorders = False
        xrtJALVEVIAEsproCaption.StylePriority.UseForeColor = False
        xrtJALVEVIAEsproCaption.StylePriority.UsePadding = False
        xrtJALVEVIAEsproCaption.StylePriority.UseTextAlignment = False
        xrtJALVEVIAEsproCaption.TextAlignment = TextAlignment.MiddleLeft
        ' 
        ' XrTableRow5
        ' 
        XrTableRow5.Cells.AddRange(New XRTableCell() {XrTableCell10, XrTableCell26, XrTableCell27, XrTableCell28, XrTableCell29})
        XrTableRow5.Font = New DevExpress.Drawing.DXFont("Arial", 9.75F, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableRow5.Name = "XrTableRow5"
        XrTableRow5.StylePriority.UseBackColor = False
        XrTableRow5.StylePriority.UseFont = False
        XrTableRow5.Weight = 1R
        ' 
        ' XrTableCell10
        ' 
        XrTableCell10.Name = "XrTableCell10"
        XrTableCell10.Text = "HA_ID"
        XrTableCell10.Weight = 0.2066874961853027R
        ' 
        ' XrTableCell26
        ' 
        XrTableCell26.Name = "XrTableCell26"
        XrTableCell26.StylePriority.UseBackColor = False
        XrTableCell26.StylePriority.UseBorderColor = False
        XrTableCell26.Text = "Q_REG_ID"
        XrTableCell26.Weight = 0.2066874961853027R
        ' 
        ' XrTableCell27
        ' 
        XrTableCell27.Name = "XrTableCell27"
        XrTableCell27.StylePriority.UseBackColor = False
        XrTableCell27.StylePriority.UseBorderColor = False
        XrTableCell27.Text = "LAENGE_GEM_VK"
        XrTableCell27.TextAlignment = TextAlignment.MiddleLeft
        XrTableCell27.Weight = 0.18299999237060544R
        ' 
        ' XrTableCell28
        ' 
        XrTableCell28.Name = "XrTableCell28"
        XrTableCell28.StylePriority.UseBackColor = False
        XrTableCell28.StylePriority.UseBorderColor = False
        XrTableCell28.Text = "MD_GER"
        XrTableCell28.Weight = 0.2550000076293946R
        ' 
        ' XrTableCell29
        ' 
        XrTableCell29.Name = "XrTableCell29"
        XrTableCell29.StylePriority.UseBackColor = False
        XrTableCell29.StylePriority.UseBorderColor = False
        XrTableCell29.Text = "FM_VOL_OR"
        XrTableCell29.Weight = 0.25500000762939457R
        ' 
        ' gfJALVEVIAEspro
        ' 
        gfJALVEVIAEspro.HeightF = 16.31355F
        gfJALVEVIAEspro.Name = "gfJALVEVIAEspro"
        ' 
        ' pIDs_Kopf
        ' 
        pIDs_Kopf.Name = "pIDs_Kopf"
        pIDs_Kopf.Visible = False
        ' 
        ' pID_AdrMandant
        ' 
        pID_AdrMandant.Name = "pID_AdrMandant"
        pID_AdrMandant.Type = GetType(Integer)
        pID_AdrMandant.ValueInfo = "0"
        pID_AdrMandant.Visible = False
        ' 
        ' pID_ACL
        ' 
        pID_ACL.Description = "pID_ACL"
        pID_ACL.Enabled = False
        pID_ACL.Name = "pID_ACL"
        pID_ACL.Type = GetType(Integer)
        pID_ACL.ValueInfo = "0"
        pID_ACL.Visible = False
        ' 
        ' pID_USERS
        ' 
        pID_USERS.Description = "pID_USERS"
        pID_USERS.Enabled = False
        pID_USERS.Name = "pID_USERS"
        pID_USERS.Type = GetType(Integer)
        pID_USERS.ValueInfo = "0"
        pID_USERS.Visible = False
        ' 
        ' R_HAB
        ' 
        Bands.AddRange(New Band() {dbHAB, TopMargin, BottomMargin, drbLos, drbJALVEVIAIndustrie, drbJALVEVIAEspro})
        ComponentStorage.AddRange(New ComponentModel.IComponent() {sdsReport})
        DataMember = "cust_wfp_REP_HAB_KOPF_SEL"
        DataSource = sdsReport
        Font = New DevExpress.Drawing.DXFont("Arial", 9.75F)
        Landscape = True
        Margins = New DevExpress.Drawing.DXMargins(51F, 49F, 116F, 66F)
        PageHeight = 850
        PageWidth = 1100
        ParameterPanelLayoutItems.AddRange(New ParameterPanelLayoutItem() {New ParameterLayoutItem(pIDs_Kopf, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New ParameterLayoutItem(pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New ParameterLayoutItem(pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New ParameterLayoutItem(pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Parameters.AddRange(New Parameter() {pIDs_Kopf, pID_ACL, pID_USERS, pID_AdrMandant})
        ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Version = "22.1"
        CType(xrtAnspData, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtAnsp, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtHabdatenSummen, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtHabdatenSummenCaption, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtJALVEVIAInd, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtJALVEVIAIndCaption, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtJALVEVIAEspro, ComponentModel.ISupportInitialize).EndInit()
        CType(xrtJALVEVIAEsproCaption, ComponentModel.ISupportInitialize).EndInit()
        CType(Me, ComponentModel.ISupportInitialize).EndInit()
	End Sub

End Class
