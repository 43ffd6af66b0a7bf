' Designer-generated partial half of a DevExpress XtraReport that declares the report's bands,
' tables, rows, cells, lines, rich-text and label controls as Friend WithEvents fields, plus
' private state for row arrays, column widths and table geometry. Dispose frees the designer's
' component container before handing off to the base report, and every field here starts as
' Nothing or zero until other code assigns it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class R_Angebot
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Requerido por el Diseñador de informes
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Managed components are released only on an explicit Dispose call (disposing True), not from
    ''' a finalizer, so the container is never touched during finalization.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so a report that never created a component container skips the
        ' call instead of dereferencing Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, after the container, so the XtraReport's own resources
        ' are always released.
        MyBase.Dispose(disposing)
    End Sub
    ''' <summary>
    ''' Friend WithEvents lets code in the same assembly reach these controls and lets event
    ''' handlers attach to them with Handles clauses.
    ''' </summary>
    Friend WithEvents cellSumArtikel As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableRow9 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents cellSumArtikelVal As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents xrrtZustext2 As DevExpress.XtraReports.UI.XRRichText
    ''' <summary>
    ''' Both DetailReportBand fields and their DetailBand fields are separate objects, and each must
    ''' be assigned before it can be used.
    ''' </summary>
    Friend WithEvents drbAbschlag As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail1 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail2 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow12 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow13 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportFooter1 As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow14 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine6 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents xrlGesamtBrutto As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GesamtBruttoPreis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrtSkonto1_perc As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrtSkonto2_perc As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrlBruttoSkontoPreis1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBruttoSkontoPreis2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBruttoPreis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoPreis1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoGrund2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoGrund1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoPreis2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAusSkonto1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAusSkonto2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlRechBetragZahlbar As DevExpress.XtraReports.UI.XRLabel

    ''' <summary>
    ''' These row arrays have no size at declaration and stay Nothing until assigned, so indexing
    ''' them earlier throws.
    ''' </summary>
    Private xrtrWAREN() As DevExpress.XtraReports.UI.XRTableRow
    Private xrtrHOLZ() As DevExpress.XtraReports.UI.XRTableRow
    Private bolArtikel As Boolean
    ''' <summary>
    ''' ReadOnly fields can only be set in their declaration or a constructor, so Rtyp,
    ''' IdAngebotKopf, FixColHolz and FixColWaren keep one value for the report's lifetime.
    ''' </summary>
    Private ReadOnly Rtyp As Integer
    Private ReadOnly IdAngebotKopf As String
    Private columnHabWidth() As Single ' Dem globalen Speicher deklarieren

    ''' <summary>
    ''' Like columnHabWidth, this array must be sized before any width is written into it.
    ''' </summary>
    Private columnArtikelWidth() As Single
    Private ReadOnly FixColHolz As Integer
    Private ReadOnly FixColWaren As Integer

    'neu ab 13.04.2018
    Private tableHolz_Width As Single
    Private tableHolz_Location As PointF
    Private tableArtikel_Width As Single
    Private tableArtikel_Location As PointF

End Class
