' Defines a query module over T_GEMARKUNG for the generic data view. CreateGenerator registers
' numbered columns, each with an SQL expression, a caption source, an optional display format and
' an optional join. It hands the resulting dictionary through BuildAs to the private constructor.
' The instance then tells the base class which columns show by default, which FROM and WHERE the
' main query uses, and how the preview groups columns. Column ids are the shared key: the default
' list, the preview sections and the DependsOn links all refer to ids defined in the factory, so
' renumbering a column means updating each of those lists.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_Gemarkung
    Inherits GenModule

    ''' <summary>
    ''' Private, so instances come only from CreateGenerator, whose BuildAs lambda can call it from
    ''' inside the class.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Int32, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Ids 7 to 10 are the GEMARKUNG, FLURSTUECK, ORTSNAME and HEKTAR columns registered in
        ' CreateGenerator, so each must stay defined there.
        Return New List(Of Integer) From {7, 8, 9, 10}
    End Function
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Int32) As (String, String)
        ' The base class's GetFromSQL builds the FROM part for BaseTable, and C_SqlDataSource
        ' builds the ACL filter; the caller gets both as one tuple.
        Dim lFrom As String = GetFromSQL(0, BaseTable)
        Dim lWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lFrom, lWhere)
    End Function

    ' Factory: liest Logik + Texte aus DB
    Public Shared Function CreateGenerator() As C_Gen_Gemarkung
        Dim lBuilder = New ModuleBuilder("T_GEMARKUNG", "T_GEMARKUNG")
        ' One caption group, shared by every captioned column below.
        Dim lColText As StringsColumn = StringsColumn.Group("5260")
        'DB spalten 
        lBuilder.AddColumn(1, "T_GEMARKUNG.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(2, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lColText).WithJoin("LEFT JOIN USERS ON USERS.ID= T_GEMARKUNG.ID_USERS").Build()
        ' The USERS_AND alias lets USERS be joined a second time, on ID_USERS_ANDERUNG, without
        ' clashing with the USERS join of column 2.
        lBuilder.AddColumn(3, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lColText).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = T_GEMARKUNG.ID_USERS_ANDERUNG").Build()
        lBuilder.AddColumn(4, "T_GEMARKUNG.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(5, "T_GEMARKUNG.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(6, "ACL.LANG").WithLocStringIds("90").WithCaptionGroup(lColText).WithJoin("LEFT JOIN ACL ON ACL.ID = T_GEMARKUNG.ID_ACL").Build()
        lBuilder.AddColumn(7, "T_GEMARKUNG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(8, "T_GEMARKUNG.FLURSTUECK").WithLocStringIds("329").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(9, "T_GEMARKUNG.ORTSNAME").WithLocStringIds("324").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(10, "T_GEMARKUNG.HEKTAR").WithLocStringIds("325").WithFormat("0.0000").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(11, "T_GEMARKUNG.LDNR").WithLocStringIds("265").WithFormat("0").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(12, "T_GEMARKUNG.STANDART").WithLocStringIds("71").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(13, "T_GEMARKUNG.UNZULASSIG").WithLocStringIds("165").WithCaptionGroup(lColText).Build()
        
        ' Column 14 has no expression and no caption and only carries the ADR_GEMARKUNGEN join, so
        ' columns 15 and 17 can declare DependsOn(14). That join can give several rows per
        ' T_GEMARKUNG row, one per linked ADR_GEMARKUNGEN entry.
        lBuilder.AddColumn(14, "").WithJoin($"LEFT JOIN ADR_GEMARKUNGEN ON ADR_GEMARKUNGEN.ID_T_GEMARKUNG = T_GEMARKUNG.ID").Build()
        lBuilder.AddColumn(15, "ADR_WB.KURZBEZEICHNUNG").WithLocStringIds("611").WithCaptionGroup(lColText).DependsOn(14).WithJoin($"LEFT JOIN ADR ADR_WB ON ADR_WB.ID = ADR_GEMARKUNGEN.ID_ADR_WB").Build()
        ' Adds no join of its own and reads the ADR_WB alias joined by column 15, hence
        ' DependsOn(15) rather than 14.
        lBuilder.AddColumn(16, "ADR_WB.NUMMER").WithLocStringIds("611", "1000").WithCaptionGroup(lColText).DependsOn(15).Build()
        ' Marked with a SUM aggregate. For example, shares of 0.4 and 0.35 on two linked rows,
        ' summed, show as 0.75 with format 0.00.
        lBuilder.AddColumn(17, "ADR_GEMARKUNGEN.ANTEIL").WithLocStringIds("2931").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lColText).DependsOn(14).Build()
        lBuilder.AddColumn(18, "T_NATIONEN.KURZ_NATIO").WithLocStringIds("618").WithCaptionGroup(lColText).WithJoin($"LEFT JOIN T_NATIONEN  ON T_NATIONEN.ID = T_GEMARKUNG.ID_T_NATIONEN").Build()
        lBuilder.AddColumn(19, "T_BUNDESLAND.KURZ").WithLocStringIds("616").WithCaptionGroup(lColText).WithJoin($"LEFT JOIN T_BUNDESLAND  ON T_BUNDESLAND.ID = T_GEMARKUNG.ID_T_BUNDESLAND").Build()
        lBuilder.AddColumn(20, "T_LANDKREIS.KURZ").WithLocStringIds("617").WithCaptionGroup(lColText).WithJoin($"LEFT JOIN T_LANDKREIS  ON T_LANDKREIS.ID = T_GEMARKUNG.ID_T_LANDKREIS").Build()

        lBuilder.AddColumn(21, "T_GEMARKUNG.GEMEINDESCHLUESSEL").WithLocStringIds("619").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(22, "T_GEMARKUNG.GEMARKUNGSKENNZAHL").WithLocStringIds("366").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(23, "T_GEMARKUNG.ZAEHLER").WithLocStringIds("922").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(24, "T_GEMARKUNG.NENNER").WithLocStringIds("923").WithCaptionGroup(lColText).Build()
        lBuilder.AddColumn(25, "T_GEMARKUNG.FLUR").WithLocStringIds("3177").WithFormat("0").WithCaptionGroup(lColText).Build()
        ' The ACL_ORG alias keeps this second ACL join, on ID_ACL_ORG, apart from the ACL join of
        ' column 6.
        lBuilder.AddColumn(26, "ACL_ORG.LANG").WithLocStringIds("91").WithCaptionGroup(lColText).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = T_GEMARKUNG.ID_ACL_ORG").Build()

        ' The subquery counts T_GEMARKUNG_GEO rows per ID_T_GEMARKUNG before joining. The join
        ' therefore adds at most one row per T_GEMARKUNG and does not multiply other columns.
        ' ISNULL turns the missing match for a row without geo entries into 0.
        lBuilder.AddColumn(27, "ISNULL(CNT_GEO.CNT,0)").WithLocStringIds("3466").WithFormat("0").WithCaptionGroup(lColText).WithJoin("LEFT JOIN (SELECT COUNT(T_GEMARKUNG_GEO.ID) CNT, T_GEMARKUNG_GEO.ID_T_GEMARKUNG  FROM T_GEMARKUNG_GEO group by T_GEMARKUNG_GEO.ID_T_GEMARKUNG ) CNT_GEO on CNT_GEO.ID_T_GEMARKUNG = T_GEMARKUNG.ID   ").Build()


        Return lBuilder.BuildAs(Function(name, table, cols) New C_Gen_Gemarkung(name, table, cols))
    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig

        Return New PreviewConfig With {
            .ModuleType = ModuleType,
            .Sections = New List(Of PreviewSection) From {
                New PreviewSection With {.SectionType = PreviewSectionType.Field, .Title = "GEM$", .TitleLocId = 328, .ColumnIds = New List(Of Integer) From {7, 8, 21, 22, 23, 24, 25, 10, 26}},
                New PreviewSection With {.SectionType = PreviewSectionType.Field, .Title = "ort$", .TitleLocId = 324, .ColumnIds = New List(Of Integer) From {18, 19, 20, 9}},
                New PreviewSection With {.SectionType = PreviewSectionType.Card, .Title = "WB$", .TitleLocId = 611, .ColumnIds = New List(Of Integer) From {15, 17}}
            }
            }
    End Function

End Class
