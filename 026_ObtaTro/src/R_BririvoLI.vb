' Builds a DevExpress report for one delivery-note header. The constructors can load a layout
' file, look up the client address ID in the database when the caller passes 0, set three report
' parameters and then render the document. The SQL data source always gets the shared report
' connection string. It is set after construction, set again after a layout is loaded, and
' replaced whenever the data source configures its connection. Parameters must be set before
' CreateDocument, because rendering runs the queries with them.
Imports DevExpress.XtraReports.Parameters
Imports System.IO

Public Class R_BririvoLI


#Region " I. Constructor "

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Me.Name = "BRIRIVO_LI_Vorlage"
        SetConnection()
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New(PathReportTemplate As String, _ID_KOPF As Integer)
        ' Passing 0 for the client means "not given"; the full constructor then resolves it from
        ' the header.
        Me.New(PathReportTemplate, _ID_KOPF, 0, 0)
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks>Mandant fix zugewiesen</remarks>
    Public Sub New(PathReportTemplate As String, _ID_KOPF As Integer, _ID_Adr_Mandant As Integer)
        Me.New(PathReportTemplate, _ID_KOPF, _ID_Adr_Mandant, 0)
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks>Mandant fix zugewiesen</remarks>
    Public Sub New(PathReportTemplate As String, _ID_KOPF As Integer, _ID_Adr_Mandant As Integer, _ID_ADR_Empfaenger As Integer)
        Me.New()

        ' The lookup can still return 0 when the header or its client cannot be found.
        If (_ID_Adr_Mandant = 0) Then
            _ID_Adr_Mandant = GetMandantId(_ID_KOPF)
        End If


        ' An empty path or a missing file is silently skipped, so the designer layout is used.
        If Not (PathReportTemplate = "") AndAlso
           (File.Exists(PathReportTemplate)) Then
            Me.LoadLayout(PathReportTemplate)
            ' The loaded layout brings its own data source, so the connection is applied again.
            SetConnection()
        End If

        SetParameters(_ID_KOPF, _ID_Adr_Mandant, _ID_ADR_Empfaenger)
        Me.CreateDocument()

    End Sub

#End Region

    ''' <summary>
    ''' Takes the first non-null ID_ADR across ACL levels 0 to 4, using nested ISNULL calls. For
    ''' example, _IDKopf 42 yields "LIEFERSCHEIN.ID = 042", which SQL reads as 42.
    ''' </summary>
    Private Function GetMandantId(_IDKopf As Integer) As Integer
        Dim retVal As Integer = 0
        Dim dt As DataTable = DALReport.C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT    " &
"FROM LIEFERSCHEIN  " &
" LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR   " &
" FROM LIEFERSCHEIN L_TEMP " &
" LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " &
" LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " &
" LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
" LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " &
" LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
" LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " &
" WHERE L_TEMP.ID = LIEFERSCHEIN.ID) " &
" WHERE LIEFERSCHEIN.ID = 0" & _IDKopf)

        If (dt.Rows.Count > 0) Then
            ' No row or a NULL result both give 0.
            retVal = If(IsDBNull(dt.Rows(0)("ID_ADR_MANDANT")), 0, dt.Rows(0)("ID_ADR_MANDANT"))
        End If


        Return retVal
    End Function

    Private Sub SetParameters(_ID_KOPF As Integer, _ID_Adr_Mandant As Integer, _ID_ADR_Empfaenger As Integer)

        pID_ADR_Mandatnt.Value = _ID_Adr_Mandant
        pID_KOPF.Value = _ID_KOPF
        pID_ADR_Empfaenger.Value = _ID_ADR_Empfaenger

    End Sub


    Private Sub SetConnection()
        Dim dataConnectionParameters As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = dataConnectionParameters
    End Sub


    ''' <summary>
    ''' Only custom-string connections are overwritten; any other parameter type is left as
    ''' configured.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As System.Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim parameters = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            Dim mssqlParameters As DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters = DirectCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters)
            mssqlParameters.ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

End Class
