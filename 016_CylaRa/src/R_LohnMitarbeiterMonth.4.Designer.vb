Partial Class R_LohnMitarbeiterMonth
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
