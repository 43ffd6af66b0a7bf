<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_Angebot
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de informes

    'NOTA: el Diseñador de informes necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de informes.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Angebot))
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
        Dim StoredProcQuery7 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter9 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery8 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter10 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim StoredProcQuery9 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery()
        Dim QueryParameter11 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter()
        Dim Watermark1 As DevExpress.XtraReports.UI.XRWatermark = New DevExpress.XtraReports.UI.XRWatermark()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrrtZustext1 = New DevExpress.XtraReports.UI.XRRichText()
        Me.xrlStornoInfo = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlTyp = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKU_ORT = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKU_STRASSE = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKU_FIRMA = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKU_NAME = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKU_NATION = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAdrMandant = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKU_ANREDE = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellHeader = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellSteuernr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSteuernrVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.celKundeNr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.celKundeNrVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellAngebotNr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellAngebotNrVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellRechdatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellRechdatumVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.celllLeistungserbringung = New DevExpress.XtraReports.UI.XRTableCell()
        Me.celllLeistungserbringungVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellSachbearbeiter = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSachbearbeiterVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlAngebotNR = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.drbHolz = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbHolz = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTableHolz = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRowHolz = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellHolz = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghHolz = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTableHolzCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrRowHolzCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrCellHolzCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.rfHolz = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.xrtHolzFooter = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellSumMengen = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSumStuck = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSumKub = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSumPrice = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellSumMengenVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSumStuckVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSumKubVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.cellSumPriceVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        Me.drbArtikel = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbArtikel = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTableWaren = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRowWaren = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellWaren = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghArtikel = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrTableWarenCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrRowWarenCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrCellWarenCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.rfArtikel = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrtArtikelFooter = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellSumArtikel = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cellSumArtikelVal = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrrtZustext2 = New DevExpress.XtraReports.UI.XRRichText()
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrMandant = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_AdrKunde = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_KleineKunde = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_ACL = New DevExpress.XtraReports.Parameters.Parameter()
        Me.pID_USERS = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableHolz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableHolzCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtHolzFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtArtikelFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrrtZustext1, Me.xrlStornoInfo, Me.xrlTyp, Me.xrlKU_ORT, Me.xrlKU_STRASSE, Me.xrlKU_FIRMA, Me.xrlKU_NAME, Me.xrlKU_NATION, Me.xrlAdrMandant, Me.xrlKU_ANREDE, Me.XrTable1, Me.xrlAngebotNR})
        Me.Detail.HeightF = 257.0974!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0!, 0!, 0!, 0!, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrrtZustext1
        '
        Me.xrrtZustext1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrrtZustext1.LocationFloat = New DevExpress.Utils.PointFloat(10.00214!, 224.0974!)
        Me.xrrtZustext1.Name = "xrrtZustext1"
        Me.xrrtZustext1.SerializableRtfString = resources.GetString("xrrtZustext1.SerializableRtfString")
        Me.xrrtZustext1.SizeF = New System.Drawing.SizeF(707.0005!, 23.00003!)
        Me.xrrtZustext1.StylePriority.UseFont = False
        '
        'xrlStornoInfo
        '
        Me.xrlStornoInfo.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlStornoInfo.ForeColor = System.Drawing.Color.Red
        Me.xrlStornoInfo.LocationFloat = New DevExpress.Utils.PointFloat(10.00214!, 183.9047!)
        Me.xrlStornoInfo.Name = "xrlStornoInfo"
        Me.xrlStornoInfo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStornoInfo.SizeF = New System.Drawing.SizeF(706.9979!, 24.04166!)
        Me.xrlStornoInfo.StylePriority.UseFont = False
        Me.xrlStornoInfo.StylePriority.UseForeColor = False
        Me.xrlStornoInfo.StylePriority.UseTextAlignment = False
        Me.xrlStornoInfo.Tag = "STORNO"
        Me.xrlStornoInfo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlTyp
        '
        Me.xrlTyp.Font = New DevExpress.Drawing.DXFont("Arial", 14.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTyp.LocationFloat = New DevExpress.Utils.PointFloat(337.0834!, 160.9046!)
        Me.xrlTyp.Name = "xrlTyp"
        Me.xrlTyp.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTyp.SizeF = New System.Drawing.SizeF(211.0352!, 23.00003!)
        Me.xrlTyp.StylePriority.UseFont = False
        '
        'xrlKU_ORT
        '
        Me.xrlKU_ORT.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[PLZ] + ' ' + [wfp_REP_ADR_KUNDE_SEL].[ORT]")})
        Me.xrlKU_ORT.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 101.3333!)
        Me.xrlKU_ORT.Name = "xrlKU_ORT"
        Me.xrlKU_ORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_ORT.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'xrlKU_STRASSE
        '
        Me.xrlKU_STRASSE.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[STRASSE]")})
        Me.xrlKU_STRASSE.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 85.62495!)
        Me.xrlKU_STRASSE.Name = "xrlKU_STRASSE"
        Me.xrlKU_STRASSE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_STRASSE.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'xrlKU_FIRMA
        '
        Me.xrlKU_FIRMA.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[FIRMA]")})
        Me.xrlKU_FIRMA.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 69.91663!)
        Me.xrlKU_FIRMA.Name = "xrlKU_FIRMA"
        Me.xrlKU_FIRMA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_FIRMA.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'xrlKU_NAME
        '
        Me.xrlKU_NAME.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[VORNAME] + ' ' + [wfp_REP_ADR_KUNDE_SEL].[NAME]")})
        Me.xrlKU_NAME.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 54.20831!)
        Me.xrlKU_NAME.Name = "xrlKU_NAME"
        Me.xrlKU_NAME.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_NAME.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'xrlKU_NATION
        '
        Me.xrlKU_NATION.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_Kunde_SEL].[T_NATIONENLANG]")})
        Me.xrlKU_NATION.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 117.0416!)
        Me.xrlKU_NATION.Name = "xrlKU_NATION"
        Me.xrlKU_NATION.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_NATION.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'xrlAdrMandant
        '
        Me.xrlAdrMandant.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_MANDANT_SEL].[FULL_ADR]")})
        Me.xrlAdrMandant.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.xrlAdrMandant.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 10.00001!)
        Me.xrlAdrMandant.Name = "xrlAdrMandant"
        Me.xrlAdrMandant.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAdrMandant.SizeF = New System.Drawing.SizeF(327.0833!, 14.66665!)
        Me.xrlAdrMandant.StylePriority.UseFont = False
        '
        'xrlKU_ANREDE
        '
        Me.xrlKU_ANREDE.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[ANREDE]")})
        Me.xrlKU_ANREDE.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 38.49999!)
        Me.xrlKU_ANREDE.Name = "xrlKU_ANREDE"
        Me.xrlKU_ANREDE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_ANREDE.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(406.25!, 9.99999!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow7, Me.XrTableRow1, Me.XrTableRow6, Me.XrTableRow5, Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow4})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(310.7501!, 122.7499!)
        Me.XrTable1.StylePriority.UsePadding = False
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellHeader})
        Me.XrTableRow7.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.StylePriority.UseFont = False
        Me.XrTableRow7.Weight = 1.8143276656377871R
        '
        'cellHeader
        '
        Me.cellHeader.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellHeader.Name = "cellHeader"
        Me.cellHeader.StylePriority.UseBorders = False
        Me.cellHeader.StylePriority.UseTextAlignment = False
        Me.cellHeader.Text = "Bitte Angebotsnr. und Kundennr. bei Rückfragen und Zahlungen angeben"
        Me.cellHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.cellHeader.Weight = 2.0R
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSteuernr, Me.cellSteuernrVal})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'cellSteuernr
        '
        Me.cellSteuernr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellSteuernr.Name = "cellSteuernr"
        Me.cellSteuernr.StylePriority.UseBorders = False
        Me.cellSteuernr.Text = "Ihre Steuernr.:"
        Me.cellSteuernr.Weight = 0.9130727949421458R
        '
        'cellSteuernrVal
        '
        Me.cellSteuernrVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSteuernrVal.Name = "cellSteuernrVal"
        Me.cellSteuernrVal.StylePriority.UseBorders = False
        Me.cellSteuernrVal.Weight = 1.0869272050578542R
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celKundeNr, Me.celKundeNrVal})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 1.0R
        '
        'celKundeNr
        '
        Me.celKundeNr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.celKundeNr.Name = "celKundeNr"
        Me.celKundeNr.StylePriority.UseBorders = False
        Me.celKundeNr.Text = "Ihre Kundennr.:"
        Me.celKundeNr.Weight = 0.9130727949421458R
        '
        'celKundeNrVal
        '
        Me.celKundeNrVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.celKundeNrVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[wfp_REP_ADR_KUNDE_SEL].[NUMMER]")})
        Me.celKundeNrVal.Name = "celKundeNrVal"
        Me.celKundeNrVal.StylePriority.UseBorders = False
        Me.celKundeNrVal.Weight = 1.0869272050578542R
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellAngebotNr, Me.cellAngebotNrVal})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'cellAngebotNr
        '
        Me.cellAngebotNr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellAngebotNr.Name = "cellAngebotNr"
        Me.cellAngebotNr.StylePriority.UseBorders = False
        Me.cellAngebotNr.Text = "Angebot Nr."
        Me.cellAngebotNr.Weight = 0.9130727949421458R
        '
        'cellAngebotNrVal
        '
        Me.cellAngebotNrVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellAngebotNrVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.cellAngebotNrVal.Name = "cellAngebotNrVal"
        Me.cellAngebotNrVal.StylePriority.UseBorders = False
        Me.cellAngebotNrVal.Weight = 1.0869272050578542R
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellRechdatum, Me.cellRechdatumVal})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'cellRechdatum
        '
        Me.cellRechdatum.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellRechdatum.Name = "cellRechdatum"
        Me.cellRechdatum.StylePriority.UseBorders = False
        Me.cellRechdatum.Text = "Angebotdatum"
        Me.cellRechdatum.Weight = 0.9130727949421458R
        '
        'cellRechdatumVal
        '
        Me.cellRechdatumVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellRechdatumVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_RECH]")})
        Me.cellRechdatumVal.Name = "cellRechdatumVal"
        Me.cellRechdatumVal.StylePriority.UseBorders = False
        Me.cellRechdatumVal.TextFormatString = "{0:dd/MM/yyyy}"
        Me.cellRechdatumVal.Weight = 1.0869272050578542R
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.celllLeistungserbringung, Me.celllLeistungserbringungVal})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'celllLeistungserbringung
        '
        Me.celllLeistungserbringung.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.celllLeistungserbringung.Name = "celllLeistungserbringung"
        Me.celllLeistungserbringung.StylePriority.UseBorders = False
        Me.celllLeistungserbringung.Text = "Leistungserbringung:"
        Me.celllLeistungserbringung.Weight = 0.9130727949421458R
        '
        'celllLeistungserbringungVal
        '
        Me.celllLeistungserbringungVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.celllLeistungserbringungVal.Name = "celllLeistungserbringungVal"
        Me.celllLeistungserbringungVal.StylePriority.UseBorders = False
        Me.celllLeistungserbringungVal.Weight = 1.0869272050578542R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSachbearbeiter, Me.cellSachbearbeiterVal})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'cellSachbearbeiter
        '
        Me.cellSachbearbeiter.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSachbearbeiter.Name = "cellSachbearbeiter"
        Me.cellSachbearbeiter.StylePriority.UseBorders = False
        Me.cellSachbearbeiter.Text = "Sachbearbeiter:"
        Me.cellSachbearbeiter.Weight = 0.9130727949421458R
        '
        'cellSachbearbeiterVal
        '
        Me.cellSachbearbeiterVal.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right, DevExpress.XtraPrinting.BorderSide)
        Me.cellSachbearbeiterVal.Name = "cellSachbearbeiterVal"
        Me.cellSachbearbeiterVal.StylePriority.UseBorders = False
        Me.cellSachbearbeiterVal.Weight = 1.0869272050578542R
        '
        'xrlAngebotNR
        ' 
        Me.xrlAngebotNR.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "'Angebot Nr.: '+[NUMMER]")})
        Me.xrlAngebotNR.Font = New DevExpress.Drawing.DXFont("Arial", 14.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAngebotNR.LocationFloat = New DevExpress.Utils.PointFloat(10.0002!, 160.9046!)
        Me.xrlAngebotNR.Name = "xrlAngebotNR"
        Me.xrlAngebotNR.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAngebotNR.SizeF = New System.Drawing.SizeF(327.0832!, 23.00003!)
        Me.xrlAngebotNR.StylePriority.UseFont = False
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'drbHolz
        '
        Me.drbHolz.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbHolz, Me.ghHolz, Me.rfHolz})
        Me.drbHolz.DataSource = Me.sdsReport
        Me.drbHolz.Level = 0
        Me.drbHolz.Name = "drbHolz"
        '
        'dbHolz
        '
        Me.dbHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableHolz})
        Me.dbHolz.HeightF = 15.98558!
        Me.dbHolz.Name = "dbHolz"
        '
        'XrTableHolz
        '
        Me.XrTableHolz.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableHolz.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableHolz.Name = "XrTableHolz"
        Me.XrTableHolz.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableHolz.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRowHolz})
        Me.XrTableHolz.SizeF = New System.Drawing.SizeF(727.0!, 15.98558!)
        Me.XrTableHolz.StylePriority.UseFont = False
        Me.XrTableHolz.StylePriority.UsePadding = False
        '
        'XrTableRowHolz
        '
        Me.XrTableRowHolz.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellHolz})
        Me.XrTableRowHolz.Name = "XrTableRowHolz"
        Me.XrTableRowHolz.Weight = 1.0R
        '
        'XrTableCellHolz
        '
        Me.XrTableCellHolz.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableCellHolz.Name = "XrTableCellHolz"
        Me.XrTableCellHolz.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableCellHolz.StylePriority.UseFont = False
        Me.XrTableCellHolz.StylePriority.UsePadding = False
        Me.XrTableCellHolz.Weight = 1.0R
        '
        'ghHolz
        '
        Me.ghHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableHolzCaption, Me.XrLine1})
        Me.ghHolz.HeightF = 26.90681!
        Me.ghHolz.Name = "ghHolz"
        Me.ghHolz.RepeatEveryPage = True
        '
        'XrTableHolzCaption
        '
        Me.XrTableHolzCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableHolzCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableHolzCaption.Name = "XrTableHolzCaption"
        Me.XrTableHolzCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableHolzCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrRowHolzCaption})
        Me.XrTableHolzCaption.SizeF = New System.Drawing.SizeF(727.0!, 15.98558!)
        Me.XrTableHolzCaption.StylePriority.UseFont = False
        Me.XrTableHolzCaption.StylePriority.UsePadding = False
        '
        'XrRowHolzCaption
        '
        Me.XrRowHolzCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrCellHolzCaption})
        Me.XrRowHolzCaption.Name = "XrRowHolzCaption"
        Me.XrRowHolzCaption.Weight = 1.0R
        '
        'XrCellHolzCaption
        '
        Me.XrCellHolzCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrCellHolzCaption.Name = "XrCellHolzCaption"
        Me.XrCellHolzCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrCellHolzCaption.StylePriority.UseFont = False
        Me.XrCellHolzCaption.StylePriority.UsePadding = False
        Me.XrCellHolzCaption.Weight = 1.0R
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.98558!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(727.0!, 10.37979!)
        '
        'rfHolz
        '
        Me.rfHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.xrtHolzFooter})
        Me.rfHolz.HeightF = 74.05186!
        Me.rfHolz.Name = "rfHolz"
        '
        'XrLine2
        '
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(727.0!, 10.37979!)
        '
        'xrtHolzFooter
        '
        Me.xrtHolzFooter.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtHolzFooter.LocationFloat = New DevExpress.Utils.PointFloat(243.5607!, 10.60382!)
        Me.xrtHolzFooter.Name = "xrtHolzFooter"
        Me.xrtHolzFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtHolzFooter.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow10, Me.XrTableRow11})
        Me.xrtHolzFooter.SizeF = New System.Drawing.SizeF(483.4392!, 30.93222!)
        Me.xrtHolzFooter.StylePriority.UseFont = False
        Me.xrtHolzFooter.StylePriority.UsePadding = False
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSumMengen, Me.cellSumStuck, Me.cellSumKub, Me.cellSumPrice})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 1.0R
        '
        'cellSumMengen
        '
        Me.cellSumMengen.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cellSumMengen.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumMengen.Multiline = True
        Me.cellSumMengen.Name = "cellSumMengen"
        Me.cellSumMengen.StylePriority.UseBorders = False
        Me.cellSumMengen.StylePriority.UseFont = False
        Me.cellSumMengen.StylePriority.UseTextAlignment = False
        Me.cellSumMengen.Text = "Mengen"
        Me.cellSumMengen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellSumMengen.Weight = 2.6411326314819403R
        '
        'cellSumStuck
        '
        Me.cellSumStuck.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumStuck.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumStuck.Name = "cellSumStuck"
        Me.cellSumStuck.StylePriority.UseBorders = False
        Me.cellSumStuck.StylePriority.UseFont = False
        Me.cellSumStuck.StylePriority.UseTextAlignment = False
        Me.cellSumStuck.Text = "Stück"
        Me.cellSumStuck.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellSumStuck.Weight = 0.6195783547052096R
        '
        'cellSumKub
        '
        Me.cellSumKub.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumKub.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumKub.Name = "cellSumKub"
        Me.cellSumKub.StylePriority.UseBorders = False
        Me.cellSumKub.StylePriority.UseFont = False
        Me.cellSumKub.StylePriority.UseTextAlignment = False
        Me.cellSumKub.Text = "Kubatur/FmoR"
        Me.cellSumKub.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellSumKub.Weight = 1.0R
        '
        'cellSumPrice
        '
        Me.cellSumPrice.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumPrice.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumPrice.Name = "cellSumPrice"
        Me.cellSumPrice.StylePriority.UseBorders = False
        Me.cellSumPrice.StylePriority.UseFont = False
        Me.cellSumPrice.StylePriority.UseTextAlignment = False
        Me.cellSumPrice.Text = "Summe in €"
        Me.cellSumPrice.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellSumPrice.Weight = 1.0R
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSumMengenVal, Me.cellSumStuckVal, Me.cellSumKubVal, Me.cellSumPriceVal})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Weight = 1.0R
        '
        'cellSumMengenVal
        '
        Me.cellSumMengenVal.Name = "cellSumMengenVal"
        Me.cellSumMengenVal.StylePriority.UseTextAlignment = False
        Me.cellSumMengenVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellSumMengenVal.Weight = 2.641113245870497R
        '
        'cellSumStuckVal
        '
        Me.cellSumStuckVal.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumStuckVal.Name = "cellSumStuckVal"
        Me.cellSumStuckVal.StylePriority.UseBorders = False
        Me.cellSumStuckVal.StylePriority.UseTextAlignment = False
        Me.cellSumStuckVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.cellSumStuckVal.Weight = 0.6195977403166527R
        '
        'cellSumKubVal
        '
        Me.cellSumKubVal.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumKubVal.Name = "cellSumKubVal"
        Me.cellSumKubVal.StylePriority.UseBorders = False
        Me.cellSumKubVal.StylePriority.UseTextAlignment = False
        Me.cellSumKubVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.cellSumKubVal.Weight = 1.0R
        '
        'cellSumPriceVal
        '
        Me.cellSumPriceVal.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumPriceVal.Name = "cellSumPriceVal"
        Me.cellSumPriceVal.StylePriority.UseBorders = False
        Me.cellSumPriceVal.StylePriority.UseTextAlignment = False
        Me.cellSumPriceVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.cellSumPriceVal.Weight = 1.0R
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        CustomStringConnectionParameters1.ConnectionString = "data source=dbserver.example\SQL2016;initial catalog=OBNEZO_20130208_dev;integrated securi" &
    "ty=True"
        Me.sdsReport.ConnectionParameters = CustomStringConnectionParameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.Name = "cust_wfp_REP_ANGEBOT_FUSS_SEL"
        QueryParameter1.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery1.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter1})
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_ANGEBOT_FUSS_SEL"
        StoredProcQuery2.Name = "cust_wfp_REP_ANGEBOT_KOPF_SEL"
        QueryParameter2.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery2.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter2})
        StoredProcQuery2.StoredProcName = "cust_wfp_REP_ANGEBOT_KOPF_SEL"
        StoredProcQuery3.Name = "wfp_REP_ADR_KUNDE_SEL"
        QueryParameter3.Name = "@ID_ADRs"
        QueryParameter3.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter3.Value = New DevExpress.DataAccess.Expression("?pID_AdrKunde", GetType(String))
        QueryParameter4.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("?pID_KleineKunde", GetType(Integer))
        StoredProcQuery3.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter3, QueryParameter4})
        StoredProcQuery3.StoredProcName = "wfp_REP_ADR_KUNDE_SEL"
        StoredProcQuery4.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter5.Name = "@ID_ADRs"
        QueryParameter5.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter5.Value = New DevExpress.DataAccess.Expression("?pID_AdrMandant", GetType(String))
        QueryParameter6.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter6.Type = GetType(Integer)
        QueryParameter6.ValueInfo = "0"
        StoredProcQuery4.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter5, QueryParameter6})
        StoredProcQuery4.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery5.Name = "wfp_REP_ANGEBOT_ABSCHLAG_SEL"
        QueryParameter7.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter7.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter7.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery5.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter7})
        StoredProcQuery5.StoredProcName = "wfp_REP_ANGEBOT_ABSCHLAG_SEL"
        StoredProcQuery6.Name = "wfp_REP_ANGEBOT_KOPF_SEL"
        QueryParameter8.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter8.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter8.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery6.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter8})
        StoredProcQuery6.StoredProcName = "wfp_REP_ANGEBOT_KOPF_SEL"
        StoredProcQuery7.Name = "wfp_REP_ANGEBOT_MWST_HOLZ_SEL"
        QueryParameter9.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter9.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter9.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery7.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter9})
        StoredProcQuery7.StoredProcName = "wfp_REP_ANGEBOT_MWST_HOLZ_SEL"
        StoredProcQuery8.Name = "wfp_REP_ANGEBOT_MWST_SEL"
        QueryParameter10.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter10.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter10.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery8.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter10})
        StoredProcQuery8.StoredProcName = "wfp_REP_ANGEBOT_MWST_SEL"
        StoredProcQuery9.Name = "wfp_REP_ANGEBOT_MWST_WAREN_SEL"
        QueryParameter11.Name = "@ID_ANGEBOT_KOPF"
        QueryParameter11.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter11.Value = New DevExpress.DataAccess.Expression("?pID_KOPF", GetType(Integer))
        StoredProcQuery9.Parameters.AddRange(New DevExpress.DataAccess.Sql.QueryParameter() {QueryParameter11})
        StoredProcQuery9.StoredProcName = "wfp_REP_ANGEBOT_MWST_WAREN_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3, StoredProcQuery4, StoredProcQuery5, StoredProcQuery6, StoredProcQuery7, StoredProcQuery8, StoredProcQuery9})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'drbArtikel
        '
        Me.drbArtikel.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbArtikel, Me.ghArtikel, Me.rfArtikel})
        Me.drbArtikel.DataSource = Me.sdsReport
        Me.drbArtikel.Level = 1
        Me.drbArtikel.Name = "drbArtikel"
        '
        'dbArtikel
        '
        Me.dbArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableWaren})
        Me.dbArtikel.HeightF = 15.98558!
        Me.dbArtikel.Name = "dbArtikel"
        '
        'XrTableWaren
        '
        Me.XrTableWaren.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableWaren.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableWaren.Name = "XrTableWaren"
        Me.XrTableWaren.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableWaren.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRowWaren})
        Me.XrTableWaren.SizeF = New System.Drawing.SizeF(727.0!, 15.98558!)
        Me.XrTableWaren.StylePriority.UseFont = False
        Me.XrTableWaren.StylePriority.UsePadding = False
        '
        'XrTableRowWaren
        '
        Me.XrTableRowWaren.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCellWaren})
        Me.XrTableRowWaren.Name = "XrTableRowWaren"
        Me.XrTableRowWaren.Weight = 1.0R
        '
        'XrTableCellWaren
        '
        Me.XrTableCellWaren.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableCellWaren.Name = "XrTableCellWaren"
        Me.XrTableCellWaren.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableCellWaren.StylePriority.UseFont = False
        Me.XrTableCellWaren.StylePriority.UsePadding = False
        Me.XrTableCellWaren.Weight = 1.0R
        '
        'ghArtikel
        '
        Me.ghArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.XrTableWarenCaption})
        Me.ghArtikel.HeightF = 25.37979!
        Me.ghArtikel.Name = "ghArtikel"
        Me.ghArtikel.RepeatEveryPage = True
        '
        'XrLine3
        '
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.0!)
        Me.XrLine3.Name = "XrLine3"
        Me.XrLine3.SizeF = New System.Drawing.SizeF(727.0!, 10.37979!)
        '
        'XrTableWarenCaption
        '
        Me.XrTableWarenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableWarenCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableWarenCaption.Name = "XrTableWarenCaption"
        Me.XrTableWarenCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableWarenCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrRowWarenCaption})
        Me.XrTableWarenCaption.SizeF = New System.Drawing.SizeF(727.0!, 15.0!)
        Me.XrTableWarenCaption.StylePriority.UseFont = False
        Me.XrTableWarenCaption.StylePriority.UsePadding = False
        '
        'XrRowWarenCaption
        '
        Me.XrRowWarenCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrCellWarenCaption})
        Me.XrRowWarenCaption.Name = "XrRowWarenCaption"
        Me.XrRowWarenCaption.Weight = 0.9383456579654478R
        '
        'XrCellWarenCaption
        '
        Me.XrCellWarenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrCellWarenCaption.Name = "XrCellWarenCaption"
        Me.XrCellWarenCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrCellWarenCaption.StylePriority.UseFont = False
        Me.XrCellWarenCaption.StylePriority.UsePadding = False
        Me.XrCellWarenCaption.Weight = 1.0R
        '
        'rfArtikel
        '
        Me.rfArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtArtikelFooter, Me.XrLine4})
        Me.rfArtikel.HeightF = 49.94706!
        Me.rfArtikel.Name = "rfArtikel"
        '
        'xrtArtikelFooter
        '
        Me.xrtArtikelFooter.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtArtikelFooter.LocationFloat = New DevExpress.Utils.PointFloat(635.1036!, 10.37979!)
        Me.xrtArtikelFooter.Name = "xrtArtikelFooter"
        Me.xrtArtikelFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtArtikelFooter.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow8, Me.XrTableRow9})
        Me.xrtArtikelFooter.SizeF = New System.Drawing.SizeF(91.89642!, 30.93222!)
        Me.xrtArtikelFooter.StylePriority.UseFont = False
        Me.xrtArtikelFooter.StylePriority.UsePadding = False
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSumArtikel})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'cellSumArtikel
        '
        Me.cellSumArtikel.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumArtikel.Name = "cellSumArtikel"
        Me.cellSumArtikel.StylePriority.UseBorders = False
        Me.cellSumArtikel.StylePriority.UseFont = False
        Me.cellSumArtikel.StylePriority.UseTextAlignment = False
        Me.cellSumArtikel.Text = "Preis/€"
        Me.cellSumArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.cellSumArtikel.Weight = 5.0R
        '
        'XrTableRow9
        '
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSumArtikelVal})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Weight = 1.0R
        '
        'cellSumArtikelVal
        '
        Me.cellSumArtikelVal.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumArtikelVal.Name = "cellSumArtikelVal"
        Me.cellSumArtikelVal.StylePriority.UseBorders = False
        Me.cellSumArtikelVal.StylePriority.UseTextAlignment = False
        Me.cellSumArtikelVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.cellSumArtikelVal.Weight = 5.0R
        '
        'XrLine4
        '
        Me.XrLine4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine4.Name = "XrLine4"
        Me.XrLine4.SizeF = New System.Drawing.SizeF(727.0!, 10.37979!)
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrrtZustext2})
        Me.ReportFooter.HeightF = 42.00214!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'xrrtZustext2
        '
        Me.xrrtZustext2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrrtZustext2.LocationFloat = New DevExpress.Utils.PointFloat(9.999756!, 10.0!)
        Me.xrrtZustext2.Name = "xrrtZustext2"
        Me.xrrtZustext2.SerializableRtfString = resources.GetString("xrrtZustext2.SerializableRtfString")
        Me.xrrtZustext2.SizeF = New System.Drawing.SizeF(707.0005!, 23.00003!)
        Me.xrrtZustext2.StylePriority.UseFont = False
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
        'R_Angebot
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.drbHolz, Me.drbArtikel, Me.ReportFooter})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_ANGEBOT_KOPF_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 75.0!, 75.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ParameterPanelLayoutItems.AddRange(New DevExpress.XtraReports.Parameters.ParameterPanelLayoutItem() {New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_KOPF, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrMandant, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_AdrKunde, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_KleineKunde, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_ACL, DevExpress.XtraReports.Parameters.Orientation.Horizontal), New DevExpress.XtraReports.Parameters.ParameterLayoutItem(Me.pID_USERS, DevExpress.XtraReports.Parameters.Orientation.Horizontal)})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_AdrMandant, Me.pID_AdrKunde, Me.pID_KleineKunde, Me.pID_ACL, Me.pID_USERS})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "24.1"
        Watermark1.Id = "Watermark1"
        Me.Watermarks.AddRange(New DevExpress.XtraPrinting.Drawing.Watermark() {Watermark1})
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHolz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHolzCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtHolzFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtArtikelFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
