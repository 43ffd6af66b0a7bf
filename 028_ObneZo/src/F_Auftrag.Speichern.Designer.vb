Partial Class F_Auftrag
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Public WithEvents uctBetreff As ObraBex.ucText
End Class
