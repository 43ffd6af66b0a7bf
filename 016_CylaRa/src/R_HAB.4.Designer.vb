Partial Class R_HAB
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
