Partial Public Class R_WPV01
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents xrlLineHeader As DevExpress.XtraReports.UI.XRLine
    Private WithEvents xrlLineFooter As DevExpress.XtraReports.UI.XRLine
End Class
