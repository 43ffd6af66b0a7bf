Imports DevExpress.XtraPrinting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class R_Angebot
     Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the DevExpress XtraReport Designer
    'It can be modified using the DevExpress XtraReport Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Angebot))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.xrrtZustext1 = New DevExpress.XtraReports.UI.XRRichText
        Me.xrlStornoInfo = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlTyp = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlKU_ORT = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlKU_STRASSE = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlKU_FIRMA = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlKU_NAME = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlKU_NATION = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlAdrMandant = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlKU_ANREDE = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellHeader = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellSteuernr = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellSteuernrVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow
        Me.celKundeNr = New DevExpress.XtraReports.UI.XRTableCell
        Me.celKundeNrVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellAngebotNr = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellAngebotNrVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellRechdatum = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellRechdatumVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
        Me.celllLeistungserbringung = New DevExpress.XtraReports.UI.XRTableCell
        Me.celllLeistungserbringungVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellSachbearbeiter = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellSachbearbeiterVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.xrlAngebotNR = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.DsAngebot1 = New CylaRa.dsAngebot
        Me.TaWfp_REP_ANGEBOT_KOPF_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_KOPF_SEL
        Me.taWfp_REP_ADR_Mandant_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ADR_Mandant_SEL
        Me.TaWfp_REP_ADR_Kunde_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ADR_Kunde_SEL
        Me.drbHolz = New DevExpress.XtraReports.UI.DetailReportBand
        Me.dbHolz = New DevExpress.XtraReports.UI.DetailBand
        Me.XrTableHolz = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRowHolz = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCellHolz = New DevExpress.XtraReports.UI.XRTableCell
        Me.ghHolz = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrTableHolzCaption = New DevExpress.XtraReports.UI.XRTable
        Me.XrRowHolzCaption = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrCellHolzCaption = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.rfHolz = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.xrtHolzFooter = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellSumStuck = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellSumKub = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellSumPrice = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellSumStuckVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellSumKubVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.cellSumPriceVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.drbArtikel = New DevExpress.XtraReports.UI.DetailReportBand
        Me.dbArtikel = New DevExpress.XtraReports.UI.DetailBand
        Me.XrTableWaren = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRowWaren = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCellWaren = New DevExpress.XtraReports.UI.XRTableCell
        Me.ghArtikel = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrLine3 = New DevExpress.XtraReports.UI.XRLine
        Me.XrTableWarenCaption = New DevExpress.XtraReports.UI.XRTable
        Me.XrRowWarenCaption = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrCellWarenCaption = New DevExpress.XtraReports.UI.XRTableCell
        Me.rfArtikel = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.xrtArtikelFooter = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellSumArtikel = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow
        Me.cellSumArtikelVal = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrLine4 = New DevExpress.XtraReports.UI.XRLine
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.xrrtZustext2 = New DevExpress.XtraReports.UI.XRRichText
        Me.TaCust_wfp_REP_ANGEBOT_KOPF_SEL = New CylaRa.dsAngebotTableAdapters.taCust_wfp_REP_ANGEBOT_KOPF_SEL
        Me.TaCust_wfp_REP_ANGEBOT_FUSS_SEL = New CylaRa.dsAngebotTableAdapters.taCust_wfp_REP_ANGEBOT_FUSS_SEL
        Me.TaWfp_REP_ANGEBOT_ABSCHLAG_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_ABSCHLAG_SEL
        Me.TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_MWST_HOLZ_SEL
        Me.TaWfp_REP_ANGEBOT_MWST_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_MWST_SEL
        Me.TaWfp_REP_ANGEBOT_MWST_WAREN_SEL = New CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_MWST_WAREN_SEL
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.xrlSumMengen = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlSumMengenVal = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsAngebot1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrrtZustext1
        '
        Me.xrrtZustext1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrrtZustext1.LocationFloat = New DevExpress.Utils.PointFloat(10.00214!, 224.0974!)
        Me.xrrtZustext1.Name = "xrrtZustext1"
        Me.xrrtZustext1.SerializableRtfString = resources.GetString("xrrtZustext1.SerializableRtfString")
        Me.xrrtZustext1.SizeF = New System.Drawing.SizeF(707.0005!, 23.00003!)
        Me.xrrtZustext1.StylePriority.UseFont = false
        '
        'xrlStornoInfo
        '
        Me.xrlStornoInfo.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlStornoInfo.ForeColor = System.Drawing.Color.Red
        Me.xrlStornoInfo.LocationFloat = New DevExpress.Utils.PointFloat(10.00214!, 183.9047!)
        Me.xrlStornoInfo.Name = "xrlStornoInfo"
        Me.xrlStornoInfo.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlStornoInfo.SizeF = New System.Drawing.SizeF(706.9979!, 24.04166!)
        Me.xrlStornoInfo.StylePriority.UseFont = false
        Me.xrlStornoInfo.StylePriority.UseForeColor = false
        Me.xrlStornoInfo.StylePriority.UseTextAlignment = false
        Me.xrlStornoInfo.Tag = "STORNO"
        Me.xrlStornoInfo.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrlTyp
        '
        Me.xrlTyp.Font = New DevExpress.Drawing.DXFont("Arial", 14.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTyp.LocationFloat = New DevExpress.Utils.PointFloat(337.0834!, 160.9046!)
        Me.xrlTyp.Name = "xrlTyp"
        Me.xrlTyp.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTyp.SizeF = New System.Drawing.SizeF(211.0352!, 23.00003!)
        Me.xrlTyp.StylePriority.UseFont = false
        '
        'xrlKU_ORT
        '
        Me.xrlKU_ORT.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 101.3333!)
        Me.xrlKU_ORT.Name = "xrlKU_ORT"
        Me.xrlKU_ORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_ORT.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        Me.xrlKU_ORT.Text = "[wfp_REP_ADR_Kunde_SEL.PLZ] [wfp_REP_ADR_Kunde_SEL.ORT]"
        '
        'xrlKU_STRASSE
        '
        Me.xrlKU_STRASSE.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 85.62495!)
        Me.xrlKU_STRASSE.Name = "xrlKU_STRASSE"
        Me.xrlKU_STRASSE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_STRASSE.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        Me.xrlKU_STRASSE.Text = "[wfp_REP_ADR_Kunde_SEL.STRASSE]"
        '
        'xrlKU_FIRMA
        '
        Me.xrlKU_FIRMA.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 69.91663!)
        Me.xrlKU_FIRMA.Name = "xrlKU_FIRMA"
        Me.xrlKU_FIRMA.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_FIRMA.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        Me.xrlKU_FIRMA.Text = "[wfp_REP_ADR_Kunde_SEL.FIRMA]"
        '
        'xrlKU_NAME
        '
        Me.xrlKU_NAME.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 54.20831!)
        Me.xrlKU_NAME.Name = "xrlKU_NAME"
        Me.xrlKU_NAME.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_NAME.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        Me.xrlKU_NAME.Text = "[wfp_REP_ADR_Kunde_SEL.VORNAME] [wfp_REP_ADR_Kunde_SEL.NAME]"
        '
        'xrlKU_NATION
        '
        Me.xrlKU_NATION.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.T_NATIONENLANG")})
        Me.xrlKU_NATION.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 117.0416!)
        Me.xrlKU_NATION.Name = "xrlKU_NATION"
        Me.xrlKU_NATION.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_NATION.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        '
        'xrlAdrMandant
        '
        Me.xrlAdrMandant.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_MANDANT_SEL.FULL_ADR")})
        Me.xrlAdrMandant.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.xrlAdrMandant.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 10.00001!)
        Me.xrlAdrMandant.Name = "xrlAdrMandant"
        Me.xrlAdrMandant.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAdrMandant.SizeF = New System.Drawing.SizeF(327.0833!, 14.66665!)
        Me.xrlAdrMandant.StylePriority.UseFont = false
        '
        'xrlKU_ANREDE
        '
        Me.xrlKU_ANREDE.LocationFloat = New DevExpress.Utils.PointFloat(10.0001!, 38.49999!)
        Me.xrlKU_ANREDE.Name = "xrlKU_ANREDE"
        Me.xrlKU_ANREDE.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKU_ANREDE.SizeF = New System.Drawing.SizeF(327.0833!, 15.70832!)
        Me.xrlKU_ANREDE.Text = "[wfp_REP_ADR_Kunde_SEL.ANREDE]"
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(406.25!, 9.99999!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow7, Me.XrTableRow1, Me.XrTableRow6, Me.XrTableRow5, Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow4})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(310.7501!, 122.7499!)
        Me.XrTable1.StylePriority.UsePadding = false
        '
        'XrTableRow7
        '
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellHeader})
        Me.XrTableRow7.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.StylePriority.UseFont = false
        Me.XrTableRow7.Weight = 1.8143276656377871R
        '
        'cellHeader
        '
        Me.cellHeader.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellHeader.Name = "cellHeader"
        Me.cellHeader.StylePriority.UseBorders = false
        Me.cellHeader.StylePriority.UseTextAlignment = false
        Me.cellHeader.Text = "Bitte Angebotsnr. und Kundennr. bei Rückfragen und Zahlungen angeben"
        Me.cellHeader.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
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
        Me.cellSteuernr.StylePriority.UseBorders = false
        Me.cellSteuernr.Text = "Ihre Steuernr.:"
        Me.cellSteuernr.Weight = 0.91307279494214582R
        '
        'cellSteuernrVal
        '
        Me.cellSteuernrVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSteuernrVal.Name = "cellSteuernrVal"
        Me.cellSteuernrVal.StylePriority.UseBorders = false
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
        Me.celKundeNr.StylePriority.UseBorders = false
        Me.celKundeNr.Text = "Ihre Kundennr.:"
        Me.celKundeNr.Weight = 0.91307279494214582R
        '
        'celKundeNrVal
        '
        Me.celKundeNrVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.celKundeNrVal.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_Kunde_SEL.NUMMER")})
        Me.celKundeNrVal.Name = "celKundeNrVal"
        Me.celKundeNrVal.StylePriority.UseBorders = false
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
        Me.cellAngebotNr.StylePriority.UseBorders = false
        Me.cellAngebotNr.Text = "Angebot Nr."
        Me.cellAngebotNr.Weight = 0.91307279494214582R
        '
        'cellAngebotNrVal
        '
        Me.cellAngebotNrVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellAngebotNrVal.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ANGEBOT_KOPF_SEL.NUMMER")})
        Me.cellAngebotNrVal.Name = "cellAngebotNrVal"
        Me.cellAngebotNrVal.StylePriority.UseBorders = false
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
        Me.cellRechdatum.StylePriority.UseBorders = false
        Me.cellRechdatum.Text = "Angebotdatum"
        Me.cellRechdatum.Weight = 0.91307279494214582R
        '
        'cellRechdatumVal
        '
        Me.cellRechdatumVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellRechdatumVal.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ANGEBOT_KOPF_SEL.DATUM_RECH", "{0:dd/MM/yyyy}")})
        Me.cellRechdatumVal.Name = "cellRechdatumVal"
        Me.cellRechdatumVal.StylePriority.UseBorders = false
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
        Me.celllLeistungserbringung.StylePriority.UseBorders = false
        Me.celllLeistungserbringung.Text = "Leistungserbringung:"
        Me.celllLeistungserbringung.Weight = 0.91307279494214582R
        '
        'celllLeistungserbringungVal
        '
        Me.celllLeistungserbringungVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.celllLeistungserbringungVal.Name = "celllLeistungserbringungVal"
        Me.celllLeistungserbringungVal.StylePriority.UseBorders = false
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
        Me.cellSachbearbeiter.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellSachbearbeiter.Name = "cellSachbearbeiter"
        Me.cellSachbearbeiter.StylePriority.UseBorders = false
        Me.cellSachbearbeiter.Text = "Sachbearbeiter:"
        Me.cellSachbearbeiter.Weight = 0.91307279494214582R
        '
        'cellSachbearbeiterVal
        '
        Me.cellSachbearbeiterVal.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellSachbearbeiterVal.Name = "cellSachbearbeiterVal"
        Me.cellSachbearbeiterVal.StylePriority.UseBorders = false
        Me.cellSachbearbeiterVal.Weight = 1.0869272050578542R
        '
        'xrlAngebotNR
        '
        Me.xrlAngebotNR.Font = New DevExpress.Drawing.DXFont("Arial", 14.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAngebotNR.LocationFloat = New DevExpress.Utils.PointFloat(10.0002!, 160.9046!)
        Me.xrlAngebotNR.Name = "xrlAngebotNR"
        Me.xrlAngebotNR.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAngebotNR.SizeF = New System.Drawing.SizeF(327.0832!, 23.00003!)
        Me.xrlAngebotNR.StylePriority.UseFont = false
        Me.xrlAngebotNR.Text = "Angebot Nr.: [NUMMER]"
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'DsAngebot1
        '
        Me.DsAngebot1.DataSetName = "dsAngebot"
        Me.DsAngebot1.EnforceConstraints = false
        Me.DsAngebot1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsAngebot1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaWfp_REP_ANGEBOT_KOPF_SEL
        '
        Me.TaWfp_REP_ANGEBOT_KOPF_SEL.ClearBeforeFill = true
        '
        'taWfp_REP_ADR_Mandant_SEL
        '
        Me.taWfp_REP_ADR_Mandant_SEL.ClearBeforeFill = true
        '
        'TaWfp_REP_ADR_Kunde_SEL
        '
        Me.TaWfp_REP_ADR_Kunde_SEL.ClearBeforeFill = true
        '
        'drbHolz
        '
        Me.drbHolz.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbHolz, Me.ghHolz, Me.rfHolz})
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
        Me.XrTableHolz.StylePriority.UseFont = false
        Me.XrTableHolz.StylePriority.UsePadding = false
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
        Me.XrTableCellHolz.StylePriority.UseFont = false
        Me.XrTableCellHolz.StylePriority.UsePadding = false
        Me.XrTableCellHolz.Weight = 1.0R
        '
        'ghHolz
        '
        Me.ghHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableHolzCaption, Me.XrLine1})
        Me.ghHolz.HeightF = 26.90681!
        Me.ghHolz.Name = "ghHolz"
        Me.ghHolz.RepeatEveryPage = true
        '
        'XrTableHolzCaption
        '
        Me.XrTableHolzCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableHolzCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableHolzCaption.Name = "XrTableHolzCaption"
        Me.XrTableHolzCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 0, 0, 0, 100.0!)
        Me.XrTableHolzCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrRowHolzCaption})
        Me.XrTableHolzCaption.SizeF = New System.Drawing.SizeF(727.0!, 15.98558!)
        Me.XrTableHolzCaption.StylePriority.UseFont = false
        Me.XrTableHolzCaption.StylePriority.UsePadding = false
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
        Me.XrCellHolzCaption.StylePriority.UseFont = false
        Me.XrCellHolzCaption.StylePriority.UsePadding = false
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
        Me.rfHolz.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlSumMengen, Me.xrlSumMengenVal, Me.XrLine2, Me.xrtHolzFooter})
        Me.rfHolz.HeightF = 119.8018!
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
        Me.xrtHolzFooter.LocationFloat = New DevExpress.Utils.PointFloat(452.9357!, 10.60382!)
        Me.xrtHolzFooter.Name = "xrtHolzFooter"
        Me.xrtHolzFooter.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtHolzFooter.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow10, Me.XrTableRow11})
        Me.xrtHolzFooter.SizeF = New System.Drawing.SizeF(274.0642!, 30.93222!)
        Me.xrtHolzFooter.StylePriority.UseFont = false
        Me.xrtHolzFooter.StylePriority.UsePadding = false
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.cellSumStuck, Me.cellSumKub, Me.cellSumPrice})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Weight = 1.0R
        '
        'cellSumStuck
        '
        Me.cellSumStuck.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumStuck.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumStuck.Name = "cellSumStuck"
        Me.cellSumStuck.StylePriority.UseBorders = false
        Me.cellSumStuck.StylePriority.UseFont = false
        Me.cellSumStuck.StylePriority.UseTextAlignment = false
        Me.cellSumStuck.Text = "Stück"
        Me.cellSumStuck.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.cellSumStuck.Weight = 0.61959740822909053R
        '
        'cellSumKub
        '
        Me.cellSumKub.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumKub.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumKub.Name = "cellSumKub"
        Me.cellSumKub.StylePriority.UseBorders = false
        Me.cellSumKub.StylePriority.UseFont = false
        Me.cellSumKub.StylePriority.UseTextAlignment = false
        Me.cellSumKub.Text = "Kubatur/FmoR"
        Me.cellSumKub.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.cellSumKub.Weight = 1.0R
        '
        'cellSumPrice
        '
        Me.cellSumPrice.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumPrice.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumPrice.Name = "cellSumPrice"
        Me.cellSumPrice.StylePriority.UseBorders = false
        Me.cellSumPrice.StylePriority.UseFont = false
        Me.cellSumPrice.StylePriority.UseTextAlignment = false
        Me.cellSumPrice.Text = "Summe in €"
        Me.cellSumPrice.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        Me.cellSumPrice.Weight = 1.0R
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell9, Me.cellSumStuckVal, Me.cellSumKubVal, Me.cellSumPriceVal})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Weight = 1.0R
        '
        'cellSumStuckVal
        '
        Me.cellSumStuckVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumStuckVal.Name = "cellSumStuckVal"
        Me.cellSumStuckVal.StylePriority.UseBorders = false
        Me.cellSumStuckVal.StylePriority.UseTextAlignment = false
        Me.cellSumStuckVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.cellSumStuckVal.Weight = 0.61959740822909053R
        '
        'cellSumKubVal
        '
        Me.cellSumKubVal.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumKubVal.Name = "cellSumKubVal"
        Me.cellSumKubVal.StylePriority.UseBorders = false
        Me.cellSumKubVal.StylePriority.UseTextAlignment = false
        Me.cellSumKubVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.cellSumKubVal.Weight = 1.0R
        '
        'cellSumPriceVal
        '
        Me.cellSumPriceVal.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumPriceVal.Name = "cellSumPriceVal"
        Me.cellSumPriceVal.StylePriority.UseBorders = false
        Me.cellSumPriceVal.StylePriority.UseTextAlignment = false
        Me.cellSumPriceVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.cellSumPriceVal.Weight = 1.0R
        '
        'drbArtikel
        '
        Me.drbArtikel.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbArtikel, Me.ghArtikel, Me.rfArtikel})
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
        Me.XrTableWaren.StylePriority.UseFont = false
        Me.XrTableWaren.StylePriority.UsePadding = false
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
        Me.XrTableCellWaren.StylePriority.UseFont = false
        Me.XrTableCellWaren.StylePriority.UsePadding = false
        Me.XrTableCellWaren.Weight = 1.0R
        '
        'ghArtikel
        '
        Me.ghArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine3, Me.XrTableWarenCaption})
        Me.ghArtikel.HeightF = 27.7013!
        Me.ghArtikel.Name = "ghArtikel"
        Me.ghArtikel.RepeatEveryPage = true
        '
        'XrLine3
        '
        Me.XrLine3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.98558!)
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
        Me.XrTableWarenCaption.SizeF = New System.Drawing.SizeF(727.0!, 15.98558!)
        Me.XrTableWarenCaption.StylePriority.UseFont = false
        Me.XrTableWarenCaption.StylePriority.UsePadding = false
        '
        'XrRowWarenCaption
        '
        Me.XrRowWarenCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrCellWarenCaption})
        Me.XrRowWarenCaption.Name = "XrRowWarenCaption"
        Me.XrRowWarenCaption.Weight = 1.0R
        '
        'XrCellWarenCaption
        '
        Me.XrCellWarenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrCellWarenCaption.Name = "XrCellWarenCaption"
        Me.XrCellWarenCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrCellWarenCaption.StylePriority.UseFont = false
        Me.XrCellWarenCaption.StylePriority.UsePadding = false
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
        Me.xrtArtikelFooter.StylePriority.UseFont = false
        Me.xrtArtikelFooter.StylePriority.UsePadding = false
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cellSumArtikel})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Weight = 1.0R
        '
        'cellSumArtikel
        '
        Me.cellSumArtikel.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cellSumArtikel.Name = "cellSumArtikel"
        Me.cellSumArtikel.StylePriority.UseBorders = false
        Me.cellSumArtikel.StylePriority.UseFont = false
        Me.cellSumArtikel.StylePriority.UseTextAlignment = false
        Me.cellSumArtikel.Text = "Preis/€"
        Me.cellSumArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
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
        Me.cellSumArtikelVal.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.cellSumArtikelVal.Name = "cellSumArtikelVal"
        Me.cellSumArtikelVal.StylePriority.UseBorders = false
        Me.cellSumArtikelVal.StylePriority.UseTextAlignment = false
        Me.cellSumArtikelVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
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
        Me.xrrtZustext2.StylePriority.UseFont = false
        '
        'TaCust_wfp_REP_ANGEBOT_KOPF_SEL
        '
        Me.TaCust_wfp_REP_ANGEBOT_KOPF_SEL.ClearBeforeFill = true
        '
        'TaCust_wfp_REP_ANGEBOT_FUSS_SEL
        '
        Me.TaCust_wfp_REP_ANGEBOT_FUSS_SEL.ClearBeforeFill = true
        '
        'TaWfp_REP_ANGEBOT_ABSCHLAG_SEL
        '
        Me.TaWfp_REP_ANGEBOT_ABSCHLAG_SEL.ClearBeforeFill = true
        '
        'TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL
        '
        Me.TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL.ClearBeforeFill = true
        '
        'TaWfp_REP_ANGEBOT_MWST_SEL
        '
        Me.TaWfp_REP_ANGEBOT_MWST_SEL.ClearBeforeFill = true
        '
        'TaWfp_REP_ANGEBOT_MWST_WAREN_SEL
        '
        Me.TaWfp_REP_ANGEBOT_MWST_WAREN_SEL.ClearBeforeFill = true
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseTextAlignment = false
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell9.Weight = 0.36272723127325657R
        '
        'xrlSumMengen
        '
        Me.xrlSumMengen.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumMengen.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlSumMengen.LocationFloat = New DevExpress.Utils.PointFloat(267.519!, 10.60384!)
        Me.xrlSumMengen.Multiline = true
        Me.xrlSumMengen.Name = "xrlSumMengen"
        Me.xrlSumMengen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumMengen.SizeF = New System.Drawing.SizeF(91.89624!, 15.46612!)
        Me.xrlSumMengen.StylePriority.UseBorders = false
        Me.xrlSumMengen.StylePriority.UseFont = false
        Me.xrlSumMengen.StylePriority.UseTextAlignment = false
        Me.xrlSumMengen.Text = "Mengen"
        Me.xrlSumMengen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'xrlSumMengenVal
        '
        Me.xrlSumMengenVal.AutoWidth = true
        Me.xrlSumMengenVal.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrlSumMengenVal.LocationFloat = New DevExpress.Utils.PointFloat(192.519!, 26.07002!)
        Me.xrlSumMengenVal.Multiline = true
        Me.xrlSumMengenVal.Name = "xrlSumMengenVal"
        Me.xrlSumMengenVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumMengenVal.SizeF = New System.Drawing.SizeF(260.4167!, 15.46603!)
        Me.xrlSumMengenVal.StylePriority.UseFont = false
        Me.xrlSumMengenVal.StylePriority.UseTextAlignment = false
        Me.xrlSumMengenVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = false
        Me.XrTableCell4.StylePriority.UseTextAlignment = false
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell4.Weight = 0.36272723127325657R
        '
        'R_Angebot
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.drbHolz, Me.drbArtikel, Me.ReportFooter})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.DsAngebot1})
        Me.DataAdapter = Me.TaWfp_REP_ANGEBOT_KOPF_SEL
        Me.DataMember = "wfp_REP_ANGEBOT_KOPF_SEL"
        Me.DataSource = Me.DsAngebot1
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 75.0!, 75.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "23.1"
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsAngebot1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHolz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableHolzCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtHolzFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtArtikelFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DsAngebot1 As CylaRa.dsAngebot
    Friend WithEvents TaWfp_REP_ANGEBOT_KOPF_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_KOPF_SEL
    Friend WithEvents taWfp_REP_ADR_Mandant_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ADR_Mandant_SEL
    Friend WithEvents xrlAdrMandant As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TaWfp_REP_ADR_Kunde_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ADR_Kunde_SEL
    Friend WithEvents xrlKU_ANREDE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKU_ORT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKU_STRASSE As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKU_FIRMA As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKU_NAME As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKU_NATION As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSteuernr As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSteuernrVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents celKundeNr As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celKundeNrVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellAngebotNr As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellAngebotNrVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellRechdatum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellRechdatumVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents celllLeistungserbringung As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents celllLeistungserbringungVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSachbearbeiter As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSachbearbeiterVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellHeader As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlAngebotNR As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlTyp As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlStornoInfo As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrrtZustext1 As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents drbHolz As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbHolz As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghHolz As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTableHolzCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrRowHolzCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrCellHolzCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrTableHolz As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRowHolz As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellHolz As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rfHolz As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrtHolzFooter As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSumStuck As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSumKub As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSumPrice As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow11 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSumStuckVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSumKubVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents cellSumPriceVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents drbArtikel As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbArtikel As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghArtikel As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents rfArtikel As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrTableWarenCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrRowWarenCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrCellWarenCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine3 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrTableWaren As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRowWaren As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellWaren As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtArtikelFooter As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSumArtikel As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSumArtikelVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrrtZustext2 As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents TaCust_wfp_REP_ANGEBOT_KOPF_SEL As CylaRa.dsAngebotTableAdapters.taCust_wfp_REP_ANGEBOT_KOPF_SEL
    Friend WithEvents TaCust_wfp_REP_ANGEBOT_FUSS_SEL As CylaRa.dsAngebotTableAdapters.taCust_wfp_REP_ANGEBOT_FUSS_SEL
    Friend WithEvents TaWfp_REP_ANGEBOT_ABSCHLAG_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_ABSCHLAG_SEL
    Friend WithEvents TaWfp_REP_ANGEBOT_MWST_HOLZ_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_MWST_HOLZ_SEL
    Friend WithEvents TaWfp_REP_ANGEBOT_MWST_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_MWST_SEL
    Friend WithEvents TaWfp_REP_ANGEBOT_MWST_WAREN_SEL As CylaRa.dsAngebotTableAdapters.taWfp_REP_ANGEBOT_MWST_WAREN_SEL
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlSumMengenVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSumMengen As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
End Class
