Imports System.ComponentModel
Imports DevExpress.XtraReports.UI

Partial Public Class R_StehDM
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.piPage, Me.piDatum, Me.xrlFootertext})
        Me.BottomMargin.HeightF = 75.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'piPage
        '
        Me.piPage.LocationFloat = New DevExpress.Utils.PointFloat(1014.0!, 9.999999!)
        Me.piPage.Name = "piPage"
        Me.piPage.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.piPage.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.piPage.TextFormatString = "Seite{0} von {1}"
        '
        'piDatum
        '
        Me.piDatum.LocationFloat = New DevExpress.Utils.PointFloat(5.0!, 9.999999!)
        Me.piDatum.Name = "piDatum"
        Me.piDatum.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.piDatum.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.piDatum.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.piDatum.TextFormatString = "{0:dd/MM/yyyy}"
        '
        'xrlFootertext
        '
        Me.xrlFootertext.LocationFloat = New DevExpress.Utils.PointFloat(149.8634!, 9.999999!)
        Me.xrlFootertext.Name = "xrlFootertext"
        Me.xrlFootertext.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.xrlFootertext.SizeF = New System.Drawing.SizeF(828.0302!, 23.0!)
        Me.xrlFootertext.StylePriority.UseTextAlignment = False
        Me.xrlFootertext.Text = "Auswertung nach Durchmesserstufen"
        Me.xrlFootertext.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'DsStehProtokol1
        '
        Me.DsStehProtokol1.DataSetName = "dsStehProtokol"
        Me.DsStehProtokol1.EnforceConstraints = False
        Me.DsStehProtokol1.Locale = New System.Globalization.CultureInfo("de")
        Me.DsStehProtokol1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL
        '
        Me.TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.ClearBeforeFill = True
        '
        'taWfp_REP_ADR_MANDANT_SEL
        '
        Me.taWfp_REP_ADR_MANDANT_SEL.ClearBeforeFill = True
        '
        'DetailReport
        '
        Me.DetailReport.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.dbDMData, Me.ghDMCaption})
        Me.DetailReport.DataAdapter = Me.TaWfp_REP_STEH_PROTOKOLL_DM_SEL
        Me.DetailReport.DataMember = "wfp_REP_STEH_PROTOKOLL_KOPF_SEL.wfp_REP_STEH_PROTOKOLL_KOPF_SEL_wfp_REP_STEH_PROTOKOL" &
    "L_DM_SEL"
        Me.DetailReport.DataSource = Me.DsStehProtokol1
        Me.DetailReport.Level = 0
        Me.DetailReport.Name = "DetailReport"
        '
        'dbDMData
        '
        Me.dbDMData.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtData2, Me.xrtData1})
        Me.dbDMData.HeightF = 20.0!
        Me.dbDMData.Name = "dbDMData"
        '
        'xrtData2
        '
        Me.xrtData2.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtData2.LocationFloat = New DevExpress.Utils.PointFloat(1119.0!, 0.0!)
        Me.xrtData2.Name = "xrtData2"
        Me.xrtData2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 1, 0, 0, 100.0!)
        Me.xrtData2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow11})
        Me.xrtData2.SizeF = New System.Drawing.SizeF(1119.0!, 20.0!)
        Me.xrtData2.StylePriority.UseFont = False
        Me.xrtData2.StylePriority.UsePadding = False
        Me.xrtData2.StylePriority.UseTextAlignment = False
        Me.xrtData2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow11
        '
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell114, Me.XrTableCell115, Me.XrTableCell116, Me.XrTableCell117, Me.XrTableCell119, Me.XrTableCell120, Me.XrTableCell121, Me.XrTableCell122, Me.XrTableCell123, Me.XrTableCell124, Me.XrTableCell125, Me.XrTableCell126, Me.XrTableCell127, Me.XrTableCell128, Me.XrTableCell129, Me.XrTableCell130, Me.XrTableCell131, Me.XrTableCell132, Me.XrTableCell133, Me.XrTableCell134, Me.XrTableCell135, Me.XrTableCell136, Me.XrTableCell137, Me.XrTableCell138, Me.XrTableCell139, Me.XrTableCell140, Me.XrTableCell141, Me.XrTableCell142, Me.XrTableCell143})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Weight = 0.7999997632061738R
        '
        'XrTableCell114
        '
        Me.XrTableCell114.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell114.Name = "XrTableCell114"
        Me.XrTableCell114.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 1, 1, 1, 100.0!)
        Me.XrTableCell114.StylePriority.UseBorders = False
        Me.XrTableCell114.StylePriority.UsePadding = False
        Me.XrTableCell114.StylePriority.UseTextAlignment = False
        Me.XrTableCell114.Text = "[HA]"
        Me.XrTableCell114.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell114.Weight = 1.2716073498724572R
        '
        'XrTableCell115
        '
        Me.XrTableCell115.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell115.Name = "XrTableCell115"
        Me.XrTableCell115.StylePriority.UseBorders = False
        Me.XrTableCell115.Text = "[STUFE_13_STUCK!#]"
        Me.XrTableCell115.Weight = 0.36683708693297589R
        '
        'XrTableCell116
        '
        Me.XrTableCell116.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell116.Name = "XrTableCell116"
        Me.XrTableCell116.StylePriority.UseBorders = False
        Me.XrTableCell116.Text = "[STUFE_13_KUBATUR!#.00]"
        Me.XrTableCell116.Weight = 0.63316291306702406R
        '
        'XrTableCell117
        '
        Me.XrTableCell117.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell117.Name = "XrTableCell117"
        Me.XrTableCell117.StylePriority.UseBorders = False
        Me.XrTableCell117.Text = "[STUFE_14_STUCK!#]"
        Me.XrTableCell117.Weight = 0.36683708693297589R
        '
        'XrTableCell119
        '
        Me.XrTableCell119.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell119.Name = "XrTableCell119"
        Me.XrTableCell119.StylePriority.UseBorders = False
        Me.XrTableCell119.Text = "[STUFE_14_KUBATUR!#.00]"
        Me.XrTableCell119.Weight = 0.63316291306702406R
        '
        'XrTableCell120
        '
        Me.XrTableCell120.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell120.Name = "XrTableCell120"
        Me.XrTableCell120.StylePriority.UseBorders = False
        Me.XrTableCell120.Text = "[STUFE_15_STUCK!#]"
        Me.XrTableCell120.Weight = 0.36683708693297589R
        '
        'XrTableCell121
        '
        Me.XrTableCell121.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell121.Name = "XrTableCell121"
        Me.XrTableCell121.StylePriority.UseBorders = False
        Me.XrTableCell121.Text = "[STUFE_15_KUBATUR!#.00]"
        Me.XrTableCell121.Weight = 0.63316291306702406R
        '
        'XrTableCell122
        '
        Me.XrTableCell122.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell122.Name = "XrTableCell122"
        Me.XrTableCell122.StylePriority.UseBorders = False
        Me.XrTableCell122.Text = "[STUFE_16_STUCK!#]"
        Me.XrTableCell122.Weight = 0.36683708693297589R
        '
        'XrTableCell123
        '
        Me.XrTableCell123.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell123.Name = "XrTableCell123"
        Me.XrTableCell123.StylePriority.UseBorders = False
        Me.XrTableCell123.Text = "[STUFE_16_KUBATUR!#.00]"
        Me.XrTableCell123.Weight = 0.63316291306702406R
        '
        'XrTableCell124
        '
        Me.XrTableCell124.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell124.Name = "XrTableCell124"
        Me.XrTableCell124.StylePriority.UseBorders = False
        Me.XrTableCell124.Text = "[STUFE_17_STUCK!#]"
        Me.XrTableCell124.Weight = 0.36683708693297589R
        '
        'XrTableCell125
        '
        Me.XrTableCell125.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell125.Name = "XrTableCell125"
        Me.XrTableCell125.StylePriority.UseBorders = False
        Me.XrTableCell125.Text = "[STUFE_17_KUBATUR!#.00]"
        Me.XrTableCell125.Weight = 0.63316291306702406R
        '
        'XrTableCell126
        '
        Me.XrTableCell126.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell126.Name = "XrTableCell126"
        Me.XrTableCell126.StylePriority.UseBorders = False
        Me.XrTableCell126.Text = "[STUFE_18_STUCK!#]"
        Me.XrTableCell126.Weight = 0.36683708693297589R
        '
        'XrTableCell127
        '
        Me.XrTableCell127.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell127.Name = "XrTableCell127"
        Me.XrTableCell127.StylePriority.UseBorders = False
        Me.XrTableCell127.Text = "[STUFE_18_KUBATUR!#.00]"
        Me.XrTableCell127.Weight = 0.63316291306702406R
        '
        'XrTableCell128
        '
        Me.XrTableCell128.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell128.Name = "XrTableCell128"
        Me.XrTableCell128.StylePriority.UseBorders = False
        Me.XrTableCell128.Text = "[STUFE_19_STUCK!#]"
        Me.XrTableCell128.Weight = 0.36683708693297589R
        '
        'XrTableCell129
        '
        Me.XrTableCell129.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell129.Name = "XrTableCell129"
        Me.XrTableCell129.StylePriority.UseBorders = False
        Me.XrTableCell129.Text = "[STUFE_19_KUBATUR!#.00]"
        Me.XrTableCell129.Weight = 0.63316291306702406R
        '
        'XrTableCell130
        '
        Me.XrTableCell130.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell130.Name = "XrTableCell130"
        Me.XrTableCell130.StylePriority.UseBorders = False
        Me.XrTableCell130.Text = "[STUFE_20_STUCK!#]"
        Me.XrTableCell130.Weight = 0.36683708693297589R
        '
        'XrTableCell131
        '
        Me.XrTableCell131.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell131.Name = "XrTableCell131"
        Me.XrTableCell131.StylePriority.UseBorders = False
        Me.XrTableCell131.Text = "[STUFE_20_KUBATUR!#.00]"
        Me.XrTableCell131.Weight = 0.63316291306702406R
        '
        'XrTableCell132
        '
        Me.XrTableCell132.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell132.Name = "XrTableCell132"
        Me.XrTableCell132.StylePriority.UseBorders = False
        Me.XrTableCell132.Text = "[STUFE_21_STUCK!#]"
        Me.XrTableCell132.Weight = 0.36683708693297589R
        '
        'XrTableCell133
        '
        Me.XrTableCell133.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell133.Name = "XrTableCell133"
        Me.XrTableCell133.StylePriority.UseBorders = False
        Me.XrTableCell133.Text = "[STUFE_21_KUBATUR!#.00]"
        Me.XrTableCell133.Weight = 0.63316291306702406R
        '
        'XrTableCell134
        '
        Me.XrTableCell134.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell134.Name = "XrTableCell134"
        Me.XrTableCell134.StylePriority.UseBorders = False
        Me.XrTableCell134.Text = "[STUFE_22_STUCK!#]"
        Me.XrTableCell134.Weight = 0.36683708693297589R
        '
        'XrTableCell135
        '
        Me.XrTableCell135.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell135.Name = "XrTableCell135"
        Me.XrTableCell135.StylePriority.UseBorders = False
        Me.XrTableCell135.Text = "[STUFE_22_KUBATUR!#.00]"
        Me.XrTableCell135.Weight = 0.63316291306702406R
        '
        'XrTableCell136
        '
        Me.XrTableCell136.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell136.Name = "XrTableCell136"
        Me.XrTableCell136.StylePriority.UseBorders = False
        Me.XrTableCell136.Text = "[STUFE_23_STUCK!#]"
        Me.XrTableCell136.Weight = 0.36683708693297589R
        '
        'XrTableCell137
        '
        Me.XrTableCell137.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell137.Name = "XrTableCell137"
        Me.XrTableCell137.StylePriority.UseBorders = False
        Me.XrTableCell137.Text = "[STUFE_23_KUBATUR!#.00]"
        Me.XrTableCell137.Weight = 0.63316291306702406R
        '
        'XrTableCell138
        '
        Me.XrTableCell138.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell138.Name = "XrTableCell138"
        Me.XrTableCell138.StylePriority.UseBorders = False
        Me.XrTableCell138.Text = "[STUFE_24_STUCK!#]"
        Me.XrTableCell138.Weight = 0.36683708693297589R
        '
        'XrTableCell139
        '
        Me.XrTableCell139.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell139.Name = "XrTableCell139"
        Me.XrTableCell139.StylePriority.UseBorders = False
        Me.XrTableCell139.Text = "[STUFE_24_KUBATUR!#.00]"
        Me.XrTableCell139.Weight = 0.63316291306702406R
        '
        'XrTableCell140
        '
        Me.XrTableCell140.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell140.Name = "XrTableCell140"
        Me.XrTableCell140.StyleName = "repStyle_BcgColor"
        Me.XrTableCell140.StylePriority.UseBorders = False
        Me.XrTableCell140.Text = "[SUM_STUCK!#]"
        Me.XrTableCell140.Weight = 0.88461306565715628R
        '
        'XrTableCell141
        '
        Me.XrTableCell141.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell141.Name = "XrTableCell141"
        Me.XrTableCell141.StyleName = "repStyle_BcgColor"
        Me.XrTableCell141.StylePriority.UseBorders = False
        Me.XrTableCell141.Text = "[SUM_KUBATUR!#.00]"
        Me.XrTableCell141.Weight = 0.88461306565715628R
        '
        'XrTableCell142
        '
        Me.XrTableCell142.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell142.Name = "XrTableCell142"
        Me.XrTableCell142.StyleName = "repStyle_BcgColor"
        Me.XrTableCell142.StylePriority.UseBorders = False
        Me.XrTableCell142.Text = "[AVG_KUBATUR!#.00]"
        Me.XrTableCell142.Weight = 0.88461306565715628R
        '
        'XrTableCell143
        '
        Me.XrTableCell143.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell143.Name = "XrTableCell143"
        Me.XrTableCell143.StyleName = "repStyle_BcgColor"
        Me.XrTableCell143.StylePriority.UseBorders = False
        Me.XrTableCell143.Text = "[AVG_DM!#]"
        Me.XrTableCell143.Weight = 0.88461306565715628R
        '
        'xrtData1
        '
        Me.xrtData1.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtData1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtData1.Name = "xrtData1"
        Me.xrtData1.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.xrtData1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.xrtData1.SizeF = New System.Drawing.SizeF(1119.0!, 20.0!)
        Me.xrtData1.StylePriority.UseFont = False
        Me.xrtData1.StylePriority.UsePadding = False
        Me.xrtData1.StylePriority.UseTextAlignment = False
        Me.xrtData1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35, Me.XrTableCell36, Me.XrTableCell37, Me.XrTableCell38, Me.XrTableCell39, Me.XrTableCell40, Me.XrTableCell41, Me.XrTableCell42, Me.XrTableCell43, Me.XrTableCell44, Me.XrTableCell45, Me.XrTableCell46, Me.XrTableCell47, Me.XrTableCell48, Me.XrTableCell49, Me.XrTableCell50, Me.XrTableCell101, Me.XrTableCell102, Me.XrTableCell103, Me.XrTableCell104, Me.XrTableCell105, Me.XrTableCell110})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Weight = 0.8R
        '
        'XrTableCell32
        '
        Me.XrTableCell32.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseBorders = False
        Me.XrTableCell32.StylePriority.UseTextAlignment = False
        Me.XrTableCell32.Text = "[HA]"
        Me.XrTableCell32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell32.Weight = 1.0R
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseBorders = False
        Me.XrTableCell33.Text = "[STUFE_1_STUCK!#]"
        Me.XrTableCell33.Weight = 0.36065629935911369R
        '
        'XrTableCell34
        '
        Me.XrTableCell34.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseBorders = False
        Me.XrTableCell34.Text = "[STUFE_1_KUBATUR!#.00]"
        Me.XrTableCell34.Weight = 0.63934370064088626R
        '
        'XrTableCell35
        '
        Me.XrTableCell35.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseBorders = False
        Me.XrTableCell35.Text = "[STUFE_2_STUCK!#]"
        Me.XrTableCell35.Weight = 0.36069225172108865R
        '
        'XrTableCell36
        '
        Me.XrTableCell36.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.StylePriority.UseBorders = False
        Me.XrTableCell36.Text = "[STUFE_2_KUBATUR!#.00]"
        Me.XrTableCell36.Weight = 0.63930774827891131R
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseBorders = False
        Me.XrTableCell37.Text = "[STUFE_3_STUCK!#]"
        Me.XrTableCell37.Weight = 0.36069225172108865R
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseBorders = False
        Me.XrTableCell38.Text = "[STUFE_3_KUBATUR!#.00]"
        Me.XrTableCell38.Weight = 0.63930774827891131R
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.StylePriority.UseBorders = False
        Me.XrTableCell39.Text = "[STUFE_4_STUCK!#]"
        Me.XrTableCell39.Weight = 0.36069225172108865R
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseBorders = False
        Me.XrTableCell40.Text = "[STUFE_4_KUBATUR!#.00]"
        Me.XrTableCell40.Weight = 0.63930774827891131R
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.StylePriority.UseBorders = False
        Me.XrTableCell41.Text = "[STUFE_5_STUCK!#]"
        Me.XrTableCell41.Weight = 0.36069225172108865R
        '
        'XrTableCell42
        '
        Me.XrTableCell42.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.StylePriority.UseBorders = False
        Me.XrTableCell42.Text = "[STUFE_5_KUBATUR!#.00]"
        Me.XrTableCell42.Weight = 0.63930774827891131R
        '
        'XrTableCell43
        '
        Me.XrTableCell43.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell43.Name = "XrTableCell43"
        Me.XrTableCell43.StylePriority.UseBorders = False
        Me.XrTableCell43.Text = "[STUFE_6_STUCK!#]"
        Me.XrTableCell43.Weight = 0.36069225172108865R
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell44.Name = "XrTableCell44"
        Me.XrTableCell44.StylePriority.UseBorders = False
        Me.XrTableCell44.Text = "[STUFE_6_KUBATUR!#.00]"
        Me.XrTableCell44.Weight = 0.63930774827891131R
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.StylePriority.UseBorders = False
        Me.XrTableCell45.Text = "[STUFE_7_STUCK!#]"
        Me.XrTableCell45.Weight = 0.36069225172108865R
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.StylePriority.UseBorders = False
        Me.XrTableCell46.Text = "[STUFE_7_KUBATUR!#.00]"
        Me.XrTableCell46.Weight = 0.63930774827891131R
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.StylePriority.UseBorders = False
        Me.XrTableCell47.Text = "[STUFE_8_STUCK!#]"
        Me.XrTableCell47.Weight = 0.36069225172108865R
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.StylePriority.UseBorders = False
        Me.XrTableCell48.Text = "[STUFE_8_KUBATUR!#.00]"
        Me.XrTableCell48.Weight = 0.63930774827891131R
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.StylePriority.UseBorders = False
        Me.XrTableCell49.Text = "[STUFE_9_STUCK!#]"
        Me.XrTableCell49.Weight = 0.36069225172108865R
        '
        'XrTableCell50
        '
        Me.XrTableCell50.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell50.Name = "XrTableCell50"
        Me.XrTableCell50.StylePriority.UseBorders = False
        Me.XrTableCell50.Text = "[STUFE_9_KUBATUR!#.00]"
        Me.XrTableCell50.Weight = 0.63930774827891131R
        '
        'XrTableCell101
        '
        Me.XrTableCell101.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell101.Name = "XrTableCell101"
        Me.XrTableCell101.StylePriority.UseBorders = False
        Me.XrTableCell101.Text = "[STUFE_10_STUCK!#]"
        Me.XrTableCell101.Weight = 0.36069225172108865R
        '
        'XrTableCell102
        '
        Me.XrTableCell102.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell102.Name = "XrTableCell102"
        Me.XrTableCell102.StylePriority.UseBorders = False
        Me.XrTableCell102.Text = "[STUFE_10_KUBATUR!#.00]"
        Me.XrTableCell102.Weight = 0.63930774827891131R
        '
        'XrTableCell103
        '
        Me.XrTableCell103.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell103.Name = "XrTableCell103"
        Me.XrTableCell103.StylePriority.UseBorders = False
        Me.XrTableCell103.Text = "[STUFE_11_STUCK!#]"
        Me.XrTableCell103.Weight = 0.36069225172108865R
        '
        'XrTableCell104
        '
        Me.XrTableCell104.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell104.Name = "XrTableCell104"
        Me.XrTableCell104.StylePriority.UseBorders = False
        Me.XrTableCell104.Text = "[STUFE_11_KUBATUR!#.00]"
        Me.XrTableCell104.Weight = 0.63930774827891131R
        '
        'XrTableCell105
        '
        Me.XrTableCell105.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell105.Name = "XrTableCell105"
        Me.XrTableCell105.StylePriority.UseBorders = False
        Me.XrTableCell105.Text = "[STUFE_12_STUCK!#]"
        Me.XrTableCell105.Weight = 0.36069225172108865R
        '
        'XrTableCell110
        '
        Me.XrTableCell110.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell110.Name = "XrTableCell110"
        Me.XrTableCell110.StylePriority.UseBorders = False
        Me.XrTableCell110.Text = "[STUFE_12_KUBATUR!#.00]"
        Me.XrTableCell110.Weight = 0.63930774827891131R
        '
        'ghDMCaption
        '
        Me.ghDMCaption.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.xrtCaption, Me.xrtCaption2})
        Me.ghDMCaption.HeightF = 75.0!
        Me.ghDMCaption.Name = "ghDMCaption"
        Me.ghDMCaption.RepeatEveryPage = True
        '
        'xrtCaption
        '
        Me.xrtCaption.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.xrtCaption.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.xrtCaption.Name = "xrtCaption"
        Me.xrtCaption.Padding = New DevExpress.XtraPrinting.PaddingInfo(5, 5, 0, 0, 100.0!)
        Me.xrtCaption.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.xrtRowCapHeader, Me.xrtRowCapStufe, Me.XrTableRow4, Me.xrtRowCapDM})
        Me.xrtCaption.SizeF = New System.Drawing.SizeF(1119.0!, 75.0!)
        Me.xrtCaption.StylePriority.UseFont = False
        Me.xrtCaption.StylePriority.UsePadding = False
        Me.xrtCaption.StylePriority.UseTextAlignment = False
        Me.xrtCaption.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'xrtRowCapHeader
        '
        Me.xrtRowCapHeader.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell99, Me.XrTableCell118})
        Me.xrtRowCapHeader.Name = "xrtRowCapHeader"
        Me.xrtRowCapHeader.Weight = 0.7999999407391261R
        '
        'XrTableCell99
        '
        Me.XrTableCell99.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell99.Name = "XrTableCell99"
        Me.XrTableCell99.StylePriority.UseBorders = False
        Me.XrTableCell99.Weight = 1.0R
        '
        'XrTableCell118
        '
        Me.XrTableCell118.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrTableCell118.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell118.Name = "XrTableCell118"
        Me.XrTableCell118.StylePriority.UseBorders = False
        Me.XrTableCell118.StylePriority.UseFont = False
        Me.XrTableCell118.Text = "Stufe"
        Me.XrTableCell118.Weight = 12.0R
        '
        'xrtRowCapStufe
        '
        Me.xrtRowCapStufe.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell74, Me.XrTableCell76, Me.XrTableCell78, Me.XrTableCell80, Me.XrTableCell82, Me.XrTableCell84, Me.XrTableCell86, Me.XrTableCell88, Me.XrTableCell90, Me.XrTableCell92, Me.XrTableCell94, Me.XrTableCell96, Me.XrTableCell98})
        Me.xrtRowCapStufe.Name = "xrtRowCapStufe"
        Me.xrtRowCapStufe.Weight = 0.7999999407391262R
        '
        'XrTableCell74
        '
        Me.XrTableCell74.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell74.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!, DevExpress.Drawing.DXFontStyle.Bold)
        Me.XrTableCell74.Name = "XrTableCell74"
        Me.XrTableCell74.StylePriority.UseBorders = False
        Me.XrTableCell74.StylePriority.UseFont = False
        Me.XrTableCell74.Text = "Baumart"
        Me.XrTableCell74.Weight = 1.0R
        '
        'XrTableCell76
        '
        Me.XrTableCell76.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell76.Name = "XrTableCell76"
        Me.XrTableCell76.StylePriority.UseBorders = False
        Me.XrTableCell76.Text = "1"
        Me.XrTableCell76.Weight = 1.0R
        '
        'XrTableCell78
        '
        Me.XrTableCell78.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell78.Name = "XrTableCell78"
        Me.XrTableCell78.StylePriority.UseBorders = False
        Me.XrTableCell78.Text = "2"
        Me.XrTableCell78.Weight = 1.0R
        '
        'XrTableCell80
        '
        Me.XrTableCell80.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell80.Name = "XrTableCell80"
        Me.XrTableCell80.StylePriority.UseBorders = False
        Me.XrTableCell80.Text = "3"
        Me.XrTableCell80.Weight = 1.0R
        '
        'XrTableCell82
        '
        Me.XrTableCell82.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell82.Name = "XrTableCell82"
        Me.XrTableCell82.StylePriority.UseBorders = False
        Me.XrTableCell82.Text = "4"
        Me.XrTableCell82.Weight = 1.0R
        '
        'XrTableCell84
        '
        Me.XrTableCell84.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell84.Name = "XrTableCell84"
        Me.XrTableCell84.StylePriority.UseBorders = False
        Me.XrTableCell84.Text = "5"
        Me.XrTableCell84.Weight = 1.0R
        '
        'XrTableCell86
        '
        Me.XrTableCell86.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell86.Name = "XrTableCell86"
        Me.XrTableCell86.StylePriority.UseBorders = False
        Me.XrTableCell86.Text = "6"
        Me.XrTableCell86.Weight = 1.0R
        '
        'XrTableCell88
        '
        Me.XrTableCell88.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell88.Name = "XrTableCell88"
        Me.XrTableCell88.StylePriority.UseBorders = False
        Me.XrTableCell88.Text = "7"
        Me.XrTableCell88.Weight = 1.0R
        '
        'XrTableCell90
        '
        Me.XrTableCell90.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell90.Name = "XrTableCell90"
        Me.XrTableCell90.StylePriority.UseBorders = False
        Me.XrTableCell90.Text = "8"
        Me.XrTableCell90.Weight = 1.0R
        '
        'XrTableCell92
        '
        Me.XrTableCell92.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell92.Name = "XrTableCell92"
        Me.XrTableCell92.StylePriority.UseBorders = False
        Me.XrTableCell92.Text = "9"
        Me.XrTableCell92.Weight = 1.0R
        '
        'XrTableCell94
        '
        Me.XrTableCell94.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell94.Name = "XrTableCell94"
        Me.XrTableCell94.StylePriority.UseBorders = False
        Me.XrTableCell94.Text = "10"
        Me.XrTableCell94.Weight = 1.0R
        '
        'XrTableCell96
        '
        Me.XrTableCell96.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell96.Name = "XrTableCell96"
        Me.XrTableCell96.StylePriority.UseBorders = False
        Me.XrTableCell96.Text = "11"
        Me.XrTableCell96.Weight = 1.0R
        '
        'XrTableCell98
        '
        Me.XrTableCell98.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell98.Name = "XrTableCell98"
        Me.XrTableCell98.StylePriority.UseBorders = False
        Me.XrTableCell98.Text = "12"
        Me.XrTableCell98.Weight = 1.0R
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell75, Me.XrTableCell77, Me.XrTableCell79, Me.XrTableCell81, Me.XrTableCell83, Me.XrTableCell85, Me.XrTableCell87, Me.XrTableCell89, Me.XrTableCell91, Me.XrTableCell93, Me.XrTableCell95, Me.XrTableCell97, Me.XrTableCell100})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Weight = 0.5999999222866477R
        '
        'XrTableCell75
        '
        Me.XrTableCell75.Borders = DevExpress.XtraPrinting.BorderSide.Left
        Me.XrTableCell75.Font = New DevExpress.Drawing.DXFont("Arial", 8.0!)
        Me.XrTableCell75.Name = "XrTableCell75"
        Me.XrTableCell75.StylePriority.UseBorders = False
        Me.XrTableCell75.StylePriority.UseFont = False
        Me.XrTableCell75.Weight = 1.0R
        '
        'XrTableCell77
        '
        Me.XrTableCell77.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell77.Name = "XrTableCell77"
        Me.XrTableCell77.StylePriority.UseBorders = False
        Me.XrTableCell77.Text = "18 cm"
        Me.XrTableCell77.Weight = 1.0R
        '
        'XrTableCell79
        '
        Me.XrTableCell79.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell79.Name = "XrTableCell79"
        Me.XrTableCell79.StylePriority.UseBorders = False
        Me.XrTableCell79.Text = "22 cm"
        Me.XrTableCell79.Weight = 1.0R
        '
        'XrTableCell81
        '
        Me.XrTableCell81.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell81.Name = "XrTableCell81"
        Me.XrTableCell81.StylePriority.UseBorders = False
        Me.XrTableCell81.Text = "26 cm"
        Me.XrTableCell81.Weight = 1.0R
        '
        'XrTableCell83
        '
        Me.XrTableCell83.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell83.Name = "XrTableCell83"
        Me.XrTableCell83.StylePriority.UseBorders = False
        Me.XrTableCell83.Text = "30 cm"
        Me.XrTableCell83.Weight = 1.0R
        '
        'XrTableCell85
        '
        Me.XrTableCell85.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell85.Name = "XrTableCell85"
        Me.XrTableCell85.StylePriority.UseBorders = False
        Me.XrTableCell85.Text = "34 cm"
        Me.XrTableCell85.Weight = 1.0R
        '
        'XrTableCell87
        '
        Me.XrTableCell87.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell87.Name = "XrTableCell87"
        Me.XrTableCell87.StylePriority.UseBorders = False
        Me.XrTableCell87.Text = "38 cm"
        Me.XrTableCell87.Weight = 1.0R
        '
        'XrTableCell89
        '
        Me.XrTableCell89.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell89.Name = "XrTableCell89"
        Me.XrTableCell89.StylePriority.UseBorders = False
        Me.XrTableCell89.Text = "42 cm"
        Me.XrTableCell89.Weight = 1.0R
        '
        'XrTableCell91
        '
        Me.XrTableCell91.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell91.Name = "XrTableCell91"
        Me.XrTableCell91.StylePriority.UseBorders = False
        Me.XrTableCell91.Text = "46 cm"
        Me.XrTableCell91.Weight = 1.0R
        '
        'XrTableCell93
        '
        Me.XrTableCell93.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell93.Name = "XrTableCell93"
        Me.XrTableCell93.StylePriority.UseBorders = False
        Me.XrTableCell93.Text = "50 cm"
        Me.XrTableCell93.Weight = 1.0R
        '
        'XrTableCell95
        '
        Me.XrTableCell95.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell95.Name = "XrTableCell95"
        Me.XrTableCell95.StylePriority.UseBorders = False
        Me.XrTableCell95.Text = "54 cm"
        Me.XrTableCell95.Weight = 1.0R
        '
        'XrTableCell97
        '
        Me.XrTableCell97.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell97.Name = "XrTableCell97"
        Me.XrTableCell97.StylePriority.UseBorders = False
        Me.XrTableCell97.Text = "58 cm"
        Me.XrTableCell97.Weight = 1.0R
        '
        'XrTableCell100
        '
        Me.XrTableCell100.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell100.Name = "XrTableCell100"
        Me.XrTableCell100.StylePriority.UseBorders = False
        Me.XrTableCell100.Text = "62 cm"
        Me.XrTableCell100.Weight = 1.0R
        '
        'xrtRowCapDM
        '
        Me.xrtRowCapDM.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell19, Me.XrTableCell26, Me.XrTableCell51, Me.XrTableCell52, Me.XrTableCell53, Me.XrTableCell54, Me.XrTableCell55, Me.XrTableCell56, Me.XrTableCell57, Me.XrTableCell58, Me.XrTableCell59, Me.XrTableCell60, Me.XrTableCell61, Me.XrTableCell62, Me.XrTableCell63, Me.XrTableCell64, Me.XrTableCell65, Me.XrTableCell66, Me.XrTableCell67, Me.XrTableCell68, Me.XrTableCell69, Me.XrTableCell70, Me.XrTableCell71, Me.XrTableCell72, Me.XrTableCell73})
        Me.xrtRowCapDM.Name = "xrtRowCapDM"
        Me.xrtRowCapDM.Weight = 0.7999999407391261R
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseBorders = False
        Me.XrTableCell19.Weight = 1.0R
        '
        'XrTableCell26
        '
        Me.XrTableCell26.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell26.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseBorders = False
        Me.XrTableCell26.StylePriority.UseFont = False
        Me.XrTableCell26.Text = "St"
        Me.XrTableCell26.Weight = 0.36065629935911369R
        Me.XrTableCell26.WordWrap = False
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell51.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.StylePriority.UseBorders = False
        Me.XrTableCell51.StylePriority.UseFont = False
        Me.XrTableCell51.Text = "V (fm)"
        Me.XrTableCell51.Weight = 0.63934370064088626R
        Me.XrTableCell51.WordWrap = False
        '
        'XrTableCell52
        '
        Me.XrTableCell52.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell52.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell52.Name = "XrTableCell52"
        Me.XrTableCell52.StylePriority.UseBorders = False
        Me.XrTableCell52.StylePriority.UseFont = False
        Me.XrTableCell52.Text = "St"
        Me.XrTableCell52.Weight = 0.36069225172108865R
        Me.XrTableCell52.WordWrap = False
        '
        'XrTableCell53
        '
        Me.XrTableCell53.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell53.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell53.Name = "XrTableCell53"
        Me.XrTableCell53.StylePriority.UseBorders = False
        Me.XrTableCell53.StylePriority.UseFont = False
        Me.XrTableCell53.Text = "V (fm)"
        Me.XrTableCell53.Weight = 0.63930774827891131R
        Me.XrTableCell53.WordWrap = False
        '
        'XrTableCell54
        '
        Me.XrTableCell54.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell54.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell54.Name = "XrTableCell54"
        Me.XrTableCell54.StylePriority.UseBorders = False
        Me.XrTableCell54.StylePriority.UseFont = False
        Me.XrTableCell54.Text = "St"
        Me.XrTableCell54.Weight = 0.36069225172108865R
        Me.XrTableCell54.WordWrap = False
        '
        'XrTableCell55
        '
        Me.XrTableCell55.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell55.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell55.Name = "XrTableCell55"
        Me.XrTableCell55.StylePriority.UseBorders = False
        Me.XrTableCell55.StylePriority.UseFont = False
        Me.XrTableCell55.Text = "V (fm)"
        Me.XrTableCell55.Weight = 0.63930774827891131R
        Me.XrTableCell55.WordWrap = False
        '
        'XrTableCell56
        '
        Me.XrTableCell56.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell56.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell56.Name = "XrTableCell56"
        Me.XrTableCell56.StylePriority.UseBorders = False
        Me.XrTableCell56.StylePriority.UseFont = False
        Me.XrTableCell56.Text = "St"
        Me.XrTableCell56.Weight = 0.36069225172108865R
        Me.XrTableCell56.WordWrap = False
        '
        'XrTableCell57
        '
        Me.XrTableCell57.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrTableCell57.Font = New DevExpress.Drawing.DXFont("Arial", 7.0!)
        Me.XrTableCell57.Name = "XrTableCell57"

    End Sub

#End Region

End Class
