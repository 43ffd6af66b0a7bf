' Holds two DevExpress popup menus and a bar-and-docking controller as WithEvents fields, so this
' partial class can handle their events with Handles clauses.
Partial Public Class ucAdrTabWaldb
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Private WithEvents badcAdrDx As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

End Class
