<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_Auftrag
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the VB Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the VB Report Designer
    'It can be modified using the VB Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_Auftrag))
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrrtZustext1 = New DevExpress.XtraReports.UI.XRRichText()
        Me.panelAnsprech = New DevExpress.XtraReports.UI.XRPanel()
        Me.cbAnsprechSend = New DevExpress.XtraReports.UI.XRCheckBox()
        Me.tableAnsprech = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow13 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAnsprechNr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow14 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAnsprechFirma = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow15 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAnsprechName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow16 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAnsprechStrasse = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow17 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAnsprechOrt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.lbAnsprechSend = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAnsprech = New DevExpress.XtraReports.UI.XRLabel()
        Me.panelRechnung = New DevExpress.XtraReports.UI.XRPanel()
        Me.tableRechnung = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRowRechnung = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cRechnungNr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow21 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cRechnungFirma = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cRechnungName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cRechnungStrasse = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cRechnungOrt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlRechnungGpNrVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechnungGpNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlRechnung = New DevExpress.XtraReports.UI.XRLabel()
        Me.panelAuftraggeber = New DevExpress.XtraReports.UI.XRPanel()
        Me.xrlAufgeberGpNrVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAufgeberGpNr = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAufgeber = New DevExpress.XtraReports.UI.XRLabel()
        Me.tableAuftraggeber = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRowAufgeber = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAufgeberNr = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAufgeberFirma = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow20 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAufgeberName = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAufgeberStrasse = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow12 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.cAufgeberOrt = New DevExpress.XtraReports.UI.XRTableCell()
        Me.panelKopf = New DevExpress.XtraReports.UI.XRPanel()
        Me.xrlCaption = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDatam = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAdrIntern = New DevExpress.XtraReports.UI.XRLabel()
        Me.AuftragsnummerVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAdrInternVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAuftragsname = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKostenstelle = New DevExpress.XtraReports.UI.XRLabel()
        Me.AuftragsnameVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlKostenstelleVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlAuftragsnummer = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlDatamVal = New DevExpress.XtraReports.UI.XRLabel()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.pageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.dsRepAufrag = New CylaRa.dsAuftrag()
        Me.TaMidetor_REP_AUFTRAG_KOPF_SEL = New CylaRa.dsAuftragTableAdapters.taMidetor_REP_AUFTRAG_KOPF_SEL()
        Me.TaCust_Midetor_REP_AUFTRAG_KOPF_SEL = New CylaRa.dsAuftragTableAdapters.taCust_midetor_REP_AUFTRAG_KOPF_SEL()
        Me.TaMidetor_REP_ADR_MANDANT_SEL = New CylaRa.dsAuftragTableAdapters.taMidetor_REP_ADR_MANDANT_SEL()
        Me.TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL = New CylaRa.dsAuftragTableAdapters.taMidetor_REP_AUFTRAG_KOPF_WAREN_SEL()
        Me.drbArtikel = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbArtikel = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTableWaren = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRowWaren = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCellWaren = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghArtikel = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrTableWarenCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrRowHolzCaption = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrCellHolzCaption = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLine8 = New DevExpress.XtraReports.UI.XRLine()
        Me.rfArtikel = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrlSumArtikelValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlSumArtikel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrrtZustext2 = New DevExpress.XtraReports.UI.XRRichText()
        Me.rtfMandantHeader = New DevExpress.XtraReports.UI.XRRichText()
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableAnsprech, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableRechnung, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tableAuftraggeber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsRepAufrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrrtZustext1, Me.panelAnsprech, Me.panelRechnung, Me.panelAuftraggeber, Me.panelKopf})
        Me.Detail.HeightF = 479.8867!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrrtZustext1
        '
        Me.xrrtZustext1.CanShrink = True
        Me.xrrtZustext1.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[ZUSTEXT1]")})
        Me.xrrtZustext1.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.75!)
        Me.xrrtZustext1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 423.5533!)
        Me.xrrtZustext1.Name = "xrrtZustext1"
        Me.xrrtZustext1.SizeF = New System.Drawing.SizeF(676.9999!, 36.54172!)
        '
        'panelAnsprech
        '
        Me.panelAnsprech.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.panelAnsprech.CanShrink = True
        Me.panelAnsprech.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.cbAnsprechSend, Me.tableAnsprech, Me.lbAnsprechSend, Me.xrlAnsprech})
        Me.panelAnsprech.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 306.2874!)
        Me.panelAnsprech.Name = "panelAnsprech"
        Me.panelAnsprech.Scripts.OnBeforePrint = "panel4_BeforePrint"
        Me.panelAnsprech.SizeF = New System.Drawing.SizeF(676.9999!, 99.31799!)
        Me.panelAnsprech.StylePriority.UseBorders = False
        '
        'cbAnsprechSend
        '
        Me.cbAnsprechSend.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "CheckState", "[RECH_SEND_ANSPP]")})
        Me.cbAnsprechSend.LocationFloat = New DevExpress.Utils.PointFloat(595.7916!, 43.49969!)
        Me.cbAnsprechSend.Name = "cbAnsprechSend"
        Me.cbAnsprechSend.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.cbAnsprechSend.SizeF = New System.Drawing.SizeF(62.83783!, 33.49963!)
        '
        'tableAnsprech
        '
        Me.tableAnsprech.LocationFloat = New DevExpress.Utils.PointFloat(166.389!, 9.999997!)
        Me.tableAnsprech.Name = "tableAnsprech"
        Me.tableAnsprech.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow13, Me.tableRow14, Me.tableRow15, Me.tableRow16, Me.tableRow17})
        Me.tableAnsprech.SizeF = New System.Drawing.SizeF(197.9102!, 83.7493!)
        '
        'tableRow13
        '
        Me.tableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAnsprechNr})
        Me.tableRow13.Name = "tableRow13"
        Me.tableRow13.Weight = 1.0R
        '
        'cAnsprechNr
        '
        Me.cAnsprechNr.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAnsprechNr.CanShrink = True
        Me.cAnsprechNr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ANSPRECH_NUMMER]")})
        Me.cAnsprechNr.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAnsprechNr.Multiline = True
        Me.cAnsprechNr.Name = "cAnsprechNr"
        Me.cAnsprechNr.StylePriority.UseBorders = False
        Me.cAnsprechNr.StylePriority.UseFont = False
        Me.cAnsprechNr.Weight = 1.0000000337593942R
        '
        'tableRow14
        '
        Me.tableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAnsprechFirma})
        Me.tableRow14.Name = "tableRow14"
        Me.tableRow14.Weight = 1.0R
        '
        'cAnsprechFirma
        '
        Me.cAnsprechFirma.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAnsprechFirma.CanShrink = True
        Me.cAnsprechFirma.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ANSPRECH_FIRMA]")})
        Me.cAnsprechFirma.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAnsprechFirma.Name = "cAnsprechFirma"
        Me.cAnsprechFirma.StylePriority.UseBorders = False
        Me.cAnsprechFirma.StylePriority.UseFont = False
        Me.cAnsprechFirma.Weight = 1.0000000337593942R
        '
        'tableRow15
        '
        Me.tableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAnsprechName})
        Me.tableRow15.Name = "tableRow15"
        Me.tableRow15.Weight = 1.0R
        '
        'cAnsprechName
        '
        Me.cAnsprechName.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAnsprechName.CanShrink = True
        Me.cAnsprechName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ANSPRECH_NAME]")})
        Me.cAnsprechName.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAnsprechName.Name = "cAnsprechName"
        Me.cAnsprechName.StylePriority.UseBorders = False
        Me.cAnsprechName.StylePriority.UseFont = False
        Me.cAnsprechName.Weight = 1.0000000337593942R
        '
        'tableRow16
        '
        Me.tableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAnsprechStrasse})
        Me.tableRow16.Name = "tableRow16"
        Me.tableRow16.Weight = 1.0R
        '
        'cAnsprechStrasse
        '
        Me.cAnsprechStrasse.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAnsprechStrasse.CanShrink = True
        Me.cAnsprechStrasse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ANSPRECH_STRASSE]")})
        Me.cAnsprechStrasse.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAnsprechStrasse.Name = "cAnsprechStrasse"
        Me.cAnsprechStrasse.StylePriority.UseBorders = False
        Me.cAnsprechStrasse.StylePriority.UseFont = False
        Me.cAnsprechStrasse.Weight = 1.0000000337593942R
        '
        'tableRow17
        '
        Me.tableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAnsprechOrt})
        Me.tableRow17.Name = "tableRow17"
        Me.tableRow17.Weight = 1.0R
        '
        'cAnsprechOrt
        '
        Me.cAnsprechOrt.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAnsprechOrt.CanShrink = True
        Me.cAnsprechOrt.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ANSPRECH_ORT]")})
        Me.cAnsprechOrt.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAnsprechOrt.Name = "cAnsprechOrt"
        Me.cAnsprechOrt.StylePriority.UseBorders = False
        Me.cAnsprechOrt.StylePriority.UseFont = False
        Me.cAnsprechOrt.Weight = 1.0000000337593942R
        '
        'lbAnsprechSend
        '
        Me.lbAnsprechSend.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.lbAnsprechSend.CanShrink = True
        Me.lbAnsprechSend.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.lbAnsprechSend.LocationFloat = New DevExpress.Utils.PointFloat(417.756!, 43.49963!)
        Me.lbAnsprechSend.Name = "lbAnsprechSend"
        Me.lbAnsprechSend.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbAnsprechSend.SizeF = New System.Drawing.SizeF(178.0356!, 33.49968!)
        Me.lbAnsprechSend.StylePriority.UseBorders = False
        Me.lbAnsprechSend.StylePriority.UseFont = False
        Me.lbAnsprechSend.Text = "Rechnung zur Visierung an Ansprechpartner senden: "
        '
        'xrlAnsprech
        '
        Me.xrlAnsprech.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAnsprech.CanShrink = True
        Me.xrlAnsprech.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlAnsprech.LocationFloat = New DevExpress.Utils.PointFloat(7.999802!, 9.999974!)
        Me.xrlAnsprech.Name = "xrlAnsprech"
        Me.xrlAnsprech.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAnsprech.SizeF = New System.Drawing.SizeF(149.667!, 16.74982!)
        Me.xrlAnsprech.StylePriority.UseBorders = False
        Me.xrlAnsprech.StylePriority.UseFont = False
        Me.xrlAnsprech.Text = "Ansprechperson"
        '
        'panelRechnung
        '
        Me.panelRechnung.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.panelRechnung.CanShrink = True
        Me.panelRechnung.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.tableRechnung, Me.xrlRechnungGpNrVal, Me.xrlRechnungGpNr, Me.xrlRechnung})
        Me.panelRechnung.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 205.9277!)
        Me.panelRechnung.Name = "panelRechnung"
        Me.panelRechnung.SizeF = New System.Drawing.SizeF(676.9999!, 100.3597!)
        Me.panelRechnung.StylePriority.UseBorders = False
        '
        'tableRechnung
        '
        Me.tableRechnung.LocationFloat = New DevExpress.Utils.PointFloat(166.3498!, 10.00002!)
        Me.tableRechnung.Name = "tableRechnung"
        Me.tableRechnung.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRowRechnung, Me.tableRow21, Me.tableRow5, Me.tableRow6, Me.tableRow7})
        Me.tableRechnung.SizeF = New System.Drawing.SizeF(197.9102!, 83.7493!)
        '
        'tableRowRechnung
        '
        Me.tableRowRechnung.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cRechnungNr})
        Me.tableRowRechnung.Name = "tableRowRechnung"
        Me.tableRowRechnung.Weight = 1.0R
        '
        'cRechnungNr
        '
        Me.cRechnungNr.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cRechnungNr.CanShrink = True
        Me.cRechnungNr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_RECHNUNG_NUMMER]")})
        Me.cRechnungNr.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cRechnungNr.Multiline = True
        Me.cRechnungNr.Name = "cRechnungNr"
        Me.cRechnungNr.StylePriority.UseBorders = False
        Me.cRechnungNr.StylePriority.UseFont = False
        Me.cRechnungNr.Weight = 1.0000000337593942R
        '
        'tableRow21
        '
        Me.tableRow21.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cRechnungFirma})
        Me.tableRow21.Name = "tableRow21"
        Me.tableRow21.Weight = 1.0R
        '
        'cRechnungFirma
        '
        Me.cRechnungFirma.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cRechnungFirma.CanShrink = True
        Me.cRechnungFirma.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_RECHNUNG_FIRMA]")})
        Me.cRechnungFirma.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cRechnungFirma.Name = "cRechnungFirma"
        Me.cRechnungFirma.StylePriority.UseBorders = False
        Me.cRechnungFirma.StylePriority.UseFont = False
        Me.cRechnungFirma.Weight = 1.0000000337593942R
        '
        'tableRow5
        '
        Me.tableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cRechnungName})
        Me.tableRow5.Name = "tableRow5"
        Me.tableRow5.Weight = 1.0R
        '
        'cRechnungName
        '
        Me.cRechnungName.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cRechnungName.CanShrink = True
        Me.cRechnungName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_RECHNUNG_NAME]")})
        Me.cRechnungName.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cRechnungName.Name = "cRechnungName"
        Me.cRechnungName.StylePriority.UseBorders = False
        Me.cRechnungName.StylePriority.UseFont = False
        Me.cRechnungName.Weight = 1.0000000337593942R
        '
        'tableRow6
        '
        Me.tableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cRechnungStrasse})
        Me.tableRow6.Name = "tableRow6"
        Me.tableRow6.Weight = 1.0R
        '
        'cRechnungStrasse
        '
        Me.cRechnungStrasse.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cRechnungStrasse.CanShrink = True
        Me.cRechnungStrasse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_RECHNUNG_STRASSE]")})
        Me.cRechnungStrasse.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cRechnungStrasse.Name = "cRechnungStrasse"
        Me.cRechnungStrasse.StylePriority.UseBorders = False
        Me.cRechnungStrasse.StylePriority.UseFont = False
        Me.cRechnungStrasse.Weight = 1.0000000337593942R
        '
        'tableRow7
        '
        Me.tableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cRechnungOrt})
        Me.tableRow7.Name = "tableRow7"
        Me.tableRow7.Weight = 1.0R
        '
        'cRechnungOrt
        '
        Me.cRechnungOrt.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cRechnungOrt.CanShrink = True
        Me.cRechnungOrt.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_RECHNUNG_ORT]")})
        Me.cRechnungOrt.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cRechnungOrt.Name = "cRechnungOrt"
        Me.cRechnungOrt.StylePriority.UseBorders = False
        Me.cRechnungOrt.StylePriority.UseFont = False
        Me.cRechnungOrt.Weight = 1.0000000337593942R
        '
        'xrlRechnungGpNrVal
        '
        Me.xrlRechnungGpNrVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlRechnungGpNrVal.CanShrink = True
        Me.xrlRechnungGpNrVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_RECHNUNG_FREINUM1]")})
        Me.xrlRechnungGpNrVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlRechnungGpNrVal.LocationFloat = New DevExpress.Utils.PointFloat(486.9223!, 9.999969!)
        Me.xrlRechnungGpNrVal.Name = "xrlRechnungGpNrVal"
        Me.xrlRechnungGpNrVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechnungGpNrVal.SizeF = New System.Drawing.SizeF(179.0384!, 16.38965!)
        Me.xrlRechnungGpNrVal.StylePriority.UseBorders = False
        Me.xrlRechnungGpNrVal.StylePriority.UseFont = False
        '
        'xrlRechnungGpNr
        '
        Me.xrlRechnungGpNr.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlRechnungGpNr.CanShrink = True
        Me.xrlRechnungGpNr.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlRechnungGpNr.LocationFloat = New DevExpress.Utils.PointFloat(375.332!, 9.999974!)
        Me.xrlRechnungGpNr.Name = "xrlRechnungGpNr"
        Me.xrlRechnungGpNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechnungGpNr.SizeF = New System.Drawing.SizeF(100.0!, 16.38963!)
        Me.xrlRechnungGpNr.StylePriority.UseBorders = False
        Me.xrlRechnungGpNr.StylePriority.UseFont = False
        Me.xrlRechnungGpNr.Text = "Deb. GP Nr."
        '
        'xrlRechnung
        '
        Me.xrlRechnung.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlRechnung.CanShrink = True
        Me.xrlRechnung.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlRechnung.LocationFloat = New DevExpress.Utils.PointFloat(8.99992!, 9.999974!)
        Me.xrlRechnung.Name = "xrlRechnung"
        Me.xrlRechnung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlRechnung.SizeF = New System.Drawing.SizeF(149.667!, 16.38962!)
        Me.xrlRechnung.StylePriority.UseBorders = False
        Me.xrlRechnung.StylePriority.UseFont = False
        Me.xrlRechnung.Text = "Rechnungsempfänger"
        '
        'panelAuftraggeber
        '
        Me.panelAuftraggeber.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.panelAuftraggeber.CanShrink = True
        Me.panelAuftraggeber.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlAufgeberGpNrVal, Me.xrlAufgeberGpNr, Me.xrlAufgeber, Me.tableAuftraggeber})
        Me.panelAuftraggeber.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 105.568!)
        Me.panelAuftraggeber.Name = "panelAuftraggeber"
        Me.panelAuftraggeber.SizeF = New System.Drawing.SizeF(676.9999!, 100.3597!)
        Me.panelAuftraggeber.StylePriority.UseBorders = False
        '
        'xrlAufgeberGpNrVal
        '
        Me.xrlAufgeberGpNrVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAufgeberGpNrVal.CanShrink = True
        Me.xrlAufgeberGpNrVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_AUFTRAGGEBER_FREINUM1]")})
        Me.xrlAufgeberGpNrVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAufgeberGpNrVal.LocationFloat = New DevExpress.Utils.PointFloat(485.8831!, 9.999809!)
        Me.xrlAufgeberGpNrVal.Name = "xrlAufgeberGpNrVal"
        Me.xrlAufgeberGpNrVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAufgeberGpNrVal.SizeF = New System.Drawing.SizeF(180.0776!, 16.75001!)
        Me.xrlAufgeberGpNrVal.StylePriority.UseBorders = False
        Me.xrlAufgeberGpNrVal.StylePriority.UseFont = False
        '
        'xrlAufgeberGpNr
        '
        Me.xrlAufgeberGpNr.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAufgeberGpNr.CanShrink = True
        Me.xrlAufgeberGpNr.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlAufgeberGpNr.LocationFloat = New DevExpress.Utils.PointFloat(375.332!, 9.999974!)
        Me.xrlAufgeberGpNr.Name = "xrlAufgeberGpNr"
        Me.xrlAufgeberGpNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAufgeberGpNr.SizeF = New System.Drawing.SizeF(100.0!, 16.74983!)
        Me.xrlAufgeberGpNr.StylePriority.UseBorders = False
        Me.xrlAufgeberGpNr.StylePriority.UseFont = False
        Me.xrlAufgeberGpNr.Text = "Deb. GP Nr."
        '
        'xrlAufgeber
        '
        Me.xrlAufgeber.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAufgeber.CanShrink = True
        Me.xrlAufgeber.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlAufgeber.LocationFloat = New DevExpress.Utils.PointFloat(8.960883!, 9.999784!)
        Me.xrlAufgeber.Name = "xrlAufgeber"
        Me.xrlAufgeber.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAufgeber.SizeF = New System.Drawing.SizeF(149.6671!, 16.75001!)
        Me.xrlAufgeber.StylePriority.UseBorders = False
        Me.xrlAufgeber.StylePriority.UseFont = False
        Me.xrlAufgeber.Text = "Auftraggeber"
        '
        'tableAuftraggeber
        '
        Me.tableAuftraggeber.LocationFloat = New DevExpress.Utils.PointFloat(166.3889!, 10.00001!)
        Me.tableAuftraggeber.Name = "tableAuftraggeber"
        Me.tableAuftraggeber.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRowAufgeber, Me.tableRow10, Me.tableRow20, Me.tableRow11, Me.tableRow12})
        Me.tableAuftraggeber.SizeF = New System.Drawing.SizeF(197.9102!, 83.7493!)
        '
        'tableRowAufgeber
        '
        Me.tableRowAufgeber.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAufgeberNr})
        Me.tableRowAufgeber.Name = "tableRowAufgeber"
        Me.tableRowAufgeber.Weight = 1.0R
        '
        'cAufgeberNr
        '
        Me.cAufgeberNr.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAufgeberNr.CanShrink = True
        Me.cAufgeberNr.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_AUFTRAGGEBER_NUMMER]")})
        Me.cAufgeberNr.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAufgeberNr.Multiline = True
        Me.cAufgeberNr.Name = "cAufgeberNr"
        Me.cAufgeberNr.StylePriority.UseBorders = False
        Me.cAufgeberNr.StylePriority.UseFont = False
        Me.cAufgeberNr.Weight = 1.0000000337593942R
        '
        'tableRow10
        '
        Me.tableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAufgeberFirma})
        Me.tableRow10.Name = "tableRow10"
        Me.tableRow10.Weight = 1.0R
        '
        'cAufgeberFirma
        '
        Me.cAufgeberFirma.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAufgeberFirma.CanShrink = True
        Me.cAufgeberFirma.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_AUFTRAGGEBER_FIRMA]")})
        Me.cAufgeberFirma.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAufgeberFirma.Name = "cAufgeberFirma"
        Me.cAufgeberFirma.StylePriority.UseBorders = False
        Me.cAufgeberFirma.StylePriority.UseFont = False
        Me.cAufgeberFirma.Weight = 1.0000000337593942R
        '
        'tableRow20
        '
        Me.tableRow20.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAufgeberName})
        Me.tableRow20.Name = "tableRow20"
        Me.tableRow20.Weight = 1.0R
        '
        'cAufgeberName
        '
        Me.cAufgeberName.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAufgeberName.CanShrink = True
        Me.cAufgeberName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_AUFTRAGGEBER_NAME]")})
        Me.cAufgeberName.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAufgeberName.Name = "cAufgeberName"
        Me.cAufgeberName.StylePriority.UseBorders = False
        Me.cAufgeberName.StylePriority.UseFont = False
        Me.cAufgeberName.Weight = 1.0000000337593942R
        '
        'tableRow11
        '
        Me.tableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAufgeberStrasse})
        Me.tableRow11.Name = "tableRow11"
        Me.tableRow11.Weight = 1.0R
        '
        'cAufgeberStrasse
        '
        Me.cAufgeberStrasse.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAufgeberStrasse.CanShrink = True
        Me.cAufgeberStrasse.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_AUFTRAGGEBER_STRASSE]")})
        Me.cAufgeberStrasse.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAufgeberStrasse.Name = "cAufgeberStrasse"
        Me.cAufgeberStrasse.StylePriority.UseBorders = False
        Me.cAufgeberStrasse.StylePriority.UseFont = False
        Me.cAufgeberStrasse.Weight = 1.0000000337593942R
        '
        'tableRow12
        '
        Me.tableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.cAufgeberOrt})
        Me.tableRow12.Name = "tableRow12"
        Me.tableRow12.Weight = 1.0R
        '
        'cAufgeberOrt
        '
        Me.cAufgeberOrt.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.cAufgeberOrt.CanShrink = True
        Me.cAufgeberOrt.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_AUFTRAGGEBER_ORT]")})
        Me.cAufgeberOrt.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.cAufgeberOrt.Name = "cAufgeberOrt"
        Me.cAufgeberOrt.StylePriority.UseBorders = False
        Me.cAufgeberOrt.StylePriority.UseFont = False
        Me.cAufgeberOrt.Weight = 1.0000000337593942R
        '
        'panelKopf
        '
        Me.panelKopf.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.panelKopf.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlCaption, Me.xrlDatam, Me.xrlAdrIntern, Me.AuftragsnummerVal, Me.xrlAdrInternVal, Me.xrlAuftragsname, Me.xrlKostenstelle, Me.AuftragsnameVal, Me.xrlKostenstelleVal, Me.xrlAuftragsnummer, Me.xrlDatamVal})
        Me.panelKopf.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.panelKopf.Name = "panelKopf"
        Me.panelKopf.SizeF = New System.Drawing.SizeF(677.0001!, 105.568!)
        Me.panelKopf.StylePriority.UseBorders = False
        '
        'xrlCaption
        '
        Me.xrlCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlCaption.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlCaption.LocationFloat = New DevExpress.Utils.PointFloat(10.46184!, 9.999974!)
        Me.xrlCaption.Name = "xrlCaption"
        Me.xrlCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlCaption.SizeF = New System.Drawing.SizeF(441.9897!, 23.0!)
        Me.xrlCaption.StylePriority.UseBorders = False
        Me.xrlCaption.StylePriority.UseFont = False
        Me.xrlCaption.Text = "[KOPF_TEXT] zu Auftrag [NUMMER]"
        '
        'xrlDatam
        '
        Me.xrlDatam.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlDatam.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlDatam.LocationFloat = New DevExpress.Utils.PointFloat(10.46235!, 48.62496!)
        Me.xrlDatam.Name = "xrlDatam"
        Me.xrlDatam.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatam.SizeF = New System.Drawing.SizeF(150.1293!, 16.75!)
        Me.xrlDatam.StylePriority.UseBorders = False
        Me.xrlDatam.StylePriority.UseFont = False
        Me.xrlDatam.Text = "Erstelldatum"
        '
        'xrlAdrIntern
        '
        Me.xrlAdrIntern.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAdrIntern.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlAdrIntern.LocationFloat = New DevExpress.Utils.PointFloat(10.46235!, 82.12496!)
        Me.xrlAdrIntern.Name = "xrlAdrIntern"
        Me.xrlAdrIntern.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAdrIntern.SizeF = New System.Drawing.SizeF(150.1293!, 17.34867!)
        Me.xrlAdrIntern.StylePriority.UseBorders = False
        Me.xrlAdrIntern.StylePriority.UseFont = False
        Me.xrlAdrIntern.Text = "Intern zuständig"
        '
        'AuftragsnummerVal
        '
        Me.AuftragsnummerVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.AuftragsnummerVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.AuftragsnummerVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.AuftragsnummerVal.LocationFloat = New DevExpress.Utils.PointFloat(165.3881!, 65.37495!)
        Me.AuftragsnummerVal.Name = "AuftragsnummerVal"
        Me.AuftragsnummerVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AuftragsnummerVal.SizeF = New System.Drawing.SizeF(197.91!, 16.75!)
        Me.AuftragsnummerVal.StylePriority.UseBorders = False
        Me.AuftragsnummerVal.StylePriority.UseFont = False
        '
        'xrlAdrInternVal
        '
        Me.xrlAdrInternVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAdrInternVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_INTER_ZUSTAND_NACHNAME]")})
        Me.xrlAdrInternVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlAdrInternVal.LocationFloat = New DevExpress.Utils.PointFloat(165.388!, 82.12496!)
        Me.xrlAdrInternVal.Name = "xrlAdrInternVal"
        Me.xrlAdrInternVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAdrInternVal.SizeF = New System.Drawing.SizeF(197.91!, 17.34867!)
        Me.xrlAdrInternVal.StylePriority.UseBorders = False
        Me.xrlAdrInternVal.StylePriority.UseFont = False
        '
        'xrlAuftragsname
        '
        Me.xrlAuftragsname.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAuftragsname.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlAuftragsname.LocationFloat = New DevExpress.Utils.PointFloat(375.332!, 65.37495!)
        Me.xrlAuftragsname.Name = "xrlAuftragsname"
        Me.xrlAuftragsname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAuftragsname.SizeF = New System.Drawing.SizeF(100.0!, 16.75!)
        Me.xrlAuftragsname.StylePriority.UseBorders = False
        Me.xrlAuftragsname.StylePriority.UseFont = False
        Me.xrlAuftragsname.Text = "Auftragsname"
        '
        'xrlKostenstelle
        '
        Me.xrlKostenstelle.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlKostenstelle.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlKostenstelle.LocationFloat = New DevExpress.Utils.PointFloat(375.332!, 82.12496!)
        Me.xrlKostenstelle.Name = "xrlKostenstelle"
        Me.xrlKostenstelle.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKostenstelle.SizeF = New System.Drawing.SizeF(100.0!, 17.34867!)
        Me.xrlKostenstelle.StylePriority.UseBorders = False
        Me.xrlKostenstelle.StylePriority.UseFont = False
        Me.xrlKostenstelle.Text = "Kostenstelle"
        '
        'AuftragsnameVal
        '
        Me.AuftragsnameVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.AuftragsnameVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NAME]")})
        Me.AuftragsnameVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.AuftragsnameVal.LocationFloat = New DevExpress.Utils.PointFloat(486.9223!, 65.37495!)
        Me.AuftragsnameVal.Name = "AuftragsnameVal"
        Me.AuftragsnameVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AuftragsnameVal.SizeF = New System.Drawing.SizeF(180.0777!, 16.75!)
        Me.AuftragsnameVal.StylePriority.UseBorders = False
        Me.AuftragsnameVal.StylePriority.UseFont = False
        '
        'xrlKostenstelleVal
        '
        Me.xrlKostenstelleVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlKostenstelleVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlKostenstelleVal.LocationFloat = New DevExpress.Utils.PointFloat(486.9223!, 82.12496!)
        Me.xrlKostenstelleVal.Name = "xrlKostenstelleVal"
        Me.xrlKostenstelleVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlKostenstelleVal.SizeF = New System.Drawing.SizeF(180.0777!, 17.34867!)
        Me.xrlKostenstelleVal.StylePriority.UseBorders = False
        Me.xrlKostenstelleVal.StylePriority.UseFont = False
        '
        'xrlAuftragsnummer
        '
        Me.xrlAuftragsnummer.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlAuftragsnummer.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlAuftragsnummer.LocationFloat = New DevExpress.Utils.PointFloat(10.46235!, 65.37495!)
        Me.xrlAuftragsnummer.Name = "xrlAuftragsnummer"
        Me.xrlAuftragsnummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlAuftragsnummer.SizeF = New System.Drawing.SizeF(150.1293!, 16.75!)
        Me.xrlAuftragsnummer.StylePriority.UseBorders = False
        Me.xrlAuftragsnummer.StylePriority.UseFont = False
        Me.xrlAuftragsnummer.Text = "Auftragsnummer"
        '
        'xrlDatamVal
        '
        Me.xrlDatamVal.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.xrlDatamVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_1_BEARBEITUNG]")})
        Me.xrlDatamVal.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDatamVal.LocationFloat = New DevExpress.Utils.PointFloat(165.3489!, 48.02628!)
        Me.xrlDatamVal.Name = "xrlDatamVal"
        Me.xrlDatamVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatamVal.SizeF = New System.Drawing.SizeF(197.91!, 17.34869!)
        Me.xrlDatamVal.StylePriority.UseBorders = False
        Me.xrlDatamVal.StylePriority.UseFont = False
        Me.xrlDatamVal.TextFormatString = "{0:dd/MM/yyyy}"
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rtfMandantHeader})
        Me.TopMargin.HeightF = 120.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.pageInfo1})
        Me.BottomMargin.HeightF = 120.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'pageInfo1
        '
        Me.pageInfo1.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.pageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(630.8829!, 43.70829!)
        Me.pageInfo1.Name = "pageInfo1"
        Me.pageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo1.SizeF = New System.Drawing.SizeF(39.11682!, 23.0!)
        Me.pageInfo1.StylePriority.UseFont = False
        '
        'dsRepAufrag
        '
        Me.dsRepAufrag.DataSetName = "dsAuftrag"
        Me.dsRepAufrag.EnforceConstraints = False
        Me.dsRepAufrag.Locale = New System.Globalization.CultureInfo("de")
        Me.dsRepAufrag.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaMidetor_REP_AUFTRAG_KOPF_SEL
        '
        Me.TaMidetor_REP_AUFTRAG_KOPF_SEL.ClearBeforeFill = True
        '
        'TaCust_Midetor_REP_AUFTRAG_KOPF_SEL
        '
        Me.TaCust_Midetor_REP_AUFTRAG_KOPF_SEL.ClearBeforeFill = True
        '
        'TaMidetor_REP_ADR_MANDANT_SEL
        '
        Me.TaMidetor_REP_ADR_MANDANT_SEL.ClearBeforeFill = True
        '
        'TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL
        '
        Me.TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL.ClearBeforeFill = True
        '
        'drbArtikel
        '
        Me.drbArtikel.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbArtikel, Me.ghArtikel, Me.rfArtikel})
        Me.drbArtikel.Level = 0
        Me.drbArtikel.Name = "drbArtikel"
        '
        'dbArtikel
        '
        Me.dbArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableWaren})
        Me.dbArtikel.HeightF = 15.3765!
        Me.dbArtikel.Name = "dbArtikel"
        '
        'XrTableWaren
        '
        Me.XrTableWaren.BorderColor = System.Drawing.Color.Black
        Me.XrTableWaren.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableWaren.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableWaren.Name = "XrTableWaren"
        Me.XrTableWaren.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableWaren.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRowWaren})
        Me.XrTableWaren.SizeF = New System.Drawing.SizeF(676.9999!, 15.0!)
        Me.XrTableWaren.StylePriority.UseBorderColor = False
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
        Me.XrTableCellWaren.CanShrink = True
        Me.XrTableCellWaren.Name = "XrTableCellWaren"
        Me.XrTableCellWaren.Text = "XrTableCellWaren"
        Me.XrTableCellWaren.Weight = 3.0R
        '
        'ghArtikel
        '
        Me.ghArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTableWarenCaption, Me.XrLine8})
        Me.ghArtikel.HeightF = 25.5!
        Me.ghArtikel.Name = "ghArtikel"
        Me.ghArtikel.RepeatEveryPage = True
        '
        'XrTableWarenCaption
        '
        Me.XrTableWarenCaption.BorderColor = System.Drawing.Color.Black
        Me.XrTableWarenCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Regular, DevExpress.Drawing.DXGraphicsUnit.Point, New DevExpress.Drawing.DXFontAdditionalProperty() {New DevExpress.Drawing.DXFontAdditionalProperty("GdiCharSet", CType(0, Byte))})
        Me.XrTableWarenCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTableWarenCaption.Name = "XrTableWarenCaption"
        Me.XrTableWarenCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.XrTableWarenCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrRowHolzCaption})
        Me.XrTableWarenCaption.SizeF = New System.Drawing.SizeF(677.0001!, 15.0!)
        Me.XrTableWarenCaption.StylePriority.UseBorderColor = False
        Me.XrTableWarenCaption.StylePriority.UseFont = False
        Me.XrTableWarenCaption.StylePriority.UsePadding = False
        '
        'XrRowHolzCaption
        '
        Me.XrRowHolzCaption.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrCellHolzCaption})
        Me.XrRowHolzCaption.Name = "XrRowHolzCaption"
        Me.XrRowHolzCaption.Weight = 1.0R
        '
        'XrCellHolzCaption
        '
        Me.XrCellHolzCaption.Name = "XrCellHolzCaption"
        Me.XrCellHolzCaption.Weight = 3.0R
        '
        'XrLine8
        '
        Me.XrLine8.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 15.0!)
        Me.XrLine8.Name = "XrLine8"
        Me.XrLine8.SizeF = New System.Drawing.SizeF(676.9999!, 10.5!)
        '
        'rfArtikel
        '
        Me.rfArtikel.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlSumArtikelValue, Me.xrlSumArtikel, Me.XrLine2})
        Me.rfArtikel.HeightF = 58.20831!
        Me.rfArtikel.Name = "rfArtikel"
        '
        'xrlSumArtikelValue
        '
        Me.xrlSumArtikelValue.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.xrlSumArtikelValue.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlSumArtikelValue.LocationFloat = New DevExpress.Utils.PointFloat(591.2499!, 20.63514!)
        Me.xrlSumArtikelValue.Name = "xrlSumArtikelValue"
        Me.xrlSumArtikelValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumArtikelValue.SizeF = New System.Drawing.SizeF(85.75006!, 26.95831!)
        Me.xrlSumArtikelValue.StylePriority.UseBorders = False
        Me.xrlSumArtikelValue.StylePriority.UseFont = False
        Me.xrlSumArtikelValue.StylePriority.UseTextAlignment = False
        Me.xrlSumArtikelValue.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'xrlSumArtikel
        '
        Me.xrlSumArtikel.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrlSumArtikel.LocationFloat = New DevExpress.Utils.PointFloat(476.7351!, 20.63514!)
        Me.xrlSumArtikel.Name = "xrlSumArtikel"
        Me.xrlSumArtikel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlSumArtikel.SizeF = New System.Drawing.SizeF(114.5148!, 26.95831!)
        Me.xrlSumArtikel.StylePriority.UseFont = False
        Me.xrlSumArtikel.StylePriority.UseTextAlignment = False
        Me.xrlSumArtikel.Text = "Nettobetrag"
        Me.xrlSumArtikel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLine2
        '
        Me.XrLine2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.SizeF = New System.Drawing.SizeF(676.9999!, 10.5!)
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrrtZustext2})
        Me.ReportFooter.HeightF = 57.77029!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'xrrtZustext2
        '
        Me.xrrtZustext2.CanShrink = True
        Me.xrrtZustext2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[ZUSTEXT2]")})
        Me.xrrtZustext2.Font = New DevExpress.Drawing.DXFont("Times New Roman", 9.75!)
        Me.xrrtZustext2.LocationFloat = New DevExpress.Utils.PointFloat(0.03922952!, 10.00002!)
        Me.xrrtZustext2.Name = "xrrtZustext2"
        Me.xrrtZustext2.SizeF = New System.Drawing.SizeF(676.9607!, 36.54166!)
        '
        'rtfMandantHeader
        '
        Me.rtfMandantHeader.CanShrink = True
        Me.rtfMandantHeader.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[midetor_REP_ADR_MANDANT_SEL].[RTF_BERICHTINFO]")})
        Me.rtfMandantHeader.Font = New DevExpress.Drawing.DXFont("Arial", 11.0!)
        Me.rtfMandantHeader.LocationFloat = New DevExpress.Utils.PointFloat(0.0392278!, 33.83905!)
        Me.rtfMandantHeader.Name = "rtfMandantHeader"
        Me.rtfMandantHeader.SerializableRtfString = resources.GetString("rtfMandantHeader.SerializableRtfString")
        Me.rtfMandantHeader.SizeF = New System.Drawing.SizeF(676.9607!, 76.16095!)
        '
        'R_Auftrag
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.drbArtikel, Me.ReportFooter})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.dsRepAufrag})
        Me.DataAdapter = Me.TaMidetor_REP_AUFTRAG_KOPF_SEL
        Me.DataMember = "midetor_REP_AUFTRAG_KOPF_SEL"
        Me.DataSource = Me.dsRepAufrag
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(75.0!, 75.0!, 120.0!, 120.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Version = "18.1"
        CType(Me.xrrtZustext1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableAnsprech, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableRechnung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tableAuftraggeber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsRepAufrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWaren, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTableWarenCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrrtZustext2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents dsRepAufrag As dsAuftrag
    Friend WithEvents TaMidetor_REP_AUFTRAG_KOPF_SEL As dsAuftragTableAdapters.taMidetor_REP_AUFTRAG_KOPF_SEL
    Friend WithEvents TaCust_Midetor_REP_AUFTRAG_KOPF_SEL As dsAuftragTableAdapters.taCust_midetor_REP_AUFTRAG_KOPF_SEL
    Friend WithEvents TaMidetor_REP_ADR_MANDANT_SEL As dsAuftragTableAdapters.taMidetor_REP_ADR_MANDANT_SEL
    Friend WithEvents TaMidetor_REP_AUFTRAG_KOPF_WAREN_SEL As dsAuftragTableAdapters.taMidetor_REP_AUFTRAG_KOPF_WAREN_SEL
    Friend WithEvents panelKopf As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents xrlCaption As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatam As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAdrIntern As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AuftragsnummerVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAdrInternVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAuftragsname As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKostenstelle As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AuftragsnameVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlKostenstelleVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAuftragsnummer As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatamVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrrtZustext1 As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents panelAnsprech As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents cbAnsprechSend As DevExpress.XtraReports.UI.XRCheckBox
    Friend WithEvents tableAnsprech As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tableRow13 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAnsprechNr As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAnsprechFirma As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow15 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAnsprechName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow16 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAnsprechStrasse As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow17 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAnsprechOrt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents lbAnsprechSend As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAnsprech As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents panelRechnung As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents tableRechnung As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tableRowRechnung As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cRechnungNr As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow21 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cRechnungFirma As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cRechnungName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cRechnungStrasse As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cRechnungOrt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlRechnungGpNrVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlRechnungGpNr As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlRechnung As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents panelAuftraggeber As DevExpress.XtraReports.UI.XRPanel
    Friend WithEvents xrlAufgeberGpNrVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAufgeberGpNr As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAufgeber As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents tableAuftraggeber As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tableRowAufgeber As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAufgeberNr As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAufgeberFirma As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow20 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAufgeberName As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow11 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAufgeberStrasse As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableRow12 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cAufgeberOrt As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents pageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents drbArtikel As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbArtikel As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghArtikel As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents rfArtikel As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrlSumArtikelValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSumArtikel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine2 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrrtZustext2 As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents XrLine8 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrTableWarenCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrRowHolzCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrCellHolzCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableWaren As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRowWaren As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellWaren As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents rtfMandantHeader As DevExpress.XtraReports.UI.XRRichText
End Class
