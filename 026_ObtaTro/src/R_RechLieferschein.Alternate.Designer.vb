<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_RechLieferschein
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Designer benötigt.

    'Der Entwurfsunterstützung ist für diese Methode erforderlich. Das Bearbeiten dieses Elements im Codeeditor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_RechLieferschein))
        Dim CustomStringConnectionParameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters()
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery4 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter5 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim QueryParameter6 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery5 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter7 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery6 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter8 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim MasterDetailInfo1 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo1 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo2 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo2 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Dim MasterDetailInfo3 As DevExpress.DataAccess.Sql.MasterDetailInfo = New DevExpress.DataAccess.Sql.MasterDetailInfo()
        Dim RelationColumnInfo3 As DevExpress.DataAccess.Sql.RelationColumnInfo = New DevExpress.DataAccess.Sql.RelationColumnInfo()
        Me.dbKopf = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeStrasseValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundePLZValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeOrtValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMandantAdr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeAnredeValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeNationValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRech = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSteuernr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundennr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSteuernrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundennrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechnungNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechDatum = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlLeistung = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSachbearbeiter = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechnungNrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKundeFimaValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrpbLogo = New DevExpress.XtraReports.UI.XRPictureBox()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrlMandantKurz = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlMandantAdress = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrlFooterMandantBankBicValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankIbanValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankKontoValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankNrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantFaxValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantTelValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantSteuerNrValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantUIDValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantOrtValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantOrt = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantUID = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantSteuerNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandant = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantFax = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantTel = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankBic = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankIban = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankKonto = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBankNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantBank = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantWEB = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterMandantMail = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.xrlFooterLiefer = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterLieferNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.xrpiPage = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.DetailReport = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbAuftrag = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtAuftragData = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghAuftragCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtAuftragCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghAuftrag = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrlAuftraggeber = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAuftraggeberValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAuftragValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAuftrag = New DevExpress.XtraReports.UI.XRLabel()
        Me.gfArtikel = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrKunde = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_KleineKunde = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.xrtAuftragData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtAuftragCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'dbKopf
        '
        Me.dbKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.xrlKundeStrasseValue, Me.xrlKundePLZValue, Me.xrlKundeOrtValue, Me.xrlMandantAdr, Me.xrlKundeAnredeValue, Me.xrlKundeNationValue, Me.xrlRech, Me.xrlSteuernr, Me.xrlKundennr, Me.xrlSteuernrValue, Me.xrlKundennrValue, Me.xrlRechnungNr, Me.xrlRechDatum, Me.xrlLeistung, Me.xrlSachbearbeiter, Me.xrlRechnungNrValue, Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.xrlKundeName, Me.xrlKundeFimaValue})
        Me.dbKopf.HeightF = 240.9044!
        Me.dbKopf.Name = "dbKopf"
        Me.dbKopf.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.dbKopf.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.002492558!, 205.1065!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(358.4631!, 25.7979!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "Lieferschein [RE_NUMMER]"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundeStrasseValue
        '
        Me.xrlKundeStrasseValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Kunde_SEL].[STRASSE]")})
        Me.xrlKundeStrasseValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeStrasseValue.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 93.0!)
        Me.xrlKundeStrasseValue.Name = "xrlKundeStrasseValue"
        Me.xrlKundeStrasseValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundeStrasseValue.SizeF = New System.Drawing.SizeF(368.4631!, 20.0!)
        Me.xrlKundeStrasseValue.StylePriority.UseFont = False
        Me.xrlKundeStrasseValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeStrasseValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundePLZValue
        '
        Me.xrlKundePLZValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[PLZ]")})
        Me.xrlKundePLZValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundePLZValue.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 128.0!)
        Me.xrlKundePLZValue.Name = "xrlKundePLZValue"
        Me.xrlKundePLZValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundePLZValue.SizeF = New System.Drawing.SizeF(45.0!, 20.0!)
        Me.xrlKundePLZValue.StylePriority.UseFont = False
        Me.xrlKundePLZValue.StylePriority.UseTextAlignment = False
        Me.xrlKundePLZValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundeOrtValue
        '
        Me.xrlKundeOrtValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Kunde_SEL].[ORT]")})
        Me.xrlKundeOrtValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeOrtValue.LocationFloat = New DevExpress.Utils.PointFloat(44.99989!, 128.0!)
        Me.xrlKundeOrtValue.Name = "xrlKundeOrtValue"
        Me.xrlKundeOrtValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundeOrtValue.SizeF = New System.Drawing.SizeF(323.463!, 20.00002!)
        Me.xrlKundeOrtValue.StylePriority.UseFont = False
        Me.xrlKundeOrtValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeOrtValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlMandantAdr
        '
        Me.xrlMandantAdr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_MANDANT_SEL].[FULL_ADR]")})
        Me.xrlMandantAdr.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!, DevExpress.Drawing.DXFontStyle.Underline)
        Me.xrlMandantAdr.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.00001!)
        Me.xrlMandantAdr.Name = "xrlMandantAdr"
        Me.xrlMandantAdr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlMandantAdr.SizeF = New System.Drawing.SizeF(354.2584!, 15.0!)
        Me.xrlMandantAdr.StylePriority.UseFont = False
        '
        'xrlKundeAnredeValue
        '
        Me.xrlKundeAnredeValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Kunde_SEL].[ANREDE]")})
        Me.xrlKundeAnredeValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeAnredeValue.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 32.99999!)
        Me.xrlKundeAnredeValue.Name = "xrlKundeAnredeValue"
        Me.xrlKundeAnredeValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundeAnredeValue.SizeF = New System.Drawing.SizeF(368.463!, 20.0!)
        Me.xrlKundeAnredeValue.StylePriority.UseFont = False
        Me.xrlKundeAnredeValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeAnredeValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundeNationValue
        '
        Me.xrlKundeNationValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[T_NATIONENLANG]")})
        Me.xrlKundeNationValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeNationValue.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 148.0!)
        Me.xrlKundeNationValue.Name = "xrlKundeNationValue"
        Me.xrlKundeNationValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundeNationValue.SizeF = New System.Drawing.SizeF(368.4631!, 20.0!)
        Me.xrlKundeNationValue.StylePriority.UseFont = False
        Me.xrlKundeNationValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeNationValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlRech
        '
        Me.xrlRech.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.xrlRech.Font = New DevExpress.Drawing.DXFont("Arial", 6.0!)
        Me.xrlRech.LocationFloat = New DevExpress.Utils.PointFloat(386.1251!, 10.00001!)
        Me.xrlRech.Name = "xrlRech"
        Me.xrlRech.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlRech.SizeF = New System.Drawing.SizeF(286.8748!, 23.0!)
        Me.xrlRech.StylePriority.UseBorders = False
        Me.xrlRech.StylePriority.UseFont = False
        Me.xrlRech.StylePriority.UseTextAlignment = False
        Me.xrlRech.Text = "Bitte Rechnungsnr. und Kundennr. bei Rückfragen und Zahlungen angeben"
        Me.xrlRech.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSteuernr
        '
        Me.xrlSteuernr.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlSteuernr.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSteuernr.LocationFloat = New DevExpress.Utils.PointFloat(386.1251!, 32.99999!)
        Me.xrlSteuernr.Name = "xrlSteuernr"
        Me.xrlSteuernr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlSteuernr.SizeF = New System.Drawing.SizeF(125.3748!, 15.0!)
        Me.xrlSteuernr.StylePriority.UseBorders = False
        Me.xrlSteuernr.StylePriority.UseFont = False
        Me.xrlSteuernr.StylePriority.UseTextAlignment = False
        Me.xrlSteuernr.Text = "Ihre Steuernr.:"
        Me.xrlSteuernr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundennr
        '
        Me.xrlKundennr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlKundennr.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlKundennr.LocationFloat = New DevExpress.Utils.PointFloat(386.1252!, 47.99998!)
        Me.xrlKundennr.Name = "xrlKundennr"
        Me.xrlKundennr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundennr.SizeF = New System.Drawing.SizeF(125.3747!, 15.0!)
        Me.xrlKundennr.StylePriority.UseBorders = False
        Me.xrlKundennr.StylePriority.UseFont = False
        Me.xrlKundennr.StylePriority.UseTextAlignment = False
        Me.xrlKundennr.Text = "Ihre Kundennr.:"
        Me.xrlKundennr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSteuernrValue
        '
        Me.xrlSteuernrValue.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSteuernrValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSteuernrValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4999!, 32.99999!)
        Me.xrlSteuernrValue.Name = "xrlSteuernrValue"
        Me.xrlSteuernrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlSteuernrValue.SizeF = New System.Drawing.SizeF(161.4954!, 15.0!)
        Me.xrlSteuernrValue.StylePriority.UseBorders = False
        Me.xrlSteuernrValue.StylePriority.UseFont = False
        Me.xrlSteuernrValue.StylePriority.UseTextAlignment = False
        Me.xrlSteuernrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundennrValue
        '
        Me.xrlKundennrValue.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlKundennrValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Kunde_SEL].[NUMMER]")})
        Me.xrlKundennrValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlKundennrValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4998!, 47.99998!)
        Me.xrlKundennrValue.Name = "xrlKundennrValue"
        Me.xrlKundennrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundennrValue.SizeF = New System.Drawing.SizeF(161.4954!, 15.0!)
        Me.xrlKundennrValue.StylePriority.UseBorders = False
        Me.xrlKundennrValue.StylePriority.UseFont = False
        Me.xrlKundennrValue.StylePriority.UseTextAlignment = False
        Me.xrlKundennrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRechnungNr
        '
        Me.xrlRechnungNr.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlRechnungNr.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlRechnungNr.LocationFloat = New DevExpress.Utils.PointFloat(386.1252!, 62.99995!)
        Me.xrlRechnungNr.Name = "xrlRechnungNr"
        Me.xrlRechnungNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlRechnungNr.SizeF = New System.Drawing.SizeF(125.3747!, 15.0!)
        Me.xrlRechnungNr.StylePriority.UseBorders = False
        Me.xrlRechnungNr.StylePriority.UseFont = False
        Me.xrlRechnungNr.StylePriority.UseTextAlignment = False
        Me.xrlRechnungNr.Text = "Rechnung Nr."
        Me.xrlRechnungNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRechDatum
        '
        Me.xrlRechDatum.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlRechDatum.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlRechDatum.LocationFloat = New DevExpress.Utils.PointFloat(386.1252!, 77.99997!)
        Me.xrlRechDatum.Name = "xrlRechDatum"
        Me.xrlRechDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlRechDatum.SizeF = New System.Drawing.SizeF(125.3746!, 15.0!)
        Me.xrlRechDatum.StylePriority.UseBorders = False
        Me.xrlRechDatum.StylePriority.UseFont = False
        Me.xrlRechDatum.StylePriority.UseTextAlignment = False
        Me.xrlRechDatum.Text = "Rechnungsdatum"
        Me.xrlRechDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlLeistung
        '
        Me.xrlLeistung.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.xrlLeistung.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlLeistung.LocationFloat = New DevExpress.Utils.PointFloat(386.1252!, 93.0!)
        Me.xrlLeistung.Name = "xrlLeistung"
        Me.xrlLeistung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlLeistung.SizeF = New System.Drawing.SizeF(125.3746!, 14.99999!)
        Me.xrlLeistung.StylePriority.UseBorders = False
        Me.xrlLeistung.StylePriority.UseFont = False
        Me.xrlLeistung.StylePriority.UseTextAlignment = False
        Me.xrlLeistung.Text = "Leistungserbringung:"
        Me.xrlLeistung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlSachbearbeiter
        '
        Me.xrlSachbearbeiter.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSachbearbeiter.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSachbearbeiter.LocationFloat = New DevExpress.Utils.PointFloat(386.1252!, 108.0!)
        Me.xrlSachbearbeiter.Name = "xrlSachbearbeiter"
        Me.xrlSachbearbeiter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlSachbearbeiter.SizeF = New System.Drawing.SizeF(125.3747!, 15.0!)
        Me.xrlSachbearbeiter.StylePriority.UseBorders = False
        Me.xrlSachbearbeiter.StylePriority.UseFont = False
        Me.xrlSachbearbeiter.StylePriority.UseTextAlignment = False
        Me.xrlSachbearbeiter.Text = "Sachbearbeiter:"
        Me.xrlSachbearbeiter.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlRechnungNrValue
        '
        Me.xrlRechnungNrValue.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.xrlRechnungNrValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[RE_NUMMER]")})
        Me.xrlRechnungNrValue.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlRechnungNrValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4998!, 62.99995!)
        Me.xrlRechnungNrValue.Name = "xrlRechnungNrValue"
        Me.xrlRechnungNrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlRechnungNrValue.SizeF = New System.Drawing.SizeF(161.4954!, 15.0!)
        Me.xrlRechnungNrValue.StylePriority.UseBorders = False
        Me.xrlRechnungNrValue.StylePriority.UseFont = False
        Me.xrlRechnungNrValue.StylePriority.UseTextAlignment = False
        Me.xrlRechnungNrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel6.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_RECH]")})
        Me.XrLabel6.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(511.4998!, 77.99997!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(161.4954!, 15.0!)
        Me.XrLabel6.StylePriority.UseBorders = False
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrLabel6.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'XrLabel7
        '
        Me.XrLabel7.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel7.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(511.4998!, 93.0!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(161.5002!, 14.99999!)
        Me.XrLabel7.StylePriority.UseBorders = False
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrLabel8.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(511.4998!, 108.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(161.4954!, 15.0!)
        Me.XrLabel8.StylePriority.UseBorders = False
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlKundeName
        '
        Me.xrlKundeName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[VORNAME] + ' ' +[wfp_REP_ADR_KUNDE_SEL].[NAME]")})
        Me.xrlKundeName.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeName.LocationFloat = New DevExpress.Utils.PointFloat(0.002479553!, 52.99997!)
        Me.xrlKundeName.Name = "xrlKundeName"
        Me.xrlKundeName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundeName.SizeF = New System.Drawing.SizeF(368.4603!, 20.0!)
        Me.xrlKundeName.StylePriority.UseFont = False
        Me.xrlKundeName.StylePriority.UseTextAlignment = False
        Me.xrlKundeName.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlKundeFimaValue
        '
        Me.xrlKundeFimaValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Kunde_SEL].[FIRMA]")})
        Me.xrlKundeFimaValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKundeFimaValue.LocationFloat = New DevExpress.Utils.PointFloat(0.002479553!, 72.99998!)
        Me.xrlKundeFimaValue.Name = "xrlKundeFimaValue"
        Me.xrlKundeFimaValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlKundeFimaValue.SizeF = New System.Drawing.SizeF(368.4603!, 20.0!)
        Me.xrlKundeFimaValue.StylePriority.UseFont = False
        Me.xrlKundeFimaValue.StylePriority.UseTextAlignment = False
        Me.xrlKundeFimaValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpbLogo, Me.XrLine1, Me.xrlMandantKurz, Me.xrlMandantAdress, Me.XrLine3})
        Me.TopMargin.HeightF = 150.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpbLogo
        '
        Me.xrpbLogo.ImageSource = New DevExpress.XtraPrinting.Drawing.ImageSource("img", resources.GetString("xrpbLogo.ImageSource"))
        Me.xrpbLogo.LocationFloat = New DevExpress.Utils.PointFloat(484.6505!, 28.125!)
        Me.xrpbLogo.Name = "xrpbLogo"
        Me.xrpbLogo.SizeF = New System.Drawing.SizeF(122.7503!, 109.0833!)
        Me.xrpbLogo.Sizing = DevExpress.XtraPrinting.ImageSizeMode.StretchImage
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 110.2483!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(484.6505!, 10.50001!)
        '
        'xrlMandantKurz
        '
        Me.xrlMandantKurz.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[KURZBEZEICHNUNG]")})
        Me.xrlMandantKurz.Font = New DevExpress.Drawing.DXFont("Tahoma", 18.0!, CType((DevExpress.Drawing.DXFontStyle.Bold Or DevExpress.Drawing.DXFontStyle.Italic), DevExpress.Drawing.DXFontStyle))
        Me.xrlMandantKurz.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 46.04161!)
        Me.xrlMandantKurz.Name = "xrlMandantKurz"
        Me.xrlMandantKurz.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlMandantKurz.SizeF = New System.Drawing.SizeF(474.6505!, 28.20833!)
        Me.xrlMandantKurz.StylePriority.UseFont = False
        '
        'xrlMandantAdress
        '
        Me.xrlMandantAdress.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[ADRESSE]")})
        Me.xrlMandantAdress.Font = New DevExpress.Drawing.DXFont("Tahoma", 12.0!, CType((DevExpress.Drawing.DXFontStyle.Bold Or DevExpress.Drawing.DXFontStyle.Italic), DevExpress.Drawing.DXFontStyle))
        Me.xrlMandantAdress.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 74.24997!)
        Me.xrlMandantAdress.Name = "xrlMandantAdress"
        Me.xrlMandantAdress.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlMandantAdress.SizeF = New System.Drawing.SizeF(474.6505!, 22.99999!)
        Me.xrlMandantAdress.StylePriority.UseFont = False
        Me.xrlMandantAdress.StylePriority.UseTextAlignment = False
        Me.xrlMandantAdress.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'XrLine3
        '
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(607.4008!, 110.2483!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(69.59918!, 10.50001!)
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 50.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0.0!, 0.0!, 0.0!, 0.0!, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlFooterMandantBankBicValue
        '
        Me.xrlFooterMandantBankBicValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[BIC]")})
        Me.xrlFooterMandantBankBicValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankBicValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4805!, 77.42709!)
        Me.xrlFooterMandantBankBicValue.Name = "xrlFooterMandantBankBicValue"
        Me.xrlFooterMandantBankBicValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankBicValue.SizeF = New System.Drawing.SizeF(155.5001!, 9.999996!)
        Me.xrlFooterMandantBankBicValue.StylePriority.UseFont = False
        Me.xrlFooterMandantBankBicValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankBicValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankIbanValue
        '
        Me.xrlFooterMandantBankIbanValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[IBAN]")})
        Me.xrlFooterMandantBankIbanValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankIbanValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4804!, 67.42712!)
        Me.xrlFooterMandantBankIbanValue.Name = "xrlFooterMandantBankIbanValue"
        Me.xrlFooterMandantBankIbanValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankIbanValue.SizeF = New System.Drawing.SizeF(155.5001!, 9.999996!)
        Me.xrlFooterMandantBankIbanValue.StylePriority.UseFont = False
        Me.xrlFooterMandantBankIbanValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankIbanValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankKontoValue
        '
        Me.xrlFooterMandantBankKontoValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[BANK_KONTO]")})
        Me.xrlFooterMandantBankKontoValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankKontoValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4803!, 57.42714!)
        Me.xrlFooterMandantBankKontoValue.Name = "xrlFooterMandantBankKontoValue"
        Me.xrlFooterMandantBankKontoValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankKontoValue.SizeF = New System.Drawing.SizeF(155.5001!, 9.999996!)
        Me.xrlFooterMandantBankKontoValue.StylePriority.UseFont = False
        Me.xrlFooterMandantBankKontoValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankKontoValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankNrValue
        '
        Me.xrlFooterMandantBankNrValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[BANK_NUMMER]")})
        Me.xrlFooterMandantBankNrValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankNrValue.LocationFloat = New DevExpress.Utils.PointFloat(511.4803!, 46.92706!)
        Me.xrlFooterMandantBankNrValue.Name = "xrlFooterMandantBankNrValue"
        Me.xrlFooterMandantBankNrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankNrValue.SizeF = New System.Drawing.SizeF(155.5001!, 9.999996!)
        Me.xrlFooterMandantBankNrValue.StylePriority.UseFont = False
        Me.xrlFooterMandantBankNrValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankNrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantFaxValue
        '
        Me.xrlFooterMandantFaxValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[TELEFAX]")})
        Me.xrlFooterMandantFaxValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantFaxValue.LocationFloat = New DevExpress.Utils.PointFloat(288.3538!, 66.92713!)
        Me.xrlFooterMandantFaxValue.Name = "xrlFooterMandantFaxValue"
        Me.xrlFooterMandantFaxValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantFaxValue.SizeF = New System.Drawing.SizeF(133.1018!, 10.0!)
        Me.xrlFooterMandantFaxValue.StylePriority.UseFont = False
        Me.xrlFooterMandantFaxValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantFaxValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantTelValue
        '
        Me.xrlFooterMandantTelValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[TELEFON]")})
        Me.xrlFooterMandantTelValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantTelValue.LocationFloat = New DevExpress.Utils.PointFloat(288.3538!, 56.92707!)
        Me.xrlFooterMandantTelValue.Name = "xrlFooterMandantTelValue"
        Me.xrlFooterMandantTelValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantTelValue.SizeF = New System.Drawing.SizeF(133.1018!, 10.0!)
        Me.xrlFooterMandantTelValue.StylePriority.UseFont = False
        Me.xrlFooterMandantTelValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantTelValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantValue
        '
        Me.xrlFooterMandantValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[KURZBEZEICHNUNG]")})
        Me.xrlFooterMandantValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantValue.LocationFloat = New DevExpress.Utils.PointFloat(82.82538!, 66.92713!)
        Me.xrlFooterMandantValue.Name = "xrlFooterMandantValue"
        Me.xrlFooterMandantValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantValue.SizeF = New System.Drawing.SizeF(153.8439!, 9.999996!)
        Me.xrlFooterMandantValue.StylePriority.UseFont = False
        Me.xrlFooterMandantValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantSteuerNrValue
        '
        Me.xrlFooterMandantSteuerNrValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[STEUERNUMMER]")})
        Me.xrlFooterMandantSteuerNrValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantSteuerNrValue.LocationFloat = New DevExpress.Utils.PointFloat(82.82538!, 56.92707!)
        Me.xrlFooterMandantSteuerNrValue.Name = "xrlFooterMandantSteuerNrValue"
        Me.xrlFooterMandantSteuerNrValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantSteuerNrValue.SizeF = New System.Drawing.SizeF(153.8439!, 10.0!)
        Me.xrlFooterMandantSteuerNrValue.StylePriority.UseFont = False
        Me.xrlFooterMandantSteuerNrValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantSteuerNrValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantUIDValue
        '
        Me.xrlFooterMandantUIDValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[UID_NUMMER]")})
        Me.xrlFooterMandantUIDValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantUIDValue.LocationFloat = New DevExpress.Utils.PointFloat(82.82538!, 46.92706!)
        Me.xrlFooterMandantUIDValue.Name = "xrlFooterMandantUIDValue"
        Me.xrlFooterMandantUIDValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantUIDValue.SizeF = New System.Drawing.SizeF(153.8439!, 10.0!)
        Me.xrlFooterMandantUIDValue.StylePriority.UseFont = False
        Me.xrlFooterMandantUIDValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantUIDValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantOrtValue
        '
        Me.xrlFooterMandantOrtValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[ORT]")})
        Me.xrlFooterMandantOrtValue.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantOrtValue.LocationFloat = New DevExpress.Utils.PointFloat(82.82538!, 36.92705!)
        Me.xrlFooterMandantOrtValue.Name = "xrlFooterMandantOrtValue"
        Me.xrlFooterMandantOrtValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantOrtValue.SizeF = New System.Drawing.SizeF(153.8439!, 10.0!)
        Me.xrlFooterMandantOrtValue.StylePriority.UseFont = False
        Me.xrlFooterMandantOrtValue.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantOrtValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantOrt
        '
        Me.xrlFooterMandantOrt.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantOrt.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 36.92709!)
        Me.xrlFooterMandantOrt.Name = "xrlFooterMandantOrt"
        Me.xrlFooterMandantOrt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantOrt.SizeF = New System.Drawing.SizeF(72.82537!, 10.0!)
        Me.xrlFooterMandantOrt.StylePriority.UseFont = False
        Me.xrlFooterMandantOrt.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantOrt.Text = "Gerichtsort"
        Me.xrlFooterMandantOrt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantUID
        '
        Me.xrlFooterMandantUID.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantUID.LocationFloat = New DevExpress.Utils.PointFloat(10.00003!, 47.42709!)
        Me.xrlFooterMandantUID.Name = "xrlFooterMandantUID"
        Me.xrlFooterMandantUID.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantUID.SizeF = New System.Drawing.SizeF(72.82536!, 9.999998!)
        Me.xrlFooterMandantUID.StylePriority.UseFont = False
        Me.xrlFooterMandantUID.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantUID.Text = "UID"
        Me.xrlFooterMandantUID.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantSteuerNr
        '
        Me.xrlFooterMandantSteuerNr.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantSteuerNr.LocationFloat = New DevExpress.Utils.PointFloat(9.999926!, 57.42714!)
        Me.xrlFooterMandantSteuerNr.Name = "xrlFooterMandantSteuerNr"
        Me.xrlFooterMandantSteuerNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantSteuerNr.SizeF = New System.Drawing.SizeF(72.82546!, 9.999996!)
        Me.xrlFooterMandantSteuerNr.StylePriority.UseFont = False
        Me.xrlFooterMandantSteuerNr.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantSteuerNr.Text = "Steuer-Nr."
        Me.xrlFooterMandantSteuerNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandant
        '
        Me.xrlFooterMandant.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandant.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 67.42712!)
        Me.xrlFooterMandant.Name = "xrlFooterMandant"
        Me.xrlFooterMandant.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandant.SizeF = New System.Drawing.SizeF(72.82537!, 9.999996!)
        Me.xrlFooterMandant.StylePriority.UseFont = False
        Me.xrlFooterMandant.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandant.Text = "Geschäftsführer"
        Me.xrlFooterMandant.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantFax
        '
        Me.xrlFooterMandantFax.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantFax.LocationFloat = New DevExpress.Utils.PointFloat(260.6673!, 66.92713!)
        Me.xrlFooterMandantFax.Name = "xrlFooterMandantFax"
        Me.xrlFooterMandantFax.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantFax.SizeF = New System.Drawing.SizeF(27.68649!, 10.0!)
        Me.xrlFooterMandantFax.StylePriority.UseFont = False
        Me.xrlFooterMandantFax.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantFax.Text = "Fax"
        Me.xrlFooterMandantFax.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantTel
        '
        Me.xrlFooterMandantTel.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantTel.LocationFloat = New DevExpress.Utils.PointFloat(260.6673!, 56.92707!)
        Me.xrlFooterMandantTel.Name = "xrlFooterMandantTel"
        Me.xrlFooterMandantTel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantTel.SizeF = New System.Drawing.SizeF(27.68649!, 10.0!)
        Me.xrlFooterMandantTel.StylePriority.UseFont = False
        Me.xrlFooterMandantTel.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantTel.Text = "Tel"
        Me.xrlFooterMandantTel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankBic
        '
        Me.xrlFooterMandantBankBic.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankBic.LocationFloat = New DevExpress.Utils.PointFloat(457.8258!, 76.92719!)
        Me.xrlFooterMandantBankBic.Name = "xrlFooterMandantBankBic"
        Me.xrlFooterMandantBankBic.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankBic.SizeF = New System.Drawing.SizeF(53.65454!, 10.0!)
        Me.xrlFooterMandantBankBic.StylePriority.UseFont = False
        Me.xrlFooterMandantBankBic.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankBic.Text = "BIC"
        Me.xrlFooterMandantBankBic.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankIban
        '
        Me.xrlFooterMandantBankIban.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankIban.LocationFloat = New DevExpress.Utils.PointFloat(457.8226!, 66.92713!)
        Me.xrlFooterMandantBankIban.Name = "xrlFooterMandantBankIban"
        Me.xrlFooterMandantBankIban.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankIban.SizeF = New System.Drawing.SizeF(53.65768!, 10.0!)
        Me.xrlFooterMandantBankIban.StylePriority.UseFont = False
        Me.xrlFooterMandantBankIban.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankIban.Text = "IBAN"
        Me.xrlFooterMandantBankIban.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankKonto
        '
        Me.xrlFooterMandantBankKonto.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankKonto.LocationFloat = New DevExpress.Utils.PointFloat(457.8224!, 56.92707!)
        Me.xrlFooterMandantBankKonto.Name = "xrlFooterMandantBankKonto"
        Me.xrlFooterMandantBankKonto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankKonto.SizeF = New System.Drawing.SizeF(53.65787!, 10.0!)
        Me.xrlFooterMandantBankKonto.StylePriority.UseFont = False
        Me.xrlFooterMandantBankKonto.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankKonto.Text = "Konto-Nr. "
        Me.xrlFooterMandantBankKonto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBankNr
        '
        Me.xrlFooterMandantBankNr.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBankNr.LocationFloat = New DevExpress.Utils.PointFloat(457.8258!, 46.92715!)
        Me.xrlFooterMandantBankNr.Name = "xrlFooterMandantBankNr"
        Me.xrlFooterMandantBankNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBankNr.SizeF = New System.Drawing.SizeF(53.65448!, 9.999998!)
        Me.xrlFooterMandantBankNr.StylePriority.UseFont = False
        Me.xrlFooterMandantBankNr.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBankNr.Text = "BLZ"
        Me.xrlFooterMandantBankNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantBank
        '
        Me.xrlFooterMandantBank.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[BANK_LANG]")})
        Me.xrlFooterMandantBank.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantBank.LocationFloat = New DevExpress.Utils.PointFloat(457.8258!, 36.92709!)
        Me.xrlFooterMandantBank.Name = "xrlFooterMandantBank"
        Me.xrlFooterMandantBank.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantBank.SizeF = New System.Drawing.SizeF(209.1546!, 10.0!)
        Me.xrlFooterMandantBank.StylePriority.UseFont = False
        Me.xrlFooterMandantBank.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantBank.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantWEB
        '
        Me.xrlFooterMandantWEB.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[INTERNET]")})
        Me.xrlFooterMandantWEB.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantWEB.LocationFloat = New DevExpress.Utils.PointFloat(10.00003!, 88.3085!)
        Me.xrlFooterMandantWEB.Name = "xrlFooterMandantWEB"
        Me.xrlFooterMandantWEB.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantWEB.SizeF = New System.Drawing.SizeF(226.6693!, 9.999992!)
        Me.xrlFooterMandantWEB.StylePriority.UseFont = False
        Me.xrlFooterMandantWEB.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantWEB.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlFooterMandantMail
        '
        Me.xrlFooterMandantMail.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Mandant_SEL].[EMAIL]")})
        Me.xrlFooterMandantMail.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterMandantMail.LocationFloat = New DevExpress.Utils.PointFloat(260.6673!, 87.80843!)
        Me.xrlFooterMandantMail.Name = "xrlFooterMandantMail"
        Me.xrlFooterMandantMail.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterMandantMail.SizeF = New System.Drawing.SizeF(160.7883!, 9.999992!)
        Me.xrlFooterMandantMail.StylePriority.UseFont = False
        Me.xrlFooterMandantMail.StylePriority.UseTextAlignment = False
        Me.xrlFooterMandantMail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlFooterMandantBankBicValue, Me.xrlFooterMandantBankIbanValue, Me.xrlFooterMandantBankKontoValue, Me.xrlFooterMandantBankNrValue, Me.xrlFooterMandantFaxValue, Me.xrlFooterMandantTelValue, Me.xrlFooterMandantValue, Me.xrlFooterMandantSteuerNrValue, Me.xrlFooterMandantUIDValue, Me.xrlFooterMandantOrtValue, Me.xrlFooterMandantMail, Me.xrlFooterMandantUID, Me.xrlFooterMandantSteuerNr, Me.xrlFooterMandant, Me.xrlFooterMandantFax, Me.xrlFooterMandantTel, Me.xrlFooterMandantBankBic, Me.xrlFooterMandantBankIban, Me.xrlFooterMandantBankKonto, Me.xrlFooterMandantBankNr, Me.xrlFooterMandantBank, Me.xrlFooterMandantWEB, Me.xrlFooterMandantOrt, Me.xrlFooterLiefer, Me.xrlFooterLieferNr, Me.xrpiDate, Me.xrpiPage})
        Me.PageFooter.HeightF = 110.7339!
        Me.PageFooter.Name = "PageFooter"
        '
        'xrlFooterLiefer
        '
        Me.xrlFooterLiefer.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterLiefer.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 10.00006!)
        Me.xrlFooterLiefer.Name = "xrlFooterLiefer"
        Me.xrlFooterLiefer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterLiefer.SizeF = New System.Drawing.SizeF(72.82536!, 15.18519!)
        Me.xrlFooterLiefer.StylePriority.UseFont = False
        Me.xrlFooterLiefer.StylePriority.UseTextAlignment = False
        Me.xrlFooterLiefer.Text = "Lieferschein :"
        Me.xrlFooterLiefer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrlFooterLieferNr
        '
        Me.xrlFooterLieferNr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[RE_NUMMER]")})
        Me.xrlFooterLieferNr.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrlFooterLieferNr.LocationFloat = New DevExpress.Utils.PointFloat(82.82538!, 10.00006!)
        Me.xrlFooterLieferNr.Name = "xrlFooterLieferNr"
        Me.xrlFooterLieferNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlFooterLieferNr.SizeF = New System.Drawing.SizeF(173.3549!, 15.18519!)
        Me.xrlFooterLieferNr.StylePriority.UseFont = False
        Me.xrlFooterLieferNr.StylePriority.UseTextAlignment = False
        Me.xrlFooterLieferNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.BottomLeft
        '
        'xrpiDate
        '
        Me.xrpiDate.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(288.3538!, 10.00001!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(100.0!, 15.18518!)
        Me.xrpiDate.StylePriority.UseFont = False
        Me.xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'xrpiPage
        '
        Me.xrpiPage.Font = New DevExpress.Drawing.DXFont("Arial", 6.5!)
        Me.xrpiPage.LocationFloat = New DevExpress.Utils.PointFloat(566.9804!, 10.00001!)
        Me.xrpiPage.Name = "xrpiPage"
        Me.xrpiPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrpiPage.SizeF = New System.Drawing.SizeF(100.0!, 15.18518!)
        Me.xrpiPage.StylePriority.UseFont = False
        Me.xrpiPage.StylePriority.UseTextAlignment = False
        Me.xrpiPage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.xrpiPage.TextFormatString = "Seite {0}/{1}"
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbAuftrag, Me.ghAuftragCaption, Me.ghAuftrag, Me.gfArtikel})
        Me.DetailReport.DataMember = "wfp_REP_RECH_KOPF_SEL.wfp_REP_RECH_KOPF_SELwfp_REP_RECH_LIEFER_AUFTRAG_SEL"
        Me.DetailReport.DataSource = Me.sdsReport
        Me.DetailReport.Level = 0
        Me.DetailReport.Name = "DetailReport"
        Me.DetailReport.ReportPrintOptions.PrintOnEmptyDataSource = False
        '
        'dbAuftrag
        '
        Me.dbAuftrag.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtAuftragData})
        Me.dbAuftrag.HeightF = 21.50002!
        Me.dbAuftrag.Name = "dbAuftrag"
        '
        'xrtAuftragData
        '
        Me.xrtAuftragData.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.0!)
        Me.xrtAuftragData.LocationFloat = New DevExpress.Utils.PointFloat(0.002471924!, 0.0!)
        Me.xrtAuftragData.Name = "xrtAuftragData"
        Me.xrtAuftragData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 2.0!, 2.0!, 100.0!)
        Me.xrtAuftragData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.xrtAuftragData.SizeF = New System.Drawing.SizeF(676.9974!, 21.24999!)
        Me.xrtAuftragData.StylePriority.UseFont = False
        Me.xrtAuftragData.StylePriority.UsePadding = False
        Me.xrtAuftragData.StylePriority.UseTextAlignment = False
        Me.xrtAuftragData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ARTIKEL]")})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Weight = 1.1705811096811418R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BUCHUNGSDATUM]")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.TextFormatString = "{0:dd.MM.yyyy}"
        Me.XrTableCell2.Weight = 0.6200133768484731R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ARBEITER_MASCHINE]")})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Weight = 1.6203861367616532R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[TAETIGKEIT_LANG]")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.7440894840165256R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG]")})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Weight = 1.5971224336623264R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MENGE]")})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell6.Weight = 0.7208262542344995R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_ME_KURZ]")})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.5269812047953804R
        '
        'ghAuftragCaption
        '
        Me.ghAuftragCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtAuftragCaption})
        Me.ghAuftragCaption.HeightF = 21.4974!
        Me.ghAuftragCaption.Name = "ghAuftragCaption"
        Me.ghAuftragCaption.RepeatEveryPage = True
        '
        'xrtAuftragCaption
        '
        Me.xrtAuftragCaption.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrtAuftragCaption.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtAuftragCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtAuftragCaption.Name = "xrtAuftragCaption"
        Me.xrtAuftragCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 2.0!, 2.0!, 100.0!)
        Me.xrtAuftragCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.xrtAuftragCaption.SizeF = New System.Drawing.SizeF(676.9974!, 21.24999!)
        Me.xrtAuftragCaption.StylePriority.UseBorders = False
        Me.xrtAuftragCaption.StylePriority.UseFont = False
        Me.xrtAuftragCaption.StylePriority.UsePadding = False
        Me.xrtAuftragCaption.StylePriority.UseTextAlignment = False
        Me.xrtAuftragCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Text = "Artikel"
        Me.XrTableCell8.Weight = 1.1706064167755899R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Text = "Datum"
        Me.XrTableCell9.Weight = 0.6200133322202113R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Text = "Personal/Maschine/Beleg"
        Me.XrTableCell10.Weight = 1.620386159716536R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Text = "Tätigkeit"
        Me.XrTableCell11.Weight = 0.7440906903814541R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Text = "Bemerkung Belegserf."
        Me.XrTableCell12.Weight = 1.597121748738677R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Text = "Menge"
        Me.XrTableCell13.Weight = 0.7208262794035949R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Text = "Einheit"
        Me.XrTableCell14.Weight = 0.5269553727639366R
        '
        'ghAuftrag
        '
        Me.ghAuftrag.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlAuftraggeber, Me.xrlAuftraggeberValue, Me.xrlAuftragValue, Me.xrlAuftrag})
        Me.ghAuftrag.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("AUFTRAG_NAME", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.ghAuftrag.HeightF = 55.6705!
        Me.ghAuftrag.Level = 1
        Me.ghAuftrag.Name = "ghAuftrag"
        '
        'xrlAuftraggeber
        '
        Me.xrlAuftraggeber.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAuftraggeber.LocationFloat = New DevExpress.Utils.PointFloat(329.8917!, 32.6705!)
        Me.xrlAuftraggeber.Name = "xrlAuftraggeber"
        Me.xrlAuftraggeber.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlAuftraggeber.SizeF = New System.Drawing.SizeF(71.96393!, 23.0!)
        Me.xrlAuftraggeber.StylePriority.UseFont = False
        Me.xrlAuftraggeber.Text = "Auftraggeber"
        '
        'xrlAuftraggeberValue
        '
        Me.xrlAuftraggeberValue.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[AUFTRAGGEBER_KURZBEZEICHNUNG]")})
        Me.xrlAuftraggeberValue.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAuftraggeberValue.LocationFloat = New DevExpress.Utils.PointFloat(401.8556!, 32.6705!)
        Me.xrlAuftraggeberValue.Name = "xrlAuftraggeberValue"
        Me.xrlAuftraggeberValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlAuftraggeberValue.SizeF = New System.Drawing.SizeF(265.1444!, 23.0!)
        Me.xrlAuftraggeberValue.StylePriority.UseFont = False
        '
        'xrlAuftragValue
        '
        Me.xrlAuftragValue.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAuftragValue.LocationFloat = New DevExpress.Utils.PointFloat(68.75245!, 32.67047!)
        Me.xrlAuftragValue.Name = "xrlAuftragValue"
        Me.xrlAuftragValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlAuftragValue.SizeF = New System.Drawing.SizeF(241.4959!, 23.0!)
        Me.xrlAuftragValue.StylePriority.UseFont = False
        Me.xrlAuftragValue.Text = "[AUFTRAG_NUMMER] [AUFTRAG_NAME]"
        '
        'xrlAuftrag
        '
        Me.xrlAuftrag.Font = New DevExpress.Drawing.DXFont("Times New Roman", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAuftrag.LocationFloat = New DevExpress.Utils.PointFloat(0.002449209!, 32.6705!)
        Me.xrlAuftrag.Name = "xrlAuftrag"
        Me.xrlAuftrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2.0!, 2.0!, 0.0!, 0.0!, 100.0!)
        Me.xrlAuftrag.SizeF = New System.Drawing.SizeF(68.75!, 23.0!)
        Me.xrlAuftrag.StylePriority.UseFont = False
        Me.xrlAuftrag.Text = "AUFTRAG:"
        '
        'gfArtikel
        '
        Me.gfArtikel.HeightF = 17.56629!
        Me.gfArtikel.Name = "gfArtikel"
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated security=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.MetaSerializable = "<Meta X=""20"" Y=""20"" Width=""199"" Height=""81"" />"
        StoredProcQuery1.Name = "cust_wfp_REP_RECH_FUSS_SEL"
        QueryParameter1.Name = "@ID_RECH_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_RECH_FUSS_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""20"" Y=""120"" Width=""199"" Height=""121"" />"
        StoredProcQuery2.Name = "cust_wfp_REP_RECH_KOPF_SEL"
        QueryParameter2.Name = "@ID_RECH_KOPF"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2})
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_RECH_KOPF_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""260"" Y=""20"" Width=""223"" Height=""3201"" />"
        StoredProcQuery3.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter3.Name = "@ID_ADRs"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter4.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter4.Type = GetType(Integer)
        QueryParameter4.ValueInfo = "0"
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3, QueryParameter4})
        StoredProcQuery3.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery4.MetaSerializable = "<Meta X=""500"" Y=""20"" Width=""223"" Height=""3141"" />"
        StoredProcQuery4.Name = "wfp_REP_ADR_KUNDE_SEL"
        QueryParameter5.Name = "@ID_ADRs"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_AdrKunde", GetType(String))
        QueryParameter6.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter6.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter6.Value = New DevExpress.DataAccess.Expression("?pID_KleineKunde", GetType(Integer))
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter5, QueryParameter6})
        StoredProcQuery4.StoredProcName = "wfp_REP_ADR_KUNDE_SEL"
        StoredProcQuery5.MetaSerializable = "<Meta X=""750"" Y=""30"" Width=""224"" Height=""1321"" />"
        StoredProcQuery5.Name = "wfp_REP_RECH_KOPF_SEL"
        QueryParameter7.Name = "@ID_RECH_KOPF"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter7})
        StoredProcQuery5.StoredProcName = "wfp_REP_RECH_KOPF_SEL"
        StoredProcQuery6.MetaSerializable = "<Meta X=""1188"" Y=""20"" Width=""237"" Height=""441"" />"
        StoredProcQuery6.Name = "wfp_REP_RECH_LIEFER_AUFTRAG_SEL"
        QueryParameter8.Name = "@ID_RECH_KOPF"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter8})
        StoredProcQuery6.StoredProcName = "wfp_REP_RECH_LIEFER_AUFTRAG_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6})
        MasterDetailInfo1.DetailQueryName = "cust_wfp_REP_RECH_FUSS_SEL"
        RelationColumnInfo1.NestedKeyColumn = "ID_RECH_KOPF"
        RelationColumnInfo1.ParentKeyColumn = "ID"
        MasterDetailInfo1.KeyColumns.Add(RelationColumnInfo1)
        MasterDetailInfo1.MasterQueryName = "wfp_REP_RECH_KOPF_SEL"
        MasterDetailInfo2.DetailQueryName = "cust_wfp_REP_RECH_KOPF_SEL"
        RelationColumnInfo2.NestedKeyColumn = "ID_RECH_KOPF"
        RelationColumnInfo2.ParentKeyColumn = "ID"
        MasterDetailInfo2.KeyColumns.Add(RelationColumnInfo2)
        MasterDetailInfo2.MasterQueryName = "wfp_REP_RECH_KOPF_SEL"
        MasterDetailInfo3.DetailQueryName = "wfp_REP_RECH_LIEFER_AUFTRAG_SEL"
        RelationColumnInfo3.NestedKeyColumn = "ID_RECH_KOPF"
        RelationColumnInfo3.ParentKeyColumn = "ID"
        MasterDetailInfo3.KeyColumns.Add(RelationColumnInfo3)
        MasterDetailInfo3.MasterQueryName = "wfp_REP_RECH_KOPF_SEL"
        Me.sdsReport.Relations.AddRange(New DevExpress.DataAccess.Sql.MasterDetailInfo() {MasterDetailInfo1, MasterDetailInfo2, MasterDetailInfo3})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Enabled = False
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'pID_AdrMandant
        '
        Me.pID_AdrMandant.Enabled = False
        Me.pID_AdrMandant.Name = "pID_AdrMandant"
        Me.pID_AdrMandant.Visible = False
        '
        'pID_AdrKunde
        '
        Me.pID_AdrKunde.Enabled = False
        Me.pID_AdrKunde.Name = "pID_AdrKunde"
        Me.pID_AdrKunde.Visible = False
        '
        'pID_KleineKunde
        '
        Me.pID_KleineKunde.Enabled = False
        Me.pID_KleineKunde.Name = "pID_KleineKunde"
        Me.pID_KleineKunde.Type = GetType(Integer)
        Me.pID_KleineKunde.ValueInfo = "0"
        Me.pID_KleineKunde.Visible = False
        '
        'pID_ACL
        '
        Me.pID_ACL.Description = "pID_ACL"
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
        'R_RechLieferschein
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbKopf, Me.TopMargin, Me.BottomMargin, Me.PageFooter, Me.DetailReport})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_RECH_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Margins = New DevExpress.Drawing.DXMargins(75.0!, 75.0!, 150.0!, 50.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_KOPF, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrKunde, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_KleineKunde, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_AdrMandant, Me.pID_AdrKunde, Me.pID_KleineKunde, Me.pID_ACL, Me.pID_USERS})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "22.1"
        CType(Me.xrtAuftragData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtAuftragCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
End Class
