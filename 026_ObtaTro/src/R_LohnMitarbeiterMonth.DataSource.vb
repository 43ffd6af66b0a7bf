' Builds a DevExpress report whose SQL data source always connects through the shared report
' connection string. The parameterized constructor first runs the default one, then optionally
' swaps in a layout from a template file. It then fills the report parameters from the caller and
' from the shared ACL and user values, and generates the document.
Imports System.IO
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql


Partial Public Class R_LohnMitarbeiterMonth
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents pDateVon As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pDatumBis As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pIDs_ADR As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pAbschliesen As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USER As DevExpress.XtraReports.Parameters.Parameter

    Sub New()
        InitializeComponent()
        SetConnStr()
        Me.Name = "ARBEIT02_Vorlage"
    End Sub

    Sub New(pPathReportTemplate As String, pIDs As String, pDateFrom As DateTime, pDateTo As Date, pAbschliesen As Boolean)
        Me.New()
        strIDs = pIDs
        Me.pDateFrom = pDateFrom
        Me.oDateTo = pDateTo
        ' An empty path or a file that does not exist keeps the built-in layout.
        If pPathReportTemplate <> "" Then
            If (File.Exists(pPathReportTemplate)) Then
                Me.LoadLayout(pPathReportTemplate)
                ' A loaded layout can bring its own data source, so the connection is applied
                ' again to it.
                SetConnStr()
            End If
        End If
        ' This must run before CreateDocument, because the query reads these parameter values.
        FillParameters(strIDs, Me.pDateFrom, oDateTo, pAbschliesen)
        CreateDocument()
    End Sub

    Public Sub SetConnStr()
        Dim strCS2 = New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        ' The cast throws unless the report's DataSource is a SqlDataSource.
        CType(DataSource, SqlDataSource).ConnectionParameters = strCS2
    End Sub

    Private Sub FillParameters(pIDs As String, pDateFrom As Date, pDateTo As Date, pAbschliesen As Boolean)
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USER.Value = C_RepSharedData.ID_USER
        pIDs_ADR.Value = pIDs
        pDateVon.Value = pDateFrom
        pDatumBis.Value = pDateTo
        Me.pAbschliesen.Value = pAbschliesen
    End Sub

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim connectionParameters = e.ConnectionParameters
        ' A connection string saved in a layout is overwritten when the connection is opened.
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub
End Class
