' Builds a DevExpress report for one BM_KOPF record. The full constructor parses the record ID,
' optionally loads a saved layout from disk, fills the report parameters and then generates the
' document. The report's SqlDataSource takes its connection string from C_RepSharedData when the
' report is set up, and again each time the source configures its connection. SetParameters reads
' the ACL and user from the same shared data and looks up an address ID with a direct query. It
' then calls Datasource_ZusText, which adds a one-row table of two RTF texts for the same record,
' and all of this finishes before CreateDocument runs.
Imports System.IO
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports ObtaTro.ReportComm

Partial Public Class R_BmKaufer
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents XrPageBreak3 As DevExpress.XtraReports.UI.XRPageBreak
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    Private WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter

    'Region " Fields and properties "
    '----------------------------------------------------------------------------------------------------
    Private ReadOnly IdKopf As Integer

    'Constructor
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        SetConnStr() ' Set connection string by default

        'Add any initialization after the InitializeComponent() call.
        MyBase.Name = "BMKAUFER_Vorlage"
    End Sub

    'Constructor
    Public Sub New(pPathReportTemplate As String, pId As String)
        ' Runs the parameterless constructor first, so InitializeComponent and the default
        ' connection are in place before the layout or parameters are touched.
        Me.new()

        ' CInt throws for a non-numeric or out-of-range pId, so no report is built in that case.
        IdKopf = CInt(pId)

        ' An empty or Nothing path, or a file that does not exist, keeps the designer layout.
        If pPathReportTemplate <> ""
            If File.Exists(pPathReportTemplate)
                Me.LoadLayout(pPathReportTemplate)
                ' LoadLayout restores the data source stored in the file, so the shared connection
                ' string has to be applied again afterwards.
                SetConnStr()
            End If
        End If

        SetParameters(CStr(IdKopf))

        ' Runs last because document creation reads the parameter values and the extra table set
        ' up above.
        Me.CreateDocument()
    End Sub

    ''' <summary>
    ''' TryCast returns Nothing when DataSource is not a SqlDataSource, and the assignment below
    ''' then throws, so a SqlDataSource is required here.
    ''' </summary>
    Private Sub SetConnStr()
        Dim customStringConnectionParameters1 = New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        Dim std = TryCast(Me.DataSource, SqlDataSource)
        std.ConnectionParameters = customStringConnectionParameters1
    End Sub

    ''' <summary>
    ''' Replaces any custom connection string with the current shared one each time the source opens
    ''' a connection, so the string saved in a layout is not used.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) _
        Handles sdsReport.ConfigureDataConnection
        Dim csp = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If
    End Sub

    Private Sub SetParameters(ID As String)

        pID_KOPF.Value = ID
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER

        ' The subquery takes the first non-null ID_ADR among the ACLs referenced by ID_ACL_0 to
        ' ID_ACL_4, in that order, and returns it as ID_ADR_HOLZBEARBEITER. The literal "0" before
        ' ID turns ID "42" into BM.ID = 042, which SQL Server reads as 42.
        Dim dtTemp As DataTable = DALReport.C_Data.Table("SELECT  BM.ID_ADR_KU, BM.ID_ADR_TRANS, BM.ID_ADR_ANSPP_LIEFER , BM.ID_ADR_ANSPP,  " _
                                                                       & " ADR_MANDANT.ID AS ID_ADR_HOLZBEARBEITER   " _
                                                                       & " FROM BM_KOPF BM  " _
                                                                       & " LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR))))" _
                                                                       & " AS MANDANT_ID_ADR   " _
                                                                       & " FROM BM_KOPF BM_TEMP " _
                                                                       & " LEFT JOIN ACL ON BM_TEMP.ID_ACL =ACL.ID " _
                                                                       & " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                                                                       & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                                                                       & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                                                                       & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                                                                       & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                                                                       & " WHERE BM_TEMP.ID = BM.ID) " _
                                                                       & " WHERE BM.ID = 0" & ID)
        ' With no row, pID_AdrMandant keeps its previous value. A NULL address gives an empty
        ' string, so the value becomes "0"; address 17 becomes "017".
        If dtTemp.Rows.Count > 0 Then
            pID_AdrMandant.Value = "0" & dtTemp.Rows(0)("ID_ADR_HOLZBEARBEITER").ToString
        End If
        Datasource_ZusText(ID)
    End Sub

    Private Sub Datasource_ZusText(Id_BM As String)

        Dim dtt As New System.Data.DataTable("ZUSTEXT_DATEN")

        ' -- Spaltennamen setzen
        dtt.Columns.Add(New System.Data.DataColumn("ID_KOPF", GetType(Integer)))
        dtt.Columns.Add(New System.Data.DataColumn("ZUS_TEXT_1", GetType(String)))
        dtt.Columns.Add(New System.Data.DataColumn("ZUS_TEXT_2", GetType(String)))

        ' -- Daten erstellen
        Dim dtr As DataRow = dtt.NewRow()

        ' The Integer column converts the string ID, so a non-numeric ID throws here.
        dtr("ID_KOPF") = Id_BM
        Dim temp1() As Byte = DALReport.C_Data.VarBinaryValue("SELECT BM_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " _
                                                                & " FROM BM_KOPF " _
                                                                & " WHERE BM_KOPF.ID=0" & Id_BM)
        Dim strZusTextRTf1 As String = ""
        ' When VarBinaryValue returns Nothing the text stays empty; otherwise the bytes and the
        ' record ID go to FillZustexfRTF.
        If Not IsNothing(temp1) Then
            strZusTextRTf1 = C_ReportHelper.FillZustexfRTF(CInt(Id_BM), temp1)
        End If

        dtr("ZUS_TEXT_1") = strZusTextRTf1

        Dim temp2() As Byte = DALReport.C_Data.VarBinaryValue("SELECT BM_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " _
                                                                    & " FROM BM_KOPF " _
                                                                    & " WHERE BM_KOPF.ID=0" & Id_BM)
        Dim strZusTextRTf2 As String = ""
        If Not IsNothing(temp2) Then
            strZusTextRTf2 = C_ReportHelper.FillZustexfRTF(CInt(Id_BM), temp2)
        End If

        dtr("ZUS_TEXT_2") = strZusTextRTf2
        dtt.Rows.Add(dtr)


        ' Passes the one-row table, its name, the query name wfp_REP_BM_KOPF_SEL and the column
        ' pair ID/ID_KOPF to the helper, together with the report's SqlDataSource.
        C_ReportHelper.AddDatatableToReport(TryCast(Me.DataSource, SqlDataSource), dtt, "ZUSTEXT_DATEN", "wfp_REP_BM_KOPF_SEL", "ID", "ID_KOPF")
    End Sub

End Class
