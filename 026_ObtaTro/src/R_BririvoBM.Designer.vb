<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_BririvoBM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Code128Generator4 As DevExpress.XtraPrinting.BarCode.Code128Generator = New DevExpress.XtraPrinting.BarCode.Code128Generator
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_BririvoBM))
        Dim customstringconnectionparameters1 As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters
        Dim StoredProcQuery1 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter1 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery2 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter2 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim QueryParameter3 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Dim StoredProcQuery3 As DevExpress.DataAccess.Sql.StoredProcQuery = New DevExpress.DataAccess.Sql.StoredProcQuery
        Dim QueryParameter4 As DevExpress.DataAccess.Sql.QueryParameter = New DevExpress.DataAccess.Sql.QueryParameter
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.xrlBemerkunVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlBemerkung = New DevExpress.XtraReports.UI.XRLabel
        Me.xrtAdr = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell
        Me.xrlDatumBis = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlDatumVon = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlDatumVonVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlDatumBisVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlMenge = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlMengeVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLat = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLatVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLngVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlLng = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlTransportmittelVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlTransportmittel = New DevExpress.XtraReports.UI.XRLabel
        Me.xrbcNummer = New DevExpress.XtraReports.UI.XRBarCode
        Me.xrlNumerVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlNumer = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlNumerExt = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlNumerExtVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlVertragVal = New DevExpress.XtraReports.UI.XRLabel
        Me.xrlVertrag = New DevExpress.XtraReports.UI.XRLabel
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand
        Me.rtfMandantHeader = New DevExpress.XtraReports.UI.XRRichText
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand
        Me.xrpiSeiteNummer = New DevExpress.XtraReports.UI.XRPageInfo
        Me.xrlDate = New DevExpress.XtraReports.UI.XRLabel
        Me.xrpiDate = New DevExpress.XtraReports.UI.XRPageInfo
        Me.pID_KOPF = New DevExpress.XtraReports.Parameters.Parameter
        Me.pID_ADR_Mandatnt = New DevExpress.XtraReports.Parameters.Parameter
        Me.sdsReport = New DevExpress.DataAccess.Sql.SqlDataSource(Me.components)
        CType(Me.xrtAdr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBemerkunVal, Me.xrlBemerkung, Me.xrtAdr, Me.xrlDatumBis, Me.xrlDatumVon, Me.xrlDatumVonVal, Me.xrlDatumBisVal, Me.xrlMenge, Me.xrlMengeVal, Me.xrlLat, Me.xrlLatVal, Me.xrlLngVal, Me.xrlLng, Me.xrlTransportmittelVal, Me.xrlTransportmittel, Me.xrbcNummer, Me.xrlNumerVal, Me.xrlNumer, Me.xrlNumerExt, Me.xrlNumerExtVal, Me.xrlVertragVal, Me.xrlVertrag})
        Me.Detail.HeightF = 536.6462!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlBemerkunVal
        '
        Me.xrlBemerkunVal.CanShrink = True
        Me.xrlBemerkunVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG]")})
        Me.xrlBemerkunVal.LocationFloat = New DevExpress.Utils.PointFloat(0.3090223!, 465.1045!)
        Me.xrlBemerkunVal.Multiline = True
        Me.xrlBemerkunVal.Name = "xrlBemerkunVal"
        Me.xrlBemerkunVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBemerkunVal.SizeF = New System.Drawing.SizeF(676.6909!, 61.54169!)
        Me.xrlBemerkunVal.Text = "xrlBemerkunVal"
        '
        'xrlBemerkung
        '
        Me.xrlBemerkung.LocationFloat = New DevExpress.Utils.PointFloat(0.3091176!, 442.1046!)
        Me.xrlBemerkung.Multiline = True
        Me.xrlBemerkung.Name = "xrlBemerkung"
        Me.xrlBemerkung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBemerkung.SizeF = New System.Drawing.SizeF(132.574!, 23.0!)
        Me.xrlBemerkung.StylePriority.UseTextAlignment = False
        Me.xrlBemerkung.Text = "Bemerkung"
        Me.xrlBemerkung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtAdr
        '
        Me.xrtAdr.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.xrtAdr.LocationFloat = New DevExpress.Utils.PointFloat(0.309054!, 279.7712!)
        Me.xrtAdr.Name = "xrtAdr"
        Me.xrtAdr.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow4, Me.XrTableRow5})
        Me.xrtAdr.SizeF = New System.Drawing.SizeF(676.6909!, 125.0!)
        Me.xrtAdr.StylePriority.UseFont = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Multiline = True
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.Text = "Kunde" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.XrTableCell1.Weight = 0.97957409747338818
        '
        'XrTableCell2
        '
        Me.XrTableCell2.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_KUNDE_KURZBEZEICHNUNG]")})
        Me.XrTableCell2.Multiline = True
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 1.4159195764588183
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Multiline = True
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.Weight = 0.13512430218339611
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Multiline = True
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.Text = "Lieferadresse"
        Me.XrTableCell4.Weight = 1.0534658297948491
        '
        'XrTableCell5
        '
        Me.XrTableCell5.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_LIEFERUNG_KURZBEZEICHNUNG]")})
        Me.XrTableCell5.Multiline = True
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.StylePriority.UsePadding = False
        Me.XrTableCell5.Text = "XrTableCell5"
        Me.XrTableCell5.Weight = 1.4159161940895486
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 1.0R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Multiline = True
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell6.StylePriority.UsePadding = False
        Me.XrTableCell6.Text = "Einkäufer"
        Me.XrTableCell6.Weight = 0.97957409747338818
        '
        'XrTableCell7
        '
        Me.XrTableCell7.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_EINKAUFER_KURZBEZEICHNUNG]")})
        Me.XrTableCell7.Multiline = True
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.StylePriority.UsePadding = False
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 1.4159195764588183
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Multiline = True
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell8.StylePriority.UsePadding = False
        Me.XrTableCell8.Weight = 0.13512475316596534
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Multiline = True
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.StylePriority.UsePadding = False
        Me.XrTableCell9.Text = "Logistikkoordinator"
        Me.XrTableCell9.Weight = 1.0534653788122799
        '
        'XrTableCell10
        '
        Me.XrTableCell10.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_LOGISTIKKOORDINATOR_KURZBEZEICHNUNG]")})
        Me.XrTableCell10.Multiline = True
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell10.StylePriority.UsePadding = False
        Me.XrTableCell10.Text = "XrTableCell10"
        Me.XrTableCell10.Weight = 1.4159161940895486
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 1.0R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Multiline = True
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell11.StylePriority.UsePadding = False
        Me.XrTableCell11.Text = "Lieferant"
        Me.XrTableCell11.Weight = 0.97957409747338818
        '
        'XrTableCell12
        '
        Me.XrTableCell12.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_LIEFERANT_KURZBEZEICHNUNG]")})
        Me.XrTableCell12.Multiline = True
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell12.StylePriority.UsePadding = False
        Me.XrTableCell12.Text = "XrTableCell12"
        Me.XrTableCell12.Weight = 1.4159195764588183
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Multiline = True
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell13.StylePriority.UsePadding = False
        Me.XrTableCell13.Weight = 0.13512475316596534
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Multiline = True
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell14.StylePriority.UsePadding = False
        Me.XrTableCell14.Text = "Logistikansprechpartner"
        Me.XrTableCell14.Weight = 1.0534653788122799
        '
        'XrTableCell15
        '
        Me.XrTableCell15.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_LOGISTIKANSPRECHPARTNER_KURZBEZEICHNUNG]")})
        Me.XrTableCell15.Multiline = True
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell15.StylePriority.UsePadding = False
        Me.XrTableCell15.Text = "XrTableCell15"
        Me.XrTableCell15.Weight = 1.4159161940895486
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell19, Me.XrTableCell20})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 1.0R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Multiline = True
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell16.StylePriority.UsePadding = False
        Me.XrTableCell16.Text = "Sublieferant"
        Me.XrTableCell16.Weight = 0.97957409747338818
        '
        'XrTableCell17
        '
        Me.XrTableCell17.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_SUBLIEFERANT_KURZBEZEICHNUNG]")})
        Me.XrTableCell17.Multiline = True
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell17.StylePriority.UsePadding = False
        Me.XrTableCell17.Text = "XrTableCell17"
        Me.XrTableCell17.Weight = 1.4159195764588183
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Multiline = True
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell18.StylePriority.UsePadding = False
        Me.XrTableCell18.Weight = 0.13512475316596534
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Multiline = True
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell19.StylePriority.UsePadding = False
        Me.XrTableCell19.Text = "Transporteur"
        Me.XrTableCell19.Weight = 1.0534653788122799
        '
        'XrTableCell20
        '
        Me.XrTableCell20.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_TRANSPORTER_KURZBEZEICHNUNG]")})
        Me.XrTableCell20.Multiline = True
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell20.StylePriority.UsePadding = False
        Me.XrTableCell20.Text = "XrTableCell20"
        Me.XrTableCell20.Weight = 1.4159161940895486
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Weight = 1.0R
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Multiline = True
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell21.StylePriority.UsePadding = False
        Me.XrTableCell21.Text = "Ersteller"
        Me.XrTableCell21.Weight = 0.97957409747338818
        '
        'XrTableCell22
        '
        Me.XrTableCell22.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ADR_ERSTELLER_KURZBEZEICHNUNG]")})
        Me.XrTableCell22.Multiline = True
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell22.StylePriority.UsePadding = False
        Me.XrTableCell22.Text = "XrTableCell22"
        Me.XrTableCell22.Weight = 1.4159195764588183
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Multiline = True
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell23.StylePriority.UsePadding = False
        Me.XrTableCell23.Weight = 2.6045063260677939
        '
        'xrlDatumBis
        '
        Me.xrlDatumBis.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDatumBis.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 68.99999!)
        Me.xrlDatumBis.Multiline = True
        Me.xrlDatumBis.Name = "xrlDatumBis"
        Me.xrlDatumBis.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumBis.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlDatumBis.StylePriority.UseFont = False
        Me.xrlDatumBis.Text = "Datum Bis"
        '
        'xrlDatumVon
        '
        Me.xrlDatumVon.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlDatumVon.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 46.00001!)
        Me.xrlDatumVon.Multiline = True
        Me.xrlDatumVon.Name = "xrlDatumVon"
        Me.xrlDatumVon.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumVon.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlDatumVon.StylePriority.UseFont = False
        Me.xrlDatumVon.Text = "Datum Von"
        '
        'xrlDatumVonVal
        '
        Me.xrlDatumVonVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_VON]")})
        Me.xrlDatumVonVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 46.00001!)
        Me.xrlDatumVonVal.Multiline = True
        Me.xrlDatumVonVal.Name = "xrlDatumVonVal"
        Me.xrlDatumVonVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumVonVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlDatumVonVal.Text = "xrlNumerExtVal"
        Me.xrlDatumVonVal.TextFormatString = "{0:dd/MM/yyyy HH:mm}"
        '
        'xrlDatumBisVal
        '
        Me.xrlDatumBisVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_BIS]")})
        Me.xrlDatumBisVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 68.99999!)
        Me.xrlDatumBisVal.Multiline = True
        Me.xrlDatumBisVal.Name = "xrlDatumBisVal"
        Me.xrlDatumBisVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDatumBisVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlDatumBisVal.Text = "xrlNumerExtVal"
        Me.xrlDatumBisVal.TextFormatString = "{0:dd/MM/yyyy HH:mm}"
        '
        'xrlMenge
        '
        Me.xrlMenge.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlMenge.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 91.99998!)
        Me.xrlMenge.Multiline = True
        Me.xrlMenge.Name = "xrlMenge"
        Me.xrlMenge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMenge.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlMenge.StylePriority.UseFont = False
        Me.xrlMenge.Text = "Menge"
        '
        'xrlMengeVal
        '
        Me.xrlMengeVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 91.99998!)
        Me.xrlMengeVal.Multiline = True
        Me.xrlMengeVal.Name = "xrlMengeVal"
        Me.xrlMengeVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlMengeVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlMengeVal.Text = "[MENGE_GESAMT] [T_ME_KURZ]"
        '
        'xrlLat
        '
        Me.xrlLat.LocationFloat = New DevExpress.Utils.PointFloat(342.7984!, 115.0!)
        Me.xrlLat.Multiline = True
        Me.xrlLat.Name = "xrlLat"
        Me.xrlLat.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLat.SizeF = New System.Drawing.SizeF(123.5152!, 23.00001!)
        Me.xrlLat.Text = "Geokoordinate Y"
        '
        'xrlLatVal
        '
        Me.xrlLatVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KOORDINATE_Y]")})
        Me.xrlLatVal.LocationFloat = New DevExpress.Utils.PointFloat(466.3136!, 115.0!)
        Me.xrlLatVal.Multiline = True
        Me.xrlLatVal.Name = "xrlLatVal"
        Me.xrlLatVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLatVal.SizeF = New System.Drawing.SizeF(210.6864!, 23.00001!)
        Me.xrlLatVal.Text = "xrlLatVal"
        Me.xrlLatVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlLngVal
        '
        Me.xrlLngVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KOORDINATE_X]")})
        Me.xrlLngVal.LocationFloat = New DevExpress.Utils.PointFloat(466.3136!, 138.0!)
        Me.xrlLngVal.Multiline = True
        Me.xrlLngVal.Name = "xrlLngVal"
        Me.xrlLngVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLngVal.SizeF = New System.Drawing.SizeF(210.6864!, 23.0!)
        Me.xrlLngVal.Text = "xrlLngVal"
        Me.xrlLngVal.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'xrlLng
        '
        Me.xrlLng.LocationFloat = New DevExpress.Utils.PointFloat(342.7984!, 138.0!)
        Me.xrlLng.Multiline = True
        Me.xrlLng.Name = "xrlLng"
        Me.xrlLng.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlLng.SizeF = New System.Drawing.SizeF(123.5152!, 23.0!)
        Me.xrlLng.Text = "Geokoordinate X"
        '
        'xrlTransportmittelVal
        '
        Me.xrlTransportmittelVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_TRANSPORTMITTEL_KURZ]")})
        Me.xrlTransportmittelVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 115.0!)
        Me.xrlTransportmittelVal.Multiline = True
        Me.xrlTransportmittelVal.Name = "xrlTransportmittelVal"
        Me.xrlTransportmittelVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTransportmittelVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlTransportmittelVal.Text = "xrlNumerVal"
        '
        'xrlTransportmittel
        '
        Me.xrlTransportmittel.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlTransportmittel.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 115.0!)
        Me.xrlTransportmittel.Multiline = True
        Me.xrlTransportmittel.Name = "xrlTransportmittel"
        Me.xrlTransportmittel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlTransportmittel.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlTransportmittel.StylePriority.UseFont = False
        Me.xrlTransportmittel.Text = "Transportmittel"
        '
        'xrbcNummer
        '
        Me.xrbcNummer.AutoModule = True
        Me.xrbcNummer.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrbcNummer.LocationFloat = New DevExpress.Utils.PointFloat(352.4894!, 10.00001!)
        Me.xrbcNummer.Name = "xrbcNummer"
        Me.xrbcNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(10, 10, 0, 0, 100.0!)
        Me.xrbcNummer.SizeF = New System.Drawing.SizeF(324.5105!, 69.00002!)
        Code128Generator4.CharacterSet = DevExpress.XtraPrinting.BarCode.Code128Charset.CharsetA
        Me.xrbcNummer.Symbology = Code128Generator4
        '
        'xrlNumerVal
        '
        Me.xrlNumerVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        Me.xrlNumerVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 0.0!)
        Me.xrlNumerVal.Multiline = True
        Me.xrlNumerVal.Name = "xrlNumerVal"
        Me.xrlNumerVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNumerVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlNumerVal.Text = "xrlNumerVal"
        '
        'xrlNumer
        '
        Me.xrlNumer.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlNumer.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 0.0!)
        Me.xrlNumer.Multiline = True
        Me.xrlNumer.Name = "xrlNumer"
        Me.xrlNumer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNumer.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlNumer.StylePriority.UseFont = False
        Me.xrlNumer.Text = "BM-Nr."
        '
        'xrlNumerExt
        '
        Me.xrlNumerExt.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlNumerExt.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 23.0!)
        Me.xrlNumerExt.Multiline = True
        Me.xrlNumerExt.Name = "xrlNumerExt"
        Me.xrlNumerExt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNumerExt.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlNumerExt.StylePriority.UseFont = False
        Me.xrlNumerExt.Text = "BM-Nr. extern"
        '
        'xrlNumerExtVal
        '
        Me.xrlNumerExtVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER_EXTERN]")})
        Me.xrlNumerExtVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 23.00001!)
        Me.xrlNumerExtVal.Multiline = True
        Me.xrlNumerExtVal.Name = "xrlNumerExtVal"
        Me.xrlNumerExtVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlNumerExtVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlNumerExtVal.Text = "xrlNumerExtVal"
        '
        'xrlVertragVal
        '
        Me.xrlVertragVal.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[VERTRAG_KOPF_NUMMER]")})
        Me.xrlVertragVal.LocationFloat = New DevExpress.Utils.PointFloat(132.8832!, 155.4795!)
        Me.xrlVertragVal.Multiline = True
        Me.xrlVertragVal.Name = "xrlVertragVal"
        Me.xrlVertragVal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVertragVal.SizeF = New System.Drawing.SizeF(191.6276!, 23.0!)
        Me.xrlVertragVal.Text = "xrlVertragVal"
        '
        'xrlVertrag
        '
        Me.xrlVertrag.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlVertrag.LocationFloat = New DevExpress.Utils.PointFloat(0.3090544!, 155.4795!)
        Me.xrlVertrag.Multiline = True
        Me.xrlVertrag.Name = "xrlVertrag"
        Me.xrlVertrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlVertrag.SizeF = New System.Drawing.SizeF(132.5741!, 23.0!)
        Me.xrlVertrag.StylePriority.UseFont = False
        Me.xrlVertrag.Text = "Vertrag"
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rtfMandantHeader})
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'rtfMandantHeader
        '
        Me.rtfMandantHeader.CanShrink = True
        Me.rtfMandantHeader.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[wfp_REP_ADR_MANDANT_SEL].[RTF_BERICHTINFO]")})
        Me.rtfMandantHeader.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.rtfMandantHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 20.79167!)
        Me.rtfMandantHeader.Name = "rtfMandantHeader"
        Me.rtfMandantHeader.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.rtfMandantHeader.SerializableRtfString = resources.GetString("rtfMandantHeader.SerializableRtfString")
        Me.rtfMandantHeader.SizeF = New System.Drawing.SizeF(657.0001!, 69.20832!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrpiSeiteNummer, Me.xrlDate, Me.xrpiDate})
        Me.BottomMargin.HeightF = 100.8538!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrpiSeiteNummer
        '
        Me.xrpiSeiteNummer.LocationFloat = New DevExpress.Utils.PointFloat(603.0417!, 10.00002!)
        Me.xrpiSeiteNummer.Name = "xrpiSeiteNummer"
        Me.xrpiSeiteNummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiSeiteNummer.PageInfo = DevExpress.XtraPrinting.PageInfo.Number
        Me.xrpiSeiteNummer.SizeF = New System.Drawing.SizeF(63.95825!, 23.0!)
        Me.xrpiSeiteNummer.StylePriority.UseFont = False
        '
        'xrlDate
        '
        Me.xrlDate.LocationFloat = New DevExpress.Utils.PointFloat(9.999974!, 9.999974!)
        Me.xrlDate.Name = "xrlDate"
        Me.xrlDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDate.SizeF = New System.Drawing.SizeF(59.7086!, 23.0!)
        Me.xrlDate.StylePriority.UseFont = False
        Me.xrlDate.Text = "Datum"
        '
        'xrpiDate
        '
        Me.xrpiDate.LocationFloat = New DevExpress.Utils.PointFloat(69.70857!, 9.999974!)
        Me.xrpiDate.Name = "xrpiDate"
        Me.xrpiDate.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiDate.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.xrpiDate.SizeF = New System.Drawing.SizeF(88.81744!, 23.0!)
        Me.xrpiDate.StylePriority.UseFont = False
        Me.xrpiDate.TextFormatString = "{0:dd.MM.yyyy}"
        '
        'pID_KOPF
        '
        Me.pID_KOPF.Description = "Transport ID"
        Me.pID_KOPF.Name = "pID_KOPF"
        Me.pID_KOPF.Type = GetType(Integer)
        Me.pID_KOPF.ValueInfo = "0"
        Me.pID_KOPF.Visible = False
        '
        'pID_ADR_Mandatnt
        '
        Me.pID_ADR_Mandatnt.Description = "Mandant Adr ID"
        Me.pID_ADR_Mandatnt.Name = "pID_ADR_Mandatnt"
        Me.pID_ADR_Mandatnt.Visible = False
        '
        'sdsReport
        '
        Me.sdsReport.ConnectionName = "Connection"
        customstringconnectionparameters1.ConnectionString = "data source=dbserver.example\SQL2012;initial catalog=OBNEZO_20130208_dev;multipleactivere" & _
            "sultsets=True;integrated security=True"
        Me.sdsReport.ConnectionParameters = customstringconnectionparameters1
        Me.sdsReport.Name = "sdsReport"
        StoredProcQuery1.Name = "cust_wfp_REP_BRIRIVO_BEREITSMELDUNG_SEL"
        QueryParameter1.Name = "@pID_BEREITSMELDUNG"
        QueryParameter1.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter1.Value = New DevExpress.DataAccess.Expression("0", GetType(Integer))
        StoredProcQuery1.Parameters.Add(QueryParameter1)
        StoredProcQuery1.StoredProcName = "cust_wfp_REP_BRIRIVO_BEREITSMELDUNG_SEL"
        StoredProcQuery2.MetaSerializable = "<Meta X=""260"" Y=""20"" Width=""100"" Height=""1516"" />"
        StoredProcQuery2.Name = "wfp_REP_ADR_MANDANT_SEL"
        QueryParameter2.Name = "@ID_ADRs"
        QueryParameter2.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter2.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_ADR_Mandatnt]", GetType(String))
        QueryParameter3.Name = "@ID_KLEINKUNDE_VERM"
        QueryParameter3.Type = GetType(Integer)
        QueryParameter3.ValueInfo = "0"
        StoredProcQuery2.Parameters.Add(QueryParameter2)
        StoredProcQuery2.Parameters.Add(QueryParameter3)
        StoredProcQuery2.StoredProcName = "wfp_REP_ADR_SEL"
        StoredProcQuery3.MetaSerializable = "<Meta X=""500"" Y=""20"" Width=""100"" Height=""1006"" />"
        StoredProcQuery3.Name = "wfp_REP_BRIRIVO_BEREITSMELDUNG_SEL"
        QueryParameter4.Name = "@pID_BEREITSMELDUNG"
        QueryParameter4.Type = GetType(DevExpress.DataAccess.Expression)
        QueryParameter4.Value = New DevExpress.DataAccess.Expression("[Parameters.pID_KOPF]", GetType(Integer))
        StoredProcQuery3.Parameters.Add(QueryParameter4)
        StoredProcQuery3.StoredProcName = "wfp_REP_BRIRIVO_BEREITSMELDUNG_SEL"
        Me.sdsReport.Queries.AddRange(New DevExpress.DataAccess.Sql.SqlQuery() {StoredProcQuery1, StoredProcQuery2, StoredProcQuery3})
        Me.sdsReport.ResultSchemaSerializable = resources.GetString("sdsReport.ResultSchemaSerializable")
        '
        'R_BririvoBM
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.sdsReport})
        Me.DataMember = "wfp_REP_BRIRIVO_BEREITSMELDUNG_SEL"
        Me.DataSource = Me.sdsReport
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.Margins = New DevExpress.Drawing.DXMargins(75.0!, 75.0!, 100.0!, 101.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.pID_KOPF, Me.pID_ADR_Mandatnt})
        Me.Version = "19.1"
        CType(Me.xrtAdr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rtfMandantHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ADR_Mandatnt As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Friend WithEvents rtfMandantHeader As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrlNumerVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlNumer As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlNumerExt As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlNumerExtVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlVertragVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlVertrag As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrbcNummer As DevExpress.XtraReports.UI.XRBarCode
    Friend WithEvents xrlDate As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrpiDate As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrpiSeiteNummer As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrlDatumVon As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatumVonVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatumBisVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlMenge As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlMengeVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLat As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLatVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLngVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLng As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlTransportmittelVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlTransportmittel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatumBis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrtAdr As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell22 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlBemerkunVal As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBemerkung As DevExpress.XtraReports.UI.XRLabel
End Class
