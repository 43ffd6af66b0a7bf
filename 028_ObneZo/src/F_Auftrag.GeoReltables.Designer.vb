Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private WithEvents badc As DevExpress.XtraBars.BarAndDockingController
End Class
