<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class R_StehAufnahme
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_StehAufnahme))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary7 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary8 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrlProtollValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBPLZORT = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBStasse = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBAnrede = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlWBName = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrtKopfData = New DevExpress.XtraReports.UI.XRTable()
        Me.xrtrKopf1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcDatum = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcDatumValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcRegion = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcRegionValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcZusatztext = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcZusatztextValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcFaktor = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcFaktorValue = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable1Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable9Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable2Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable10Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable3Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable11Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable4Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable12Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable5Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable13Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable6Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable14Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf9 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable7Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable15Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtrKopf10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.xrtcReltable8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable8Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcEmpty10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrtcReltable16Value = New DevExpress.XtraReports.UI.XRTableCell()
        Me.xrlProtoll = New DevExpress.XtraReports.UI.XRLabel()
        Me.DsStehProtokol1 = New CylaRa.dsStehProtokol()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.xrtHeader = New DevExpress.XtraReports.UI.XRRichText()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.xrlFooterProtollValue = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrlFooterProtoll = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrpiPage = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_KOPF_SEL()
        Me.taWfp_REP_ADR_MANDANT_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_ADR_MANDANT_SEL()
        Me.drSum = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbSum = New DevExpress.XtraReports.UI.DetailBand()
        Me.xrtSumData = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghSum = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.xrtSumCaption = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.ghSumFooter = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.xrtSumTotal = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SUMME_SEL()
        Me.frDetailSumVisible = New DevExpress.XtraReports.UI.FormattingRule()
        Me.drProtokolData = New DevExpress.XtraReports.UI.DetailReportBand()
        Me.dbProtokollData = New DevExpress.XtraReports.UI.DetailBand()
        Me.ghProtokollCaption = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.gfProtokollTotal = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.xrBemerkungIntern = New DevExpress.XtraReports.UI.XRLabel()
        Me.xrBemerkungExtern = New DevExpress.XtraReports.UI.XRLabel()
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SEL()
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL = New CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL()
        CType(Me.xrtKopfData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsStehProtokol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSumData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSumCaption, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xrtSumTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlProtollValue, Me.xrlWBPLZORT, Me.xrlWBStasse, Me.xrlWBAnrede, Me.xrlWBName, Me.xrtKopfData, Me.xrlProtoll})
        Me.Detail.HeightF = 297.1784!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlProtollValue
        '
        Me.xrlProtollValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.NUMMER")})
        Me.xrlProtollValue.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlProtollValue.LocationFloat = New DevExpress.Utils.PointFloat(151.3967!, 73.30682!)
        Me.xrlProtollValue.Name = "xrlProtollValue"
        Me.xrlProtollValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlProtollValue.SizeF = New System.Drawing.SizeF(219.0167!, 23.0!)
        Me.xrlProtollValue.StylePriority.UseFont = False
        '
        'xrlWBPLZORT
        '
        Me.xrlWBPLZORT.CanShrink = True
        Me.xrlWBPLZORT.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBPLZORT.LocationFloat = New DevExpress.Utils.PointFloat(9.996588!, 46.52567!)
        Me.xrlWBPLZORT.Name = "xrlWBPLZORT"
        Me.xrlWBPLZORT.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBPLZORT.SizeF = New System.Drawing.SizeF(360.42!, 15.51!)
        Me.xrlWBPLZORT.StylePriority.UseFont = False
        Me.xrlWBPLZORT.Text = "[ADRWB_PLZ] [ADRWB_ORT]"
        '
        'xrlWBStasse
        '
        Me.xrlWBStasse.CanShrink = True
        Me.xrlWBStasse.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_STRASSE")})
        Me.xrlWBStasse.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBStasse.LocationFloat = New DevExpress.Utils.PointFloat(9.993119!, 31.01568!)
        Me.xrlWBStasse.Name = "xrlWBStasse"
        Me.xrlWBStasse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBStasse.SizeF = New System.Drawing.SizeF(360.42!, 15.51!)
        Me.xrlWBStasse.StylePriority.UseFont = False
        '
        'xrlWBAnrede
        '
        Me.xrlWBAnrede.CanShrink = True
        Me.xrlWBAnrede.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.ADRWB_ANREDE")})
        Me.xrlWBAnrede.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBAnrede.LocationFloat = New DevExpress.Utils.PointFloat(9.996588!, 0.0!)
        Me.xrlWBAnrede.Name = "xrlWBAnrede"
        Me.xrlWBAnrede.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBAnrede.SizeF = New System.Drawing.SizeF(360.4166!, 15.50568!)
        Me.xrlWBAnrede.StylePriority.UseFont = False
        '
        'xrlWBName
        '
        Me.xrlWBName.CanShrink = True
        Me.xrlWBName.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWBName.LocationFloat = New DevExpress.Utils.PointFloat(9.993119!, 15.50568!)
        Me.xrlWBName.Name = "xrlWBName"
        Me.xrlWBName.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWBName.SizeF = New System.Drawing.SizeF(360.42!, 15.51!)
        Me.xrlWBName.StylePriority.UseFont = False
        Me.xrlWBName.Text = "[ADRWB_NAME] [ADRWB_VORNAME]"
        '
        'xrtKopfData
        '
        Me.xrtKopfData.LocationFloat = New DevExpress.Utils.PointFloat(9.993119!, 107.7179!)
        Me.xrtKopfData.Name = "xrtKopfData"
        Me.xrtKopfData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtKopfData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrKopf1, Me.xrtrKopf2, Me.xrtrKopf3, Me.xrtrKopf4, Me.xrtrKopf5, Me.xrtrKopf6, Me.xrtrKopf7, Me.xrtrKopf8, Me.xrtrKopf9, Me.xrtrKopf10})
        Me.xrtKopfData.SizeF = New System.Drawing.SizeF(707.0001!, 180.0!)
        Me.xrtKopfData.StylePriority.UsePadding = False
        '
        'xrtrKopf1
        '
        Me.xrtrKopf1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcDatum, Me.xrtcDatumValue, Me.xrtcEmpty1, Me.xrtcRegion, Me.xrtcRegionValue})
        Me.xrtrKopf1.Name = "xrtrKopf1"
        Me.xrtrKopf1.Weight = 0.7200000000000001R
        '
        'xrtcDatum
        '
        Me.xrtcDatum.Name = "xrtcDatum"
        Me.xrtcDatum.Text = "Aufnahmedatum"
        Me.xrtcDatum.Weight = 1R
        '
        'xrtcDatumValue
        '
        Me.xrtcDatumValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.DATUM_PROTOKOLL", "{0:dd.MM.yyyy}")})
        Me.xrtcDatumValue.Name = "xrtcDatumValue"
        Me.xrtcDatumValue.Weight = 1.453147255546235R
        '
        'xrtcEmpty1
        '
        Me.xrtcEmpty1.Name = "xrtcEmpty1"
        Me.xrtcEmpty1.Weight = 0.17114510468305355R
        '
        'xrtcRegion
        '
        Me.xrtcRegion.Name = "xrtcRegion"
        Me.xrtcRegion.Text = "Wuchsregion"
        Me.xrtcRegion.Weight = 1.022100557310496R
        '
        'xrtcRegionValue
        '
        Me.xrtcRegionValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_STEH_WUCHSREGION_LANG")})
        Me.xrtcRegionValue.Name = "xrtcRegionValue"
        Me.xrtcRegionValue.Weight = 1.3536070824602155R
        '
        'xrtrKopf2
        '
        Me.xrtrKopf2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcZusatztext, Me.xrtcZusatztextValue, Me.xrtcEmpty2, Me.xrtcFaktor, Me.xrtcFaktorValue})
        Me.xrtrKopf2.Name = "xrtrKopf2"
        Me.xrtrKopf2.Weight = 0.72R
        '
        'xrtcZusatztext
        '
        Me.xrtcZusatztext.Name = "xrtcZusatztext"
        Me.xrtcZusatztext.Text = "Zusatztext"
        Me.xrtcZusatztext.Weight = 1R
        '
        'xrtcZusatztextValue
        '
        Me.xrtcZusatztextValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.ZUSATZTEXT")})
        Me.xrtcZusatztextValue.Name = "xrtcZusatztextValue"
        Me.xrtcZusatztextValue.Weight = 1.453147255546235R
        '
        'xrtcEmpty2
        '
        Me.xrtcEmpty2.Name = "xrtcEmpty2"
        Me.xrtcEmpty2.Weight = 0.17114510468305355R
        '
        'xrtcFaktor
        '
        Me.xrtcFaktor.Name = "xrtcFaktor"
        Me.xrtcFaktor.Text = "Korrektur-Faktor"
        Me.xrtcFaktor.Weight = 1.022100557310496R
        '
        'xrtcFaktorValue
        '
        Me.xrtcFaktorValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.KORR_FAKTOR", "{0:n2}")})
        Me.xrtcFaktorValue.Name = "xrtcFaktorValue"
        Me.xrtcFaktorValue.Weight = 1.3536070824602155R
        '
        'xrtrKopf3
        '
        Me.xrtrKopf3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable1, Me.xrtcReltable1Value, Me.xrtcEmpty3, Me.xrtcReltable9, Me.xrtcReltable9Value})
        Me.xrtrKopf3.Name = "xrtrKopf3"
        Me.xrtrKopf3.Weight = 0.72R
        '
        'xrtcReltable1
        '
        Me.xrtcReltable1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE1_BESCHRIFTUNG")})
        Me.xrtcReltable1.Name = "xrtcReltable1"
        Me.xrtcReltable1.Weight = 1R
        '
        'xrtcReltable1Value
        '
        Me.xrtcReltable1Value.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE1_KURZ")})
        Me.xrtcReltable1Value.Name = "xrtcReltable1Value"
        Me.xrtcReltable1Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty3
        '
        Me.xrtcEmpty3.Name = "xrtcEmpty3"
        Me.xrtcEmpty3.Weight = 0.17114510468305355R
        '
        'xrtcReltable9
        '
        Me.xrtcReltable9.Name = "xrtcReltable9"
        Me.xrtcReltable9.Text = "[T_RELTABLE9_BESCHRIFTUNG]"
        Me.xrtcReltable9.Weight = 1.022100557310496R
        '
        'xrtcReltable9Value
        '
        Me.xrtcReltable9Value.Name = "xrtcReltable9Value"
        Me.xrtcReltable9Value.Text = "[T_RELTABLE9_KURZ]"
        Me.xrtcReltable9Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf4
        '
        Me.xrtrKopf4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable2, Me.xrtcReltable2Value, Me.xrtcEmpty4, Me.xrtcReltable10, Me.xrtcReltable10Value})
        Me.xrtrKopf4.Name = "xrtrKopf4"
        Me.xrtrKopf4.Weight = 0.7200000000000001R
        '
        'xrtcReltable2
        '
        Me.xrtcReltable2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_BESCHRIFTUNG")})
        Me.xrtcReltable2.Name = "xrtcReltable2"
        Me.xrtcReltable2.Weight = 1R
        '
        'xrtcReltable2Value
        '
        Me.xrtcReltable2Value.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.T_RELTABLE2_KURZ")})
        Me.xrtcReltable2Value.Name = "xrtcReltable2Value"
        Me.xrtcReltable2Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty4
        '
        Me.xrtcEmpty4.Name = "xrtcEmpty4"
        Me.xrtcEmpty4.Weight = 0.17114510468305355R
        '
        'xrtcReltable10
        '
        Me.xrtcReltable10.Name = "xrtcReltable10"
        Me.xrtcReltable10.Text = "[T_RELTABLE10_BESCHRIFTUNG]"
        Me.xrtcReltable10.Weight = 1.022100557310496R
        '
        'xrtcReltable10Value
        '
        Me.xrtcReltable10Value.Name = "xrtcReltable10Value"
        Me.xrtcReltable10Value.Text = "[T_RELTABLE10_KURZ]"
        Me.xrtcReltable10Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf5
        '
        Me.xrtrKopf5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable3, Me.xrtcReltable3Value, Me.xrtcEmpty5, Me.xrtcReltable11, Me.xrtcReltable11Value})
        Me.xrtrKopf5.Name = "xrtrKopf5"
        Me.xrtrKopf5.Weight = 0.7200000000000002R
        '
        'xrtcReltable3
        '
        Me.xrtcReltable3.Name = "xrtcReltable3"
        Me.xrtcReltable3.Text = "[T_RELTABLE3_BESCHRIFTUNG]"
        Me.xrtcReltable3.Weight = 1R
        '
        'xrtcReltable3Value
        '
        Me.xrtcReltable3Value.Name = "xrtcReltable3Value"
        Me.xrtcReltable3Value.Text = "[T_RELTABLE3_KURZ]"
        Me.xrtcReltable3Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty5
        '
        Me.xrtcEmpty5.Name = "xrtcEmpty5"
        Me.xrtcEmpty5.Weight = 0.17114510468305355R
        '
        'xrtcReltable11
        '
        Me.xrtcReltable11.Name = "xrtcReltable11"
        Me.xrtcReltable11.Text = "[T_RELTABLE11_BESCHRIFTUNG]"
        Me.xrtcReltable11.Weight = 1.022100557310496R
        '
        'xrtcReltable11Value
        '
        Me.xrtcReltable11Value.Name = "xrtcReltable11Value"
        Me.xrtcReltable11Value.Text = "[T_RELTABLE11_KURZ]"
        Me.xrtcReltable11Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf6
        '
        Me.xrtrKopf6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable4, Me.xrtcReltable4Value, Me.xrtcEmpty6, Me.xrtcReltable12, Me.xrtcReltable12Value})
        Me.xrtrKopf6.Name = "xrtrKopf6"
        Me.xrtrKopf6.Weight = 0.7199999999999998R
        '
        'xrtcReltable4
        '
        Me.xrtcReltable4.Name = "xrtcReltable4"
        Me.xrtcReltable4.Text = "[T_RELTABLE4_BESCHRIFTUNG]"
        Me.xrtcReltable4.Weight = 1R
        '
        'xrtcReltable4Value
        '
        Me.xrtcReltable4Value.Name = "xrtcReltable4Value"
        Me.xrtcReltable4Value.Text = "[T_RELTABLE4_KURZ]"
        Me.xrtcReltable4Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty6
        '
        Me.xrtcEmpty6.Name = "xrtcEmpty6"
        Me.xrtcEmpty6.Weight = 0.17114510468305355R
        '
        'xrtcReltable12
        '
        Me.xrtcReltable12.Name = "xrtcReltable12"
        Me.xrtcReltable12.Text = "[T_RELTABLE12_BESCHRIFTUNG]"
        Me.xrtcReltable12.Weight = 1.022100557310496R
        '
        'xrtcReltable12Value
        '
        Me.xrtcReltable12Value.Name = "xrtcReltable12Value"
        Me.xrtcReltable12Value.Text = "[T_RELTABLE12_KURZ]"
        Me.xrtcReltable12Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf7
        '
        Me.xrtrKopf7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable5, Me.xrtcReltable5Value, Me.xrtcEmpty7, Me.xrtcReltable13, Me.xrtcReltable13Value})
        Me.xrtrKopf7.Name = "xrtrKopf7"
        Me.xrtrKopf7.Weight = 0.7200000000000004R
        '
        'xrtcReltable5
        '
        Me.xrtcReltable5.Name = "xrtcReltable5"
        Me.xrtcReltable5.Text = "[T_RELTABLE5_BESCHRIFTUNG]"
        Me.xrtcReltable5.Weight = 1R
        '
        'xrtcReltable5Value
        '
        Me.xrtcReltable5Value.Name = "xrtcReltable5Value"
        Me.xrtcReltable5Value.Text = "[T_RELTABLE5_KURZ]"
        Me.xrtcReltable5Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty7
        '
        Me.xrtcEmpty7.Name = "xrtcEmpty7"
        Me.xrtcEmpty7.Weight = 0.17114510468305355R
        '
        'xrtcReltable13
        '
        Me.xrtcReltable13.Name = "xrtcReltable13"
        Me.xrtcReltable13.Text = "[T_RELTABLE13_BESCHRIFTUNG]"
        Me.xrtcReltable13.Weight = 1.022100557310496R
        '
        'xrtcReltable13Value
        '
        Me.xrtcReltable13Value.Name = "xrtcReltable13Value"
        Me.xrtcReltable13Value.Text = "[T_RELTABLE13_KURZ]"
        Me.xrtcReltable13Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf8
        '
        Me.xrtrKopf8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable6, Me.xrtcReltable6Value, Me.xrtcEmpty8, Me.xrtcReltable14, Me.xrtcReltable14Value})
        Me.xrtrKopf8.Name = "xrtrKopf8"
        Me.xrtrKopf8.Weight = 0.7199999999999999R
        '
        'xrtcReltable6
        '
        Me.xrtcReltable6.Name = "xrtcReltable6"
        Me.xrtcReltable6.Text = "[T_RELTABLE6_BESCHRIFTUNG]"
        Me.xrtcReltable6.Weight = 1R
        '
        'xrtcReltable6Value
        '
        Me.xrtcReltable6Value.Name = "xrtcReltable6Value"
        Me.xrtcReltable6Value.Text = "[T_RELTABLE6_KURZ]"
        Me.xrtcReltable6Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty8
        '
        Me.xrtcEmpty8.Name = "xrtcEmpty8"
        Me.xrtcEmpty8.Weight = 0.17114510468305355R
        '
        'xrtcReltable14
        '
        Me.xrtcReltable14.Name = "xrtcReltable14"
        Me.xrtcReltable14.Text = "[T_RELTABLE14_BESCHRIFTUNG]"
        Me.xrtcReltable14.Weight = 1.022100557310496R
        '
        'xrtcReltable14Value
        '
        Me.xrtcReltable14Value.Name = "xrtcReltable14Value"
        Me.xrtcReltable14Value.Text = "[T_RELTABLE14_KURZ]"
        Me.xrtcReltable14Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf9
        '
        Me.xrtrKopf9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable7, Me.xrtcReltable7Value, Me.xrtcEmpty9, Me.xrtcReltable15, Me.xrtcReltable15Value})
        Me.xrtrKopf9.Name = "xrtrKopf9"
        Me.xrtrKopf9.Weight = 0.7199999999999998R
        '
        'xrtcReltable7
        '
        Me.xrtcReltable7.Name = "xrtcReltable7"
        Me.xrtcReltable7.Text = "[T_RELTABLE7_BESCHRIFTUNG]"
        Me.xrtcReltable7.Weight = 1R
        '
        'xrtcReltable7Value
        '
        Me.xrtcReltable7Value.Name = "xrtcReltable7Value"
        Me.xrtcReltable7Value.Text = "[T_RELTABLE7_KURZ]"
        Me.xrtcReltable7Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty9
        '
        Me.xrtcEmpty9.Name = "xrtcEmpty9"
        Me.xrtcEmpty9.Weight = 0.17114510468305355R
        '
        'xrtcReltable15
        '
        Me.xrtcReltable15.Name = "xrtcReltable15"
        Me.xrtcReltable15.Text = "[T_RELTABLE15_BESCHRIFTUNG]"
        Me.xrtcReltable15.Weight = 1.022100557310496R
        '
        'xrtcReltable15Value
        '
        Me.xrtcReltable15Value.Name = "xrtcReltable15Value"
        Me.xrtcReltable15Value.Text = "[T_RELTABLE15_KURZ]"
        Me.xrtcReltable15Value.Weight = 1.3536070824602155R
        '
        'xrtrKopf10
        '
        Me.xrtrKopf10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcReltable8, Me.xrtcReltable8Value, Me.xrtcEmpty10, Me.xrtcReltable16, Me.xrtcReltable16Value})
        Me.xrtrKopf10.Name = "xrtrKopf10"
        Me.xrtrKopf10.Weight = 0.72R
        '
        'xrtcReltable8
        '
        Me.xrtcReltable8.Name = "xrtcReltable8"
        Me.xrtcReltable8.Text = "[T_RELTABLE8_BESCHRIFTUNG]"
        Me.xrtcReltable8.Weight = 1R
        '
        'xrtcReltable8Value
        '
        Me.xrtcReltable8Value.Name = "xrtcReltable8Value"
        Me.xrtcReltable8Value.Text = "[T_RELTABLE8_KURZ]"
        Me.xrtcReltable8Value.Weight = 1.453147255546235R
        '
        'xrtcEmpty10
        '
        Me.xrtcEmpty10.Name = "xrtcEmpty10"
        Me.xrtcEmpty10.Weight = 0.17114510468305355R
        '
        'xrtcReltable16
        '
        Me.xrtcReltable16.Name = "xrtcReltable16"
        Me.xrtcReltable16.Text = "[T_RELTABLE16_BESCHRIFTUNG]"
        Me.xrtcReltable16.Weight = 1.022100557310496R
        '
        'xrtcReltable16Value
        '
        Me.xrtcReltable16Value.Name = "xrtcReltable16Value"
        Me.xrtcReltable16Value.Text = "[T_RELTABLE16_KURZ]"
        Me.xrtcReltable16Value.Weight = 1.3536070824602155R
        '
        'xrlProtoll
        '
        Me.xrlProtoll.Font = New DevExpress.Drawing.DXFont("Arial", 12.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlProtoll.LocationFloat = New DevExpress.Utils.PointFloat(9.99676!, 73.30682!)
        Me.xrlProtoll.Name = "xrlProtoll"
        Me.xrlProtoll.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlProtoll.SizeF = New System.Drawing.SizeF(141.3999!, 23.0!)
        Me.xrlProtoll.StylePriority.UseFont = False
        Me.xrlProtoll.Text = "Protokoll"
        '
        'DsStehProtokol1
        '
        Me.DsStehProtokol1.DataSetName = "dsStehProtokol"
        Me.DsStehProtokol1.EnforceConstraints = False
        Me.DsStehProtokol1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsStehProtokol1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtHeader})
        Me.TopMargin.HeightF = 75.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtHeader
        '
        Me.xrtHeader.CanShrink = True
        Me.xrtHeader.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Rtf", Nothing, "wfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO")})
        Me.xrtHeader.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.xrtHeader.LocationFloat = New DevExpress.Utils.PointFloat(9.993108!, 20.79166!)
        Me.xrtHeader.Name = "xrtHeader"
        Me.xrtHeader.SerializableRtfString = resources.GetString("xrtHeader.SerializableRtfString")
        Me.xrtHeader.SizeF = New System.Drawing.SizeF(707.0001!, 23.0!)
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlFooterProtollValue, Me.xrlFooterProtoll, Me.xrpiPage})
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlFooterProtollValue
        '
        Me.xrlFooterProtollValue.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.NUMMER")})
        Me.xrlFooterProtollValue.LocationFloat = New DevExpress.Utils.PointFloat(100.625!, 9.999974!)
        Me.xrlFooterProtollValue.Name = "xrlFooterProtollValue"
        Me.xrlFooterProtollValue.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFooterProtollValue.SizeF = New System.Drawing.SizeF(269.7916!, 23.0!)
        '
        'xrlFooterProtoll
        '
        Me.xrlFooterProtoll.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 9.999974!)
        Me.xrlFooterProtoll.Name = "xrlFooterProtoll"
        Me.xrlFooterProtoll.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFooterProtoll.SizeF = New System.Drawing.SizeF(90.625!, 23.0!)
        Me.xrlFooterProtoll.Text = "Protokoll"
        '
        'xrpiPage
        '
        Me.xrpiPage.LocationFloat = New DevExpress.Utils.PointFloat(617.0!, 9.999974!)
        Me.xrpiPage.Name = "xrpiPage"
        Me.xrpiPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrpiPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.xrpiPage.StylePriority.UseTextAlignment = False
        Me.xrpiPage.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_MANDANT_SEL
        '
        Me.taWfp_REP_ADR_MANDANT_SEL.ClearBeforeFill = True
        '
        'drSum
        '
        Me.drSum.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbSum, Me.ghSum, Me.ghSumFooter})
        Me.drSum.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL
        Me.drSum.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL"
        Me.drSum.DataSource = Me.DsStehProtokol1
        Me.drSum.Expanded = False
        Me.drSum.FormattingRules.Add(Me.frDetailSumVisible)
        Me.drSum.Level = 1
        Me.drSum.Name = "drSum"
        '
        'dbSum
        '
        Me.dbSum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSumData})
        Me.dbSum.HeightF = 20.0!
        Me.dbSum.KeepTogether = True
        Me.dbSum.Name = "dbSum"
        '
        'xrtSumData
        '
        Me.xrtSumData.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!)
        Me.xrtSumData.LocationFloat = New DevExpress.Utils.PointFloat(0.6251093!, 0.0!)
        Me.xrtSumData.Name = "xrtSumData"
        Me.xrtSumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtSumData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.xrtSumData.SizeF = New System.Drawing.SizeF(726.3748!, 20.0!)
        Me.xrtSumData.StylePriority.UseFont = False
        Me.xrtSumData.StylePriority.UsePadding = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell4, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell5, Me.XrTableCell6})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 0.8R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.ZUSAMMENZUG")})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.StylePriority.UseBorders = False
        Me.XrTableCell1.Weight = 1.245429703993597R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.SUM_KUBATUR", "{0:n2}")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.StylePriority.UseBorders = False
        Me.XrTableCell4.StylePriority.UseTextAlignment = False
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell4.Weight = 0.7379457899280939R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.ANTEIL_STUCK", "{0:n2}")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.StylePriority.UseBorders = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell2.Weight = 0.7720180994334473R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.SUM_STUCK", "{0:#,#}")})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.StylePriority.UseBorders = False
        Me.XrTableCell3.StylePriority.UseTextAlignment = False
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell3.Weight = 0.7627623062913177R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.MITTEL_KUBATUR", "{0:n2}")})
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.StylePriority.UseBorders = False
        Me.XrTableCell5.StylePriority.UseTextAlignment = False
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell5.Weight = 1.27533876568418R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.MITTEL_BHD", "{0:#}")})
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.StylePriority.UseBorders = False
        Me.XrTableCell6.StylePriority.UseTextAlignment = False
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell6.Weight = 1.206505334669364R
        '
        'ghSum
        '
        Me.ghSum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSumCaption})
        Me.ghSum.HeightF = 30.0!
        Me.ghSum.KeepTogether = True
        Me.ghSum.Name = "ghSum"
        '
        'xrtSumCaption
        '
        Me.xrtSumCaption.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtSumCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.6252062!, 10.0!)
        Me.xrtSumCaption.Name = "xrtSumCaption"
        Me.xrtSumCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtSumCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow2})
        Me.xrtSumCaption.SizeF = New System.Drawing.SizeF(726.3748!, 20.0!)
        Me.xrtSumCaption.StylePriority.UseFont = False
        Me.xrtSumCaption.StylePriority.UsePadding = False
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell7, Me.XrTableCell8, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell11, Me.XrTableCell12})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Weight = 0.7999999999999999R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.StylePriority.UseBorders = False
        Me.XrTableCell7.Text = "Zusammenzug"
        Me.XrTableCell7.Weight = 1.2454288217092369R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseBorders = False
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        Me.XrTableCell8.Text = "FM"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell8.Weight = 0.7379457899280939R
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.StylePriority.UseBorders = False
        Me.XrTableCell9.StylePriority.UseTextAlignment = False
        Me.XrTableCell9.Text = "Anteil %"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell9.Weight = 0.7720180994334475R
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.StylePriority.UseBorders = False
        Me.XrTableCell10.StylePriority.UseTextAlignment = False
        Me.XrTableCell10.Text = "Stk"
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell10.Weight = 0.7627623062913175R
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseBorders = False
        Me.XrTableCell11.StylePriority.UseTextAlignment = False
        Me.XrTableCell11.Text = "Mittelstamm FM"
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell11.Weight = 1.275339774009163R
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseBorders = False
        Me.XrTableCell12.StylePriority.UseTextAlignment = False
        Me.XrTableCell12.Text = "Mittelstamm BHD"
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell12.Weight = 1.206505208628741R
        '
        'ghSumFooter
        '
        Me.ghSumFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtSumTotal})
        Me.ghSumFooter.HeightF = 22.91025!
        Me.ghSumFooter.KeepTogether = True
        Me.ghSumFooter.Name = "ghSumFooter"
        '
        'xrtSumTotal
        '
        Me.xrtSumTotal.Font = New DevExpress.Drawing.DXFont("Arial", 9.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtSumTotal.LocationFloat = New DevExpress.Utils.PointFloat(0.6252062!, 0.0!)
        Me.xrtSumTotal.Name = "xrtSumTotal"
        Me.xrtSumTotal.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 2, 2, 100.0!)
        Me.xrtSumTotal.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow3})
        Me.xrtSumTotal.SizeF = New System.Drawing.SizeF(726.3748!, 20.0!)
        Me.xrtSumTotal.StylePriority.UseFont = False
        Me.xrtSumTotal.StylePriority.UsePadding = False
        '
        'XrTableRow3
        '
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Weight = 0.8R
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseBorders = False
        Me.XrTableCell13.Text = "Total"
        Me.XrTableCell13.Weight = 1.245429703993597R
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.SUM_KUBATUR")})
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseBorders = False
        Me.XrTableCell14.StylePriority.UseTextAlignment = False
        XrSummary1.FormatString = "{0:n2}"
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell14.Summary = XrSummary1
        Me.XrTableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell14.Weight = 0.7379452857656024R
        '
        'XrTableCell15
        '
        Me.XrTableCell15.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.ANTEIL_STUCK")})
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseBorders = False
        Me.XrTableCell15.StylePriority.UseTextAlignment = False
        XrSummary7.FormatString = "{0:n2}"
        XrSummary7.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell15.Summary = XrSummary7
        Me.XrTableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell15.Weight = 0.7720180994334473R
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.SUM_STUCK")})
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseBorders = False
        Me.XrTableCell16.StylePriority.UseTextAlignment = False
        XrSummary8.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell16.Summary = XrSummary8
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell16.Weight = 0.7627623062913177R
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.TOTAL_MITTEL_KUBATUR_KUB", "{0:n2}")})
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseBorders = False
        Me.XrTableCell17.StylePriority.UseTextAlignment = False
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell17.Weight = 1.2753392698466717R
        '
        'XrTableCell18
        '
        Me.XrTableCell18.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom) _
            Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOLL_SUMME_SEL.TOTAL_MITTEL_BHD", "{0:#}")})
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseBorders = False
        Me.XrTableCell18.StylePriority.UseTextAlignment = False
        Me.XrTableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell18.Weight = 1.206505334669364R
        '
        'TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.ClearBeforeFill = True
        '
        'frDetailSumVisible
        '
        Me.frDetailSumVisible.Condition = "[DataSource.RowCount]==0"
        Me.frDetailSumVisible.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_P" & _
            "ROTOKOLL_SUMME_SEL"
        Me.frDetailSumVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frDetailSumVisible.Name = "frDetailSumVisible"
        '
        'drProtokolData
        '
        Me.drProtokolData.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbProtokollData, Me.ghProtokollCaption, Me.gfProtokollTotal})
        Me.drProtokolData.Expanded = False
        Me.drProtokolData.Level = 0
        Me.drProtokolData.Name = "drProtokolData"
        '
        'dbProtokollData
        '
        Me.dbProtokollData.HeightF = 5.0!
        Me.dbProtokollData.Name = "dbProtokollData"
        '
        'ghProtokollCaption
        '
        Me.ghProtokollCaption.HeightF = 3.607945!
        Me.ghProtokollCaption.KeepTogether = True
        Me.ghProtokollCaption.Name = "ghProtokollCaption"
        Me.ghProtokollCaption.RepeatEveryPage = True
        '
        'gfProtokollTotal
        '
        Me.gfProtokollTotal.HeightF = 10.0!
        Me.gfProtokollTotal.Name = "gfProtokollTotal"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrBemerkungIntern, Me.xrBemerkungExtern})
        Me.ReportFooter.HeightF = 100.0!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'xrBemerkungIntern
        '
        Me.xrBemerkungIntern.CanShrink = True
        Me.xrBemerkungIntern.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.BEMERKUNG_INTERN")})
        Me.xrBemerkungIntern.LocationFloat = New DevExpress.Utils.PointFloat(9.993108!, 45.79163!)
        Me.xrBemerkungIntern.Multiline = True
        Me.xrBemerkungIntern.Name = "xrBemerkungIntern"
        Me.xrBemerkungIntern.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrBemerkungIntern.SizeF = New System.Drawing.SizeF(706.9932!, 23.0!)
        '
        'xrBemerkungExtern
        '
        Me.xrBemerkungExtern.CanShrink = True
        Me.xrBemerkungExtern.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.BEMERKUNG_EXTERN")})
        Me.xrBemerkungExtern.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 9.999974!)
        Me.xrBemerkungExtern.Multiline = True
        Me.xrBemerkungExtern.Name = "xrBemerkungExtern"
        Me.xrBemerkungExtern.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrBemerkungExtern.SizeF = New System.Drawing.SizeF(706.9932!, 23.0!)
        Me.xrBemerkungExtern.Text = "xrBemerkungExtern"
        '
        'TaWfp_REP_STEH_PROTOKOLL_DM_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_STKL_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.ClearBeforeFill = True
        '
        'TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.ClearBeforeFill = True
        '
        'R_StehAufnahme
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.drSum, Me.drProtokolData, Me.ReportFooter})
        Me.ComponentStorage.AddRange(New System.ComponentModel.IComponent() {Me.DsStehProtokol1})
        Me.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL
        Me.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL"
        Me.DataSource = Me.DsStehProtokol1
        Me.DesignerOptions.ShowExportWarnings = False
        Me.DesignerOptions.ShowPrintingWarnings = False
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.frDetailSumVisible})
        Me.HorizontalContentSplitting = DevExpress.XtraPrinting.HorizontalContentSplitting.Smart
        Me.Margins = New DevExpress.Drawing.DXMargins(50.0!, 50.0!, 75.0!, 75.0!)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = DevExpress.Drawing.Printing.DXPaperKind.A4
        Me.Version = "17.1"
        CType(Me.xrtKopfData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsStehProtokol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSumData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSumCaption, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtSumTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DsStehProtokol1 As dsStehProtokol
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_KOPF_SEL
    Friend WithEvents taWfp_REP_ADR_MANDANT_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_ADR_MANDANT_SEL
    Friend WithEvents xrlWBPLZORT As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlWBStasse As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlWBAnrede As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlWBName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlProtollValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrtKopfData As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents xrtrKopf1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcDatum As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcDatumValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcRegion As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcRegionValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlProtoll As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlFooterProtollValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlFooterProtoll As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrpiPage As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrtrKopf2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcZusatztext As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcZusatztextValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcFaktor As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcFaktorValue As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable1Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable9Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable2Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable10Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable3Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable11Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable4Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable12Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable5Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable13Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable6Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable14Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable7Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable15Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtrKopf10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents xrtcReltable8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable8Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcEmpty10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtcReltable16Value As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents drSum As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbSum As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrtSumData As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghSum As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrtSumCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghSumFooter As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents xrtSumTotal As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SUMME_SEL
    Friend WithEvents drProtokolData As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbProtokollData As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghProtokollCaption As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents frDetailSumVisible As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents gfProtokollTotal As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents xrtHeader As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrBemerkungIntern As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrBemerkungExtern As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_DM_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SEL
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_SEL
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_STKL_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SEL
    Friend WithEvents TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL As CylaRa.dsStehProtokolTableAdapters.taWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL
End Class
