' Declares the fields of a DevExpress XtraReport: its data adapters, bands, tables, labels and a
' formatting rule, plus private state for sizing and placing tables. The Friend WithEvents fields
' can be assigned by the designer part of this partial class, and any code in the class can handle
' their events with Handles clauses. The private fields hold row arrays, column widths, fixed
' column counts and table geometry, and the report's methods share them.
Imports DevExpress.XtraReports.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class R_RechSo
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each adapter is its own typed query from dsRechSo, so each block of report data loads on its
    ''' own.
    ''' </summary>
    Friend WithEvents TaWfp_REP_RECH_KOPF_SEL As CylaRa.dsRechSoTableAdapters.taWfp_REP_RECH_KOPF_SEL
    Friend WithEvents taWfp_REP_ADR_Kunde_SEL As CylaRa.dsRechSoTableAdapters.taWfp_REP_ADR_Kunde_SEL
    Friend WithEvents taWfp_REP_ADR_Mandant_SEL As CylaRa.dsRechSoTableAdapters.taWfp_REP_ADR_Mandant_SEL
    Friend WithEvents TaWfp_REP_RECH_ABSCHLAG_SEL As CylaRa.dsRechSoTableAdapters.taWfp_REP_RECH_ABSCHLAG_SEL
    Friend WithEvents TaWfp_REP_RECH_MWST_SEL As CylaRa.dsRechSoTableAdapters.taWfp_REP_RECH_MWST_SEL
    Friend WithEvents xrlMwstHolz As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tawfp_REP_RECH_MWST_HOLZ_SEL As CylaRa.dsRechSoTableAdapters.tawfp_REP_RECH_MWST_HOLZ_SEL
    ''' <summary>
    ''' A DetailReportBand prints its own detail band, here Detail3 with XrTable4, once for each row
    ''' of its own data, separate from the main report's rows.
    ''' </summary>
    Friend WithEvents drbWarenMWST As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail3 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportHeader3 As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents xrlPreisArtikel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoberechtigtArtikel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlMwstArtikel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Tawfp_REP_RECH_MWST_WAREN_SEL As CylaRa.dsRechSoTableAdapters.tawfp_REP_RECH_MWST_WAREN_SEL
    ''' <summary>
    ''' Group header bands print above each group of rows, so the caption tables inside them repeat
    ''' once per group.
    ''' </summary>
    Friend WithEvents ghHolz As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTableHolzCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrRowHolzCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrCellHolzCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ghArtikel As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTableWarenCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrRowWarenCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrCellWarenCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine9 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine8 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xrlNettoTage As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlRechBetragZahlbar As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlRechBetragTagBisZum As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' A FormattingRule changes the look of the controls it is attached to only while its condition
    ''' holds.
    ''' </summary>
    Friend WithEvents frAbschlag As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents TacCust_wfp_REP_RECH_KOPF_SEL1 As CylaRa.dsRechSoTableAdapters.tacCust_wfp_REP_RECH_KOPF_SEL
    Friend WithEvents TaCust_wfp_REP_RECH_FUSS_SEL1 As CylaRa.dsRechSoTableAdapters.taCust_wfp_REP_RECH_FUSS_SEL
    Friend WithEvents xrlStornoInfo As DevExpress.XtraReports.UI.XRLabel

    ''' <summary>
    ''' Arrays stay Nothing until code assigns them, so reading them before that throws.
    ''' </summary>
    Private xrtrWAREN As XRTableRow()
    Private xrtrHOLZ As XRTableRow()

    ''' <summary>
    ''' ReadOnly means only a declaration or a constructor of this class can set these, so each
    ''' report instance keeps one value.
    ''' </summary>
    Private ReadOnly Rtyp As Integer, IdRechKopf As String

    Private columnHabWidth As Single()

    Private columnArtikelWidth As Single()

    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
    Private FixColHolz, FixColWaren As Integer

    Private tableHolz_Width As Single
    ''' <summary>
    ''' PointF holds single-precision coordinates, matching the Single widths stored beside them.
    ''' </summary>
    Private tableHolz_Location As PointF

    Private tableArtikel_Width As Single
    Private tableArtikel_Location As PointF
End Class
