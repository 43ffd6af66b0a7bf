Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu

End Class
