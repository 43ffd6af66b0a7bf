Imports JaldeRio
Imports JaldeRio.GenDataPreview
Imports System.Text.RegularExpressions
Imports Xunit

Public Class JaldeRioTests

    <Fact>
    Public Sub TableListGeneratorBuildsSelectOverItsUnion()
        Dim gm As C_Gen_Tabelle = C_Gen_Tabelle.CreateGenerator()
        Dim sql As String = New SqlGenerator(gm, New List(Of Integer) From {C_GenTags.Gen_Tabelle_NAME, C_GenTags.Gen_Tabelle_AUSWAHL}, False,
                                             " ( SELECT 5 AS ID , N'Lose' AS NAME ,  0 as AUSWAHL ) T ", "").GenerateSql()
        Assert.Contains("T.NAME", sql)
        Assert.Contains("T.AUSWAHL", sql)
        Assert.Contains("FROM  ( SELECT 5 AS ID", sql)
    End Sub

    <Fact>
    Public Sub FromClauseTakesDependencyJoinsFirstAndOnce()
        Dim b As New ModuleBuilder("X", "HAB")
        b.AddColumn(3, "ACL.LANG").WithCaption("ACL").WithJoin("LEFT JOIN ACL ON ACL.ID = HAB.ID_ACL").Build()
        b.AddColumn(5, "ADR.KURZ").WithCaption("Adr").DependsOn(3).WithJoin("LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR").Build()
        b.AddColumn(6, "ADR.LANG").WithCaption("Adr2").DependsOn(5).Build()
        Dim gm As GenModule = b.Build()
        Assert.Equal("HAB LEFT JOIN ACL ON ACL.ID = HAB.ID_ACL LEFT JOIN ADR ON ADR.ID = ACL.ID_ADR", Regex.Replace(gm.GetFromSQL(6), "\s+", " ").Trim())
        Assert.Equal("HAB", gm.GetFromSQL(99))
    End Sub

    <Fact>
    Public Sub CustomSqlSectionReplacesAclAndUserBeforeId()
        C_ObneZoGenDLL.ID_ACL = 7
        C_ObneZoGenDLL.ID_USER = 9
        Dim sec As New PreviewSection With {.SectionType = PreviewSectionType.CustomSQL,
            .RawSqlQuery = "SELECT * FROM X WHERE ID = @ID AND ID_ACL = @ID_ACL AND ID_USERS = @ID_USERS"}
        Assert.Equal("SELECT * FROM X WHERE ID = 42 AND ID_ACL = 7 AND ID_USERS = 9",
                     C_PreviewConfig.getDataPreviewSectionSQL(42, "ADR", sec))
        sec.RawSqlQuery = "  "
        Assert.Equal("", C_PreviewConfig.getDataPreviewSectionSQL(42, "ADR", sec))
    End Sub

End Class
