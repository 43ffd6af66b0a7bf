Partial Class R_WPV01
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
