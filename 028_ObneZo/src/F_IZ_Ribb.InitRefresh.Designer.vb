Partial Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badcIZ As DevExpress.XtraBars.BarAndDockingController
    Private WithEvents tlIZ As DevExpress.XtraTreeList.TreeList
    Private WithEvents colKey As DevExpress.XtraTreeList.Columns.TreeListColumn
    Private WithEvents pbBackgPicture As Windows.Forms.PictureBox
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
End Class
