''' <summary>
''' Builds the printable report for one invoice header id. The parameterised constructor optionally
''' loads a layout file, points the SQL data source at the shared report connection string, fills
''' the report parameters from database lookups and then renders the document. SetConnStr runs after
''' InitializeComponent and again after LoadLayout, because a loaded layout may bring its own data
''' source settings. The ConfigureDataConnection handler reapplies the same connection string
''' whenever the data source connects.
''' </summary>
Public Class R_RechLieferschein
    Private ReadOnly IdRechKopf As Integer

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.SetConnStr()
        Me.Name = "RECHLIEFER_Vorlage"

    End Sub

    Public Sub New(ByVal pPathReportTemplate As String, ByVal pIdRech As Integer)
        MyClass.New()
        Me.IdRechKopf = pIdRech
        ' An empty path or a file that does not exist keeps the designer layout without raising an
        ' error.
        If pPathReportTemplate <> "" Then
            If System.IO.File.Exists(pPathReportTemplate) Then
                Me.LoadLayout(pPathReportTemplate)
                Me.SetConnStr()
            End If
        End If
        Me.SetParameters(CStr(Me.IdRechKopf))
        Me.CreateDocument()
    End Sub

    Private Sub SetConnStr()
        'Setter report connection string
        Dim cs As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(ObtaTro.C_RepSharedData.GetReportConnectionString())
        TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = cs
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        ' Only custom-string connection parameters are overwritten; any other kind passes through
        ' unchanged.
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = ObtaTro.C_RepSharedData.GetReportConnectionString()
        End If
    End Sub

    Private Sub SetParameters(ByVal Rech_IDs As String)
        pID_KOPF.Value = Rech_IDs

        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER

        ' The id is appended after a literal 0, so id 42 yields "RECH_KOPF.ID = 042", which the
        ' database compares as the number 42.
        Dim dt As DataTable = DALReport.C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL " &
                                                     "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  " &
                                                     "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  " &
                                                     "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ACL =ACL.ID " &
                                                     " WHERE RECH_KOPF.ID = 0" & Rech_IDs)
        ' Columns run from ACL0 back to ACL4 and the first non-empty address wins, e.g. ACL0 null
        ' and ACL1 = 7 gives mandant 7.
        For i As Integer = dt.Columns.Count - 1 To 0 Step -1
            If dt.Rows(0)(i).ToString <> "" Then
                pID_AdrMandant.Value = dt.Rows(0)(i).ToString
                Exit For
            End If
        Next
        dt = DALReport.C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,ID_KLEINKUNDE_VERM FROM RECH_KOPF WHERE RECH_KOPF.ID =0" & Rech_IDs)
        ' The leading "0" turns a null column into "0" and leaves 15 as "015".
        pID_AdrKunde.Value = "0" & dt.Rows(0)("ID_ADR_KU").ToString
        pID_KleineKunde.Value = "0" & dt.Rows(0)("ID_KLEINKUNDE_VERM").ToString
    End Sub

End Class
