Imports System.Data
Imports System.IO
Imports Xunit

''' <summary>
''' The WFP import's mapping form (F_Imp_Zuord_WFP) and the AI settings (AIConfig).
''' </summary>
Public Class ObneZoImportTests
    Implements IDisposable

    ' A fresh stand-in database (made from db/) in a temp folder: the form reads its captions from it.
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "obnezo-imp-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _connStr As String = "Data Source=.;Initial Catalog=ObneZoImpTest;Integrated Security=True"

    Public Sub New()
        Directory.CreateDirectory(_dir)
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", _dir)
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "db", "01_schema.sql"))
            d = d.Parent
        End While
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Path.Combine(d.FullName, "db"))
        Using c As New Microsoft.Data.SqlClient.SqlConnection(_connStr)
            c.Open()
        End Using
        Environment.SetEnvironmentVariable("OBNEZO_DB_SCHEMA", Nothing)
        DorlaVex.C_Data.CloseConnection()
        DorlaVex.C_Data.Instance(_connStr)
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Path.Combine(_dir, "messages.log"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("OBNEZO_MESSAGEBOX_LOG", Nothing)
        DorlaVex.C_Data.CloseConnection()
        Environment.SetEnvironmentVariable("OBNEZO_DB_DIR", Nothing)
        Directory.Delete(_dir, True)
    End Sub

    <Fact>
    Public Sub ZuordWfp_AddAndDeleteButtons_ChangeTheRowsOfTheirOwnGrid()
        Using f As New Global.ObneZo.F_Imp_Zuord_WFP()
            Dim m As Func(Of String, Object) = Function(n) GetType(Global.ObneZo.F_Imp_Zuord_WFP).GetProperty(n, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
            Dim dtHA As New DataTable
            dtHA.Columns.Add("HA", GetType(String))
            dtHA.Columns.Add("ID_T_HOLZART", GetType(Integer))
            dtHA.Rows.Add("FI", 1)
            Dim dtGKL As New DataTable
            dtGKL.Columns.Add("GKL", GetType(String))
            dtGKL.Columns.Add("ID_T_GKL", GetType(Integer))
            f.Show()
            m("gcHA").DataSource = dtHA
            m("gcGKL").DataSource = dtGKL

            ' A user adds a row to the tree-species grid: only that grid grows, and the new row is focused.
            m("sbAddHA").PerformClick()
            Assert.Equal(2, m("gvHA").RowCount)
            Assert.Equal(1, m("gvHA").FocusedRowHandle)
            Assert.Equal(0, m("gvGKL").RowCount)

            ' Deleting removes the focused row of the same grid.
            m("gvHA").FocusedRowHandle = 0
            m("sbDelHA").PerformClick()
            Assert.Equal(0, dtHA.Select("HA = 'FI'").Length)
        End Using
    End Sub

    <Fact>
    Public Sub AIConfig_OpenAIWithoutEndpointSetting_IsNotUsable()
        Dim cfg As New Global.ObneZo.MidetorAI_Service.AIConfig With {
            .SelectedProvider = Global.ObneZo.MidetorAI_Entity.AIProviderType.OpenAI,
            .OpenAIApiKey = "k", .OpenAIModel = "m"}
        Assert.Equal((False, "AI_ENDPOINT fehlt"), cfg.Validate())
        Assert.Equal("", cfg.ServiceUrl("v1/files"))

        cfg.ServiceEndpoint = "http://localhost:8080/"
        Assert.True(cfg.Validate().valid)
        Assert.Equal("http://localhost:8080/v1/files", cfg.ServiceUrl("v1/files"))
    End Sub

End Class
