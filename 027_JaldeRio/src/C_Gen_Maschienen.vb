' Exposes the MASCHINENBUCH table to the generic module framework. CreateGenerator registers
' columns 1 to 33 under two caption groups and hands them through BuildAs to the private
' constructor. The linked WARENKATALOG columns form the second group. Column 18 bakes texts from
' the shared colStringUni collection into its SQL, so that collection must already be loaded when
' CreateGenerator runs. GetMainFromWhere applies only the ACL filter. The preview splits the
' columns into a field section, a coordinate card and a catalogue section.
Imports JaldeRio.GenDataPreview

Public Class C_Gen_Maschienen
    Inherits GenModule

    ''' <summary>
    ''' Shared ReadOnly, so it is loaded once when the type is initialised and shared by all
    ''' instances. CreateGenerator reads its entries keyed "1294" and "1295" for column 18.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1294, 1295", "")
    
    Private Sub New(pModuleType As String,
                    pBaseTable As String,
                    pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType,
                   pBaseTable,
                   pColumns)
    End Sub

    ''' <summary>
    ''' The node tag is ignored. The five default columns are plain MASCHINENBUCH fields, so the
    ''' default grid needs no join.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 3, 6, 7, 8}
    End Function

    ''' <summary>
    ''' Pairs the base table's FROM text with the ACL filter for pId_ACL; the node tag adds no
    ''' further condition.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String,
                                               pId_ACL As Integer) As (String, String)
        Dim sFrom = GetFromSQL(0, Me.BaseTable)
        Dim sWhereAcl = C_SqlDataSource.GetWhereACL(Me.BaseTable,
                                                    pId_ACL)
        GetMainFromWhere = (sFrom, sWhereAcl)
    End Function


    Public Shared Function CreateGenerator() As C_Gen_Maschienen
        'index strings 1635 - 1646 
        Dim builder As New ModuleBuilder("MASCHINENBUCH", "MASCHINENBUCH")
        Dim strGrpMaschine As StringsColumn = StringsColumn.Group("2516")
        Dim strGrpWarenkat As StringsColumn = StringsColumn.Group("2515")
        builder.AddColumn(1, "MASCHINENBUCH.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(2, "MASCHINENBUCH.NUMMER").WithLocStringIds("1634").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(3, "MASCHINENBUCH.NAME").WithLocStringIds("1635").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(4, "MASCHINENBUCH.NUTZUNGSDAUER").WithLocStringIds("1636").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(5, "MASCHINENBUCH.FAHRGEST_NUM").WithLocStringIds("1637").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(6, "MASCHINENBUCH.POLIZ_KENNZ").WithLocStringIds("1638").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(7, "MASCHINENBUCH.ANSCHAFF_JAHR").WithLocStringIds("1639").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(8, "MASCHINENBUCH.SATZ").WithLocStringIds("1640").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(9, "T_ME.KURZ").WithLocStringIds("1641").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN T_ME ON T_ME.ID = MASCHINENBUCH.ID_T_ME").Build()
        builder.AddColumn(10, "T_KLR_LOHNARTEN.LANG").WithLocStringIds("1642").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = MASCHINENBUCH.ID_T_KLR_LOHNARTEN").Build()
        ' Only this column joins GEO_POSITION as GEO_POS. Columns 12, 16 and 17 call other
        ' dbo.GetCoordinate functions on the same GEO_POS.GEO and name this column through
        ' DependsOn(11).
        builder.AddColumn(11, "dbo.GetCoordinate_Y(GEO_POS.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN GEO_POSITION GEO_POS ON GEO_POS.ID = MASCHINENBUCH.ID_GEO_POSITION").Build()
        builder.AddColumn(12, "dbo.GetCoordinate_X(GEO_POS.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(strGrpMaschine).DependsOn(11).Build()
        builder.AddColumn(13, "ACL.KURZ").WithLocStringIds("1645").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN ACL ON ACL.ID = MASCHINENBUCH.ID_ACL_ORG").Build()
        builder.AddColumn(14, "MASCHINENBUCH.BEMERKUNG").WithLocStringIds("1646").WithCaptionGroup(strGrpMaschine).Build()
        ' Only column 15 joins WARENKATALOG; 31, 32 and 33 read from it through DependsOn(15).
        ' These four are the only columns with the strGrpWarenkat group and ForceAddSuffix.
        builder.AddColumn(15, "WARENKATALOG.NUMMER").WithLocStringIds("680").WithCaptionGroup(strGrpWarenkat).ForceAddSuffix().WithJoin("LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = MASCHINENBUCH.ID_WARENKATALOG").Build()
        builder.AddColumn(16, "dbo.GetCoordinate_Y_DMS(GEO_POS.GEO)").WithLocStringIds("1845").WithCaptionGroup(strGrpMaschine).DependsOn(11).Build()
        builder.AddColumn(17, "dbo.GetCoordinate_X_DMS(GEO_POS.GEO)").WithLocStringIds("1846").WithCaptionGroup(strGrpMaschine).DependsOn(11).Build()
        ' The CASE turns the UNZULASSIG flag into text on the server: 1 yields the colStringUni
        ' entry for "1294", and any other value, NULL included, yields the "1295" entry. The texts
        ' are fixed into the SQL when CreateGenerator runs, not at query time.
        builder.AddColumn(18, $"(CASE WHEN MASCHINENBUCH.UNZULASSIG = 1 THEN '{colStringUni("1294")}' ELSE '{colStringUni("1295")}' END)").WithLocStringIds("165").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(19, "MASCHINENBUCH.FREITEXT1").WithLocStringIds("4680").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(20, "MASCHINENBUCH.FREITEXT2").WithLocStringIds("4681").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(21, "MASCHINENBUCH.FREITEXT3").WithLocStringIds("4682").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(22, "MASCHINENBUCH.FREIDATUM1").WithLocStringIds("4677").WithFormat("dd.MM.yyyy").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(23, "MASCHINENBUCH.FREIDATUM2").WithLocStringIds("4678").WithFormat("dd.MM.yyyy").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(24, "MASCHINENBUCH.FREIDATUM3").WithLocStringIds("4679").WithFormat("dd.MM.yyyy").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(25, "MASCHINENBUCH.FREIBIT1").WithLocStringIds("4683").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(26, "MASCHINENBUCH.FREIBIT2").WithLocStringIds("4684").WithCaptionGroup(strGrpMaschine).Build()
        builder.AddColumn(27, "MASCHINENBUCH.FREIBIT3").WithLocStringIds("4685").WithCaptionGroup(strGrpMaschine).Build()
        ' T_RELTABLE is joined three times under the aliases T_RELTABLE1 to T_RELTABLE3, so each
        ' of the three references resolves to its own row.
        builder.AddColumn(28, "T_RELTABLE1.KURZ").WithLocStringIds("4686").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = MASCHINENBUCH.ID_T_RELTABLE1").Build()
        builder.AddColumn(29, "T_RELTABLE2.KURZ").WithLocStringIds("4687").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = MASCHINENBUCH.ID_T_RELTABLE2").Build()
        builder.AddColumn(30, "T_RELTABLE3.KURZ").WithLocStringIds("4688").WithCaptionGroup(strGrpMaschine).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = MASCHINENBUCH.ID_T_RELTABLE3").Build()
        builder.AddColumn(31, "WARENKATALOG.KURZ").WithLocStringIds("695").WithCaptionGroup(strGrpWarenkat).ForceAddSuffix().DependsOn(15).Build()
        builder.AddColumn(32, "WARENKATALOG.LANG").WithLocStringIds("682").WithCaptionGroup(strGrpWarenkat).ForceAddSuffix().DependsOn(15).Build()
        builder.AddColumn(33, "WARENKATALOG.BEZEICHNUNG").WithLocStringIds("683").WithCaptionGroup(strGrpWarenkat).ForceAddSuffix().DependsOn(15).Build()
        ' The private constructor is reached only through this lambda, which receives the name,
        ' table and column dictionary collected above.
        Return builder.BuildAs(Function(name, table, cols) New C_Gen_Maschienen(name, table, cols))
    End Function


    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        Dim cfg As New PreviewConfig With {.ModuleType = Me.ModuleType}
        ' A field section of eighteen columns, ending with the text column 18. The FREIBIT columns
        ' 25 to 27 are left out, and the coordinates get their own card.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Field,
                .Title = "Maschinenbuch$",
                .TitleLocId = 1647,
                .ColumnIds = New List(Of Integer) From {2, 3, 4, 5, 6, 7, 8, 9, 19, 20, 21, 22, 23, 24, 28, 29, 30, 18}
            })
        ' A card section with the coordinate columns 11 and 12 only; the DMS forms 16 and 17 do
        ' not appear in the preview.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Card,
                .Title = "Koordianten$",
                .TitleLocId = 195,
                .ColumnIds = New List(Of Integer) From {11, 12}
            })
        ' Lists catalogue columns 15, 31 and 33; 32 is registered but not previewed.
        cfg.Sections.Add(New PreviewSection With {
                .SectionType = PreviewSectionType.Field,
                .Title = "Warenkatalog$",
                .TitleLocId = 735,
                .ColumnIds = New List(Of Integer) From {15, 31, 33}
            })
        Return cfg
    End Function
End Class
