' Declares the controls of a DevExpress XtraReport as fields of one part of a partial class, so
' that code elsewhere in the class can reach them by name. Each field is Friend WithEvents, so
' handlers in any part of the class can bind to control events with Handles clauses. The fields
' cover a caption table, two group footer bands, a page break, and a nested detail report with a
' picture box, a data table and a group header caption table.
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI

Imports DorlaVex.DTO
Imports LanreTo
Imports LanreTo.Def
Imports LanreTo.Res
Imports DevExpress.XtraReports.Parameters

Partial Public Class R_BmKaufer
    Inherits DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' The WithEvents field name is what Handles clauses and designer code refer to, so renaming it
    ''' means updating every such reference.
    ''' </summary>
    Friend WithEvents xrtPolterCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow19 As XRTableRow
    Friend WithEvents XrTableCell60 As XRTableCell
    Friend WithEvents XrTableCell65 As XRTableCell
    Friend WithEvents XrTableCell99 As XRTableCell
    Friend WithEvents XrTableCell102 As XRTableCell
    Friend WithEvents XrTableCell104 As XRTableCell
    Friend WithEvents XrTableCell107 As XRTableCell
    Friend WithEvents XrTableCell109 As XRTableCell
    Friend WithEvents XrTableCell110 As XRTableCell
    Friend WithEvents XrTableCell111 As XRTableCell
    Friend WithEvents XrTableCell113 As XRTableCell
    Friend WithEvents XrTableCell114 As XRTableCell
    Friend WithEvents XrTableCell115 As XRTableCell
    Friend WithEvents XrTableCell116 As XRTableCell
    Friend WithEvents XrTableCell117 As XRTableCell
    ''' <summary>
    ''' A GroupFooterBand prints once after the rows of each group, which makes it the place for
    ''' per-group closing content.
    ''' </summary>
    Friend WithEvents gfPolterSum As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrTable1 As XRTable
    Friend WithEvents XrTableRow20 As XRTableRow
    Friend WithEvents XrTableCell118 As XRTableCell
    Friend WithEvents XrTableCell119 As XRTableCell
    Friend WithEvents XrTableCell120 As XRTableCell
    Friend WithEvents XrTableCell121 As XRTableCell
    Friend WithEvents XrTableCell122 As XRTableCell
    Friend WithEvents XrTableCell123 As XRTableCell
    Friend WithEvents XrTableCell124 As XRTableCell
    Friend WithEvents XrTableCell125 As XRTableCell
    Friend WithEvents XrTableCell126 As XRTableCell
    Friend WithEvents XrTableCell127 As XRTableCell
    Friend WithEvents XrTableCell128 As XRTableCell
    Friend WithEvents XrTableCell129 As XRTableCell
    Friend WithEvents XrTableCell130 As XRTableCell
    Friend WithEvents XrTableCell131 As XRTableCell
    ''' <summary>
    ''' This is a second group footer band, separate from gfPolterSum, so it can be shown or hidden
    ''' on its own.
    ''' </summary>
    Friend WithEvents gfPolterImg As DevExpress.XtraReports.UI.GroupFooterBand
    ''' <summary>
    ''' An XRPageBreak starts a new page at the point where it sits when the report prints.
    ''' </summary>
    Friend WithEvents XrPageBreak1 As DevExpress.XtraReports.UI.XRPageBreak
    ''' <summary>
    ''' A DetailReportBand runs its own detail band once per record of its own data member, nested
    ''' inside the main report.
    ''' </summary>
    Friend WithEvents dbPolterDetail As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbDetailPolter As DevExpress.XtraReports.UI.DetailBand
    ''' <summary>
    ''' The XRPictureBox is declared alongside the detail table and prints within the nested detail
    ''' band.
    ''' </summary>
    Friend WithEvents xrpbDetailImage As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents xrtDetailPolter As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow22 As XRTableRow
    Friend WithEvents XrTableCell146 As XRTableCell
    Friend WithEvents XrTableCell147 As XRTableCell
    Friend WithEvents XrTableCell148 As XRTableCell
    Friend WithEvents XrTableCell149 As XRTableCell
    Friend WithEvents XrTableCell150 As XRTableCell
    Friend WithEvents XrTableCell151 As XRTableCell
    Friend WithEvents XrTableCell152 As XRTableCell
    Friend WithEvents XrTableCell153 As XRTableCell
    Friend WithEvents XrTableCell154 As XRTableCell
    Friend WithEvents XrTableCell155 As XRTableCell
    Friend WithEvents XrTableCell156 As XRTableCell
    Friend WithEvents XrTableCell157 As XRTableCell
    Friend WithEvents XrTableCell158 As XRTableCell
    Friend WithEvents XrTableCell159 As XRTableCell
    ''' <summary>
    ''' A GroupHeaderBand prints before each group of the nested detail report, so content placed in
    ''' it repeats at every group start.
    ''' </summary>
    Friend WithEvents ghPolterDetail As DevExpress.XtraReports.UI.GroupHeaderBand
    ''' <summary>
    ''' This caption table has its own set of cell fields, 132 through 144, separate from those of
    ''' the data table xrtDetailPolter.
    ''' </summary>
    Friend WithEvents xrtDetailPolterCaption As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow21 As XRTableRow
    Friend WithEvents XrTableCell132 As XRTableCell
    Friend WithEvents XrTableCell133 As XRTableCell
    Friend WithEvents XrTableCell134 As XRTableCell
    Friend WithEvents XrTableCell135 As XRTableCell
    Friend WithEvents XrTableCell136 As XRTableCell
    Friend WithEvents XrTableCell137 As XRTableCell
    Friend WithEvents XrTableCell138 As XRTableCell
    Friend WithEvents XrTableCell139 As XRTableCell
    Friend WithEvents XrTableCell140 As XRTableCell
    Friend WithEvents XrTableCell141 As XRTableCell
    Friend WithEvents XrTableCell142 As XRTableCell
    Friend WithEvents XrTableCell143 As XRTableCell
    Friend WithEvents XrTableCell144 As XRTableCell
End Class
