Partial Class F_IZ_Ribb
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
