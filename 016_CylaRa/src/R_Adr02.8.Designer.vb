Partial Class R_Adr02

    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
