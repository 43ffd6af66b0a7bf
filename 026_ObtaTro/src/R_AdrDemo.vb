''' <summary>
''' Builds a DevExpress report over a set of addresses, pointing its SQL data source at the shared
''' report connection string. The parameterised constructor first runs the default one, then may
''' swap in a layout file, fills the report parameters and renders the document, so the connection
''' and parameters are set before any data is fetched.
''' </summary>
Public Class R_AdrDemo

    Public Sub New()

        Me.InitializeComponent()
        SetConnection()
        Me.Name = "ADR01_Vorlage"

    End Sub

    Public Sub New(PathReportTemplate As String, Adr_IDs As String)

        Me.New()
        If PathReportTemplate <> "" Then
            If IO.File.Exists(PathReportTemplate) Then
                ' A loaded layout brings its own data source, so the connection is applied again
                ' right after loading.
                MyBase.LoadLayout(PathReportTemplate)
                SetConnection()
            End If
        End If

        SetParameters(Adr_IDs)
        MyBase.CreateDocument()

    End Sub

    Public Sub SetParameters(Adr_IDs As String)

        ' Adr_IDs is passed through unchanged as a single string.
        Me.Parameters("pID_ADRs").Value = Adr_IDs
        Me.Parameters("pID_ACL").Value = C_RepSharedData.ID_ACL
        Me.Parameters("pID_USERS").Value = C_RepSharedData.ID_USER
        Me.Parameters("pID_KLEINKUNDE_VERM").Value = 0
    End Sub

    ' Report Connection
    Private Sub SetConnection()

        Dim customParams = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = customParams

    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) _
        Handles sdsReport.ConfigureDataConnection

        ' Only custom-string connections are redirected to the shared connection string; any other
        ' connection type keeps its own settings.
        If TypeOf (e.ConnectionParameters) Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString _
                = C_RepSharedData.GetReportConnectionString
        End If

    End Sub

End Class
