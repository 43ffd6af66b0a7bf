' Defines the report generator for the BELEG module, with BELEGE_KOPF as the base table.
' CreateGenerator registers numbered columns through a ModuleBuilder, giving each an SQL
' expression, a caption, a format, an optional LEFT JOIN and optional DependsOn links, and then
' builds the instance through the private constructor. The column ids are the shared key for
' everything else. The default column list and the preview sections refer to columns only by these
' ids, so each id they use must be registered in CreateGenerator. GetMainFromWhere supplies the
' base FROM clause and an ACL filter.
Imports WFPNeutralDB
Imports JaldeRio.GenDataPreview

''' <summary>
''' Builds the Generator for the BELEG module definition (BELEGE_KOPF as Base Table). Also handles its Columns and Joins.
''' </summary>

Public Class C_Gen_Beleg
    Inherits GenModule

    ''' <summary>
    ''' Loaded once per process, when the class is first used. Its entries for keys "1668", "1695"
    ''' and "1699" are placed inside the quoted SQL literals of the CASE expressions of columns 14
    ''' and 19, so at build time each key must be present in the returned collection.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1668,1695,1699", "")

    ''' <summary>
    ''' Private, so CreateGenerator can only produce instances through the factory lambda passed to
    ''' BuildAs. It just forwards the module type, base table and column dictionary to GenModule.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' The ids 2, 8, 10 and 12 must match columns registered in CreateGenerator. None of them
    ''' depends on column 35, so none needs the BELEGE line table. pNodeTag is ignored, so every
    ''' node gets the same defaults.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 8, 10, 12} 'Nummer, Datum, Datum_Buchung, Kreditor
    End Function

    ''' <summary>
    ''' Returns the (FROM, WHERE) pair. The FROM comes from GetFromSQL for the base table, and the
    ''' WHERE is the ACL restriction for pId_ACL that C_SqlDataSource builds. pNodeTag is not used.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim lFrom As String = GetFromSQL(5, BaseTable) ' Beleg_Kopf
        Dim lWhere As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lFrom, lWhere)
    End Function


    ''' <summary>
    ''' Each chained AddColumn call ends with Build(), which registers the finished column with
    ''' lBuilder. The joins declared here are LEFT JOINs, so a head row is kept even when a
    ''' referenced foreign key is NULL.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_Beleg
        Dim lBuilder As New ModuleBuilder("BELEG", "BELEGE_KOPF")

        ' Caption groups are built from localized string ids. Columns carry a reference to one of
        ' these groups or to C_Gen_Groups.GrUni_Warenkatalog.
        Dim lBaseData As StringsColumn = StringsColumn.Group("2364")
        Dim lDocumentData As StringsColumn = StringsColumn.Group("2366")

        '----- Kopfdaten ----    
        lBuilder.AddColumn(1, "BELEGE_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(2, "BELEGE_KOPF.NUMMER").WithLocStringIds({"1685"}).WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(5, "ACL.LANG").WithLocStringIds({"90"}).WithCaptionGroup(lBaseData).WithJoin("LEFT JOIN ACL ON ACL.ID = BELEGE_KOPF.ID_ACL").Build()
        lBuilder.AddColumn(6, "USERS.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(lBaseData).WithJoin("LEFT JOIN USERS ON USERS.ID = BELEGE_KOPF.ID_USERS").Build()
        ' USERS is joined a second time under the alias USERS_AND on a different foreign key. The
        ' alias keeps the two joins and their KURZ columns apart in the SQL.
        lBuilder.AddColumn(7, "USERS_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(lBaseData).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = BELEGE_KOPF.ID_USERS_ANDERUNG").Build()
        lBuilder.AddColumn(8, "BELEGE_KOPF.DATUM").WithLocStringIds({"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(9, "BELEGE_KOPF.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(10, "BELEGE_KOPF.DATUM_BUCHUNG").WithLocStringIds({"1686"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(11, "T_ZAHLART.LANG").WithLocStringIds({"1687"}).WithCaptionGroup(lBaseData).WithJoin("LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = BELEGE_KOPF.ID_T_ZAHLART").Build()
        lBuilder.AddColumn(12, "ADR.KURZBEZEICHNUNG").WithLocStringIds({"1688"}).WithCaptionGroup(lBaseData).WithJoin("LEFT JOIN ADR ON ADR.ID = BELEGE_KOPF.ID_ADR_ZAHLUNG").Build()
        lBuilder.AddColumn(13, "BELEGE_KOPF.ZAHLUNGSGRUND").WithLocStringIds({"1689"}).WithCaptionGroup(lBaseData).Build()
        ' BELEGART = 1 yields the localized text for key "1668", and any other value yields
        ' "1695". A NULL BELEGART makes the comparison unknown, so it also falls to the ELSE
        ' branch.
        lBuilder.AddColumn(14, $"(CASE WHEN BELEGE_KOPF.BELEGART = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds({"1690"}).WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(15, "BELEGE_KOPF.RECHNUNG_NR").WithLocStringIds({"1691"}).WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(16, "BELEGE_KOPF.DATUM_RECHNUNG").WithLocStringIds({"1692"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(17, "BELEGE_KOPF.RECHNUNG_BETRAG").WithLocStringIds({"1693"}).WithCaptionGroup(lBaseData).Build()
        lBuilder.AddColumn(18, "BELEGE_KOPF.BEMERKUNG").WithLocStringIds({"1694"}).WithCaptionGroup(lBaseData).Build()
        ' Yields the text for key "1699" only when the head's UNZULASSIG equals 1, and an empty
        ' string otherwise. Column 34 shows the line-level BELEGE.UNZULASSIG value as it is, with
        ' the same caption id.
        lBuilder.AddColumn(19, $"(CASE WHEN BELEGE_KOPF.UNZULASSIG = 1 THEN '{colStringUni("1699")}' ELSE '' END)").WithLocStringIds({"951"}).WithCaptionGroup(lBaseData).Build()

        '----- Belegdaten ----
        lBuilder.AddColumn(20, "AUFTRAG_KOPF.NAME").WithLocStringIds({"1557"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = BELEGE.ID_AUFTRAG_KOPF").Build()
        ' The line-level columns read from BELEGE, and that table is joined only by column 35.
        ' That is why these columns declare DependsOn(35).
        lBuilder.AddColumn(21, "MASCHINENBUCH.NAME").WithLocStringIds({"1647"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = BELEGE.ID_MASCHINENBUCH").Build()
        lBuilder.AddColumn(22, "WARENKATALOG.NUMMER").WithLocStringIds({"2274"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(35).WithJoin("LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = BELEGE.ID_WARENKATALOG").Build()
        lBuilder.AddColumn(23, "BELEGE.MENGE").WithLocStringIds({"1654"}).WithFormat("0.00").WithCaptionGroup(lDocumentData).DependsOn(35).Build()
        ' The single join string chains two joins. T_WAREN_GR must come before T_ME because the
        ' T_ME condition refers to it. The chain starts from WARENKATALOG, which is joined by
        ' column 22, hence DependsOn(22).
        lBuilder.AddColumn(24, "T_ME.KURZ").WithLocStringIds({"344"}).WithCaptionGroup(lDocumentData).DependsOn(22).WithJoin("LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR LEFT JOIN T_ME ON T_ME.ID = T_WAREN_GR.ID_T_ME").Build()
        lBuilder.AddColumn(25, "BELEGE.KOSTEN").WithLocStringIds({"1696"}).WithCaptionGroup(lDocumentData).DependsOn(35).Build()
        lBuilder.AddColumn(26, "BELEGE.ERLOSE").WithLocStringIds({"1697"}).WithCaptionGroup(lDocumentData).DependsOn(35).Build()
        lBuilder.AddColumn(27, "T_KLR_KOSTENTRAEGER.LANG").WithLocStringIds({"1528"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = BELEGE.ID_T_KLR_KOSTENTRAEGER").Build()
        lBuilder.AddColumn(28, "T_KLR_TAETIGKEIT.LANG").WithLocStringIds({"1530"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = BELEGE.ID_T_KLR_TAETIGKEIT").Build()
        lBuilder.AddColumn(29, "T_KLR_KOSTENART.LANG").WithLocStringIds({"1527"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = BELEGE.ID_T_KLR_KOSTENART").Build()
        lBuilder.AddColumn(30, "T_KLR_ERLOSART.LANG").WithLocStringIds({"1525"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_ERLOSART ON T_KLR_ERLOSART.ID = BELEGE.ID_T_KLR_ERLOSART").Build()
        lBuilder.AddColumn(31, "T_KLR_PROJEKT.LANG").WithLocStringIds({"1550"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = BELEGE.ID_T_KLR_PROJEKT").Build()
        lBuilder.AddColumn(32, "T_KLR_ERLOESGRUPPE.LANG").WithLocStringIds({"1547"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_ERLOESGRUPPE ON T_KLR_ERLOESGRUPPE.ID = BELEGE.ID_T_KLR_ERLOESGRUPPE").Build()
        lBuilder.AddColumn(33, "T_KLR_BETRIEBSNR.LANG").WithLocStringIds({"1546"}).WithCaptionGroup(lDocumentData).DependsOn(35).WithJoin("LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = BELEGE.ID_T_KLR_BETRIEBSNR").Build()
        lBuilder.AddColumn(34, "BELEGE.UNZULASSIG").WithLocStringIds({"951"}).WithCaptionGroup(lDocumentData).DependsOn(35).Build()
        ' Has an empty expression and only carries the join from each head to its BELEGE rows. A
        ' head with several matching BELEGE rows appears once per match in any result that
        ' includes this join.
        lBuilder.AddColumn(35, "").WithJoin("LEFT JOIN BELEGE ON BELEGE.ID_BELEGE_KOPF = BELEGE_KOPF.ID").Build()
        
        
        ' Warenkatalog Bezeichnung 
        lBuilder.AddColumn(36, "WARENKATALOG.LANG").WithLocStringIds({"2273"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(22).Build()
        ' Reuses caption id 1694 of column 18, but reads the remark of the line rather than the
        ' head.
        lBuilder.AddColumn(37, "BELEGE.BEMERKUNG").WithLocStringIds({"1694"}).WithCaptionGroup(lDocumentData).DependsOn(35).Build()

        ' Joins für Kundenrechnung-Abfragen   
        lBuilder.AddColumn(38, "").DependsOn(35).WithJoin("LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = BELEGE.ID_RECH_WAREN").Build()
        ' The customer-invoice joins form a chain: 35 to 38 to 39 to 40 to 41. Each join refers to
        ' the table introduced by the one before. For example, selecting column 41 needs the joins
        ' of 40, 39, 38 and 35.
        lBuilder.AddColumn(39, "").DependsOn(38).WithJoin("LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF").Build()
        ' ADR is joined again under the alias RECH_ADR_KU, which keeps this join separate from the
        ' ADR join of column 12. Column 41 reuses this join through DependsOn(40).
        lBuilder.AddColumn(40, "RECH_ADR_KU.NUMMER").WithLocStringIds({"728", "73"}).WithCaptionGroup(lDocumentData).DependsOn(39).WithJoin("LEFT JOIN ADR RECH_ADR_KU ON RECH_ADR_KU.ID = RECH_KOPF.ID_ADR_KU").Build()
        lBuilder.AddColumn(41, "RECH_ADR_KU.KURZBEZEICHNUNG").WithLocStringIds({"728", "428"}).WithCaptionGroup(lDocumentData).DependsOn(40).Build()

        ' Auftrags Nummer
        lBuilder.AddColumn(50, "AUFTRAG_KOPF.NUMMER").WithLocStringIds({"1556"}).WithCaptionGroup(lDocumentData).DependsOn(20).Build()

        ' Kostenstelle Nummer
        lBuilder.AddColumn(51, "T_KLR_KOSTENTRAEGER.NUMMER").WithLocStringIds({"1528", "721"}).WithCaptionGroup(lDocumentData).DependsOn(27).Build()
        ' These number columns add no join of their own. Each reuses the lookup-table join of its
        ' name column, 27 to 33, through DependsOn. For example, column 52 relies on column 28 for
        ' T_KLR_TAETIGKEIT.
        lBuilder.AddColumn(52, "T_KLR_TAETIGKEIT.NUMMER").WithLocStringIds({"1530", "721"}).WithCaptionGroup(lDocumentData).DependsOn(28).Build()
        lBuilder.AddColumn(53, "T_KLR_KOSTENART.NUMMER").WithLocStringIds({"1527", "721"}).WithCaptionGroup(lDocumentData).DependsOn(29).Build()
        lBuilder.AddColumn(54, "T_KLR_ERLOSART.NUMMER").WithLocStringIds({"1525", "721"}).WithCaptionGroup(lDocumentData).DependsOn(30).Build()
        lBuilder.AddColumn(55, "T_KLR_PROJEKT.NUMMER").WithLocStringIds({"1550", "721"}).WithCaptionGroup(lDocumentData).DependsOn(31).Build()
        lBuilder.AddColumn(56, "T_KLR_ERLOESGRUPPE.NUMMER").WithLocStringIds({"1547", "721"}).WithCaptionGroup(lDocumentData).DependsOn(32).Build()
        lBuilder.AddColumn(57, "T_KLR_BETRIEBSNR.NUMMER").WithLocStringIds({"1546", "721"}).WithCaptionGroup(lDocumentData).DependsOn(33).Build()

        ' RechKopf Nummer
        lBuilder.AddColumn(60, "RECH_KOPF.NUMMER").WithLocStringIds({"1691"}).WithCaptionGroup(lDocumentData).DependsOn(39).Build()
        ' Columns 60 to 62 read RECH_KOPF, so they depend on column 39. Column 62 also joins
        ' T_KAT_ADRESS from RECH_KOPF.
        lBuilder.AddColumn(61, "RECH_KOPF.DATUM_RECH").WithLocStringIds({"1692"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lDocumentData).DependsOn(39).Build()
        lBuilder.AddColumn(62, "T_KAT_ADRESS.BEZEICHNUNG_RECH").WithLocStringIds({"1242"}).WithCaptionGroup(lDocumentData).DependsOn(39).WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS").Build()

        '----- Freie Felder -----
        lBuilder.AddColumn(70, "BELEGE_KOPF_FREE.FREITEXT1").WithLocStringIds({"4842"}).WithCaptionGroup(lBaseData).WithJoin("LEFT JOIN BELEGE_KOPF_FREE ON BELEGE_KOPF_FREE.ID_BELEGE_KOPF = BELEGE_KOPF.ID").Build()
        ' Column 70 owns the join to BELEGE_KOPF_FREE, and columns 71 to 84 depend on it for that
        ' table.
        lBuilder.AddColumn(71, "BELEGE_KOPF_FREE.FREITEXT2").WithLocStringIds({"4843"}).WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(72, "BELEGE_KOPF_FREE.FREITEXT3").WithLocStringIds({"4844"}).WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(73, "BELEGE_KOPF_FREE.FREINUM1").WithLocStringIds({"4851"}).WithFormat("0.00").WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(74, "BELEGE_KOPF_FREE.FREINUM2").WithLocStringIds({"4852"}).WithFormat("0.00").WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(75, "BELEGE_KOPF_FREE.FREINUM3").WithLocStringIds({"4853"}).WithFormat("0.00").WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(76, "BELEGE_KOPF_FREE.FREIDATUM1").WithLocStringIds({"4839"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(77, "BELEGE_KOPF_FREE.FREIDATUM2").WithLocStringIds({"4840"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(78, "BELEGE_KOPF_FREE.FREIDATUM3").WithLocStringIds({"4841"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(79, "BELEGE_KOPF_FREE.FREIBIT1").WithLocStringIds({"4848"}).WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(80, "BELEGE_KOPF_FREE.FREIBIT2").WithLocStringIds({"4849"}).WithCaptionGroup(lBaseData).DependsOn(70).Build()
        lBuilder.AddColumn(81, "BELEGE_KOPF_FREE.FREIBIT3").WithLocStringIds({"4850"}).WithCaptionGroup(lBaseData).DependsOn(70).Build()
        ' T_RELTABLE is joined three times, under the aliases T_RELTABLE1 to T_RELTABLE3, one per
        ' foreign key of BELEGE_KOPF_FREE. Without the aliases the three KURZ columns could not be
        ' told apart.
        lBuilder.AddColumn(82, "T_RELTABLE1.KURZ").WithLocStringIds({"4845"}).WithCaptionGroup(lBaseData).DependsOn(70).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = BELEGE_KOPF_FREE.ID_T_RELTABLE1").Build()
        lBuilder.AddColumn(83, "T_RELTABLE2.KURZ").WithLocStringIds({"4846"}).WithCaptionGroup(lBaseData).DependsOn(70).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = BELEGE_KOPF_FREE.ID_T_RELTABLE2").Build()
        lBuilder.AddColumn(84, "T_RELTABLE3.KURZ").WithLocStringIds({"4847"}).WithCaptionGroup(lBaseData).DependsOn(70).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = BELEGE_KOPF_FREE.ID_T_RELTABLE3").Build()
        ' BuildAs receives the module name, the table and the collected column dictionary, and
        ' passes them to the private constructor through the lambda.
        Return lBuilder.BuildAs(Of C_Gen_Beleg)(Function(name, table, cols) New C_Gen_Beleg(name, table, cols))

    End Function


    ''' <summary>
    ''' Lays out the preview in three sections. The two field sections use head-level columns only.
    ''' pNodeTag is not used, so the layout is the same for every node.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As PreviewConfig
        Dim lConfig As New PreviewConfig With {
        .ModuleType = ModuleType
    }
        lConfig.Sections.Add(
            New PreviewSection With {
                .SectionType = PreviewSectionType.Field,
                .Title = "Kopfdaten$",
                .TitleLocId = 1679,
                .ColumnIds = New List(Of Integer) From {2, 10, 14, 11, 12, 13, 15, 16, 17}
            })
        lConfig.Sections.Add(
            New PreviewSection With {
                .SectionType = PreviewSectionType.Field,
                .Title = "Bemerkung$",
                .TitleLocId = 1694,
                .ColumnIds = New List(Of Integer) From {18}
            })
        ' The table section lists line-level values. Column 50 depends on column 20, which depends
        ' on column 35, and column 24 depends on 22, which depends on 35. So this section relies
        ' on the BELEGE join.
        lConfig.Sections.Add(
            New PreviewSection With {
                .SectionType = PreviewSectionType.Table,
                .Title = "Belgedaten$",
                .TitleLocId = 1682,
                .ColumnIds = New List(Of Integer) From {50, 21, 23, 24, 25, 26}
            })
        ' Returns the configuration with its sections in the order they were added.
        Return lConfig
    End Function

End Class
