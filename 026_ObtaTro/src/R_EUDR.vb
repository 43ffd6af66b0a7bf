' Builds a DevExpress report for one header ID, wired to the shared report connection string. The
' full constructor may swap in a layout file and reconnect it, sets the parameters, then generates
' the document.
Imports System.IO
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI

Public Class R_EUDR
    Public Sub New()
        InitializeComponent()
        Me.Name = "EUDR_Vorlage"
        SetConnStr()
    End Sub

    Public Sub New(ByVal PathReportTemplate As String,
                   ByVal _ID_KOPF As Integer)

        Me.New()

        ' An empty path or a file that does not exist keeps the built-in layout.
        If (PathReportTemplate <> "") AndAlso (File.Exists(PathReportTemplate)) Then
            Me.LoadLayout(PathReportTemplate)
            ' A loaded layout can carry its own data source, so the shared connection is assigned
            ' again after loading.
            SetConnStr()
        End If

        SetParameters(_ID_KOPF)

        ' Runs last, so the pages are built with the parameter values already set.
        CreateDocument()
    End Sub

    Private Sub SetParameters(ByVal _ID_KOPF As Integer)

        ' Looked up by the designer fields' names, so a loaded layout needs parameters with those
        ' names.
        Me.Parameters(pID_KOPF.Name).Value = _ID_KOPF
        Me.Parameters(pID_ACL.Name).Value = C_RepSharedData.ID_ACL
        Me.Parameters(pID_USERS.Name).Value = C_RepSharedData.ID_USER


    End Sub

    Private Sub SetConnStr()
        ' Build connection parameters from the shared report connection string.
        Dim connectionParameters As CustomStringConnectionParameters =
                New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)

        ' Assign these parameters to the report's SQL data source.
        TryCast(Me.DataSource, SqlDataSource).ConnectionParameters = connectionParameters
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As System.Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        'If the connection parameters are of the CustomStringConnectionParameters type, set the ConnectionString property to the shared report connection string.
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            Dim connectionParameters As CustomStringConnectionParameters = TryCast(e.ConnectionParameters, CustomStringConnectionParameters)
            connectionParameters.ConnectionString = C_RepSharedData.GetReportConnectionString()
        End If
    End Sub

End Class
