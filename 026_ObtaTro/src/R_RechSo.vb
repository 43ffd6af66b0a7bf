' Declares the controls and layout state of a DevExpress XtraReport subclass marked as
' designer-generated. The controls are report-level labels, rich-text boxes and lines, plus
' several DetailReportBand sections, each with a DetailBand, header band and table of rows and
' cells declared under it. Private fields beside them hold row arrays, column-width arrays, fixed
' column counts and per-table width and location values, so that these values are shared by all
' members of the class.
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class R_RechSo
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Erforderlich für den Designer.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets code in the same assembly reach each control and lets Handles clauses
    ''' attach to its events; assigning a new instance to one of these fields moves such handlers to
    ''' the new control.
    ''' </summary>
    Friend WithEvents xrlSumStuckValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSumKubValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSumPriceValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlLine3 As DevExpress.XtraReports.UI.XRLine
    ''' <summary>
    ''' XRRichText renders formatted rich text, unlike the plain-string XRLabel fields declared
    ''' around it.
    ''' </summary>
    Friend WithEvents xrrtZustext2 As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrrtZustext1 As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrlTyp As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' A DetailReportBand iterates over its own data member, so its DetailBand repeats once per
    ''' record of that member rather than once per record of the main report.
    ''' </summary>
    Friend WithEvents drbAbschlag As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    ''' <summary>
    ''' Each XRTable is built from XRTableRow objects holding XRTableCell objects, and the cells of
    ''' a row share that row's width.
    ''' </summary>
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' A ReportHeaderBand prints once, at the start of the report or detail report that contains
    ''' it.
    ''' </summary>
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents xrlAbschlagen As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DetailReport As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail1 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable2 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow2 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportHeader1 As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrLine5 As DevExpress.XtraReports.UI.XRLine
    ''' <summary>
    ''' A ReportFooterBand prints once, after the last record of the report or detail report that
    ''' contains it.
    ''' </summary>
    Friend WithEvents ReportFooter1 As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents GesamtBruttoPreis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlGesamtBrutto As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine6 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLine7 As DevExpress.XtraReports.UI.XRLine
    ''' <summary>
    ''' Like xrrtZustext1 and xrrtZustext2, this is a rich-text control among otherwise plain
    ''' labels.
    ''' </summary>
    Friend WithEvents xrtSkonto1_perc As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents xrlAusSkonto2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlAusSkonto1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoPreis2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoGrund1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoGrund2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoPreis1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBruttoPreis As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBruttoSkontoPreis2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlBruttoSkontoPreis1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrtSkonto2_perc As DevExpress.XtraReports.UI.XRRichText
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xrlMwstAbschlag As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlPreisAbschlag As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoberechtigtAbschlag As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatumNetto As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents drbHolzMWST As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents Detail2 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents XrTable3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportHeader2 As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents xrlPreisHolz As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlSkontoberechtigtHolz As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlMwstHolz As DevExpress.XtraReports.UI.XRLabel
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
    ''' <summary>
    ''' A GroupHeaderBand prints before each group formed by its group fields.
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
    Friend WithEvents xrlStornoInfo As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' An XRControlStyle is a named style that controls can refer to, so changing it restyles every
    ''' control that uses it.
    ''' </summary>
    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle
    ''' <summary>
    ''' drbHolzZusTabelle is another DetailReportBand, declared with its own detail band, group
    ''' header, caption table, line and a single-row table.
    ''' </summary>
    Friend WithEvents drbHolzZusTabelle As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbHolzZusTabelle As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents ghHolzZusTabelle As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrTableHolzZusTabelleCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrRowHolzZusTabelleCaption As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrCellHolzZusTabelleCaption As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLine10 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrTableHolzZusTabelle As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRowHolzZusTabelle As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCellHolzZusTabelle As DevExpress.XtraReports.UI.XRTableCell

    ''' <summary>
    ''' These row arrays start as Nothing and keep their rows between method calls for the
    ''' xrtrWAREN, xrtrHOLZ and xrtrHOLZCust tables; indexing one before it is assigned throws a
    ''' NullReferenceException.
    ''' </summary>
    Private xrtrWAREN As XRTableRow()
    Private xrtrHOLZ As XRTableRow()
    Private xrtrHOLZCust As XRTableRow()
    ''' <summary>
    ''' ReadOnly fields can be assigned only in a constructor of this class or in an initializer, so
    ''' Rtyp and IdRechKopf stay fixed for the life of a report instance.
    ''' </summary>
    Private ReadOnly Rtyp As Integer
    Private ReadOnly IdRechKopf As String

    ''' <summary>
    ''' The width arrays also start as Nothing. Each one is kept per table (columnHabWidth,
    ''' columnArtikelWidth, columnHolzCustWidth), so its length must match the number of columns it
    ''' is used with.
    ''' </summary>
    Private columnHabWidth As Single()
    Private columnArtikelWidth As Single()
    Private columnHolzCustWidth As Single()

    ''' <summary>
    ''' These are also ReadOnly and read as 0 unless a constructor sets them.
    ''' </summary>
    Private ReadOnly FixColHolz As Integer
    Private ReadOnly FixColWaren As Integer

    ''' <summary>
    ''' Width and location are kept as one pair per table, and a Single width reads as 0 until it is
    ''' set.
    ''' </summary>
    Private tableHolz_Width As Single
    ''' <summary>
    ''' PointF is a structure, so this field holds its own copy of the coordinates; changing a copy
    ''' read from it leaves the field unchanged.
    ''' </summary>
    Private tableHolz_Location As PointF

    Private tableArtikel_Width As Single
    Private tableArtikel_Location As PointF
    ''' <summary>
    ''' The HolzCust pair follows the same pattern as the Holz and Artikel pairs above it.
    ''' </summary>
    Private tableHolzCust_Width As Single
    Private tableHolzCust_Location As PointF

End Class
