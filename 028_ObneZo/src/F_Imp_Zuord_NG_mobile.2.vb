Partial Class F_Imp_Zuord_NG_mobile
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

End Class
