Partial Class F_Selection
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
