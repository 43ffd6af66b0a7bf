' Builds a freight report for one BM_KOPF record from an optional layout file, and points its SQL
' data source at the shared report connection string. The ID constructor loads the layout and
' rebinds the data source and parameter fields to the loaded objects. It then fills the
' parameters, attaches a one-row table holding two converted RTF additional texts, and renders the
' document. SetConnStr must run after every layout load, because loading replaces the data source.
Imports ObtaTro.ReportComm.C_ReportHelper
Partial Public Class R_BmFrachter
	Inherits DevExpress.XtraReports.UI.XtraReport

	Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
	Private WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
	Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
	Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
	Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
	Private ReadOnly ID_Kopf As Integer

	Public Sub New()
		InitializeComponent()
		SetConnStr()
		Me.Name = "BMSPEDIT_Vorlage"
	End Sub

	'''<summary>
	''' Konstruktor zur Contruction einer Klassenversion des Reports 
	''' Parameter passen von diesem Konstruktor. Dateiname des Layoutfile und ID des BM-Kopf Datensatzes
	''' </summary>
	Sub New(ByVal pPathReportTemplate As String, ByVal pId As String)
		Me.New()
		' The string ID is converted to Integer on assignment, so a non-numeric ID throws here.
		Me.ID_Kopf = pId
		' A layout is loaded only for a non-empty path to an existing file; otherwise the designer
		' layout stays and only the parameters are set.
		If pPathReportTemplate = "" = False AndAlso IO.File.Exists(pPathReportTemplate) = True Then
			Me.LoadLayout(pPathReportTemplate)
			Me.sdsReport = TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
			' Takes the loaded layout's parameter of the same name, or keeps the designer's
			' parameter when the layout has none, so the later Value assignments reach the
			' parameters the layout binds.
			Me.pID_KOPF = If(Me.Parameters(Me.pID_KOPF.Name), Me.pID_KOPF)
			Me.pID_AdrMandant = If(Me.Parameters(Me.pID_AdrMandant.Name), Me.pID_AdrMandant)
			Me.pID_ACL = If(Me.Parameters(Me.pID_ACL.Name), Me.pID_ACL)
			Me.pID_USERS = If(Me.Parameters(Me.pID_USERS.Name), Me.pID_USERS)
			' Repeated because the loaded layout brings its own data source and connection
			' parameters.
			SetConnStr()
		End If
		' The Integer ID is converted back to a string, e.g. 12 becomes "12".
		SetParameters(Me.ID_Kopf)
		' Rendered last so the document is built with the parameters already set.
		Me.CreateDocument()
	End Sub
	Private Sub SetConnStr()
		Dim cp = New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString())
		' Replaces whatever connection the data source carries with one built from the shared
		' connection string.
		TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = cp
	End Sub
	''' <summary>
	''' Connectionstring für einzelne Reportdatasources
	''' </summary>
	Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
		Dim cp = e.ConnectionParameters
		' Only custom-string connections get the shared string; other connection parameter types
		' pass through unchanged.
		If TypeOf cp Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
			CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString()
		End If
	End Sub
	''' <summary>
	''' Standardparameter des Reports, ID
	''' </summary>
	Private Sub SetParameters(ByVal ID As String)
		Me.pID_KOPF.Value = ID
		Me.pID_ACL.Value = C_RepSharedData.ID_ACL
		Me.pID_USERS.Value = C_RepSharedData.ID_USER
		' The mandant address is the first non-null ID_ADR among ACL levels 0 to 4 of the record's
		' ACL. The ID follows a literal 0, so ID 12 yields WHERE BM.ID = 012, which compares as
		' 12.
		Dim dtMandant = DALReport.C_Data.Table("SELECT " & _
  " BM.ID_ADR_KU, BM.ID_ADR_TRANS, BM.ID_ADR_ANSPP_LIEFER , BM.ID_ADR_ANSPP, " & _
  "  ADR_MANDANT.ID AS ID_ADR_HOLZBEARBEITER  " & _
  "  FROM BM_KOPF BM " & _
   "  LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT " & _
   "ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  " & _
   "  FROM BM_KOPF BM_TEMP " & _
   " LEFT JOIN ACL ON BM_TEMP.ID_ACL =ACL.ID " & _
   " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
   " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
   " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
   " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
   " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
   " WHERE BM_TEMP.ID = BM.ID" & _
  ")  WHERE BM.ID = 0" & ID)
		' With no matching record the mandant parameter keeps its previous value; otherwise the
		' address ID gets the same leading 0, e.g. "0345".
		If dtMandant.Rows.Count > 0 Then Me.pID_AdrMandant.Value = "0" & dtMandant.Rows(0)("ID_ADR_HOLZBEARBEITER").ToString
		Datasource_ZusText(ID)
	End Sub
	Private Sub Datasource_ZusText(Id_BM As String)
		Dim dtZusText = New DataTable("ZUSTEXT_DATEN")
		dtZusText.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
		dtZusText.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
		dtZusText.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))

		Dim rowNew As DataRow = dtZusText.NewRow
		' The string ID goes into an Integer column, so it must be numeric.
		rowNew("ID_KOPF") = Id_BM

		'Zustzext per RTF
		Dim rtf1 As Byte() = DALReport.C_Data.VarBinaryValue("SELECT BM_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " & _
			" FROM BM_KOPF " & _
			" WHERE BM_KOPF.ID=0" & Id_BM)
		Dim sZusText1 As String = ""
		' The RTF bytes are converted only when the query returned a value; otherwise the text
		' stays empty.
		If rtf1 Is Nothing = False Then sZusText1 = FillZustexfRTF(CInt(Id_BM), rtf1)
		rowNew("ZUS_TEXT_1") = sZusText1

		Dim rtf2 As Byte() = DALReport.C_Data.VarBinaryValue("SELECT BM_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " & _
 " FROM BM_KOPF " & _
 " WHERE BM_KOPF.ID=0" & Id_BM)
		Dim sZusText2 As String = ""
		If rtf2 Is Nothing = False Then sZusText2 = FillZustexfRTF(CInt(Id_BM), rtf2)
		rowNew("ZUS_TEXT_2") = sZusText2

		dtZusText.Rows.Add(rowNew)
		' Hands the table to AddDatatableToReport with the procedure wfp_REP_BM_KOPF_SEL and the
		' key pair ID and ID_KOPF, the column in which this row carries the header ID.
		AddDatatableToReport(Me.sdsReport, dtZusText, "ZUSTEXT_DATEN", "wfp_REP_BM_KOPF_SEL", "ID", "ID_KOPF")

	End Sub

End Class
