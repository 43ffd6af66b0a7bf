Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
