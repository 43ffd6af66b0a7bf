' Defines the column catalogue and query setup for a module over the T_QUASATOR table, built on
' GenModule. The shared CreateGenerator factory registers every column in a ModuleBuilder under a
' numeric id, with an SQL expression, caption ids, an optional format, any JOIN it needs and
' dependencies on other columns. BuildAs then passes the collected columns to the private
' constructor. The overrides return fixed column id lists, a FROM/WHERE pair filtered by an ACL
' id, and a three-section preview layout. The ids used in those lists must match ids registered in
' the factory.
Option Strict On
Option Explicit On

Imports JaldeRio.GenColumn

Public Class C_Gen_Quasator
    Inherits GenModule

    ''' <summary>
    ''' Forwards the module type, base table and id-keyed column dictionary unchanged to GenModule;
    ''' the class keeps no state of its own.
    ''' </summary>
    Private Sub New(
            pModuleType As String,
            pBaseTable As String,
            pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' pNodeTag is ignored, so every node gets the same seven columns. A new list is built on each
    ''' call, so a caller that edits it does not change what later callers get. These are the same
    ''' ids as the first preview section.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {7, 8, 9, 10, 11, 12, 15}
    End Function
    Public Overrides Function GetMainFromWhere _
            (pNodeTag As String, pId_ACL As Integer) _
            As (FromSQL As String, WhereSQL As String)

        ' Builds the FROM part from the base table with a fixed first argument of 0; pNodeTag
        ' plays no part here either.
        Dim format As String = GetFromSQL(0, BaseTable)
        ' Row filtering by access comes only from this ACL clause, built from the base table and
        ' the ACL id the caller passes in.
        Dim where As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (format, where)
    End Function

    ''' <summary>
    ''' Column ids are lookup keys, not positions: 23, 24 and 29 to 39 are never registered.
    ''' GetDefaultColumnIds, GetPreviewConfig and the DependsOn calls refer to these exact numbers,
    ''' so renumbering a column means updating all of them.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_Quasator
        ' The same name is given twice; the constructor receives the two values as its module type
        ' and base table.
        Dim b As New ModuleBuilder("T_QUASATOR", "T_QUASATOR")
        ' All columns that carry a caption share this one group; only the join-only column 40 is
        ' added without it.
        Dim grp5260 As StringsColumn = StringsColumn.Group("5260")

        b.AddColumn(1, "T_QUASATOR.ID").WithCaption("ID").WithFormat("0x").WithCaptionGroup(grp5260).
            Build()
        ' Each column that needs a joined table brings its own LEFT JOIN, so a T_QUASATOR row with
        ' no matching user still appears, with an empty value.
        b.AddColumn(2, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(grp5260).
            WithJoin("LEFT JOIN USERS ON USERS.ID= T_QUASATOR.ID_USERS").Build()
        ' USERS is joined a second time under the alias USERS_AND, because one FROM clause cannot
        ' name the same table twice without an alias. That lets the two user ids resolve to
        ' different users.
        b.AddColumn(3, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(grp5260).
            WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = T_QUASATOR.ID_USERS_ANDERUNG").Build()
        b.AddColumn(4, "T_QUASATOR.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(5, "T_QUASATOR.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            Build()
        ' ACL is joined here without an alias. Column 27 joins the same table again as ACL_ORG,
        ' matched on a different id column.
        b.AddColumn(6, "ACL.LANG").WithLocStringIds("90").WithCaptionGroup(grp5260).
            WithJoin("LEFT JOIN ACL ON ACL.ID = T_QUASATOR.ID_ACL").Build()
        b.AddColumn(7, "T_QUASATOR.WO1").WithLocStringIds("317").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(8, "T_QUASATOR.WO2").WithLocStringIds("318").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(9, "T_QUASATOR.WO3").WithLocStringIds("319").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(10, "T_QUASATOR.WO4").WithLocStringIds("320").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(11, "T_QUASATOR.WO5").WithLocStringIds("321").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(12, "T_QUASATOR.WO6").WithLocStringIds("322").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(13, "T_QUASATOR.LANG").WithLocStringIds("323").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(14, "T_QUASATOR.ORTSNAME").WithLocStringIds("324").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(15, "T_QUASATOR.HEKTAR").WithLocStringIds("325").WithFormat("0.0000").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(16, "T_QUASATOR.LDNR").WithLocStringIds("265").WithFormat("0").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(17, "T_QUASATOR.UNZULASSIG").WithLocStringIds("165").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(18, "T_QUASATOR.STANDART").WithLocStringIds("71").WithCaptionGroup(grp5260).
            Build()
        ' ADR is joined only through the ADR_WB alias. This column is the only one in the List
        ' section of the preview.
        b.AddColumn(19, "ADR_WB.KURZBEZEICHNUNG").WithLocStringIds("611").
            WithJoin("LEFT JOIN ADR ADR_WB ON ADR_WB.ID = T_QUASATOR.ID_ADR_WB").WithCaptionGroup(grp5260).Build()
        b.AddColumn(20, "T_QUASATOR.WO1_LANG").WithLocStringIds("1825").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(21, "T_QUASATOR.WO2_LANG").WithLocStringIds("1826").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(22, "T_QUASATOR.WO3_LANG").WithLocStringIds("1827").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(25, "T_QUASATOR.NICHTHOLZBODEN").WithLocStringIds("3408").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(26, "T_QUASATOR.UNPRODUKTIV").WithLocStringIds("3409").WithCaptionGroup(grp5260).
            Build()
        b.AddColumn(27, "ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(grp5260).
            WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = T_QUASATOR.ID_ACL_ORG").Build()
        ' Column 28 reads ACL_ORG but has no join of its own. DependsOn(27) reuses column 27's
        ' alias, so this column is only valid when 27 is included too.
        b.AddColumn(28, "ACL_ORG.LANG").WithLocStringIds("91", "1071").WithCaptionGroup(grp5260).
            DependsOn(27).Build()
        ' A column with no expression that exists only to carry the T_QUASATOR_FREE join. Columns
        ' 41 to 60 read that table without joining it themselves, so each of them depends on this
        ' one.
        b.AddColumn(40, "").WithJoin("LEFT JOIN T_QUASATOR_FREE ON T_QUASATOR_FREE.ID_T_QUASATOR = T_QUASATOR.ID").
            Build()
        ' Twenty columns, 41 to 60, follow the same pattern: five dates, five texts, five numbers
        ' with two decimals and five bit fields, each with DependsOn(40).
        b.AddColumn(41, "T_QUASATOR_FREE.FREIDATUM1").WithLocStringIds("3467").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(42, "T_QUASATOR_FREE.FREIDATUM2").WithLocStringIds("3468").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(43, "T_QUASATOR_FREE.FREIDATUM3").WithLocStringIds("3469").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(44, "T_QUASATOR_FREE.FREIDATUM4").WithLocStringIds("3470").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(45, "T_QUASATOR_FREE.FREIDATUM5").WithLocStringIds("3471").WithFormat("dd.MM.yyyy").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(46, "T_QUASATOR_FREE.FREITEXT1").WithLocStringIds("3472").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(47, "T_QUASATOR_FREE.FREITEXT2").WithLocStringIds("3473").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(48, "T_QUASATOR_FREE.FREITEXT3").WithLocStringIds("3474").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(49, "T_QUASATOR_FREE.FREITEXT4").WithLocStringIds("3475").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(50, "T_QUASATOR_FREE.FREITEXT5").WithLocStringIds("3476").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(51, "T_QUASATOR_FREE.FREINUM1").WithLocStringIds("3477").WithFormat("0.00").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(52, "T_QUASATOR_FREE.FREINUM2").WithLocStringIds("3478").WithFormat("0.00").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(53, "T_QUASATOR_FREE.FREINUM3").WithLocStringIds("3479").WithFormat("0.00").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(54, "T_QUASATOR_FREE.FREINUM4").WithLocStringIds("3480").WithFormat("0.00").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(55, "T_QUASATOR_FREE.FREINUM5").WithLocStringIds("3481").WithFormat("0.00").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(56, "T_QUASATOR_FREE.FREIBIT1").WithLocStringIds("3482").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(57, "T_QUASATOR_FREE.FREIBIT2").WithLocStringIds("3483").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(58, "T_QUASATOR_FREE.FREIBIT3").WithLocStringIds("3484").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(59, "T_QUASATOR_FREE.FREIBIT4").WithLocStringIds("3485").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        b.AddColumn(60, "T_QUASATOR_FREE.FREIBIT5").WithLocStringIds("3486").WithCaptionGroup(grp5260).
            DependsOn(40).Build()
        ' The subquery groups by ID_T_QUASATOR, so it yields at most one row per record and the
        ' join cannot duplicate main rows. A record with three geo rows shows 3. A record with
        ' none gets NULL from the LEFT JOIN, and ISNULL turns that into 0.
        b.AddColumn(61, "ISNULL(CNT_GEO.CNT,0)").WithLocStringIds("3466").WithFormat("0").WithCaptionGroup(grp5260).
            WithJoin("LEFT JOIN (SELECT COUNT(T_QUASATOR_GEO.ID) CNT, T_QUASATOR_GEO.ID_T_QUASATOR  FROM T_QUASATOR_GEO group by T_QUASATOR_GEO.ID_T_QUASATOR ) CNT_GEO on CNT_GEO.ID_T_QUASATOR = T_QUASATOR.ID   ").Build()
        ' The factory hands the collected columns to the private constructor. This is the only
        ' place a C_Gen_Quasator is created.
        Return b.BuildAs(Function(name, table, cols) New C_Gen_Quasator(name, table, cols))
    End Function

    ''' <summary>
    ''' pNodeTag is ignored. The result has two Field sections and one List section. The first uses
    ''' the default column ids, the second lists every column that depends on 40, and the third
    ''' holds only column 19.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return New GenDataPreview.PreviewConfig With {
               .ModuleType = ModuleType,
               .Sections =
                {New GenDataPreview.PreviewSection With {
                     .SectionType = GenDataPreview.PreviewSectionType.Field,
                     .Title = "WO$", .TitleLocId = 339,
                     .ColumnIds = New List(Of Integer) From {7, 8, 9, 10, 11, 12, 15}
                     },
                 New GenDataPreview.PreviewSection With {
                     .SectionType = GenDataPreview.PreviewSectionType.Field,
                     .Title = "freidaten$", .TitleLocId = 3487,
                     .ColumnIds = New List(Of Integer) From {41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60}
                     },
                 New GenDataPreview.PreviewSection With {
                    .SectionType = GenDataPreview.PreviewSectionType.List,
                    .Title = "WB$", .TitleLocId = 611,
                    .ColumnIds = New List(Of Integer) From {19}
                    }
                }
        }
    End Function
End Class
