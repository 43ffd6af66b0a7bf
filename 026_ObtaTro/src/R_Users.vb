' Builds a report whose SQL data source always connects through the connection string from
' C_RepSharedData. The parameterised constructor first runs the default one, then optionally loads
' a layout file and reapplies the connection, because the loaded layout carries its own data
' source settings. It then fills the parameters from the given IDs and the shared ACL and user
' values before generating the document.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting.Native

Public Class R_Users

    Public Sub New()
        InitializeComponent()

        SetConnStr()
        MyBase.Name = "USERS_Vorlage"
    End Sub

    Public Sub New(PathReportTemplate As String, _IDs As String)
        Me.New
        ' Load the layout for the report
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            MyBase.LoadLayout(PathReportTemplate)
            SetConnStr()
        End If
        ' Set the report parameters
        SetParameters(_IDs)
        ' Create the report document
        MyBase.CreateDocument()

    End Sub

    Private Sub SetParameters(IDs As String)
        pIDs_Kopf.Value = IDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER
        Dim dt As DataTable = ObtaTro.DALReport.C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  WHERE ACL.ID = 0" & C_RepSharedData.ID_ACL)
        ' Columns arrive in the order ACL4 to ACL0, so scanning backwards tries ACL0 first. For
        ' example, if ACL0 is empty and ACL1 holds 17, the parameter becomes "017". If every
        ' column is empty, the parameter keeps its previous value.
        For ii As Integer = dt.Columns.Count - 1 To 0 Step -1
            If dt.Rows(0).Item(ii).ToString <> "" Then
                pID_AdrMandant.Value = "0" & dt.Rows(0).Item(ii).ToString
                Return
            End If
        Next
    End Sub

    Private Sub SetConnStr()
        Dim objConnStr As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(MyBase.DataSource, SqlDataSource).ConnectionParameters = objConnStr
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim connParam As DataConnectionParametersBase = e.ConnectionParameters
        ' Only custom-string parameters are rewritten, so that every later connection also uses
        ' the shared string.
        If TypeOf (e.ConnectionParameters) Is CustomStringConnectionParameters Then
            TryCast(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub
End Class
