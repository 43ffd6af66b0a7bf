Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI

Partial Public Class R_StehSTKL
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents tp_STUFE_24_STUCK As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_1_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_2_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_3_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_4_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_5_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_6_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_7_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_8_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_9_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_10_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_11_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_12_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_13_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_14_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_15_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_16_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_17_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_18_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_19_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_20_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_21_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_22_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_23_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tp_STUFE_24_KUBATUR As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents xrtMandantInfo As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents piPage As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents piDatum As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents xrlFootertext As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTable6 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow16 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell387 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell384 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell388 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell385 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell389 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell386 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow17 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell390 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell391 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell392 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell393 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell394 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell395 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow18 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell396 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell401 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow19 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell402 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell403 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow20 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell293 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell398 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell400 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell405 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell407 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell409 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell412 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrtData As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow13 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell54 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell55 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell56 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell57 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell58 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell59 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell60 As DevExpress.XtraReports.UI.XRTableCell
End Class
