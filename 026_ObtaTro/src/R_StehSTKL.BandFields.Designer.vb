Imports DevExpress.XtraPrinting.BarCode
Imports DevExpress.XtraReports.UI

Partial Public Class R_StehSTKL
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbSTKLData As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghSTKLCaption As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xtrCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow8 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell236 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell237 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow7 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell197 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell199 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell201 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell203 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell205 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell209 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell253 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell255 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell257 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell259 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell261 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell265 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow10 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell281 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell283 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell285 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell287 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell289 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell223 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell195 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell251 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell279 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell106 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell107 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell109 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell188 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell190 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell192 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell194 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents drTotal As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbTotaldata As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents gfTotal As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents tp_STUFE_1_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_2_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_3_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_4_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_5_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_6_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_7_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_8_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_9_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_10_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_11_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_12_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_13_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_14_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_15_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_16_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_17_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_18_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_19_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_20_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_21_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_22_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_23_STUCK As DevExpress.XtraReports.UI.CalculatedField
End Class
