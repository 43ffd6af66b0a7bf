' A DevExpress report for one ID_KOPF value that can swap its designer layout for one loaded from
' a file, points its SQL data source at the shared report connection string, fills four parameters
' and builds the document. The connection string is set after construction, again after a layout
' load, and whenever the data source configures its connection.
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UserDesigner
Imports DevExpress.DataAccess.ConnectionParameters

Public Class R_Foerder

    Sub New()

        MyBase.New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        Me.Name = "FORDER_Vorlage"

        SetConnStr()

    End Sub

    Public Sub New(ByVal PathReportTemplate As String, ByVal _ID_KOPF As Integer, ByVal strReportTyp As String)
        Me.New()

        ' The file layout is used only when the path is non-empty and the file exists; otherwise
        ' the designer layout stays.
        If PathReportTemplate <> "" Then
            If System.IO.File.Exists(PathReportTemplate) Then
                Me.LoadLayout(PathReportTemplate)

                ' Set again because the loaded layout can bring its own data source.
                SetConnStr()
            End If
        End If

        SetParameters(_ID_KOPF, strReportTyp)

        ' Parameters are set first so the queries run with them.
        CreateDocument()

        Me.Name = strReportTyp + "_Vorlage"

    End Sub

    Private Sub SetParameters(ByVal _ID_KOPF As Integer, ByVal _strReportTyp As String)
        pID_KOPF.Value = _ID_KOPF
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER
        pTYP.Value = _strReportTyp
    End Sub

    Private Sub SetConnStr()
        Dim customStringParams As CustomStringConnectionParameters = New _
        CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)

        ' Needs a SqlDataSource here; otherwise sqlDS is Nothing and the next line throws.
        Dim sqlDS As SqlDataSource = TryCast(Me.DataSource, SqlDataSource)
        sqlDS.ConnectionParameters = customStringParams
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(ByVal sender As Object, ByVal e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim connectionParameters1 = TryCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters)

        ' Only custom-string connections are overwritten; other kinds pass unchanged.
        If TryCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters) IsNot Nothing Then
            DirectCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

End Class
