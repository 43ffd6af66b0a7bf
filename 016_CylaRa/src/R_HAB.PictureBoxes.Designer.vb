Partial Class R_HAB
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents xrpbWinForstLogo As DevExpress.XtraReports.UI.XRPictureBox
    Private WithEvents xrpbIxriraLogo As DevExpress.XtraReports.UI.XRPictureBox
    Private WithEvents XrPictureBox1 As DevExpress.XtraReports.UI.XRPictureBox
End Class
