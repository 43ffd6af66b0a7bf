' Prepares and renders this report for one RECH_KOPF record. Construction sets the SQL data
' source's connection, optionally loads a saved layout, fills the report parameters and then
' builds the document. SetParameters runs two side queries to find the address along the ACL chain
' and the customer IDs.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports ObtaTro.DALReport

Public Class R_RechLieferschein

    Private ReadOnly IdRechKopf As Integer
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetConnStr()
        Me.Name = "RECHLIEFER_Vorlage"
    End Sub

    Public Sub New(ByVal pPathReportTemplate As String, ByVal pIdRech As Integer)
        ' The parameterless constructor runs first, so the data source has its connection before
        ' any layout is loaded.
        MyClass.New()
        IdRechKopf = pIdRech

        If pPathReportTemplate <> "" AndAlso System.IO.File.Exists(pPathReportTemplate) Then
            Me.LoadLayout(pPathReportTemplate)
            ' Loading a layout replaces the data source defined in code, so the connection must be
            ' set again.
            SetConnStr()
        End If
        ' Parameters are filled before CreateDocument, which runs the queries using them.
        SetParameters(CStr(IdRechKopf))
        Me.CreateDocument()
    End Sub

    Private Sub SetConnStr()
        Dim ConString = C_RepSharedData.GetReportConnectionString
        Dim connParams = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(ConString)
        TryCast(Me.DataSource, SqlDataSource).ConnectionParameters = connParams
    End Sub
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim connParams = e.ConnectionParameters

        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            ' Every custom-string connection the data source opens is pointed at the shared report
            ' connection string.
            DirectCast(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

    Private Sub SetParameters(Rech_IDs As String)
        pID_KOPF.Value = Rech_IDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER
        ' Prefixing "0" turns ID 42 into 042, still 42 in SQL, and an empty ID into 0.
        Dim dtblACL = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR " &
                  "  FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 " &
                  "ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN " &
                  "RECH_KOPF ON RECH_KOPF.ID_ACL =ACL.ID  WHERE RECH_KOPF.ID = 0" & Rech_IDs)
        ' Columns run ACL4 to ACL0, so counting down checks ACL0 first and keeps the first
        ' non-empty address; a row must exist.
        For i = dtblACL.Columns.Count - 1 To 0 Step -1
            If dtblACL.Rows(0)(i).ToString <> "" Then
                pID_AdrMandant.Value = dtblACL.Rows(0)(i).ToString
                Exit For
            End If
        Next
        dtblACL = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,ID_KLEINKUNDE_VERM FROM RECH_KOPF WHERE RECH_KOPF.ID =0" & Rech_IDs)
        ' A null value gives "0"; 17 gives "017".
        pID_AdrKunde.Value = "0" & dtblACL.Rows(0)("ID_ADR_KU").ToString
        pID_KleineKunde.Value = "0" & dtblACL.Rows(0)("ID_KLEINKUNDE_VERM").ToString
    End Sub

End Class
