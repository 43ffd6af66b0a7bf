' Builds a DevExpress report whose SQL data source takes its connection string from the shared
' report data. The parameterised constructor first runs the default setup and can then load a
' layout from a file. It then fills the report parameters from its arguments and from the shared
' user data, and renders the document. The connection string is applied after setup, again after a
' layout is loaded, and again whenever the data source configures its connection.
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters

Public Class R_FBW_Betriebswerk

    Sub New()
        Me.InitializeComponent()

        Me.Name = "FBW_Vorlage"

        SetConnStr()
    End Sub

    Sub New(ByVal PathReportTemplate As String, ByVal _ID_KOPF As Integer, ByVal _ID_T_QUASATOR As Integer)
        Me.New()

        ' evt. Vorlage aus anderem Pfad laden:
        If Not PathReportTemplate = "" Then
            If System.IO.File.Exists(PathReportTemplate) Then
                Me.LoadLayout(PathReportTemplate)
                ' The loaded layout can carry its own data source, so the shared connection string
                ' is set on it again.
                SetConnStr()

            End If
        End If

        ''# Parameter setzen 
        Me.SetParameters(_ID_KOPF, _ID_T_QUASATOR)

        ''# Report erstellen
        Me.CreateDocument()

    End Sub

    ''' <summary>
    ''' The parameters are filled before CreateDocument, so the report's queries can read them.
    ''' </summary>
    Private Sub SetParameters(ByVal _ID_KOPF As Integer, ByVal _ID_T_QUASATOR As Integer)

        Me.pID_KOPF.Value = _ID_KOPF
        Me.pID_ACL.Value = C_RepSharedData.ID_ACL
        Me.pID_USERS.Value = C_RepSharedData.ID_USER
        Me.pID_T_QUASATOR.Value = _ID_T_QUASATOR

    End Sub

    Private Sub SetConnStr()

        Dim ccspDynamic As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        Dim dsSource As DevExpress.DataAccess.Sql.SqlDataSource = TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
        dsSource.ConnectionParameters = ccspDynamic

    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim sqlConnPars = e.ConnectionParameters
        ' Connection parameters of any other type are left unchanged.
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            Dim connPars = DirectCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters)
            connPars.ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

End Class
