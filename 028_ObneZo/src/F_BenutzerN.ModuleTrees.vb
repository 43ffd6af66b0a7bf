' Declares fields of a DevExpress ribbon form as WithEvents, so Handles clauses can bind their
' events: a bar-and-docking controller and two tree lists, each with one column.
Partial Public Class F_BenutzerN
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcBenutzerDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents tlModule As DevExpress.XtraTreeList.TreeList
    Private WithEvents TreeListColumn2 As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents tlACL As DevExpress.XtraTreeList.TreeList
    Private WithEvents colKey As DevExpress.XtraTreeList.Columns.TreeListColumn
End Class
