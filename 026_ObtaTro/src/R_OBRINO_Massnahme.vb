' Builds a DevExpress report for one record, typed by `_Typ`: it optionally loads a template
' layout, points the SQL data source at the shared report connection string, fills the report
' parameters and renders the document.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql

Public Class R_OBRINO_Massnahme
    Public Sub New()
        InitializeComponent()
        SetConnStr()
        Me.Name = "OBRINO_Vorlage"
    End Sub
    Public Sub New(PathReportTemplate As String, _ID_KOPF As Integer, _ID_Item As Integer, _Typ As String)
        ' Runs the parameterless constructor first, so the components and the default connection
        ' exist before a template replaces them.
        MyClass.New()
        Me.Name = _Typ & "_Vorlage"
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            Me.LoadLayout(PathReportTemplate)
            ' Loading a layout can bring its own data source, so the connection string is applied
            ' again.
            SetConnStr()
        End If

        ' Parameters are set after any layout load, so they are the values used when
        ' `CreateDocument` renders the report.
        SetParameters(_ID_KOPF, _ID_Item, _Typ)
        Me.CreateDocument()
    End Sub

    Private Sub SetParameters(_ID_KOPF As Integer, _ID_Item As Integer, _Typ As String)
        Me.Parameters("pID_OBRINO_KOPF").Value = _ID_KOPF
        Me.Parameters("pID_ACL").Value = C_RepSharedData.ID_ACL
        Me.Parameters("pID_USERS").Value = C_RepSharedData.ID_USER
        Me.Parameters("pID_Item").Value = _ID_Item
        Me.Parameters("pTYP").Value = _Typ
    End Sub
    Private Sub SetConnStr()
        Dim Param As New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, SqlDataSource).ConnectionParameters = Param
    End Sub
    Private Sub sdsReport_ConfigureDataConnection(ByVal sender As Object, ByVal e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim param As DataConnectionParametersBase = e.ConnectionParameters
        ' Only custom-string connection parameters get the shared connection string at connect
        ' time; other kinds pass through unchanged.
        If TypeOf param Is CustomStringConnectionParameters Then
            CType(param, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString()
        End If
    End Sub

End Class
