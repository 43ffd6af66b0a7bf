Partial Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents xrpbWinForstLogo As DevExpress.XtraReports.UI.XRPictureBox
    Private WithEvents xrpbIxriraLogo As DevExpress.XtraReports.UI.XRPictureBox
End Class
