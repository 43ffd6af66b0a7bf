''' <summary>
''' Defines a generator module over the KLEINKUNDE table. CreateGenerator registers eleven numbered
''' columns through a ModuleBuilder, then hands them to the private constructor through a factory
''' delegate, so instances are created inside the class. The column ids are the shared key across
''' the class: GetDefaultColumnIds picks a subset of them, and GetPreviewConfig lists the ones its
''' single field section shows. GetMainFromWhere builds the query's FROM clause and an ACL-filtered
''' WHERE clause for the base table.
''' </summary>
Public Class C_Gen_KleineKunde
    Inherits GenModule

    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' These ids refer to keys registered in CreateGenerator: 4, 2, 3, 5, 8 are ANREDE, NAME,
        ' VORNAME, STRASSE and ORT.
        Return New List(Of Integer) From {4, 2, 3, 5, 8}
    End Function

    ''' <summary>
    ''' pNodeTag is ignored, so every node gets the same FROM and WHERE pair.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim fromSql As String = GetFromSQL(0, BaseTable)
        Dim whereSql As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (fromSql, whereSql)
    End Function


    Public Shared Function CreateGenerator() As C_Gen_KleineKunde

        Dim builder As ModuleBuilder = New ModuleBuilder("KK", "KLEINKUNDE")
        ' Every column below is given this one caption group.
        Dim grp = StringsColumn.Group("5260")
        builder.AddColumn(1, "KLEINKUNDE.ID").WithFormat("0").WithCaptionGroup(grp).Build()
        builder.AddColumn(2, "KLEINKUNDE.NAME").WithLocStringIds("1007").WithCaptionGroup(grp).Build()
        builder.AddColumn(3, "KLEINKUNDE.VORNAME").WithLocStringIds("1006").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp).Build()
        builder.AddColumn(4, "KLEINKUNDE.ANREDE").WithLocStringIds("1005").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp).Build()
        builder.AddColumn(5, "KLEINKUNDE.STRASSE").WithLocStringIds("1008").WithCaptionGroup(grp).Build()
        builder.AddColumn(6, "KLEINKUNDE.PLZ").WithLocStringIds("1009").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp).Build()
        ' This is the only column with a join; the LEFT JOIN keeps customers that have no matching
        ' T_NATIONEN row, giving them a null KURZ_NATIO.
        builder.AddColumn(7, "T_NATIONEN.KURZ_NATIO").WithLocStringIds("1011").WithJoin("LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = KLEINKUNDE.ID_T_NATIONEN").WithCaptionGroup(grp).Build()
        builder.AddColumn(8, "KLEINKUNDE.ORT").WithLocStringIds("1010").WithCaptionGroup(grp).Build()
        builder.AddColumn(9, "KLEINKUNDE.TELEFON").WithLocStringIds("97").WithCaptionGroup(grp).Build()
        builder.AddColumn(10, "KLEINKUNDE.TELEFAX").WithLocStringIds("98").WithCaptionGroup(grp).Build()
        builder.AddColumn(11, "KLEINKUNDE.UID_NUMMER").WithLocStringIds("711").WithCaptionGroup(grp).Build()

        ' The lambda is needed because the constructor is private; the builder passes it the
        ' module type, base table and column dictionary.
        Return builder.BuildAs(Of C_Gen_KleineKunde)(Function(name As String, table As String, cols As Dictionary(Of Integer, GenColumn)) New C_Gen_KleineKunde(name, table, cols))

    End Function

    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig With {
            .ModuleType = Me.ModuleType
        }
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Kopfdaten",
            .TitleLocId = 1862,
            .ColumnIds = New List(Of Integer) From {2, 3, 4, 5, 6, 7, 8, 9, 10}
        })
        Return config
    End Function

End Class
