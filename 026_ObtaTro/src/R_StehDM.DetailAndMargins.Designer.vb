Partial Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the DevExpress XtraReports Designer
    'It can be modified using the XtraReports Designer.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(R_StehDM))
        XrTableCell414.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell414.Multiline = True
        XrTableCell414.Name = "XrTableCell414"
        XrTableCell414.StylePriority.UseFont = False
        XrTableCell414.Text = "XrTableCell414"
        XrTableCell414.Weight = 0.72137060414788093R
        XrTableCell415.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE14_LANG]")})
        XrTableCell415.Multiline = True
        XrTableCell415.Name = "XrTableCell415"
        XrTableCell415.Text = "XrTableCell415"
        XrTableCell415.Weight = 1.278629395852119R
        XrTableRow22.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell416, XrTableCell417, XrTableCell418, XrTableCell419, XrTableCell420, XrTableCell421, XrTableCell422, XrTableCell423})
        XrTableRow22.Name = "XrTableRow22"
        XrTableRow22.Weight = 1.0R
        XrTableCell416.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE3_BESCHRIFTUNG]")})
        XrTableCell416.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell416.Multiline = True
        XrTableCell416.Name = "XrTableCell416"
        XrTableCell416.StylePriority.UseFont = False
        XrTableCell416.Text = "XrTableCell416"
        XrTableCell416.Weight = 0.72137098940134695R
        XrTableCell417.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE3_LANG]")})
        XrTableCell417.Multiline = True
        XrTableCell417.Name = "XrTableCell417"
        XrTableCell417.Text = "XrTableCell417"
        XrTableCell417.Weight = 1.278629010598653R
        XrTableCell418.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE7_BESCHRIFTUNG]")})
        XrTableCell418.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell418.Multiline = True
        XrTableCell418.Name = "XrTableCell418"
        XrTableCell418.StylePriority.UseFont = False
        XrTableCell418.Text = "XrTableCell418"
        XrTableCell418.Weight = 0.72137060414788093R
        XrTableCell419.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE7_LANG]")})
        XrTableCell419.Multiline = True
        XrTableCell419.Name = "XrTableCell419"
        XrTableCell419.Text = "XrTableCell419"
        XrTableCell419.Weight = 1.278629395852119R
        XrTableCell420.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE11_BESCHRIFTUNG]")})
        XrTableCell420.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell420.Multiline = True
        XrTableCell420.Name = "XrTableCell420"
        XrTableCell420.StylePriority.UseFont = False
        XrTableCell420.Text = "XrTableCell420"
        XrTableCell420.Weight = 0.72137060414788093R
        XrTableCell421.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE11_LANG]")})
        XrTableCell421.Multiline = True
        XrTableCell421.Name = "XrTableCell421"
        XrTableCell421.Text = "XrTableCell421"
        XrTableCell421.Weight = 1.278629395852119R
        XrTableCell422.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE15_BESCHRIFTUNG]")})
        XrTableCell422.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell422.Multiline = True
        XrTableCell422.Name = "XrTableCell422"
        XrTableCell422.StylePriority.UseFont = False
        XrTableCell422.Text = "XrTableCell422"
        XrTableCell422.Weight = 0.72137060414788093R
        XrTableCell423.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE15_LANG]")})
        XrTableCell423.Multiline = True
        XrTableCell423.Name = "XrTableCell423"
        XrTableCell423.Text = "XrTableCell423"
        XrTableCell423.Weight = 1.278629395852119R
        XrTableRow23.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell424, XrTableCell425, XrTableCell426, XrTableCell427, XrTableCell428, XrTableCell429, XrTableCell430, XrTableCell431})
        XrTableRow23.Name = "XrTableRow23"
        XrTableRow23.Weight = 1.0R
        XrTableCell424.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE4_BESCHRIFTUNG]")})
        XrTableCell424.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell424.Multiline = True
        XrTableCell424.Name = "XrTableCell424"
        XrTableCell424.StylePriority.UseFont = False
        XrTableCell424.Text = "XrTableCell424"
        XrTableCell424.Weight = 0.72137098940134695R
        XrTableCell425.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE4_LANG]")})
        XrTableCell425.Multiline = True
        XrTableCell425.Name = "XrTableCell425"
        XrTableCell425.Text = "XrTableCell425"
        XrTableCell425.Weight = 1.278629010598653R
        XrTableCell426.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE8_BESCHRIFTUNG]")})
        XrTableCell426.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell426.Multiline = True
        XrTableCell426.Name = "XrTableCell426"
        XrTableCell426.StylePriority.UseFont = False
        XrTableCell426.Text = "XrTableCell426"
        XrTableCell426.Weight = 0.72137060414788093R
        XrTableCell427.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE8_LANG]")})
        XrTableCell427.Multiline = True
        XrTableCell427.Name = "XrTableCell427"
        XrTableCell427.Text = "XrTableCell427"
        XrTableCell427.Weight = 1.278629395852119R
        XrTableCell428.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE12_BESCHRIFTUNG]")})
        XrTableCell428.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell428.Multiline = True
        XrTableCell428.Name = "XrTableCell428"
        XrTableCell428.StylePriority.UseFont = False
        XrTableCell428.Text = "XrTableCell428"
        XrTableCell428.Weight = 0.72137060414788093R
        XrTableCell429.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE12_LANG]")})
        XrTableCell429.Multiline = True
        XrTableCell429.Name = "XrTableCell429"
        XrTableCell429.Text = "XrTableCell429"
        XrTableCell429.Weight = 1.278629395852119R
        XrTableCell430.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE16_BESCHRIFTUNG]")})
        XrTableCell430.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell430.Multiline = True
        XrTableCell430.Name = "XrTableCell430"
        XrTableCell430.StylePriority.UseFont = False
        XrTableCell430.Text = "XrTableCell430"
        XrTableCell430.Weight = 0.72137060414788093R
        XrTableCell431.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_RELTABLE16_LANG]")})
        XrTableCell431.Multiline = True
        XrTableCell431.Name = "XrTableCell431"
        XrTableCell431.Text = "XrTableCell431"
        XrTableCell431.Weight = 1.278629395852119R
        XrTable6.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or (DevExpress.XtraPrinting.BorderSide.Top Or (DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom))), DevExpress.XtraPrinting.BorderSide)
        XrTable6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 10.0!)
        XrTable6.Name = "XrTable6"
        XrTable6.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 5, 5, 100.0!)
        XrTable6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {XrTableRow16, XrTableRow17, XrTableRow18, XrTableRow19})
        XrTable6.SizeF = New System.Drawing.SizeF(1119.0!, 80.0!)
        XrTable6.StylePriority.UseBorders = False
        XrTable6.StylePriority.UsePadding = False
        XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell387, XrTableCell384, XrTableCell388, XrTableCell385, XrTableCell389, XrTableCell386})
        XrTableRow16.Name = "XrTableRow16"
        XrTableRow16.Weight = 0.8R
        XrTableCell387.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        XrTableCell387.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell387.Name = "XrTableCell387"
        XrTableCell387.StylePriority.UseBorders = False
        XrTableCell387.StylePriority.UseFont = False
        XrTableCell387.Text = "Protokoll"
        XrTableCell387.Weight = 0.40177857189531542R
        XrTableCell384.Borders = DevExpress.XtraPrinting.BorderSide.Top
        XrTableCell384.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[NUMMER]")})
        XrTableCell384.Name = "XrTableCell384"
        XrTableCell384.StylePriority.UseBorders = False
        XrTableCell384.Text = "XrTableCell384"
        XrTableCell384.Weight = 0.59822142810468457R
        XrTableCell388.Borders = DevExpress.XtraPrinting.BorderSide.Top
        XrTableCell388.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell388.Name = "XrTableCell388"
        XrTableCell388.StylePriority.UseBorders = False
        XrTableCell388.StylePriority.UseFont = False
        XrTableCell388.Text = "Aufnahmedatum"
        XrTableCell388.Weight = 0.38461529965203967R
        XrTableCell385.Borders = DevExpress.XtraPrinting.BorderSide.Top
        XrTableCell385.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[DATUM_PROTOKOLL]")})
        XrTableCell385.Name = "XrTableCell385"
        XrTableCell385.StylePriority.UseBorders = False
        XrTableCell385.Text = "XrTableCell385"
        XrTableCell385.TextFormatString = "{0:dd/MM/yyyy}"
        XrTableCell385.Weight = 0.61538470034796024R
        XrTableCell389.Borders = DevExpress.XtraPrinting.BorderSide.Top
        XrTableCell389.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell389.Name = "XrTableCell389"
        XrTableCell389.StylePriority.UseBorders = False
        XrTableCell389.StylePriority.UseFont = False
        XrTableCell389.Text = "Korrektur-Faktor"
        XrTableCell389.Weight = 0.34734630460259569R
        XrTableCell386.Borders = CType((DevExpress.XtraPrinting.BorderSide.Top Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        XrTableCell386.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[KORR_FAKTOR]")})
        XrTableCell386.Name = "XrTableCell386"
        XrTableCell386.StylePriority.UseBorders = False
        XrTableCell386.Text = "XrTableCell386"
        XrTableCell386.Weight = 0.65265369539740427R
        XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell390, XrTableCell391, XrTableCell392, XrTableCell393, XrTableCell394, XrTableCell395})
        XrTableRow17.Name = "XrTableRow17"
        XrTableRow17.Weight = 0.79999999999999982R
        XrTableCell390.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell390.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell390.Name = "XrTableCell390"
        XrTableCell390.StylePriority.UseBorders = False
        XrTableCell390.StylePriority.UseFont = False
        XrTableCell390.Text = "Wuchsregion"
        XrTableCell390.Weight = 0.40177857189531542R
        XrTableCell391.Borders = DevExpress.XtraPrinting.BorderSide.None
        XrTableCell391.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[T_STEH_WUCHSREGION_LANG]")})
        XrTableCell391.Name = "XrTableCell391"
        XrTableCell391.StylePriority.UseBorders = False
        XrTableCell391.Text = "XrTableCell391"
        XrTableCell391.Weight = 0.59822142810468457R
        XrTableCell392.Borders = DevExpress.XtraPrinting.BorderSide.None
        XrTableCell392.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell392.Name = "XrTableCell392"
        XrTableCell392.StylePriority.UseBorders = False
        XrTableCell392.StylePriority.UseFont = False
        XrTableCell392.Text = "Zusatztext"
        XrTableCell392.Weight = 0.38461529965203967R
        XrTableCell393.Borders = DevExpress.XtraPrinting.BorderSide.None
        XrTableCell393.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[ZUSATZTEXT]")})
        XrTableCell393.Name = "XrTableCell393"
        XrTableCell393.StylePriority.UseBorders = False
        XrTableCell393.Text = "XrTableCell393"
        XrTableCell393.Weight = 0.61538470034796024R
        XrTableCell394.Borders = DevExpress.XtraPrinting.BorderSide.None
        XrTableCell394.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell394.Name = "XrTableCell394"
        XrTableCell394.StylePriority.UseBorders = False
        XrTableCell394.StylePriority.UseFont = False
        XrTableCell394.Text = "Waldbesitzer"
        XrTableCell394.Weight = 0.34734499553772513R
        XrTableCell395.Borders = DevExpress.XtraPrinting.BorderSide.Right
        XrTableCell395.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Full_Adr]")})
        XrTableCell395.Multiline = True
        XrTableCell395.Name = "XrTableCell395"
        XrTableCell395.StylePriority.UseBorders = False
        XrTableCell395.Text = "XrTableCell395"
        XrTableCell395.Weight = 0.65265500446227487R
        XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell396, XrTableCell401})
        XrTableRow18.Name = "XrTableRow18"
        XrTableRow18.Weight = 0.79999999999999982R
        XrTableCell396.Borders = DevExpress.XtraPrinting.BorderSide.Left
        XrTableCell396.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell396.Name = "XrTableCell396"
        XrTableCell396.StylePriority.UseBorders = False
        XrTableCell396.StylePriority.UseFont = False
        XrTableCell396.Text = "Bemerkung Intern"
        XrTableCell396.Weight = 0.40177857189531542R
        XrTableCell401.Borders = DevExpress.XtraPrinting.BorderSide.Right
        XrTableCell401.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_INTERN]")})
        XrTableCell401.Multiline = True
        XrTableCell401.Name = "XrTableCell401"
        XrTableCell401.StylePriority.UseBorders = False
        XrTableCell401.Text = "XrTableCell401"
        XrTableCell401.Weight = 2.5982214281046847R
        XrTableRow19.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell402, XrTableCell403})
        XrTableRow19.Name = "XrTableRow19"
        XrTableRow19.Weight = 0.8R
        XrTableCell402.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell402.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!, DevExpress.Drawing.DXFontStyle.Bold)
        XrTableCell402.Name = "XrTableCell402"
        XrTableCell402.StylePriority.UseBorders = False
        XrTableCell402.StylePriority.UseFont = False
        XrTableCell402.Text = "Bemerkung Extern"
        XrTableCell402.Weight = 0.40177857189531542R
        XrTableCell403.Borders = CType((DevExpress.XtraPrinting.BorderSide.Right Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell403.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[BEMERKUNG_EXTERN]")})
        XrTableCell403.Multiline = True
        XrTableCell403.Name = "XrTableCell403"
        XrTableCell403.StylePriority.UseBorders = False
        XrTableCell403.Text = "XrTableCell403"
        XrTableCell403.Weight = 2.5982214281046847R
        TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {xrtMandantInfo})
        TopMargin.HeightF = 75.0!
        TopMargin.Name = "TopMargin"
        TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        xrtMandantInfo.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Rtf", "[wfp_REP_ADR_MANDANT_SEL.RTF_BERICHTINFO]")})
        xrtMandantInfo.Font = New DevExpress.Drawing.DXFont("Arial", 10.0!)
        xrtMandantInfo.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 24.5577!)
        xrtMandantInfo.Name = "xrtMandantInfo"
        xrtMandantInfo.SerializableRtfString = resources.GetString("xrtMandantInfo.SerializableRtfString")
        xrtMandantInfo.SizeF = New System.Drawing.SizeF(1104.0!, 23.0!)
        BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {piPage, piDatum, xrlFootertext})
        BottomMargin.HeightF = 77.16204!
        BottomMargin.Name = "BottomMargin"
        BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        piPage.LocationFloat = New DevExpress.Utils.PointFloat(1014.0!, 9.999999!)
        piPage.Name = "piPage"
        piPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        piPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        piPage.TextFormatString = "Seite {0} von {1}"
        piDatum.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 9.999999!)
        piDatum.Name = "piDatum"
        piDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        piDatum.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        piDatum.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        piDatum.TextFormatString = "{0:dd/MM/yyyy}"
        xrlFootertext.LocationFloat = New DevExpress.Utils.PointFloat(149.8634!, 9.999999!)
        xrlFootertext.Name = "xrlFootertext"
        xrlFootertext.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        xrlFootertext.SizeF = New System.Drawing.SizeF(828.0302!, 23.0!)
        xrlFootertext.StylePriority.UseTextAlignment = False
        xrlFootertext.Text = "Auswertung nach Durchmesserstufen"
        xrlFootertext.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {dbDMData, ghDMCaption})
        DetailReport.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SELwfp_REP_STEH_PROTOKOLL_DM_SEL"
        DetailReport.DataSource = sdsReport
        DetailReport.Level = 0
        DetailReport.Name = "DetailReport"
        dbDMData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {xrtData2, xrtData1})
        dbDMData.HeightF = 20.0!
        dbDMData.Name = "dbDMData"
        xrtData2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        xrtData2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 0.0!)
        xrtData2.Name = "xrtData2"
        xrtData2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 1, 0, 0, 100.0!)
        xrtData2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {XrTableRow11})
        xrtData2.SizeF = New System.Drawing.SizeF(1119.0!, 20.0!)
        xrtData2.StylePriority.UseFont = False
        xrtData2.StylePriority.UsePadding = False
        xrtData2.StylePriority.UseTextAlignment = False
        xrtData2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {XrTableCell114, XrTableCell115, XrTableCell116, XrTableCell117, XrTableCell119, XrTableCell120, XrTableCell121, XrTableCell122, XrTableCell123, XrTableCell124, XrTableCell125, XrTableCell126, XrTableCell127, XrTableCell128, XrTableCell129, XrTableCell130, XrTableCell131, XrTableCell132, XrTableCell133, XrTableCell134, XrTableCell135, XrTableCell136, XrTableCell137, XrTableCell138, XrTableCell139, XrTableCell140, XrTableCell141, XrTableCell142, XrTableCell143})
        XrTableRow11.Name = "XrTableRow11"
        XrTableRow11.Weight = 0.79999976320617378R
        XrTableCell114.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell114.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[HA]")})
        XrTableCell114.Name = "XrTableCell114"
        XrTableCell114.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 1, 1, 1, 100.0!)
        XrTableCell114.StylePriority.UseBorders = False
        XrTableCell114.StylePriority.UsePadding = False
        XrTableCell114.StylePriority.UseTextAlignment = False
        XrTableCell114.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        XrTableCell114.Weight = 1.2716073498724572R
        XrTableCell115.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell115.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_13_STUCK]")})
        XrTableCell115.Name = "XrTableCell115"
        XrTableCell115.StylePriority.UseBorders = False
        XrTableCell115.TextFormatString = "{0:N0}"
        XrTableCell115.Weight = 0.36683708693297587R
        XrTableCell116.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell116.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_13_KUBATUR]")})
        XrTableCell116.Name = "XrTableCell116"
        XrTableCell116.StylePriority.UseBorders = False
        XrTableCell116.TextFormatString = "{0:N2}"
        XrTableCell116.Weight = 0.63316291306702407R
        XrTableCell117.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell117.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_14_STUCK]")})
        XrTableCell117.Name = "XrTableCell117"
        XrTableCell117.StylePriority.UseBorders = False
        XrTableCell117.TextFormatString = "{0:N0}"
        XrTableCell117.Weight = 0.36683708693297587R
        XrTableCell119.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell119.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_14_KUBATUR]")})
        XrTableCell119.Name = "XrTableCell119"
        XrTableCell119.StylePriority.UseBorders = False
        XrTableCell119.TextFormatString = "{0:N2}"
        XrTableCell119.Weight = 0.63316291306702407R
        XrTableCell120.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell120.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_15_STUCK]")})
        XrTableCell120.Name = "XrTableCell120"
        XrTableCell120.StylePriority.UseBorders = False
        XrTableCell120.TextFormatString = "{0:N0}"
        XrTableCell120.Weight = 0.36683708693297587R
        XrTableCell121.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell121.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_15_KUBATUR]")})
        XrTableCell121.Name = "XrTableCell121"
        XrTableCell121.StylePriority.UseBorders = False
        XrTableCell121.TextFormatString = "{0:N2}"
        XrTableCell121.Weight = 0.63316291306702407R
        XrTableCell122.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell122.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_16_STUCK]")})
        XrTableCell122.Name = "XrTableCell122"
        XrTableCell122.StylePriority.UseBorders = False
        XrTableCell122.TextFormatString = "{0:N0}"
        XrTableCell122.Weight = 0.36683708693297587R
        XrTableCell123.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell123.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_16_KUBATUR]")})
        XrTableCell123.Name = "XrTableCell123"
        XrTableCell123.StylePriority.UseBorders = False
        XrTableCell123.TextFormatString = "{0:N2}"
        XrTableCell123.Weight = 0.63316291306702407R
        XrTableCell124.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell124.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_17_STUCK]")})
        XrTableCell124.Name = "XrTableCell124"
        XrTableCell124.StylePriority.UseBorders = False
        XrTableCell124.TextFormatString = "{0:N0}"
        XrTableCell124.Weight = 0.36683708693297587R
        XrTableCell125.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell125.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_17_KUBATUR]")})
        XrTableCell125.Name = "XrTableCell125"
        XrTableCell125.StylePriority.UseBorders = False
        XrTableCell125.TextFormatString = "{0:N2}"
        XrTableCell125.Weight = 0.63316291306702407R
        XrTableCell126.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell126.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_18_STUCK]")})
        XrTableCell126.Name = "XrTableCell126"
        XrTableCell126.StylePriority.UseBorders = False
        XrTableCell126.TextFormatString = "{0:N0}"
        XrTableCell126.Weight = 0.36683708693297587R
        XrTableCell127.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell127.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_18_KUBATUR]")})
        XrTableCell127.Name = "XrTableCell127"
        XrTableCell127.StylePriority.UseBorders = False
        XrTableCell127.TextFormatString = "{0:N2}"
        XrTableCell127.Weight = 0.63316291306702407R
        XrTableCell128.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell128.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_19_STUCK]")})
        XrTableCell128.Name = "XrTableCell128"
        XrTableCell128.StylePriority.UseBorders = False
        XrTableCell128.TextFormatString = "{0:N0}"
        XrTableCell128.Weight = 0.36683708693297587R
        XrTableCell129.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell129.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_19_KUBATUR]")})
        XrTableCell129.Name = "XrTableCell129"
        XrTableCell129.StylePriority.UseBorders = False
        XrTableCell129.TextFormatString = "{0:N2}"
        XrTableCell129.Weight = 0.63316291306702407R
        XrTableCell130.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell130.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_20_STUCK]")})
        XrTableCell130.Name = "XrTableCell130"
        XrTableCell130.StylePriority.UseBorders = False
        XrTableCell130.TextFormatString = "{0:N0}"
        XrTableCell130.Weight = 0.36683708693297587R
        XrTableCell131.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell131.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_20_KUBATUR]")})
        XrTableCell131.Name = "XrTableCell131"
        XrTableCell131.StylePriority.UseBorders = False
        XrTableCell131.TextFormatString = "{0:N2}"
        XrTableCell131.Weight = 0.63316291306702407R
        XrTableCell132.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell132.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_21_STUCK]")})
        XrTableCell132.Name = "XrTableCell132"
        XrTableCell132.StylePriority.UseBorders = False
        XrTableCell132.TextFormatString = "{0:N0}"
        XrTableCell132.Weight = 0.36683708693297587R
        XrTableCell133.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell133.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_21_KUBATUR]")})
        XrTableCell133.Name = "XrTableCell133"
        XrTableCell133.StylePriority.UseBorders = False
        XrTableCell133.TextFormatString = "{0:N2}"
        XrTableCell133.Weight = 0.63316291306702407R
        XrTableCell134.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell134.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_22_STUCK]")})
        XrTableCell134.Name = "XrTableCell134"
        XrTableCell134.StylePriority.UseBorders = False
        XrTableCell134.TextFormatString = "{0:N0}"
        XrTableCell134.Weight = 0.36683708693297587R
        XrTableCell135.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell135.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_22_KUBATUR]")})
        XrTableCell135.Name = "XrTableCell135"
        XrTableCell135.StylePriority.UseBorders = False
        XrTableCell135.TextFormatString = "{0:N2}"
        XrTableCell135.Weight = 0.63316291306702407R
        XrTableCell136.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell136.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_23_STUCK]")})
        XrTableCell136.Name = "XrTableCell136"
        XrTableCell136.StylePriority.UseBorders = False
        XrTableCell136.TextFormatString = "{0:N0}"
        XrTableCell136.Weight = 0.36683708693297587R
        XrTableCell137.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        XrTableCell137.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[STUFE_23_KUBATUR]")})
        XrTableCell137.Name = "XrTableCell137"
        XrTableCell137.StylePriority.UseBorders = False
        XrTableCell137.TextFormatString = "{0:N2}"
        XrTableCell137.Weight = 0.63316291306702407R
        XrTableCell138.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
    End Sub

End Class
