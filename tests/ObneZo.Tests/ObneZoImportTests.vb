Imports System.Data
Imports System.IO
Imports Xunit

''' <summary>
''' The WFP import's mapping form (F_Imp_Zuord_WFP) and the AI settings (AIConfig).
''' </summary>
Public Class ObneZoImportTests
    Inherits FreshDatabaseTest

    Public Sub New()
        MyBase.New("obnezo-imp-", "ObneZoImpTest")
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
