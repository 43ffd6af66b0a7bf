' Builds a DevExpress report for one Annahmeschein, filtering it by the record ID and a Mandant
' address ID. The constructors chain: the parameterless one names the report and points its SQL
' data source at the shared report connection string. The full constructor looks up the Mandant
' when none is given, optionally replaces the layout from a file, sets the two parameters and then
' renders the document. The ConfigureDataConnection handler applies the same connection string
' again whenever the data source connects.
Imports DevExpress.XtraReports.UI
Imports ObtaTro.DALReport
Public Class R_LgsaANH

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Me.Name = "BRIRIVO_ANH_Vorlage"
        SetConnection()
    End Sub

    ''' <summary>
    ''' Wenn _ID_Adr_Mandant = 0 dann wird die ID_Adr des Mandanten im Constructor ermittelt 
    ''' </summary>
    ''' <param name="PathReportTemplate">Der Pfad des Vorlage des Report</param>
    ''' <param name="_ID_KOPF">ID Annahmeschein</param>
    Public Sub New(ByVal PathReportTemplate As String, ByVal _ID_KOPF As Integer)
        ' Passing 0 makes the chained constructor look up the Mandant address itself.
        Me.New(PathReportTemplate, _ID_KOPF, 0)
    End Sub
    Public Sub New(ByVal PathReportTemplate As String, ByVal _ID_KOPF As Integer, ByVal _ID_Adr_Mandant As Integer)
        Me.New()
        If _ID_Adr_Mandant = 0 Then
            ' If the lookup finds nothing, the value stays 0 and is passed on as the parameter
            ' value.
            _ID_Adr_Mandant = GetMandantId(_ID_KOPF)
        End If

        If PathReportTemplate <> "" Then
            If System.IO.File.Exists(PathReportTemplate) = True Then
                Me.LoadLayout(PathReportTemplate)
                ' Loading a layout can replace the data source, so the connection is set again
                ' after LoadLayout.
                SetConnection()
            End If
        End If

        SetParameters(_ID_KOPF, _ID_Adr_Mandant)
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf ein.
        CreateDocument()
    End Sub

    Private Sub SetParameters(ByVal _ID_KOPF As Integer, ByVal _ID_Adr_Mandant As Integer)
        pID_ADR_Mandatnt.Value = _ID_Adr_Mandant
        pID_KOPF.Value = _ID_KOPF
    End Sub

    ''' <summary>
    ''' Picks the first non-null ID_ADR from ACL0 to ACL4 through the nested ISNULL calls. The ID is
    ''' appended after a literal 0, so 42 gives "= 042", which compares as 42.
    ''' </summary>
    Private Function GetMandantId(ByVal _IDKopf As Integer) As Integer
        Dim result As Integer = 0
        Dim DT As DataTable = C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT " & _
                   "FROM ANNAHMESCHEIN " & _
                   "LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR " & _
                   "FROM ANNAHMESCHEIN L_TEMP " & _
                   "LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID " & _
                   "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
                   "LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
                   "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
                   "LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
                   "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
                   "WHERE L_TEMP.ID = ANNAHMESCHEIN.ID) " & _
               "WHERE ANNAHMESCHEIN.ID = 0" & _IDKopf)
        If DT.Rows.Count > 0 Then
            ' Returns 0 when there is no row or when the joined address is NULL.
            result = CInt(If(IsDBNull(DT.Rows(0)("ID_ADR_MANDANT")), 0, DT.Rows(0)("ID_ADR_MANDANT")))
        End If
        Return result
    End Function
    Public Sub SetConnection()
        Dim ConS As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = ConS
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(ByVal sender As Object, ByVal e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim connectionP = e.ConnectionParameters

        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            ' Only custom connection-string parameters get the shared string. Other parameter
            ' types are left unchanged.
            DirectCast(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub
End Class
