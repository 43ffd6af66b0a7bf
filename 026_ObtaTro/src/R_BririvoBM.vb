' Builds a DevExpress report for one BEREITSMELDUNG record and points its SQL data source at the
' shared report connection string. The full constructor fills in the client address id from the
' database when zero is passed, and can swap in a layout file. It then sets both report parameters
' and renders the document. SetConnection runs again after LoadLayout because a loaded layout
' brings its own data source.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports DevExpress.XtraPrinting

Public Class R_BririvoBM

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        Me.Name = "BRIRIVO_BM_Vorlage"
        SetConnection()
    End Sub

    Public Sub New(ByVal PathReportTemplate As String, ByVal _ID_KOPF As Integer)
        Me.New(PathReportTemplate, _ID_KOPF, 0)
    End Sub

    Public Sub New(ByVal PathReportTemplate As String, ByVal _ID_KOPF As Integer, ByVal _ID_Adr_Mandant As Integer)
        Me.New()
        ' A lookup that finds no row, or a NULL address, leaves the id at 0.
        If _ID_Adr_Mandant = 0 Then _ID_Adr_Mandant = GetMandantId(_ID_KOPF)
        ' An empty path or a missing file silently keeps the built-in layout.
        If PathReportTemplate <> "" Then
            If IO.File.Exists(PathReportTemplate) Then
                Me.LoadLayout(PathReportTemplate)
                SetConnection()
            End If
        End If
        SetParameters(_ID_KOPF, _ID_Adr_Mandant)
        ' Rendering comes last so the parameters are set before data is fetched.
        Me.CreateDocument()
    End Sub

    Private Sub SetParameters(ByVal pIdKopf As Integer, ByVal pIdAdrMandant As Integer)

        pID_ADR_Mandatnt.Value = pIdAdrMandant
        pID_KOPF.Value = pIdKopf
    End Sub

#End Region

#Region "Private Functions"
    Private Function GetMandantId(ByVal pIdBereitsMeldung As Integer) As Integer

        Dim retVal As Integer = 0
        Dim tmpDataTable As DataTable
        ' The client address is the first non-null ID_ADR among ACL levels 0 to 4 linked through
        ' the record's ID_ACL.
        tmpDataTable = DALReport.C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT    FROM BEREITSMELDUNG   LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR    FROM BEREITSMELDUNG L_TEMP  LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID  LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  WHERE L_TEMP.ID = BEREITSMELDUNG.ID)  WHERE BEREITSMELDUNG.ID = 0" & pIdBereitsMeldung)
        If tmpDataTable.Rows.Count > 0 Then
            ' DBNull maps to 0, the same result as an empty table.
            retVal = CInt(If(IsDBNull(tmpDataTable.Rows(0)("ID_ADR_MANDANT")), 0, tmpDataTable.Rows(0)("ID_ADR_MANDANT")))
        End If
        Return retVal
    End Function

    Private Sub SetConnection()

        Dim parameters As CustomStringConnectionParameters
        parameters = New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)

        TryCast(DataSource, SqlDataSource).ConnectionParameters = parameters
    End Sub

#End Region

#Region "Event Functions"

    Private Sub sdsReport_ConfigureDataConnection(ByVal sender As Object, ByVal e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim connectionParameters As DataConnectionParametersBase = e.ConnectionParameters
        ' Only custom-string parameters get the shared connection string; other parameter types
        ' pass through unchanged.
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            TryCast(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

#End Region

End Class
