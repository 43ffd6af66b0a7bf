' Sets up DevExpress report storage and designer extensions and runs a manual preview-and-design
' round trip for the address report. C_Test's shared constructor registers the extensions under
' ExtensionName before its members run, and RunRepAdr uses that name to attach the designer.
' DesignExtension stores data sources as text: a DataSet as its XML schema, and SQL adapters as a
' connection string and command text on two lines. It rebuilds them from that text. ExeParameter
' carries one report request to C_GenReports.
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.Extensions
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UserDesigner
Imports System.IO
Imports Microsoft.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb
Imports System.ComponentModel
Imports LanviVo.C_SharedData
Imports CylaRa
Imports WfpNGrep.AddressDataSet
Imports CylaRa.dsAdr02TableAdapters

Public Class C_Test
    Private Const ExtensionName As String = "Custom"
    ''' <summary>
    ''' Runs once before C_Test is first used. Trusting the C_Reports assembly and marking DataSet
    ''' and OleDbDataAdapter as report-associated components lets layouts with those sources load in
    ''' the designer.
    ''' </summary>
    Shared Sub New()
        DeserializationSettings.RegisterTrustedAssembly(GetType(C_Reports).Assembly)
        TypeDescriptor.AddAttributes(GetType(DataSet), New ReportAssociatedComponentAttribute())
        TypeDescriptor.AddAttributes(GetType(OleDbDataAdapter), New ReportAssociatedComponentAttribute())
        ReportStorageExtension.RegisterExtensionGlobal(New ReportExtension())
        ' Registered under ExtensionName, the same key RunRepAdr later associates with the loaded
        ' report.
        ReportDesignExtension.RegisterExtension(New DesignExtension(), ExtensionName)
    End Sub


#Region "TT"
    Public Sub Testttt()

    End Sub

#End Region

    Public Shared Sub RunRepAdr()
        'Load the report from the .repx file:
        Dim reppath As String = "O:\ObneZo\Templates\ADR02_WB.repx"
        ' Uses the same fixed template and ID as C_GenReports.RunRepAdr; the saved document is
        ' then reloaded into a blank report.
        Dim rep As New AddressReport(reppath, "97216")
        Dim outputpath = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Downloads\" & rep.Name & ".prnx"
        rep.SaveDocument(outputpath)


        'Save the report to the document:
        Dim document As New XtraReport()
        ' Loads the saved document into the printing system, so the preview shows the generated
        ' pages rather than a layout.
        document.PrintingSystem.LoadDocument(outputpath)


        '' For debugging purpose, print the report in the Preview:
        Dim printtool As New DevExpress.XtraReports.UI.ReportPrintTool(document)
        printtool.ShowRibbonPreviewDialog()

        Using designToolNew As New ReportDesignTool(document)
            ' Binds each design panel's root report to the "Custom" extension as it loads, so
            ' DesignExtension handles its data sources.
            AddHandler designToolNew.DesignForm.DesignMdiController.DesignPanelLoaded,
                Sub(s, e) ReportDesignExtension.AssociateReportWithExtension(e.DesignerHost.RootComponent, ExtensionName)
            designToolNew.ShowDesignerDialog()
        End Using


    End Sub

End Class
Public Class ExeParameter
    Public ModuleName As String = ""
    Public TemplateName As String = ""
    Public IDs As String = ""
    Public Action As String = ""

    Public CustParam1 As String = ""
    Public Sub New()

    End Sub
    Public Sub New(pAction As String, pModuleName As String, pTemplateName As String, pIDs As String)
        Me.New()
        ModuleName = pModuleName
        TemplateName = pTemplateName
        IDs = pIDs
        Action = pAction
    End Sub
    ''' <summary>
    ''' Empty when no template name is set; otherwise the name is combined with the shared folder
    ''' PathPrintTempLates.
    ''' </summary>
    Public ReadOnly Property TemplatePath As String
        Get
            If TemplateName <> "" Then
                Return Path.Combine(PathPrintTempLates, TemplateName)
            Else
                Return ""
            End If
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return $"ModuleName:{ModuleName}
TemplatePath:{TemplatePath}
IDs:{IDs}
Action:{Action}"
    End Function
End Class
Public Class ReportExtension
    Inherits ReportStorageExtension

    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Sub SetData(ByVal report As XtraReport, ByVal stream As Stream)
        report.SaveLayoutToXml(stream)
    End Sub
End Class

Public Class DesignExtension
    Inherits ReportDesignExtension
#Region "DataSource Source Storage (in Report Designer)"

    Protected Overrides Function CanSerialize(ByVal data As Object) As Boolean
        Return TypeOf data Is DataSet OrElse TypeOf data Is OleDbDataAdapter OrElse TypeOf data Is dsAdr02TableAdapters.wfp_REP_ADR_ANSPRECH_SELTableAdapter
    End Function

    Protected Overrides Function SerializeData(ByVal data As Object, ByVal report As XtraReport) As String
        Dim oDS = TryCast(data, DataSet)
        If oDS IsNot Nothing Then
            Return oDS.GetXmlSchema()
        End If
        ' An OleDbDataAdapter is not a SqlDataAdapter, so it skips both adapter branches and goes
        ' to the base method.
        Dim oDA = TryCast(data, Microsoft.Data.SqlClient.SqlDataAdapter)
        If oDA IsNot Nothing Then
            ' The format is the connection string, CRLF, then the command text; DeserializeData
            ' splits on exactly this.
            Return oDA.SelectCommand.Connection.ConnectionString & vbCrLf & oDA.SelectCommand.CommandText
        ElseIf TypeOf data Is dsAdr02TableAdapters.wfp_REP_ADR_ANSPRECH_SELTableAdapter Then
            Dim oDrAdp = TryCast(data, dsAdr02TableAdapters.wfp_REP_ADR_ANSPRECH_SELTableAdapter)
            Return oDrAdp.SQLAdapter.SelectCommand.Connection.ConnectionString & vbCrLf & oDrAdp.SQLAdapter.SelectCommand.CommandText
        End If

        Return MyBase.SerializeData(data, report)
    End Function
    Protected Overrides Function CanDeserialize(ByVal value As String, ByVal typeName As String) As Boolean

        Return typeName = GetType(DataSet).FullName OrElse typeName = GetType(OleDbDataAdapter).FullName OrElse typeName = GetType(AddressDataSet).FullName OrElse typeName = GetType(dsAdr02TableAdapters.wfp_REP_ADR_ANSPRECH_SELTableAdapter).FullName
    End Function

    Protected Overrides Function DeserializeData(ByVal value As String, ByVal typeName As String, ByVal report As XtraReport) As Object

        If typeName = GetType(DataSet).FullName Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New StringReader(value))
            Return ds
        ElseIf typeName = GetType(AddressDataSet).FullName Then
            Dim ds As New DataSet()
            ds.ReadXmlSchema(New StringReader(value))
            Return ds
        End If
        If typeName = GetType(wfp_REP_ADR_ANSPRECH_SELTableAdapter).FullName Then
            Dim drAdapter As New wfp_REP_ADR_ANSPRECH_SELTableAdapter
            ' Splitting on CR and LF with empty entries removed turns "connstr" CRLF "SELECT ..."
            ' into two entries: index 0 is the connection and index 1 the command, so a command
            ' spanning several lines keeps only its first line.
            Dim oVals = value.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            ' Replaces the adapter's select command; creating the connection does not open it.
            drAdapter.SQLAdapter.SelectCommand = New Microsoft.Data.SqlClient.SqlCommand(oVals(1), New SqlConnection(oVals(0)))
            Return drAdapter
        End If


        If typeName = GetType(SqlDataAdapter).FullName Then
            Dim da As New SqlDataAdapter
            Dim oVals As String() = value.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            da.SelectCommand = New SqlCommand(oVals(1), New Microsoft.Data.SqlClient.SqlConnection(oVals(0)))

            Return da
        End If
        Return MyBase.DeserializeData(value, typeName, report)

    End Function

#End Region
End Class
