' Names three report generator modes numbered 0 to 2; an unassigned variable defaults to
' SinglePage.
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI.PivotGrid

Public Enum ReportGeneratorType
    SinglePage = 0
    FixedColumnWidth = 1
    BestFitColumns = 2
End Enum
