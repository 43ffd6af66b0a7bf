' Builds a DevExpress report for one transport order and renders it as soon as it is constructed.
' The constructors create the designer components, point the SQL data source at the shared report
' connection string, and may swap in a layout file. They then look up the Mandant address id for
' the order, fill both report parameters, and call CreateDocument. The ConfigureDataConnection
' handler writes the same connection string again whenever the data source connects.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql

Partial Public Class R_BririvoTA
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    ''' <summary>
    ''' Set by SetParameters, which must run before CreateDocument renders the report.
    ''' </summary>
    Friend WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents pID_ADR_Mandatnt As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel105 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel104 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel110 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel109 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel106 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel107 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel108 As DevExpress.XtraReports.UI.XRLabel

    Public Sub New()
        InitializeComponent()
        Me.Name = "BRIRIVO_TA_Vorlage"
        Call SetConnStr()
    End Sub

    Public Sub New(PathReportTemplate As String, pIdTransportAuftrag As Integer)
        Me.New()

        ' An empty path or a missing file keeps the built-in layout. LoadLayout can replace the
        ' data source with the one stored in the file, so SetConnStr runs again afterwards.
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            Me.LoadLayout(PathReportTemplate)
            Call SetConnStr()
        End If

        ' If the lookup finds no row or a null id, 0 is passed as the Mandant address id.
        Me.SetParameters(pIdTransportAuftrag, GetMandantId(pIdTransportAuftrag))

        Me.CreateDocument()

    End Sub

    Private Sub SetParameters(_ID_KOPF As Integer, pIdAdrMandant As Integer)
        Me.pID_ADR_Mandatnt.Value = pIdAdrMandant
        Me.pID_KOPF.Value = _ID_KOPF
    End Sub

    Private Sub SetConnStr()
        Dim css As New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        ' TryCast yields Nothing when DataSource is not a SqlDataSource, and setting the property
        ' then throws NullReferenceException.
        TryCast(DataSource, SqlDataSource).ConnectionParameters = css
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim cbp As Object = e.ConnectionParameters

        ' Only custom-string parameters get the shared connection string; other kinds are left
        ' unchanged.
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            Dim CustomStringConnectionParameters As CustomStringConnectionParameters =
                    e.ConnectionParameters
            CustomStringConnectionParameters.ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

    Private Function GetMandantId(pIdTransportAuftrag As Integer) As Integer
        Dim Value As Integer = 0

        ' The subquery takes the first non-null ID_ADR across ACL levels 0 to 4, in that order.
        ' The LEFT JOINs still return a row with a null id when nothing matches. For order id 42
        ' the filter reads "= 042", which SQL treats as 42.
        Dim sql As String = "SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT    " &
                            "FROM TRANSPORTAUFTRAG   " &
                            "LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = " &
                            "(SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR    " &
                            "FROM TRANSPORTAUFTRAG L_TEMP  " &
                            "LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID  " &
                            "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  " &
                            "LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  " &
                            "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  " &
                            "LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  " &
                            "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  " &
                            "WHERE L_TEMP.ID = TRANSPORTAUFTRAG.ID)  " &
                            "WHERE TRANSPORTAUFTRAG.ID = 0" & pIdTransportAuftrag

        Dim Data As DataTable = DALReport.C_Data.Table(sql)

        If Data.Rows.Count > 0 Then
            ' A null column gives an empty string and maps to 0; any other value is converted
            ' implicitly to Integer.
            Value = If(Data.Rows(0)("ID_ADR_MANDANT").ToString = "", 0, Data.Rows(0)("ID_ADR_MANDANT"))
        End If

        Return Value
    End Function

End Class
