Imports ValvaLia.Globals
Imports CalbeTra
Imports WfpLocCore.Common

Imports DevExpress.XtraPrinting.Control
Imports System.ComponentModel
Imports DorlaVex.Dal
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Utils.Extensions


Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Component Designer generated code"

 <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'xrtDokum
        '
        Me.xrtDokum.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtDokum.StylePriority.UseBackColor = false
        Me.xrtDokum.StylePriority.UseBorderColor = false
        Me.xrtDokum.StylePriority.UseBorders = false
        Me.xrtDokum.StylePriority.UseForeColor = false
        Me.xrtDokum.StylePriority.UsePadding = false
        Me.xrtDokum.StylePriority.UseTextAlignment = false
        Me.xrtDokum.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrDokum
        '
        Me.xrtrDokum.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcDokumPath})
        Me.xrtrDokum.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrDokum.Name = "xrtrDokum"
        Me.xrtrDokum.StylePriority.UseBackColor = false
        Me.xrtrDokum.StylePriority.UseFont = false
        Me.xrtrDokum.Weight = 1.0R
        '
        'xrtcDokumPath
        '
        Me.xrtcDokumPath.Name = "xrtcDokumPath"
        Me.xrtcDokumPath.StylePriority.UseBackColor = false
        Me.xrtcDokumPath.StylePriority.UseBorderColor = false
        Me.xrtcDokumPath.Text = "Dokumente"
        Me.xrtcDokumPath.Weight = 2.9999999999999996R
        '
        'taWfp_REP_ADR_DOKUMENTE_SEL
        '
        Me.taWfp_REP_ADR_DOKUMENTE_SEL.ClearBeforeFill = true
        '
        'frDokumVisible
        '
        Me.frDokumVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frDokumVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_DOKUMENTE_SEL"
        Me.frDokumVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frDokumVisible.Name = "frDokumVisible"
        '
        'drbBelege
        '
        Me.drbBelege.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbBelege, Me.rhbBelege, Me.ghbBelege})
        Me.drbBelege.DataAdapter = Me.taWfp_REP_ADR_WFP32_DOCUMENTE_SEL
        Me.drbBelege.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        Me.drbBelege.DataSource = Me.dsAdr02
        Me.drbBelege.Expanded = false
        Me.drbBelege.FormattingRules.Add(Me.frBelegeVisible)
        Me.drbBelege.Level = 7
        Me.drbBelege.Name = "drbBelege"
        '
        'dbBelege
        '
        Me.dbBelege.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBelegeData})
        Me.dbBelege.HeightF = 25.0!
        Me.dbBelege.Name = "dbBelege"
        '
        'xrtBelegeData
        '
        Me.xrtBelegeData.BackColor = System.Drawing.Color.FromArgb((CType((238,Byte),Integer)), (CType((238,Byte),Integer)), (CType((238,Byte),Integer)))
        Me.xrtBelegeData.BorderColor = System.Drawing.Color.White
        Me.xrtBelegeData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom),DevExpress.XtraPrinting.BorderSide)
        Me.xrtBelegeData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBelegeData.Name = "xrtBelegeData"
        Me.xrtBelegeData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBelegeData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBelegeData})
        Me.xrtBelegeData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBelegeData.StylePriority.UseBackColor = false
        Me.xrtBelegeData.StylePriority.UseBorderColor = false
        Me.xrtBelegeData.StylePriority.UseBorders = false
        Me.xrtBelegeData.StylePriority.UsePadding = false
        Me.xrtBelegeData.StylePriority.UseTextAlignment = false
        Me.xrtBelegeData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBelegeData
        '
        Me.xrtrBelegeData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBelegeArtData, Me.xrtcBelegeDatumData, Me.xrtcBelegeDokNumData, Me.xrtcBelegeBemerkData})
        Me.xrtrBelegeData.Name = "xrtrBelegeData"
        Me.xrtrBelegeData.Weight = 1.0R
        '
        'xrtcBelegeArtData
        '
        Me.xrtcBelegeArtData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_WFP32_DOCUMENTE_SEL.ART")})
        Me.xrtcBelegeArtData.Name = "xrtcBelegeArtData"
        Me.xrtcBelegeArtData.Text = "xrtcBelegeArtData"
        Me.xrtcBelegeArtData.Weight = 0.391625064962839R
        '
        'xrtcBelegeDatumData
        '
        Me.xrtcBelegeDatumData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_WFP32_DOCUMENTE_SEL.DATUM", "{0:dd.MM.yyyy}")})
        Me.xrtcBelegeDatumData.Name = "xrtcBelegeDatumData"
        Me.xrtcBelegeDatumData.Text = "xrtcBelegeDatumData"
        Me.xrtcBelegeDatumData.Weight = 0.29999995739967056R
        '
        'xrtcBelegeDokNumData
        '
        Me.xrtcBelegeDokNumData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_WFP32_DOCUMENTE_SEL.DOC_NUMMER")})
        Me.xrtcBelegeDokNumData.Name = "xrtcBelegeDokNumData"
        Me.xrtcBelegeDokNumData.Text = "xrtcBelegeDokNumData"
        Me.xrtcBelegeDokNumData.Weight = 0.41474994974803353R
        '
        'xrtcBelegeBemerkData
        '
        Me.xrtcBelegeBemerkData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_WFP32_DOCUMENTE_SEL.BEMERKUNG")})
        Me.xrtcBelegeBemerkData.Multiline = true
        Me.xrtcBelegeBemerkData.Name = "xrtcBelegeBemerkData"
        Me.xrtcBelegeBemerkData.Text = "xrtcBelegeBemerkData"
        Me.xrtcBelegeBemerkData.Weight = 1.893625027889457R
        '
        'rhbBelege
        '
        Me.rhbBelege.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlBelege})
        Me.rhbBelege.HeightF = 58.0!
        Me.rhbBelege.KeepTogether = true
        Me.rhbBelege.Name = "rhbBelege"
        '
        'xrlBelege
        '
        Me.xrlBelege.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlBelege.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlBelege.Name = "xrlBelege"
        Me.xrlBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlBelege.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlBelege.StylePriority.UseFont = false
        Me.xrlBelege.Text = "Belege"
        '
        'ghbBelege
        '
        Me.ghbBelege.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtBelege})
        Me.ghbBelege.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbBelege.HeightF = 25.0!
        Me.ghbBelege.Name = "ghbBelege"
        Me.ghbBelege.RepeatEveryPage = true
        '
        'xrtBelege
        '
        Me.xrtBelege.BackColor = System.Drawing.Color.FromArgb((CType((255,Byte),Integer)), (CType((167,Byte),Integer)), (CType((73,Byte),Integer)))
        Me.xrtBelege.BorderColor = System.Drawing.Color.White
        Me.xrtBelege.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom),DevExpress.XtraPrinting.BorderSide)
        Me.xrtBelege.ForeColor = System.Drawing.Color.White
        Me.xrtBelege.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtBelege.Name = "xrtBelege"
        Me.xrtBelege.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtBelege.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrBelege})
        Me.xrtBelege.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtBelege.StylePriority.UseBackColor = false
        Me.xrtBelege.StylePriority.UseBorderColor = false
        Me.xrtBelege.StylePriority.UseBorders = false
        Me.xrtBelege.StylePriority.UseForeColor = false
        Me.xrtBelege.StylePriority.UsePadding = false
        Me.xrtBelege.StylePriority.UseTextAlignment = false
        Me.xrtBelege.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrBelege
        '
        Me.xrtrBelege.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcBelegeArt, Me.xrtcBelegeDatum, Me.xrtcBelegeDokNum, Me.xrtcBelegeBemerk})
        Me.xrtrBelege.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrBelege.Name = "xrtrBelege"
        Me.xrtrBelege.StylePriority.UseBackColor = false
        Me.xrtrBelege.StylePriority.UseFont = false
        Me.xrtrBelege.Weight = 1.0R
        '
        'xrtcBelegeArt
        '
        Me.xrtcBelegeArt.Name = "xrtcBelegeArt"
        Me.xrtcBelegeArt.StylePriority.UseBackColor = false
        Me.xrtcBelegeArt.StylePriority.UseBorderColor = false
        Me.xrtcBelegeArt.Text = "Art"
        Me.xrtcBelegeArt.Weight = 0.3916250190734863R
        '
        'xrtcBelegeDatum
        '
        Me.xrtcBelegeDatum.Name = "xrtcBelegeDatum"
        Me.xrtcBelegeDatum.StylePriority.UseBackColor = false
        Me.xrtcBelegeDatum.StylePriority.UseBorderColor = false
        Me.xrtcBelegeDatum.Text = "Datum"
        Me.xrtcBelegeDatum.Weight = 0.2999999809265136R
        '
        'xrtcBelegeDokNum
        '
        Me.xrtcBelegeDokNum.Name = "xrtcBelegeDokNum"
        Me.xrtcBelegeDokNum.StylePriority.UseBackColor = false
        Me.xrtcBelegeDokNum.StylePriority.UseBorderColor = false
        Me.xrtcBelegeDokNum.Text = "Dokumente Nummer"
        Me.xrtcBelegeDokNum.Weight = 0.41474996948242193R
        '
        'xrtcBelegeBemerk
        '
        Me.xrtcBelegeBemerk.Name = "xrtcBelegeBemerk"
        Me.xrtcBelegeBemerk.Text = "Bemerkung"
        Me.xrtcBelegeBemerk.Weight = 1.893625030517578R
        '
        'taWfp_REP_ADR_WFP32_DOCUMENTE_SEL
        '
        Me.taWfp_REP_ADR_WFP32_DOCUMENTE_SEL.ClearBeforeFill = true
        '
        'frBelegeVisible
        '
        Me.frBelegeVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frBelegeVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_WFP32_DOCUMENTE_SEL"
        Me.frBelegeVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frBelegeVisible.Name = "frBelegeVisible"
        '
        'drbWald
        '
        Me.drbWald.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbWald, Me.rhbWald, Me.ghbWald})
        Me.drbWald.DataAdapter = Me.taWfp_REP_ADR_QUASATORE_SEL
        Me.drbWald.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL"
        Me.drbWald.DataSource = Me.dsAdr02
        Me.drbWald.Expanded = false
        Me.drbWald.FormattingRules.Add(Me.frWaldVisible)
        Me.drbWald.Level = 8
        Me.drbWald.Name = "drbWald"
        '
        'dbWald
        '
        Me.dbWald.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        Me.dbWald.HeightF = 25.0!
        Me.dbWald.Name = "dbWald"
        '
        'XrTable1
        '
        Me.XrTable1.BackColor = System.Drawing.Color.FromArgb((CType((238,Byte),Integer)), (CType((238,Byte),Integer)), (CType((238,Byte),Integer)))
        Me.XrTable1.BorderColor = System.Drawing.Color.White
        Me.XrTable1.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom),DevExpress.XtraPrinting.BorderSide)
        Me.XrTable1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.XrTable1.StylePriority.UseBackColor = false
        Me.XrTable1.StylePriority.UseBorderColor = false
        Me.XrTable1.StylePriority.UseBorders = false
        Me.XrTable1.StylePriority.UsePadding = false
        Me.XrTable1.StylePriority.UseTextAlignment = false
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcWOOrgData, Me.xrtcWO1Data, Me.xrtcWO2Data, Me.xrtcWO3Data, Me.xrtcWO4Data, Me.xrtcWO5Data, Me.xrtcWO6Data, Me.xrtcWOOrtsnameData, Me.xrtcWOLangData, Me.xrtcWOHektarData})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Weight = 1.0R
        '
        'xrtcWOOrgData
        '
        Me.xrtcWOOrgData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.ACL_KURZ")})
        Me.xrtcWOOrgData.Name = "xrtcWOOrgData"
        Me.xrtcWOOrgData.Text = "xrtcWOOrgData"
        Me.xrtcWOOrgData.Weight = 0.2999999999999998R
        '
        'xrtcWO1Data
        '
        Me.xrtcWO1Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.WO1")})
        Me.xrtcWO1Data.Name = "xrtcWO1Data"
        Me.xrtcWO1Data.Text = "xrtcWO1Data"
        Me.xrtcWO1Data.Weight = 0.36000000000000004R
        '
        'xrtcWO2Data
        '
        Me.xrtcWO2Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.WO2")})
        Me.xrtcWO2Data.Name = "xrtcWO2Data"
        Me.xrtcWO2Data.Text = "xrtcWO2Data"
        Me.xrtcWO2Data.Weight = 0.2249999542236331R
        '
        'xrtcWO3Data
        '
        Me.xrtcWO3Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.WO3")})
        Me.xrtcWO3Data.Name = "xrtcWO3Data"
        Me.xrtcWO3Data.Text = "xrtcWO3Data"
        Me.xrtcWO3Data.Weight = 0.22499990844726545R
        '
        'xrtcWO4Data
        '
        Me.xrtcWO4Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.WO4")})
        Me.xrtcWO4Data.Name = "xrtcWO4Data"
        Me.xrtcWO4Data.Text = "xrtcWO4Data"
        Me.xrtcWO4Data.Weight = 0.22500009155273457R
        '
        'xrtcWO5Data
        '
        Me.xrtcWO5Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.WO5")})
        Me.xrtcWO5Data.Name = "xrtcWO5Data"
        Me.xrtcWO5Data.Text = "xrtcWO5Data"
        Me.xrtcWO5Data.Weight = 0.225R
        '
        'xrtcWO6Data
        '
        Me.xrtcWO6Data.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.WO6")})
        Me.xrtcWO6Data.Name = "xrtcWO6Data"
        Me.xrtcWO6Data.Text = "xrtcWO6Data"
        Me.xrtcWO6Data.Weight = 0.22499979400634768R
        '
        'xrtcWOOrtsnameData
        '
        Me.xrtcWOOrtsnameData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.ORTSNAME")})
        Me.xrtcWOOrtsnameData.Name = "xrtcWOOrtsnameData"
        Me.xrtcWOOrtsnameData.Text = "xrtcWOOrtsnameData"
        Me.xrtcWOOrtsnameData.Weight = 0.4650002059936523R
        '
        'xrtcWOLangData
        '
        Me.xrtcWOLangData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.LANG")})
        Me.xrtcWOLangData.Name = "xrtcWOLangData"
        Me.xrtcWOLangData.Text = "xrtcWOLangData"
        Me.xrtcWOLangData.Weight = 0.45000011444091803R
        '
        'xrtcWOHektarData
        '
        Me.xrtcWOHektarData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL.HEKTAR")})
        Me.xrtcWOHektarData.Name = "xrtcWOHektarData"
        Me.xrtcWOHektarData.StylePriority.UseTextAlignment = false
        Me.xrtcWOHektarData.Text = "xrtcWOHektarData"
        Me.xrtcWOHektarData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcWOHektarData.Weight = 0.2999999313354492R
        '
        'rhbWald
        '
        Me.rhbWald.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlWO})
        Me.rhbWald.HeightF = 58.0!
        Me.rhbWald.KeepTogether = true
        Me.rhbWald.Name = "rhbWald"
        '
        'xrlWO
        '
        Me.xrlWO.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlWO.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlWO.Name = "xrlWO"
        Me.xrlWO.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlWO.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlWO.StylePriority.UseFont = false
        Me.xrlWO.Text = "Quasatore"
        '
        'ghbWald
        '
        Me.ghbWald.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtWO})
        Me.ghbWald.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbWald.HeightF = 25.0!
        Me.ghbWald.Name = "ghbWald"
        Me.ghbWald.RepeatEveryPage = true
        '
        'xrtWO
        '
        Me.xrtWO.BackColor = System.Drawing.Color.FromArgb((CType((255,Byte),Integer)), (CType((167,Byte),Integer)), (CType((73,Byte),Integer)))
        Me.xrtWO.BorderColor = System.Drawing.Color.White
        Me.xrtWO.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom),DevExpress.XtraPrinting.BorderSide)
        Me.xrtWO.ForeColor = System.Drawing.Color.White
        Me.xrtWO.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtWO.Name = "xrtWO"
        Me.xrtWO.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtWO.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrWO})
        Me.xrtWO.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtWO.StylePriority.UseBackColor = false
        Me.xrtWO.StylePriority.UseBorderColor = false
        Me.xrtWO.StylePriority.UseBorders = false
        Me.xrtWO.StylePriority.UseForeColor = false
        Me.xrtWO.StylePriority.UsePadding = false
        Me.xrtWO.StylePriority.UseTextAlignment = false
        Me.xrtWO.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrWO
        '
        Me.xrtrWO.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcWOOrg, Me.xrtcWO1, Me.xrtcWO2, Me.xrtcWO3, Me.xrtcWO4, Me.xrtcWO5, Me.xrtcWO6, Me.xrtcWOOrtsname, Me.xrtcWOLang, Me.xrtcWOHektar})
        Me.xrtrWO.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrWO.Name = "xrtrWO"
        Me.xrtrWO.StylePriority.UseBackColor = false
        Me.xrtrWO.StylePriority.UseFont = false
        Me.xrtrWO.Weight = 1.0R
        '
        'xrtcWOOrg
        '
        Me.xrtcWOOrg.Name = "xrtcWOOrg"
        Me.xrtcWOOrg.Text = "Org.Einheit"
        Me.xrtcWOOrg.Weight = 0.3000000009536743R
        '
        'xrtcWO1
        '
        Me.xrtcWO1.Name = "xrtcWO1"
        Me.xrtcWO1.Text = "WO1"
        Me.xrtcWO1.Weight = 0.3600000009536743R
        '
        'xrtcWO2
        '
        Me.xrtcWO2.Name = "xrtcWO2"
        Me.xrtcWO2.StylePriority.UseBackColor = false
        Me.xrtcWO2.StylePriority.UseBorderColor = false
        Me.xrtcWO2.Text = "WO2"
        Me.xrtcWO2.Weight = 0.22500000190734873R
        '
        'xrtcWO3
        '
        Me.xrtcWO3.Name = "xrtcWO3"
        Me.xrtcWO3.Text = "WO3"
        Me.xrtcWO3.Weight = 0.22500000190734845R
        '
        'xrtcWO4
        '
        Me.xrtcWO4.Name = "xrtcWO4"
        Me.xrtcWO4.StylePriority.UseBackColor = false
        Me.xrtcWO4.StylePriority.UseBorderColor = false
        Me.xrtcWO4.Text = "WO4"
        Me.xrtcWO4.Weight = 0.22500000190734862R
        '
        'xrtcWO5
        '
        Me.xrtcWO5.Name = "xrtcWO5"
        Me.xrtcWO5.Text = "WO5"
        Me.xrtcWO5.Weight = 0.22499998474121102R
        '
        'xrtcWO6
        '
        Me.xrtcWO6.Name = "xrtcWO6"
        Me.xrtcWO6.StylePriority.UseBackColor = false
        Me.xrtcWO6.StylePriority.UseBorderColor = false
        Me.xrtcWO6.Text = "WO6"
        Me.xrtcWO6.Weight = 0.2250000076293946R
        '
        'xrtcWOOrtsname
        '
        Me.xrtcWOOrtsname.Name = "xrtcWOOrtsname"
        Me.xrtcWOOrtsname.Text = "Ortsname"
        Me.xrtcWOOrtsname.Weight = 0.4650000228881835R
        '
        'xrtcWOLang
        '
        Me.xrtcWOLang.Name = "xrtcWOLang"
        Me.xrtcWOLang.Text = "Lang"
        Me.xrtcWOLang.Weight = 0.4500001716613767R
        '
        'xrtcWOHektar
        '
        Me.xrtcWOHektar.Name = "xrtcWOHektar"
        Me.xrtcWOHektar.StylePriority.UseTextAlignment = false
        Me.xrtcWOHektar.Text = "Hektar"
        Me.xrtcWOHektar.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcWOHektar.Weight = 0.2999998054504394R
        '
        'taWfp_REP_ADR_QUASATORE_SEL
        '
        Me.taWfp_REP_ADR_QUASATORE_SEL.ClearBeforeFill = true
        '
        'frWaldVisible
        '
        Me.frWaldVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frWaldVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_QUASATORE_SEL"
        Me.frWaldVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frWaldVisible.Name = "frWaldVisible"
        '
        'drbGemark
        '
        Me.drbGemark.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbGemark, Me.rhbGemark, Me.ghbGemark})
        Me.drbGemark.DataAdapter = Me.taWfp_REP_ADR_GEMARKUNGEN_SEL
        Me.drbGemark.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL"
        Me.drbGemark.DataSource = Me.dsAdr02
        Me.drbGemark.FormattingRules.Add(Me.frGemarkVisible)
        Me.drbGemark.Level = 9
        Me.drbGemark.Name = "drbGemark"
        '
        'dbGemark
        '
        Me.dbGemark.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemarkData})
        Me.dbGemark.HeightF = 25.0!
        Me.dbGemark.Name = "dbGemark"
        '
        'xrtGemarkData
        '
        Me.xrtGemarkData.BackColor = System.Drawing.Color.FromArgb((CType((238,Byte),Integer)), (CType((238,Byte),Integer)), (CType((238,Byte),Integer)))
        Me.xrtGemarkData.BorderColor = System.Drawing.Color.White
        Me.xrtGemarkData.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom),DevExpress.XtraPrinting.BorderSide)
        Me.xrtGemarkData.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemarkData.Name = "xrtGemarkData"
        Me.xrtGemarkData.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGemarkData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemarkData})
        Me.xrtGemarkData.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtGemarkData.StylePriority.UseBackColor = false
        Me.xrtGemarkData.StylePriority.UseBorderColor = false
        Me.xrtGemarkData.StylePriority.UseBorders = false
        Me.xrtGemarkData.StylePriority.UsePadding = false
        Me.xrtGemarkData.StylePriority.UseTextAlignment = false
        Me.xrtGemarkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrGemarkData
        '
        Me.xrtrGemarkData.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGemarkOrgData, Me.xrtcGemarkData, Me.xrtcGemarkFlurData, Me.xrtcGemarkGemData, Me.xrtcGemarkOrtsData, Me.xrtcGemarkHektData})
        Me.xrtrGemarkData.Name = "xrtrGemarkData"
        Me.xrtrGemarkData.Weight = 1.0R
        '
        'xrtcGemarkOrgData
        '
        Me.xrtcGemarkOrgData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL.ACL_KURZ")})
        Me.xrtcGemarkOrgData.Name = "xrtcGemarkOrgData"
        Me.xrtcGemarkOrgData.Text = "xrtcGemarkOrgData"
        Me.xrtcGemarkOrgData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkOrgData.Weight = 0.30000004970405003R
        '
        'xrtcGemarkData
        '
        Me.xrtcGemarkData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL.GEMARKUNG")})
        Me.xrtcGemarkData.Name = "xrtcGemarkData"
        Me.xrtcGemarkData.Text = "xrtcGemarkData"
        Me.xrtcGemarkData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkData.Weight = 0.7019999116233034R
        '
        'xrtcGemarkFlurData
        '
        Me.xrtcGemarkFlurData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL.FLURSTUECK")})
        Me.xrtcGemarkFlurData.Name = "xrtcGemarkFlurData"
        Me.xrtcGemarkFlurData.Text = "xrtcGemarkFlurData"
        Me.xrtcGemarkFlurData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkFlurData.Weight = 0.4980000413007679R
        '
        'xrtcGemarkGemData
        '
        Me.xrtcGemarkGemData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL.GEMEINDE")})
        Me.xrtcGemarkGemData.Name = "xrtcGemarkGemData"
        Me.xrtcGemarkGemData.Text = "xrtcGemarkGemData"
        Me.xrtcGemarkGemData.Weight = 0.5999999986859393R
        '
        'xrtcGemarkOrtsData
        '
        Me.xrtcGemarkOrtsData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL.ORTSNAME")})
        Me.xrtcGemarkOrtsData.Name = "xrtcGemarkOrtsData"
        Me.xrtcGemarkOrtsData.StylePriority.UseTextAlignment = false
        Me.xrtcGemarkOrtsData.Text = "xrtcGemarkOrtsData"
        Me.xrtcGemarkOrtsData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.xrtcGemarkOrtsData.Weight = 0.5999999993429698R
        '
        'xrtcGemarkHektData
        '
        Me.xrtcGemarkHektData.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL.HEKTAR")})
        Me.xrtcGemarkHektData.Multiline = true
        Me.xrtcGemarkHektData.Name = "xrtcGemarkHektData"
        Me.xrtcGemarkHektData.StylePriority.UseTextAlignment = false
        Me.xrtcGemarkHektData.Text = "xrtcGemarkHektData"
        Me.xrtcGemarkHektData.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGemarkHektData.Weight = 0.2999999993429696R
        '
        'rhbGemark
        '
        Me.rhbGemark.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrlGemark})
        Me.rhbGemark.HeightF = 58.0!
        Me.rhbGemark.Name = "rhbGemark"
        '
        'xrlGemark
        '
        Me.xrlGemark.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrlGemark.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 21.0!)
        Me.xrlGemark.Name = "xrlGemark"
        Me.xrlGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlGemark.SizeF = New System.Drawing.SizeF(145.0!, 23.0!)
        Me.xrlGemark.StylePriority.UseFont = false
        Me.xrlGemark.Text = "Gemarkungen"
        '
        'ghbGemark
        '
        Me.ghbGemark.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtGemark})
        Me.ghbGemark.GroupUnion = DevExpress.XtraReports.UI.GroupUnion.WithFirstDetail
        Me.ghbGemark.HeightF = 25.0!
        Me.ghbGemark.Name = "ghbGemark"
        Me.ghbGemark.RepeatEveryPage = true
        '
        'xrtGemark
        '
        Me.xrtGemark.BackColor = System.Drawing.Color.FromArgb((CType((255,Byte),Integer)), (CType((167,Byte),Integer)), (CType((73,Byte),Integer)))
        Me.xrtGemark.BorderColor = System.Drawing.Color.White
        Me.xrtGemark.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom),DevExpress.XtraPrinting.BorderSide)
        Me.xrtGemark.ForeColor = System.Drawing.Color.White
        Me.xrtGemark.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtGemark.Name = "xrtGemark"
        Me.xrtGemark.Padding = New DevExpress.XtraPrinting.PaddingInfo(1, 1, 0, 0, 100.0!)
        Me.xrtGemark.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtrGemark})
        Me.xrtGemark.SizeF = New System.Drawing.SizeF(1000.0!, 25.0!)
        Me.xrtGemark.StylePriority.UseBackColor = false
        Me.xrtGemark.StylePriority.UseBorderColor = false
        Me.xrtGemark.StylePriority.UseBorders = false
        Me.xrtGemark.StylePriority.UseForeColor = false
        Me.xrtGemark.StylePriority.UsePadding = false
        Me.xrtGemark.StylePriority.UseTextAlignment = false
        Me.xrtGemark.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'xrtrGemark
        '
        Me.xrtrGemark.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.xrtcGemarkOrg, Me.xrtcGemark, Me.xrtcGemarkFlurstuck, Me.xrtcGemarkGemeinde, Me.xrtcGemarkOrtsname, Me.xrtcGemarkHektar})
        Me.xrtrGemark.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.xrtrGemark.Name = "xrtrGemark"
        Me.xrtrGemark.StylePriority.UseBackColor = false
        Me.xrtrGemark.StylePriority.UseFont = false
        Me.xrtrGemark.Weight = 1.0R
        '
        'xrtcGemarkOrg
        '
        Me.xrtcGemarkOrg.Name = "xrtcGemarkOrg"
        Me.xrtcGemarkOrg.StylePriority.UseBackColor = false
        Me.xrtcGemarkOrg.StylePriority.UseBorderColor = false
        Me.xrtcGemarkOrg.Text = "Org.Einheit"
        Me.xrtcGemarkOrg.Weight = 0.30000002670288095R
        '
        'xrtcGemark
        '
        Me.xrtcGemark.Multiline = true
        Me.xrtcGemark.Name = "xrtcGemark"
        Me.xrtcGemark.StylePriority.UseBackColor = false
        Me.xrtcGemark.StylePriority.UseBorderColor = false
        Me.xrtcGemark.Text = "Gemarkung" & ControlChars.CrLf
        Me.xrtcGemark.Weight = 0.7020000038146971R
        '
        'xrtcGemarkFlurstuck
        '
        Me.xrtcGemarkFlurstuck.Multiline = true
        Me.xrtcGemarkFlurstuck.Name = "xrtcGemarkFlurstuck"
        Me.xrtcGemarkFlurstuck.Text = "Flurstück" & ControlChars.CrLf
        Me.xrtcGemarkFlurstuck.Weight = 0.49800000762939445R
        '
        'xrtcGemarkGemeinde
        '
        Me.xrtcGemarkGemeinde.Multiline = true
        Me.xrtcGemarkGemeinde.Name = "xrtcGemarkGemeinde"
        Me.xrtcGemarkGemeinde.StylePriority.UseBackColor = false
        Me.xrtcGemarkGemeinde.StylePriority.UseBorderColor = false
        Me.xrtcGemarkGemeinde.Text = "Gemeinde" & ControlChars.CrLf
        Me.xrtcGemarkGemeinde.Weight = 0.5999999618530274R
        '
        'xrtcGemarkOrtsname
        '
        Me.xrtcGemarkOrtsname.Multiline = true
        Me.xrtcGemarkOrtsname.Name = "xrtcGemarkOrtsname"
        Me.xrtcGemarkOrtsname.Text = "Ortsname" & ControlChars.CrLf
        Me.xrtcGemarkOrtsname.Weight = 0.6000000228881834R
        '
        'xrtcGemarkHektar
        '
        Me.xrtcGemarkHektar.Multiline = true
        Me.xrtcGemarkHektar.Name = "xrtcGemarkHektar"
        Me.xrtcGemarkHektar.StylePriority.UseTextAlignment = false
        Me.xrtcGemarkHektar.Text = "Hektar" & ControlChars.CrLf
        Me.xrtcGemarkHektar.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.xrtcGemarkHektar.Weight = 0.29999997711181636R
        '
        'taWfp_REP_ADR_GEMARKUNGEN_SEL
        '
        Me.taWfp_REP_ADR_GEMARKUNGEN_SEL.ClearBeforeFill = true
        '
        'frGemarkVisible
        '
        Me.frGemarkVisible.Condition = "[DataSource.RowCount] = 0"
        Me.frGemarkVisible.DataMember = "wfp_REP_ADR_SEL.wfp_REP_ADR_GEMARKUNGEN_SEL"
        Me.frGemarkVisible.Formatting.Visible = DevExpress.Utils.DefaultBoolean.[False]
        Me.frGemarkVisible.Name = "frGemarkVisible"
        '
        'taWfp_REP_ADR_WB_SEL
        '
        Me.taWfp_REP_ADR_WB_SEL.ClearBeforeFill = true
        '
        'R_Adr02
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbAdr, Me.TopMargin, Me.BottomMargin, Me.drbAnspp, Me.drbBank, Me.drbZertif, Me.drbBeitr, Me.drbGebuh, Me.drbJour, Me.drbDokum, Me.drbBelege, Me.drbWald, Me.drbGemark})
        Me.DataAdapter = Me.taWfp_REP_ADR_SEL
        Me.DataMember = "wfp_REP_ADR_SEL"
        Me.DataSource = Me.dsAdr02
        Me.Font = New DevExpress.Drawing.DXFont("Arial", 9.75!)
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.frAnsppVisible, Me.frBankVisible, Me.frZertifVisible, Me.frBeitrVisible, Me.frGebuhVisible, Me.frJourVisible, Me.frDokumVisible, Me.frBelegeVisible, Me.frGemarkVisible, Me.frWaldVisible})
        Me.Landscape = true
        Me.Margins = New DevExpress.Drawing.DXMargins(51.0!, 49.0!, 134.0!, 100.0!)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "20.1"
        CType(Me.dsAdr02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtAnspData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtAnsp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBankData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtZertifData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtZertif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBeitrData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBeitr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGebuhData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGebuh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJourData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtJour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDokumData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtDokum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBelegeData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtBelege, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtWO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemarkData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xrtGemark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

#End Region
End Class
