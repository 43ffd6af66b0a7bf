' Builds the DevExpress report for protocol heads. The parameterless constructor sets up the
' layout and the connection. The two-argument constructor can also load a layout file, fill the
' report parameters from a comma-separated ID list and render the document. The connection string
' from GetReportConnectionString is set on the data source and again whenever the data connection
' is configured.
Imports ObtaTro.C_RepSharedData
Imports DevExpress.DataAccess.Sql
Imports DevExpress.DataAccess.ConnectionParameters
Imports Microsoft.Data.SqlClient

''' <summary>
''' Code part of the report (its own was missing): built after the sibling report R_StehDM, which reads the same
''' protocol head. C_Rep.GetReportByTemplate calls the two-argument constructor.
''' </summary>
Partial Public Class R_StehSTKL

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetConnStr()
        Name = "STEH_STKL_Vorlage"
    End Sub

    Public Sub New(pPathReportTemplate As String, pIDs As String)
        Me.New()
        IDs = pIDs
        If pPathReportTemplate <> "" AndAlso System.IO.File.Exists(pPathReportTemplate) Then
            Me.LoadLayout(pPathReportTemplate)
            ' A loaded layout can bring its own data source, so the connection is set again after
            ' loading.
            SetConnStr()
        End If
        SetParameters(pIDs)
        Me.CreateDocument()
    End Sub

    ''' <summary>
    ''' The client address is the one of the lowest ACL level that has one (ACL0 first), as in R_StehDM.
    ''' </summary>
    Private Sub SetParameters(pIDs As String)
        pID_KOPFs.Value = pIDs
        pID_ACL.Value = ID_ACL
        pID_USERS.Value = ID_USER
        Dim idKopf As Long = 0
        ' Only the first ID is used, so "17, 23" gives 17; text that does not parse leaves idKopf
        ' at 0.
        Long.TryParse(pIDs.Split(","c)(0).Trim(), idKopf)
        Dim par() As SqlParameter = {DALReport.C_Data.ParBindInt32("@ID", idKopf)}
        Dim tb As DataTable = DALReport.C_Data.Table("SELECT ACL4.ID_ADR, ACL3.ID_ADR, ACL2.ID_ADR, ACL1.ID_ADR, ACL0.ID_ADR FROM ACL " &
            " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
            " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
            " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
            " LEFT JOIN STEH_PROTOKOLL_KOPF ON ISNULL(STEH_PROTOKOLL_KOPF.ID_ACL_ORG,STEH_PROTOKOLL_KOPF.ID_ACL) = ACL.ID " &
            " WHERE STEH_PROTOKOLL_KOPF.ID = @ID", par, False)
        ' If no head is found, pID_AdrMandant keeps its existing value.
        If tb.Rows.Count = 0 Then Return
        ' The columns run ACL4 to ACL0, so walking backwards visits ACL0 first and stops at the
        ' first non-empty address.
        For n As Integer = tb.Columns.Count - 1 To 0 Step -1
            If tb.Rows(0)(n).ToString() <> "" Then
                ' For example, with ACL0 and ACL1 empty and ACL2 holding 55, the value becomes
                ' "055".
                pID_AdrMandant.Value = "0" + tb.Rows(0)(n).ToString
                Exit For
            End If
        Next
    End Sub

    Private Sub SetConnStr()
        TryCast(DataSource, SqlDataSource).ConnectionParameters = New CustomStringConnectionParameters(GetReportConnectionString)
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        ' Only custom string parameters get the report connection string; other parameter types
        ' are left as they are.
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = GetReportConnectionString
        End If
    End Sub

End Class
