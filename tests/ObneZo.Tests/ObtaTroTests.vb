Imports System.IO
Imports DevExpress.XtraReports.UI
Imports ObtaTro
Imports Xunit

Public Class ObtaTroTests

    ''' <summary>
    ''' A custom node report builds its table from the columns of its data set: a header row with the captions
    ''' and a detail row that prints once per data row.
    ''' </summary>
    <Fact>
    Public Sub CustomNodeReport_PrintsCaptionsAndEveryRow()
        Dim ds As New DataSet("dsReport")
        Dim dt As DataTable = ds.Tables.Add("dtReport")
        dt.Columns.Add("HOLZART", GetType(String))
        dt.Columns.Add("STUCK", GetType(Integer))
        dt.Rows.Add("Fichte", 12)
        dt.Rows.Add("Buche", 3)

        Dim rep As New R_CustTvNode()
        rep.Bands.Add(New ReportHeaderBand())   ' as the stored templates bring it
        rep.DataSource = ds
        rep.DataMember = "dtReport"
        rep.InitReportTable()
        rep.CreateDocument()

        Dim file As String = Path.GetTempFileName()
        Try
            rep.ExportToPdf(file)
            Dim text As String = SettingsJobsTests.PdfText(IO.File.ReadAllBytes(file))
            Assert.Contains("HOLZART STUCK Fichte 12 Buche 3", text)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Theory>
    <InlineData("hab_Kunde.repx", "HAB")>
    <InlineData("STEH_DM_2024.repx", "STEH_DM")>
    <InlineData("BRIRIVO_ANH_Lager.repx", "BRIRIVO_ANH")>
    <InlineData("Unbekannt.repx", "")>
    Public Sub ReportPrefix_IsTakenFromTheTemplateName(path As String, prefix As String)
        Assert.Equal(prefix, C_ReportPrefix.GetReportPrefix(path))
    End Sub
End Class
