Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    ' NOTE: The following procedure is required by the Report Designer
    ' It can be modified using the Report Designer.  
    ' Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        '
        'drbDokum
        '
        Me.drbDokum.Level = 6
        Me.drbDokum.Name = "drbDokum"
        Me.drbDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbDokum
        '
        Me.dbDokum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDokumData})
        Me.dbDokum.HeightF = 25.0!
        Me.dbDokum.Name = "dbDokum"
        Me.dbDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtDokumData
        '
        Me.xrtDokumData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtDokumData.Name = "xrtDokumData"
        Me.xrtDokumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtDokumData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrDokumData})
        Me.xrtDokumData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtDokumData.StylePriority.UseBackColor = False
        Me.xrtDokumData.StylePriority.UseBorderColor = False
        Me.xrtDokumData.StylePriority.UseBorders = False
        Me.xrtDokumData.StylePriority.UsePadding = False
        Me.xrtDokumData.StylePriority.UseTextAlignment = False
        Me.xrtDokumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrDokumData
        '
        Me.xrtrDokumData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcDokumPathData})
        Me.xrtrDokumData.Name = "xrtrDokumData"
        Me.xrtrDokumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrDokumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrDokumData.Weight = 1.0R
        '
        'xrtcDokumPathData
        '
        Me.xrtcDokumPathData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DOKUMENT]")})
        Me.xrtcDokumPathData.Name = "xrtcDokumPathData"
        Me.xrtcDokumPathData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcDokumPathData.Text = "xrtcDokumPathData"
        Me.xrtcDokumPathData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcDokumPathData.Weight = 3.0R
        '
        'rhbDokum
        '
        Me.rhbDokum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlDokumente})
        Me.rhbDokum.HeightF = 58.0!
        Me.rhbDokum.KeepTogether = True
        Me.rhbDokum.Name = "rhbDokum"
        Me.rhbDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.rhbDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlDokumente
        '
        Me.xrlDokumente.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlDokumente.Name = "xrlDokumente"
        Me.xrlDokumente.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlDokumente.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlDokumente.StylePriority.UseFont = False
        Me.xrlDokumente.Text = "Dokumente"
        Me.xrlDokumente.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbDokum
        '
        Me.ghbDokum.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtDokum})
        Me.ghbDokum.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbDokum.HeightF = 25.0!
        Me.ghbDokum.Name = "ghbDokum"
        Me.ghbDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbDokum.RepeatEveryPage = True
        Me.ghbDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtDokum
        '
        Me.xrtDokum.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtDokum.Name = "xrtDokum"
        Me.xrtDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtDokum.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrDokum})
        Me.xrtDokum.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtDokum.StylePriority.UseBackColor = False
        Me.xrtDokum.StylePriority.UseBorderColor = False
        Me.xrtDokum.StylePriority.UseBorders = False
        Me.xrtDokum.StylePriority.UseForeColor = False
        Me.xrtDokum.StylePriority.UsePadding = False
        Me.xrtDokum.StylePriority.UseTextAlignment = False
        Me.xrtDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrDokum
        '
        Me.xrtrDokum.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcDokumPath})
        Me.xrtrDokum.Name = "xrtrDokum"
        Me.xrtrDokum.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrDokum.StylePriority.UseBackColor = False
        Me.xrtrDokum.StylePriority.UseFont = False
        Me.xrtrDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrDokum.Weight = 1.0R
        '
        'xrtcDokumPath
        '
        Me.xrtcDokumPath.Name = "xrtcDokumPath"
        Me.xrtcDokumPath.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcDokumPath.StylePriority.UseBackColor = False
        Me.xrtcDokumPath.StylePriority.UseBorderColor = False
        Me.xrtcDokumPath.Text = "Dokumente"
        Me.xrtcDokumPath.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcDokumPath.Weight = 2.9999999999999996R
        '
        'drbBelege
        '
        Me.drbBelege.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbBelege, Me.rhbBelege, Me.ghbBelege})
        Me.drbBelege.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        Me.drbBelege.DataSource = Me.sdsReport
        Me.drbBelege.Expanded = False
        Me.drbBelege.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbBelege.Level = 7
        Me.drbBelege.Name = "drbBelege"
        Me.drbBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbBelege
        '
        Me.dbBelege.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBelegeData})
        Me.dbBelege.HeightF = 25.0!
        Me.dbBelege.Name = "dbBelege"
        Me.dbBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtBelegeData
        '
        Me.xrtBelegeData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBelegeData.Name = "xrtBelegeData"
        Me.xrtBelegeData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBelegeData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBelegeData})
        Me.xrtBelegeData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBelegeData.StylePriority.UseBackColor = False
        Me.xrtBelegeData.StylePriority.UseBorderColor = False
        Me.xrtBelegeData.StylePriority.UseBorders = False
        Me.xrtBelegeData.StylePriority.UsePadding = False
        Me.xrtBelegeData.StylePriority.UseTextAlignment = False
        Me.xrtBelegeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBelegeData
        '
        Me.xrtrBelegeData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBelegeArtData, Me.xrtcBelegeDatumData, Me.xrtcBelegeDokNumData, Me.xrtcBelegeBemerkData})
        Me.xrtrBelegeData.Name = "xrtrBelegeData"
        Me.xrtrBelegeData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrBelegeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrBelegeData.Weight = 1.0R
        '
        'xrtcBelegeArtData
        '
        Me.xrtcBelegeArtData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ART]")})
        Me.xrtcBelegeArtData.Name = "xrtcBelegeArtData"
        Me.xrtcBelegeArtData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeArtData.Text = "xrtcBelegeArtData"
        Me.xrtcBelegeArtData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeArtData.Weight = 0.391625064962839R
        '
        'xrtcBelegeDatumData
        '
        Me.xrtcBelegeDatumData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM]")})
        Me.xrtcBelegeDatumData.Name = "xrtcBelegeDatumData"
        Me.xrtcBelegeDatumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeDatumData.Text = "xrtcBelegeDatumData"
        Me.xrtcBelegeDatumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeDatumData.TextFormatString = "{0:dd.MM.yyyy}"
        Me.xrtcBelegeDatumData.Weight = 0.29999995739967056R
        '
        'xrtcBelegeDokNumData
        '
        Me.xrtcBelegeDokNumData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DOC_NUMMER]")})
        Me.xrtcBelegeDokNumData.Name = "xrtcBelegeDokNumData"
        Me.xrtcBelegeDokNumData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeDokNumData.Text = "xrtcBelegeDokNumData"
        Me.xrtcBelegeDokNumData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeDokNumData.Weight = 0.41474994974803353R
        '
        'xrtcBelegeBemerkData
        '
        Me.xrtcBelegeBemerkData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG]")})
        Me.xrtcBelegeBemerkData.Multiline = True
        Me.xrtcBelegeBemerkData.Name = "xrtcBelegeBemerkData"
        Me.xrtcBelegeBemerkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeBemerkData.Text = "xrtcBelegeBemerkData"
        Me.xrtcBelegeBemerkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeBemerkData.Weight = 1.893625027889457R
        '
        'rhbBelege
        '
        Me.rhbBelege.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBelege})
        Me.rhbBelege.HeightF = 58.0!
        Me.rhbBelege.KeepTogether = True
        Me.rhbBelege.Name = "rhbBelege"
        Me.rhbBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.rhbBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlBelege
        '
        Me.xrlBelege.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlBelege.Name = "xrlBelege"
        Me.xrlBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBelege.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlBelege.StylePriority.UseFont = False
        Me.xrlBelege.Text = "Belege"
        Me.xrlBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbBelege
        '
        Me.ghbBelege.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBelege})
        Me.ghbBelege.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbBelege.HeightF = 25.0!
        Me.ghbBelege.Name = "ghbBelege"
        Me.ghbBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbBelege.RepeatEveryPage = True
        Me.ghbBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtBelege
        '
        Me.xrtBelege.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBelege.Name = "xrtBelege"
        Me.xrtBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBelege.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBelege})
        Me.xrtBelege.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBelege.StylePriority.UseBackColor = False
        Me.xrtBelege.StylePriority.UseBorderColor = False
        Me.xrtBelege.StylePriority.UseBorders = False
        Me.xrtBelege.StylePriority.UseForeColor = False
        Me.xrtBelege.StylePriority.UsePadding = False
        Me.xrtBelege.StylePriority.UseTextAlignment = False
        Me.xrtBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBelege
        '
        Me.xrtrBelege.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBelegeArt, Me.xrtcBelegeDatum, Me.xrtcBelegeDokNum, Me.xrtcBelegeBemerk})
        Me.xrtrBelege.Name = "xrtrBelege"
        Me.xrtrBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrBelege.StylePriority.UseBackColor = False
        Me.xrtrBelege.StylePriority.UseFont = False
        Me.xrtrBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrBelege.Weight = 1.0R
        '
        'xrtcBelegeArt
        '
        Me.xrtcBelegeArt.Name = "xrtcBelegeArt"
        Me.xrtcBelegeArt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeArt.StylePriority.UseBackColor = False
        Me.xrtcBelegeArt.StylePriority.UseBorderColor = False
        Me.xrtcBelegeArt.Text = "Art"
        Me.xrtcBelegeArt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeArt.Weight = 0.3916250190734863R
        '
        'xrtcBelegeDatum
        '
        Me.xrtcBelegeDatum.Name = "xrtcBelegeDatum"
        Me.xrtcBelegeDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeDatum.StylePriority.UseBackColor = False
        Me.xrtcBelegeDatum.StylePriority.UseBorderColor = False
        Me.xrtcBelegeDatum.Text = "Datum"
        Me.xrtcBelegeDatum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeDatum.Weight = 0.2999999809265136R
        '
        'xrtcBelegeDokNum
        '
        Me.xrtcBelegeDokNum.Name = "xrtcBelegeDokNum"
        Me.xrtcBelegeDokNum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeDokNum.StylePriority.UseBackColor = False
        Me.xrtcBelegeDokNum.StylePriority.UseBorderColor = False
        Me.xrtcBelegeDokNum.Text = "Dokumente Nummer"
        Me.xrtcBelegeDokNum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeDokNum.Weight = 0.41474996948242193R
        '
        'xrtcBelegeBemerk
        '
        Me.xrtcBelegeBemerk.Name = "xrtcBelegeBemerk"
        Me.xrtcBelegeBemerk.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcBelegeBemerk.Text = "Bemerkung"
        Me.xrtcBelegeBemerk.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcBelegeBemerk.Weight = 1.893625030517578R
        '
        'drbWald
        '
        Me.drbWald.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbWald, Me.rhbWald, Me.ghbWald})
        Me.drbWald.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_QUASATORE_SEL"
        Me.drbWald.DataSource = Me.sdsReport
        Me.drbWald.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbWald.Level = 8
        Me.drbWald.Name = "drbWald"
        Me.drbWald.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbWald.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbWald
        '
        Me.dbWald.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.dbWald.HeightF = 25.0!
        Me.dbWald.Name = "dbWald"
        Me.dbWald.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbWald.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTable1
        '
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.XrTable1.StylePriority.UseBackColor = False
        Me.XrTable1.StylePriority.UseBorderColor = False
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UsePadding = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcWOOrgData, Me.xrtcWO1Data, Me.xrtcWO2Data, Me.xrtcWO3Data, Me.xrtcWO4Data, Me.xrtcWO5Data, Me.xrtcWO6Data, Me.xrtcWOOrtsnameData, Me.xrtcWOLangData, Me.xrtcWOHektarData})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow1.Weight = 1.0R
        '
        'xrtcWOOrgData
        '
        Me.xrtcWOOrgData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACL_KURZ]")})
        Me.xrtcWOOrgData.Name = "xrtcWOOrgData"
        Me.xrtcWOOrgData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOOrgData.Text = "xrtcWOOrgData"
        Me.xrtcWOOrgData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWOOrgData.Weight = 0.2999999999999998R
        '
        'xrtcWO1Data
        '
        Me.xrtcWO1Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO1]")})
        Me.xrtcWO1Data.Name = "xrtcWO1Data"
        Me.xrtcWO1Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO1Data.Text = "xrtcWO1Data"
        Me.xrtcWO1Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO1Data.Weight = 0.36000000000000004R
        '
        'xrtcWO2Data
        '
        Me.xrtcWO2Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO2]")})
        Me.xrtcWO2Data.Name = "xrtcWO2Data"
        Me.xrtcWO2Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO2Data.Text = "xrtcWO2Data"
        Me.xrtcWO2Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO2Data.Weight = 0.2249999542236331R
        '
        'xrtcWO3Data
        '
        Me.xrtcWO3Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO3]")})
        Me.xrtcWO3Data.Name = "xrtcWO3Data"
        Me.xrtcWO3Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO3Data.Text = "xrtcWO3Data"
        Me.xrtcWO3Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO3Data.Weight = 0.22499990844726545R
        '
        'xrtcWO4Data
        '
        Me.xrtcWO4Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO4]")})
        Me.xrtcWO4Data.Name = "xrtcWO4Data"
        Me.xrtcWO4Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO4Data.Text = "xrtcWO4Data"
        Me.xrtcWO4Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO4Data.Weight = 0.22500009155273457R
        '
        'xrtcWO5Data
        '
        Me.xrtcWO5Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO5]")})
        Me.xrtcWO5Data.Name = "xrtcWO5Data"
        Me.xrtcWO5Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO5Data.Text = "xrtcWO5Data"
        Me.xrtcWO5Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO5Data.Weight = 0.225R
        '
        'xrtcWO6Data
        '
        Me.xrtcWO6Data.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[WO6]")})
        Me.xrtcWO6Data.Name = "xrtcWO6Data"
        Me.xrtcWO6Data.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO6Data.Text = "xrtcWO6Data"
        Me.xrtcWO6Data.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO6Data.Weight = 0.22499979400634768R
        '
        'xrtcWOOrtsnameData
        '
        Me.xrtcWOOrtsnameData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORTSNAME]")})
        Me.xrtcWOOrtsnameData.Name = "xrtcWOOrtsnameData"
        Me.xrtcWOOrtsnameData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOOrtsnameData.Text = "xrtcWOOrtsnameData"
        Me.xrtcWOOrtsnameData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWOOrtsnameData.Weight = 0.4650002059936523R
        '
        'xrtcWOLangData
        '
        Me.xrtcWOLangData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[LANG]")})
        Me.xrtcWOLangData.Name = "xrtcWOLangData"
        Me.xrtcWOLangData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOLangData.Text = "xrtcWOLangData"
        Me.xrtcWOLangData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWOLangData.Weight = 0.45000011444091803R
        '
        'xrtcWOHektarData
        '
        Me.xrtcWOHektarData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HEKTAR]")})
        Me.xrtcWOHektarData.Name = "xrtcWOHektarData"
        Me.xrtcWOHektarData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOHektarData.StylePriority.UseTextAlignment = False
        Me.xrtcWOHektarData.Text = "xrtcWOHektarData"
        Me.xrtcWOHektarData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcWOHektarData.Weight = 0.2999999313354492R
        '
        'rhbWald
        '
        Me.rhbWald.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlWO})
        Me.rhbWald.HeightF = 58.0!
        Me.rhbWald.KeepTogether = True
        Me.rhbWald.Name = "rhbWald"
        Me.rhbWald.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.rhbWald.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrlWO
        '
        Me.xrlWO.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlWO.Name = "xrlWO"
        Me.xrlWO.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWO.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlWO.StylePriority.UseFont = False
        Me.xrlWO.Text = "Quasatore"
        Me.xrlWO.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ghbWald
        '
        Me.ghbWald.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtWO})
        Me.ghbWald.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbWald.HeightF = 25.0!
        Me.ghbWald.Name = "ghbWald"
        Me.ghbWald.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.ghbWald.RepeatEveryPage = True
        Me.ghbWald.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtWO
        '
        Me.xrtWO.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtWO.Name = "xrtWO"
        Me.xrtWO.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtWO.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrWO})
        Me.xrtWO.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtWO.StylePriority.UseBackColor = False
        Me.xrtWO.StylePriority.UseBorderColor = False
        Me.xrtWO.StylePriority.UseBorders = False
        Me.xrtWO.StylePriority.UseForeColor = False
        Me.xrtWO.StylePriority.UsePadding = False
        Me.xrtWO.StylePriority.UseTextAlignment = False
        Me.xrtWO.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrWO
        '
        Me.xrtrWO.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcWOOrg, Me.xrtcWO1, Me.xrtcWO2, Me.xrtcWO3, Me.xrtcWO4, Me.xrtcWO5, Me.xrtcWO6, Me.xrtcWOOrtsname, Me.xrtcWOLang, Me.xrtcWOHektar})
        Me.xrtrWO.Name = "xrtrWO"
        Me.xrtrWO.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrWO.StylePriority.UseBackColor = False
        Me.xrtrWO.StylePriority.UseFont = False
        Me.xrtrWO.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrWO.Weight = 1.0R
        '
        'xrtcWOOrg
        '
        Me.xrtcWOOrg.Name = "xrtcWOOrg"
        Me.xrtcWOOrg.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOOrg.Text = "Org.Einheit"
        Me.xrtcWOOrg.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWOOrg.Weight = 0.3000000009536743R
        '
        'xrtcWO1
        '
        Me.xrtcWO1.Name = "xrtcWO1"
        Me.xrtcWO1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO1.Text = "WO1"
        Me.xrtcWO1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO1.Weight = 0.3600000009536743R
        '
        'xrtcWO2
        '
        Me.xrtcWO2.Name = "xrtcWO2"
        Me.xrtcWO2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO2.StylePriority.UseBackColor = False
        Me.xrtcWO2.StylePriority.UseBorderColor = False
        Me.xrtcWO2.Text = "WO2"
        Me.xrtcWO2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO2.Weight = 0.22500000190734873R
        '
        'xrtcWO3
        '
        Me.xrtcWO3.Name = "xrtcWO3"
        Me.xrtcWO3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO3.Text = "WO3"
        Me.xrtcWO3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO3.Weight = 0.22500000190734845R
        '
        'xrtcWO4
        '
        Me.xrtcWO4.Name = "xrtcWO4"
        Me.xrtcWO4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO4.StylePriority.UseBackColor = False
        Me.xrtcWO4.StylePriority.UseBorderColor = False
        Me.xrtcWO4.Text = "WO4"
        Me.xrtcWO4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO4.Weight = 0.22500000190734862R
        '
        'xrtcWO5
        '
        Me.xrtcWO5.Name = "xrtcWO5"
        Me.xrtcWO5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO5.Text = "WO5"
        Me.xrtcWO5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO5.Weight = 0.22499998474121102R
        '
        'xrtcWO6
        '
        Me.xrtcWO6.Name = "xrtcWO6"
        Me.xrtcWO6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWO6.StylePriority.UseBackColor = False
        Me.xrtcWO6.StylePriority.UseBorderColor = False
        Me.xrtcWO6.Text = "WO6"
        Me.xrtcWO6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWO6.Weight = 0.2250000076293946R
        '
        'xrtcWOOrtsname
        '
        Me.xrtcWOOrtsname.Name = "xrtcWOOrtsname"
        Me.xrtcWOOrtsname.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOOrtsname.Text = "Ortsname"
        Me.xrtcWOOrtsname.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWOOrtsname.Weight = 0.4650000228881835R
        '
        'xrtcWOLang
        '
        Me.xrtcWOLang.Name = "xrtcWOLang"
        Me.xrtcWOLang.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOLang.Text = "Lang"
        Me.xrtcWOLang.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcWOLang.Weight = 0.4500001716613767R
        '
        'xrtcWOHektar
        '
        Me.xrtcWOHektar.Name = "xrtcWOHektar"
        Me.xrtcWOHektar.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcWOHektar.StylePriority.UseTextAlignment = False
        Me.xrtcWOHektar.Text = "Hektar"
        Me.xrtcWOHektar.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcWOHektar.Weight = 0.2999998054504394R
        '
        'drbGemark
        '
        Me.drbGemark.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbGemark, Me.rhbGemark, Me.ghbGemark})
        Me.drbGemark.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_SELwfp_REP_ADR_GEMARKUNGEN_SEL"
        Me.drbGemark.DataSource = Me.sdsReport
        Me.drbGemark.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Visible", "Iif([DataSource.RowCount] = 0, False, ?)")})
        Me.drbGemark.Level = 9
        Me.drbGemark.Name = "drbGemark"
        Me.drbGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.drbGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'dbGemark
        '
        Me.dbGemark.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemarkData})
        Me.dbGemark.HeightF = 25.0!
        Me.dbGemark.Name = "dbGemark"
        Me.dbGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.dbGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'xrtGemarkData
        '
        Me.xrtGemarkData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemarkData.Name = "xrtGemarkData"
        Me.xrtGemarkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGemarkData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemarkData})
        Me.xrtGemarkData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtGemarkData.StylePriority.UseBackColor = False
        Me.xrtGemarkData.StylePriority.UseBorderColor = False
        Me.xrtGemarkData.StylePriority.UseBorders = False
        Me.xrtGemarkData.StylePriority.UsePadding = False
        Me.xrtGemarkData.StylePriority.UseTextAlignment = False
        Me.xrtGemarkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrGemarkData
        '
        Me.xrtrGemarkData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGemarkOrgData, Me.xrtcGemarkData, Me.xrtcGemarkFlurData, Me.xrtcGemarkGemData, Me.xrtcGemarkOrtsData, Me.xrtcGemarkHektData})
        Me.xrtrGemarkData.Name = "xrtrGemarkData"
        Me.xrtrGemarkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.xrtrGemarkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtrGemarkData.Weight = 1.0R
        '
        'xrtcGemarkOrgData
        '
        Me.xrtcGemarkOrgData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ACL_KURZ]")})
        Me.xrtcGemarkOrgData.Name = "xrtcGemarkOrgData"
        Me.xrtcGemarkOrgData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGemarkOrgData.Text = "xrtcGemarkOrgData"
        Me.xrtcGemarkOrgData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkOrgData.Weight = 0.30000004970405003R
        '
        'xrtcGemarkData
        '
        Me.xrtcGemarkData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GEMARKUNG]")})
        Me.xrtcGemarkData.Name = "xrtcGemarkData"
        Me.xrtcGemarkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGemarkData.Text = "xrtcGemarkData"
        Me.xrtcGemarkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkData.Weight = 0.7019999116233034R
        '
        'xrtcGemarkFlurData
        '
        Me.xrtcGemarkFlurData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[FLURSTUECK]")})
        Me.xrtcGemarkFlurData.Name = "xrtcGemarkFlurData"
        Me.xrtcGemarkFlurData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGemarkFlurData.Text = "xrtcGemarkFlurData"
        Me.xrtcGemarkFlurData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkFlurData.Weight = 0.4980000413007679R
        '
        'xrtcGemarkGemData
        '
        Me.xrtcGemarkGemData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[GEMEINDE]")})
        Me.xrtcGemarkGemData.Name = "xrtcGemarkGemData"
        Me.xrtcGemarkGemData.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrtcGemarkGemData.Text = "xrtcGemarkGemData"
        Me.xrtcGemarkGemData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.xrtcGemarkGemData.Weight = 0.5999999986859393R
        '
        'xrtcGemarkOrtsData
        '
        Me.xrtcGemarkOrtsData.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ORTSNAME]")})
    End Sub

End Class
