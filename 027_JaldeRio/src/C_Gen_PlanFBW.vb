' Defines the generator for plan header records in FBW_KOPF. A shared factory registers numbered
' columns with SQL expressions, display formats, localized caption ids and the LEFT JOINs they
' need, then creates the instance through the private constructor. The same column ids are used by
' the default column list, the FROM/WHERE builder and the preview sections. The ACL condition
' names the ADR_WALDBESITZER alias, which only column 17's join introduces.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_PlanFBW
    Inherits GenModule

    ''' <summary>
    ''' Private, so instances come only from CreateGenerator, which passes this constructor to the
    ''' builder as a lambda.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' The ids must match columns registered in CreateGenerator; 18 and 15 are only usable
        ' alongside the joins of 17 and 10 through their declared dependencies.
        Return New List(Of Integer) From {18, 10, 12, 13, 14, 16, 15}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' Column 17 is used because its join defines the ADR_WALDBESITZER alias that the ACL
        ' filter below refers to.
        Dim vFromWhere As String = GetFromSQL(17, BaseTable)
        Dim vWhereACL As String = C_SqlDataSource.GetWhereACL("ADR_WALDBESITZER", pId_ACL)
        Return (vFromWhere, vWhereACL)
    End Function

    '*** FACTORY ***
    Public Shared Function CreateGenerator() As C_Gen_PlanFBW
        Dim builder = New ModuleBuilder("PLAN_FBW", "FBW_KOPF")
        Dim captionGroups As StringsColumn = StringsColumn.Group("3351")
        builder.AddColumn(1, "FBW_KOPF.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(captionGroups).Build()
        builder.AddColumn(5, "FBW_KOPF.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(captionGroups).Build()
        builder.AddColumn(7, "FBW_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(captionGroups).Build()
        ' Only this column carries the T_FWJ join; column 11 has none of its own and relies on it
        ' through DependsOn(10).
        builder.AddColumn(10, "T_FWJ.KURZ").WithLocStringIds("331").WithCaptionGroup(captionGroups).WithJoin("LEFT JOIN T_FWJ ON T_FWJ.ID = FBW_KOPF.ID_T_FWJ").Build()
        builder.AddColumn(11, "T_FWJ.LANG").WithLocStringIds("446").WithCaptionGroup(captionGroups).DependsOn(10).Build()
        builder.AddColumn(12, "FBW_KOPF.GUELTIG_VON").WithLocStringIds("3333").WithFormat("dd.MM.yyyy").WithCaptionGroup(captionGroups).Build()
        builder.AddColumn(13, "FBW_KOPF.GUELTIG_BIS").WithLocStringIds("3334").WithFormat("dd.MM.yyyy").WithCaptionGroup(captionGroups).Build()
        builder.AddColumn(14, "FBW_KOPF.DATUM_EINGELESEN_AM").WithLocStringIds("3335").WithFormat("dd.MM.yyyy").WithCaptionGroup(captionGroups).Build()
        builder.AddColumn(15, "FBW_KOPF.BEMERKUNG_ZUM_FORSTEINRICHTER").WithLocStringIds("3337").WithCaptionGroup(captionGroups).Build()
        builder.AddColumn(16, "FBW_KOPF.BEMERKUNG").WithLocStringIds("3336").WithCaptionGroup(captionGroups).Build()
        ' Aliasing ADR as ADR_WALDBESITZER lets a second ADR join (ADR_WBFBG, column 19) coexist
        ' in the same query.
        builder.AddColumn(17, "ADR_WALDBESITZER.NUMMER").WithLocStringIds("22", "721").WithCaptionGroup(captionGroups).WithJoin("LEFT JOIN ADR ADR_WALDBESITZER ON ADR_WALDBESITZER.ID = FBW_KOPF.ID_ADR_WALDBESITZER").Build()
        builder.AddColumn(18, "ADR_WALDBESITZER.KURZBEZEICHNUNG").WithLocStringIds("22").WithCaptionGroup(captionGroups).DependsOn(17).Build()
        builder.AddColumn(19, "ADR_WBFBG.NUMMER").WithLocStringIds("2762").WithCaptionGroup(captionGroups).WithJoin("LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = FBW_KOPF.ID_ADR_WBFBG").Build()
        builder.AddColumn(20, "ADR_WBFBG.KURZBEZEICHNUNG").WithLocStringIds("2763").WithCaptionGroup(captionGroups).DependsOn(19).Build()
        ' BuildAs receives the module type, base table and collected columns, and the lambda
        ' reaches the private constructor.
        Return builder.BuildAs(Function(name, table, cols) New C_Gen_PlanFBW(name, table, cols))
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        Dim vConfig As New PreviewConfig With {
            .ModuleType = ModuleType
        }
        vConfig.Sections.Add(New PreviewSection With {
            .SectionType = PreviewSectionType.Field, .Title = "FBW$", .TitleLocId = 3007,
            .ColumnIds = New List(Of Integer) From {5, 10, 12, 13, 18, 20}
        })
        vConfig.Sections.Add(New PreviewSection With {
            .SectionType = PreviewSectionType.Text, .Title = "BEMERKUNG$", .TitleLocId = 3336,
            .ColumnIds = New List(Of Integer) From {16}
        })
        vConfig.Sections.Add(New PreviewSection With {
            .SectionType = PreviewSectionType.Text, .Title = "BEMERKUNG_ZUM_FORSTEINRICHTER$", .TitleLocId = 3337,
            .ColumnIds = New List(Of Integer) From {15}
        })
        Return vConfig
    End Function

End Class
