Partial Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Bank"

#End Region

#Region "Zertif"

#End Region

#Region "Beiträge"

#End Region

#Region "Gebühren"

#End Region

#Region "Beiträge"

#End Region

End Class
