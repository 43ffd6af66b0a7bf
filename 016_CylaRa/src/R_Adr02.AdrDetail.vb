Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data.Filtering
Imports LanreTo
Imports WfpNGgen

Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Declaration"

#End Region

End Class
