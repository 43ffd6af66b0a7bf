' Builds a DevExpress report that reads from a SQL data source, with its connection string taken
' from C_RepSharedData. The file-path constructor can replace the layout from disk, then reapplies
' the connection string, fills the parameters and renders the document, in that order.
Imports DevExpress.XtraReports.Parameters

Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents pID_ADRs As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_KLEINKUNDE_VERM As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetConnStr()
        Name = "ADR02_Vorlage"
    End Sub
    Public Sub New(ByVal PathReportTemplate As String, ByVal Adr_IDs As String)
        Me.New()
        ' laden Vorlage
        If PathReportTemplate <> "" AndAlso System.IO.File.Exists(PathReportTemplate) Then
            MyBase.LoadLayout(PathReportTemplate)
            ' Loading a layout can bring its own data source settings, so the shared connection
            ' string is set again here.
            SetConnStr()
        End If
        SetParameters(Adr_IDs)
        CreateDocument()
    End Sub
    Private Sub SetParameters(ByVal Adr_IDs As String)
        ' All address IDs go into one parameter as a single string, exactly as passed in.
        pID_ADRs.Value = Adr_IDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER
    End Sub
    Private Sub SetConnStr()
        Dim cs = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        ' DataSource must already be a SqlDataSource here, because TryCast otherwise yields
        ' Nothing and the assignment throws.
        TryCast(DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = cs
    End Sub
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim csp As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase = e.ConnectionParameters
        ' Only custom-string parameters get the shared string at connect time, and any other
        ' parameter type passes through unchanged.
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub
End Class
