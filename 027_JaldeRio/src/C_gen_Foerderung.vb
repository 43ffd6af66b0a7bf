''' <summary>Föderungen Generator</summary>
Public Class C_Gen_Foerderung
    Inherits GenModule

    ''' <summary>
    ''' Private, so only CreateGenerator creates instances, through its BuildAs lambda.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' The defaults include column 15, whose dependency also pulls in column 14's ADR_FOERDER
        ' join.
        Return New List(Of Integer) From {9, 15, 10, 11, 7, 13}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (FromSQL As String, WhereSQL As String)
        ' The FROM part comes from GetFromSQL with 3 and the base table. The WHERE part is
        ' whatever C_SqlDataSource.GetWhereACL returns for FOERDER_KOPF and pId_ACL. pNodeTag is
        ' not used.
        Dim fromSql As String = GetFromSQL(3, BaseTable)
        Dim whereSql As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (fromSql, whereSql)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_Foerderung
        ' Registers columns by numeric ID on a builder rooted at FOERDER_KOPF. The defaults, the
        ' preview and every DependsOn refer to these IDs, so renumbering a column means updating
        ' all of them.
        Dim myGenB = New ModuleBuilder("FORD", "FOERDER_KOPF")

        Dim fordGroup = StringsColumn.Group("3183")
        myGenB.AddColumn(1, "FOERDER_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(fordGroup).Build()
        myGenB.AddColumn(2, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN USERS ON USERS.ID= FOERDER_KOPF.ID_USERS").Build()
        myGenB.AddColumn(3, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = FOERDER_KOPF.ID_USERS_ANDERUNG").Build()
        myGenB.AddColumn(4, "FOERDER_KOPF.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(fordGroup).Build()
        myGenB.AddColumn(5, "FOERDER_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(fordGroup).Build()
        myGenB.AddColumn(6, "ACL.LANG").WithLocStringIds("90").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN ACL ON ACL.ID = FOERDER_KOPF.ID_ACL").Build()
        myGenB.AddColumn(7, "FOERDER_KOPF.NUMMER").WithLocStringIds("3018").WithCaptionGroup(fordGroup).Build()
        myGenB.AddColumn(8, "").Build()
        ' ADR is joined twice, as ADR_WB here and as ADRFBG in column 15, so the two address
        ' references do not clash.
        myGenB.AddColumn(9, "ADR_WB.KURZBEZEICHNUNG").WithLocStringIds("519").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN ADR ADR_WB ON ADR_WB.ID = FOERDER_KOPF.ID_ADR_WB").Build()
        myGenB.AddColumn(10, "FOERDER_KOPF.LAUFZEIT_VON").WithLocStringIds("2981").WithFormat("dd.MM.yyyy").WithCaptionGroup(fordGroup).Build()
        myGenB.AddColumn(11, "FOERDER_KOPF.LAUFZEIT_BIS").WithLocStringIds("2982").WithFormat("dd.MM.yyyy").WithCaptionGroup(fordGroup).Build()
        myGenB.AddColumn(12, "T_FOERDER_KATEGORIE.KURZ").WithLocStringIds("3019").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN T_FOERDER_KATEGORIE ON T_FOERDER_KATEGORIE.ID = FOERDER_KOPF.ID_T_FOERDER_KATEGORIE").Build()
        myGenB.AddColumn(13, "FOERDER_KOPF.BEMERKUNG").WithLocStringIds("2986").WithCaptionGroup(fordGroup).Build()
        ' Has an empty expression and only contributes the ADR_FOERDER join. Column 15's own join
        ' reads ADR_FOERDER.ID_ADR, which is why 15 declares DependsOn 14.
        myGenB.AddColumn(14, "").WithJoin("LEFT JOIN ADR_FOERDER ON ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER").Build()
        myGenB.AddColumn(15, "ADRFBG.KURZBEZEICHNUNG").WithLocStringIds("44").WithCaptionGroup(fordGroup).DependsOn({14}).WithJoin("LEFT JOIN ADR ADRFBG ON ADRFBG.ID = ADR_FOERDER.ID_ADR").Build()
        myGenB.AddColumn(16, "FOERDER_KOPF.DATUM_FREIGABE").WithLocStringIds("3020").WithFormat("dd.MM.yyyy").WithCaptionGroup(fordGroup).Build()
        ' USERS appears under three aliases (USERS, USERS_AND, USER_FREIGABE), one per user
        ' reference.
        myGenB.AddColumn(17, "USER_FREIGABE.KURZ").WithLocStringIds("2244").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN USERS USER_FREIGABE ON USER_FREIGABE.ID = FOERDER_KOPF.ID_USERS_FREIGABE").Build()
        ' ACL is joined a second time under the alias ACL_ORG so it does not clash with the plain
        ' ACL join of column 6.
        myGenB.AddColumn(18, "ACL_ORG.LANG").WithLocStringIds("91").WithCaptionGroup(fordGroup).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = FOERDER_KOPF.ID_ACL_ORG").Build()

        Return myGenB.BuildAs(Function(name, table, cols) New C_Gen_Foerderung(name, table, cols))
    End Function

    ''' <summary>
    ''' Builds two sections: a field section with columns 7, 9, 10, 11 and 12, and a list section
    ''' showing column 15. That list section's title uses localized string 44, the same ID as column
    ''' 15's caption.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType,
            .Sections = New List(Of GenDataPreview.PreviewSection) From {
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Kopfdaten", ' Wird automatisch Übersetzt
                    .TitleLocId = 0,
                    .ColumnIds = New List(Of Integer) From {7, 9, 10, 11, 12}
                },
                New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.List,
                    .Title = "Adr", ' Muss hier übergeben werden.
                    .TitleLocId = 44,
                    .ColumnIds = New List(Of Integer) From {15}
                }
            }
        }
    End Function
End Class
