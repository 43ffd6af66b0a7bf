Partial Class R_StehSTKL
    Inherits DevExpress.XtraReports.UI.XtraReport


End Class
