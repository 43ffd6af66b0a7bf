''' <summary>
''' Describes a reportable data set rooted at the ANGEBOT_KOPF table. CreateGenerator registers
''' numbered columns, each pairing a SQL expression with an optional JOIN, display format, caption
''' group, aggregate and visibility rule, then hands the collected dictionary to the private
''' constructor through BuildAs. Columns reach other tables through DependsOn chains, where a column
''' points to the id whose JOIN introduces the table or alias its expression uses. GetMainFromWhere
''' supplies FROM and WHERE text for a node tag and an ACL id. GetDefaultColumnIds and
''' GetPreviewConfig select columns purely by these ids, so renumbering a column in CreateGenerator
''' has to be mirrored in both lists and in GetMainFromWhere.
''' </summary>
Public Class C_Gen_Angebot
    Inherits GenModule

    ''' <summary>
    ''' Private, so instances come only from CreateGenerator, whose BuildAs lambda is the one
    ''' caller. The module type, base table and the column dictionary keyed by column id are
    ''' forwarded unchanged to GenModule.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' Returns the same eight column ids for every node tag, since pNodeTag is not read. A fresh
    ''' list is built on each call, so a caller that changes the returned list does not affect later
    ''' calls. Every id in it must match a column registered in CreateGenerator; 21 and 47 read
    ''' lookup tables and therefore also rely on the joins of columns 20 and 46.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {
            2, 14, 44, 45, 47, 21, 22, 25
        }
    End Function

    ''' <summary>
    ''' Builds the FROM and WHERE fragments and returns them as a tuple. The characters from
    ''' position 11 of the node tag onward choose the branch: an empty remainder gives only the ACL
    ''' restriction, while any other remainder is compared against T_KAT_ADRESS.TYP. pId_ACL is
    ''' handed to a C_SqlDataSource helper in both branches.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim sFrom As String = GetFromSQL(0, BaseTable)
        Dim sWhere As String = ""
        ' Mid is 1-based and returns an empty string when the start lies past the end. A tag of
        ' ten characters followed by HOLZ yields HOLZ and takes the Else branch, while a tag of
        ' exactly ten characters or fewer yields "" and takes this branch.
        If Mid(pNodeTag, 11) = "" Then
            sFrom = GetFromSQL(0, "")
            ' With no other condition, the ACL text from GetWhereACL is the whole WHERE clause
            ' here. The Else branch uses GetWhereACLAdd instead, because its result is
            ' concatenated directly after the TYP condition, so the two helpers are not
            ' interchangeable.
            sWhere = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Else
            ' 26 is the id of the column below whose LEFT JOIN brings in T_KAT_ADRESS on
            ' ANGEBOT_KOPF.ID_T_KAT_ADRESS. The WHERE clause on the next line refers to that
            ' table, so a new id for that column must also be used here.
            sFrom = GetFromSQL(26, "")
            ' Doubling each single quote keeps the suffix inside the SQL string literal: the
            ' suffix O'NEIL produces T_KAT_ADRESS.TYP = 'O''NEIL'. The ACL fragment is appended
            ' with no separator added by this code.
            sWhere = "T_KAT_ADRESS.TYP = '" & Replace(Mid(pNodeTag, 11), "'", "''") & "'" & C_SqlDataSource.GetWhereACLAdd(BaseTable, pId_ACL)
        End If

        Return (sFrom, sWhere)
    End Function

    ''' <summary>
    ''' Registers every column of the module and returns the finished generator. Each AddColumn call
    ''' starts a fluent chain that ends in Build. The first argument is the id used by DependsOn,
    ''' GetDefaultColumnIds, GetPreviewConfig and GetMainFromWhere. Ids are loosely grouped by
    ''' range: 1–56 and 405 for the head, 100–126 and 406–421 for item lines, 200–280 for linked HAB
    ''' records, 400–402 for deductions and 403–404 for tax. The caption group is set separately on
    ''' each column, so the id range does not decide it.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_Angebot

        ' The second argument becomes the base table. Every JOIN below chains back to an
        ' ANGEBOT_KOPF column, either directly or through another column's join.
        Dim Builder = New ModuleBuilder("ANGEBOT", "ANGEBOT_KOPF")

        ' The six caption groups are created from string ids and attached per column. grp_hab
        ' covers the columns built on HAB_KOPF, HAB_KOPF_DEF, T_HABART and T_OBJEKT. grp_Fah_Auf
        ' covers the columns read from HAB itself and its lookups.
        Dim grp_head = StringsColumn.Group("2372")
        Dim grp_waren = StringsColumn.Group("2376")
        Dim grp_abschlag = StringsColumn.Group("2380")
        Dim grp_mwst = StringsColumn.Group("2388")
        Dim grp_hab = StringsColumn.Group("2296")
        Dim grp_Fah_Auf = StringsColumn.Group("2301")

        '===========================================================
        Builder.AddColumn(1, "ANGEBOT_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(2, "ANGEBOT_KOPF.NUMMER").WithLocStringIds({"1920"}).WithCaptionGroup(grp_head).Build()
        ' Column 3 has no expression of its own; it exists only to carry the join to
        ' ANGEBOT_KOPF_FREE, which columns 30–41 and 54–56 reach through DependsOn(3). Because
        ' this is an INNER JOIN rather than a LEFT JOIN, offer heads without an ANGEBOT_KOPF_FREE
        ' row drop out whenever this join is part of the query.
        Builder.AddColumn(3, "").WithJoin("INNER JOIN ANGEBOT_KOPF_FREE ON ANGEBOT_KOPF_FREE.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID").Build()
        ' ACL is joined under its own name, and column 5 reads it through DependsOn(4). The HAB
        ' section joins the same table again under the alias HAB_KOPF_ACL so that the two joins do
        ' not collide.
        Builder.AddColumn(4, "ACL.KURZ").WithLocStringIds({"90"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN ACL ON ACL.ID = ANGEBOT_KOPF.ID_ACL").Build()
        Builder.AddColumn(5, "ACL.LANG").WithLocStringIds({"947"}).WithCaptionGroup(grp_head).DependsOn(4).Build()
        ' USERS is joined three more times in the head under the aliases USERS_AND, USERS_GESPERRT
        ' and USERS_FREIGABE, one for each user key on ANGEBOT_KOPF. Every alias must stay unique
        ' across all the joins that can be combined in one query.
        Builder.AddColumn(6, "USERS.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN USERS ON USERS.ID = ANGEBOT_KOPF.ID_USERS").Build()
        ' The format dd.MM.yyyy shows a two-digit day and month and a four-digit year, separated
        ' by dots.
        Builder.AddColumn(7, "ANGEBOT_KOPF.DATUM").WithLocStringIds({"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(8, "USERS_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ANGEBOT_KOPF.ID_USERS_ANDERUNG").Build()
        Builder.AddColumn(9, "ANGEBOT_KOPF.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(10, "ANGEBOT_KOPF.DATUM_GESPERRT").WithLocStringIds({"1897"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(11, "USERS_GESPERRT.KURZ").WithLocStringIds({"1896"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = ANGEBOT_KOPF.ID_USERS_GESPERRT").Build()
        Builder.AddColumn(12, "ANGEBOT_KOPF.DATUM_FREIGABE").WithLocStringIds({"1895"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(13, "USERS_FREIGABE.KURZ").WithLocStringIds({"1894"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = ANGEBOT_KOPF.ID_USERS_FREIGABE").Build()
        Builder.AddColumn(14, "ANGEBOT_KOPF.DATUM_RECH").WithLocStringIds({"1919"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(15, "ANGEBOT_KOPF.DATUM_NETTO").WithLocStringIds({"1917"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(16, "ANGEBOT_KOPF.DATUM_LIEFER").WithLocStringIds({"1916"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(17, "ANGEBOT_KOPF.DATUM_SKONTO1").WithLocStringIds({"1893"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        ' RECH_KOPF is joined on its ID_ANGEBOT_KOPF_AUS back-reference, so an offer head matched
        ' by two RECH_KOPF rows appears twice when this column is selected.
        Builder.AddColumn(18, "RECH_KOPF.NUMMER").WithLocStringIds({"1691"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ANGEBOT_KOPF_AUS = ANGEBOT_KOPF.ID").Build()

        ' Columns 20 and 21 form a pair: 20 carries the join, and 21 reads T_RECHNUNGSART.LANG
        ' only through DependsOn(20). The same pattern recurs for 46/47 and throughout the HAB
        ' section's KURZ/LANG lookups.
        Builder.AddColumn(20, "T_RECHNUNGSART.NUMMER").WithLocStringIds({"1890"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = ANGEBOT_KOPF.ID_T_RECHNUNGSART").Build()
        Builder.AddColumn(21, "T_RECHNUNGSART.LANG").WithLocStringIds({"1918"}).WithCaptionGroup(grp_head).DependsOn(20).Build()
        ' ADR is joined on ID_ADR_KU. The HAB section joins ADR again under the alias
        ' HAB_KOPF_DEF_ADR through a different key.
        Builder.AddColumn(22, "ADR.KURZBEZEICHNUNG").WithLocStringIds({"1911"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN ADR ON ADR.ID = ANGEBOT_KOPF.ID_ADR_KU").Build()
        Builder.AddColumn(23, "ANGEBOT_KOPF.BEMERKUNG_INTERN").WithLocStringIds({"1912"}).WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(24, "ANGEBOT_KOPF.BEMERKUNG_EXTERN").WithLocStringIds({"1913"}).WithCaptionGroup(grp_head).Build()
        ' 0.00 always shows two decimals, so 12.5 displays as 12.50, using the current culture's
        ' decimal separator.
        Builder.AddColumn(25, "ANGEBOT_KOPF.NETTOPREIS_ABSCHLAG").WithLocStringIds({"1915"}).WithFormat("0.00").WithCaptionGroup(grp_head).Build()
        ' This is the join that GetMainFromWhere names by id 26 when filtering on
        ' T_KAT_ADRESS.TYP. The column itself displays LANG, while the filter compares TYP.
        Builder.AddColumn(26, "T_KAT_ADRESS.LANG").WithLocStringIds({"3718"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ANGEBOT_KOPF.ID_T_KAT_ADRESS").Build()

        Builder.AddColumn(27, "ANGEBOT_KOPF.DATUM_SKONTO2").WithLocStringIds({"1892"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(28, "ANGEBOT_KOPF.DATUM_LEISTBRING").WithLocStringIds({"1910"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()

        ' Each ANGEBOT_KOPF_FREE column depends on column 3, because its expression names that
        ' table and needs the join to bind.
        Builder.AddColumn(30, "ANGEBOT_KOPF_FREE.FREIDATUM1").WithLocStringIds({"1909"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(31, "ANGEBOT_KOPF_FREE.FREIDATUM2").WithLocStringIds({"1908"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(32, "ANGEBOT_KOPF_FREE.FREIDATUM3").WithLocStringIds({"1907"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(33, "ANGEBOT_KOPF_FREE.FREITEXT1").WithLocStringIds({"1906"}).WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(34, "ANGEBOT_KOPF_FREE.FREITEXT2").WithLocStringIds({"1905"}).WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(35, "ANGEBOT_KOPF_FREE.FREITEXT3").WithLocStringIds({"1904"}).WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(36, "ANGEBOT_KOPF_FREE.FREINUM1").WithLocStringIds({"1903"}).WithFormat("0.00").WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(37, "ANGEBOT_KOPF_FREE.FREINUM2").WithLocStringIds({"1902"}).WithFormat("0.00").WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(38, "ANGEBOT_KOPF_FREE.FREINUM3").WithLocStringIds({"1901"}).WithFormat("0.00").WithCaptionGroup(grp_head).DependsOn(3).Build()
        ' T_RELTABLE is joined three times under the aliases T_RELTABLE1 to 3, one for each
        ' foreign key on ANGEBOT_KOPF_FREE. Because this join itself refers to ANGEBOT_KOPF_FREE,
        ' the column needs both its own join and that of column 3.
        Builder.AddColumn(39, "T_RELTABLE1.KURZ").WithLocStringIds({"1900"}).WithCaptionGroup(grp_head).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ANGEBOT_KOPF_FREE.ID_T_RELTABLE1").Build()
        Builder.AddColumn(40, "T_RELTABLE2.KURZ").WithLocStringIds({"1899"}).WithCaptionGroup(grp_head).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ANGEBOT_KOPF_FREE.ID_T_RELTABLE2").Build()
        Builder.AddColumn(41, "T_RELTABLE3.KURZ").WithLocStringIds({"1898"}).WithCaptionGroup(grp_head).DependsOn(3).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ANGEBOT_KOPF_FREE.ID_T_RELTABLE3").Build()

        ' MONTH and YEAR are SQL Server functions and return integers, 1–12 for the month. A null
        ' DATUM_RECH gives null in both columns.
        Builder.AddColumn(42, "MONTH(ANGEBOT_KOPF.DATUM_RECH)").WithLocStringIds({"1887"}).WithFormat("0").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(43, "YEAR(ANGEBOT_KOPF.DATUM_RECH)").WithLocStringIds({"1886"}).WithFormat("0x").WithCaptionGroup(grp_head).Build()

        Builder.AddColumn(44, "ANGEBOT_KOPF.DATUM_VON").WithLocStringIds({"1921"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()
        Builder.AddColumn(45, "ANGEBOT_KOPF.DATUM_BIS").WithLocStringIds({"1922"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_head).Build()

        ' Same join/lookup pairing as 20/21: 47 depends on this column for the T_ANGEBOTSTATUS
        ' join.
        Builder.AddColumn(46, "T_ANGEBOTSTATUS.NUMMER").WithLocStringIds({"1932"}).WithCaptionGroup(grp_head).WithJoin("LEFT JOIN T_ANGEBOTSTATUS ON T_ANGEBOTSTATUS.ID = ANGEBOT_KOPF.ID_T_ANGEBOTSTATUS").Build()
        Builder.AddColumn(47, "T_ANGEBOTSTATUS.LANG").WithLocStringIds({"1923"}).WithCaptionGroup(grp_head).DependsOn(46).Build()

        ' Columns 48–53 read further fields of the aliases introduced by 39–41, so they depend on
        ' those columns rather than on 3 directly. The chain 48 → 39 → 3 brings in both joins.
        ' Each passes two string ids, and the first is shared with the column it extends.
        Builder.AddColumn(48, "T_RELTABLE1.LANG").WithLocStringIds({"1900", "1071"}).WithCaptionGroup(grp_head).DependsOn(39).Build()
        Builder.AddColumn(49, "T_RELTABLE2.LANG").WithLocStringIds({"1899", "1071"}).WithCaptionGroup(grp_head).DependsOn(40).Build()
        Builder.AddColumn(50, "T_RELTABLE3.LANG").WithLocStringIds({"1898", "1071"}).WithCaptionGroup(grp_head).DependsOn(41).Build()

        Builder.AddColumn(51, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds({"1900", "2768"}).WithCaptionGroup(grp_head).DependsOn(39).Build()
        Builder.AddColumn(52, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds({"1899", "2768"}).WithCaptionGroup(grp_head).DependsOn(40).Build()
        Builder.AddColumn(53, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds({"1898", "2768"}).WithCaptionGroup(grp_head).DependsOn(41).Build()

        ' These three free fields have no format set, unlike the numeric and date free fields
        ' above.
        Builder.AddColumn(54, "ANGEBOT_KOPF_FREE.FREICHECK1").WithLocStringIds({"2811"}).WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(55, "ANGEBOT_KOPF_FREE.FREICHECK2").WithLocStringIds({"2812"}).WithCaptionGroup(grp_head).DependsOn(3).Build()
        Builder.AddColumn(56, "ANGEBOT_KOPF_FREE.FREICHECK3").WithLocStringIds({"2813"}).WithCaptionGroup(grp_head).DependsOn(3).Build()

        ' Id 405 sits among the item-line numbers, but it reads ANGEBOT_KOPF directly, needs no
        ' join and is captioned in grp_head.
        Builder.AddColumn(405, "ANGEBOT_KOPF.BRUTTOPREIS").WithLocStringIds({"1885"}).WithFormat("0.00").WithCaptionGroup(grp_head).Build()

        '===========================================================


        'Waren
        '-----
        Builder.AddColumn(100, "").WithJoin("LEFT JOIN ANGEBOT_WAREN ON ANGEBOT_WAREN.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID").Build()
        ' Column 100 above only joins ANGEBOT_WAREN, and every item column depends on it directly
        ' or through a chain. Because it is a one-to-many LEFT JOIN, selecting any item column
        ' yields one row per item line, repeating the head fields. Heads without items are kept
        ' once, with nulls.
        Builder.AddColumn(101, "ANGEBOT_WAREN.NUMMER").WithLocStringIds({"680"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(102, "ANGEBOT_WAREN.KURZ").WithLocStringIds({"695"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(103, "ANGEBOT_WAREN.LANG").WithLocStringIds({"682"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(104, "ANGEBOT_WAREN.BEZEICHNUNG").WithLocStringIds({"683"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(105, "ANGEBOT_WAREN.BEMERKUNG").WithLocStringIds({"684"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        ' Converts the stored unit price to a net price. When ANGEBOT_KOPF.IST_NETTO is 1 the
        ' divisor is 1; otherwise it is 1 plus the T_MWST rate over 100, with a missing rate
        ' counted as 0. Example: PREIS_EINH 119.00 with PROZENT 19.00 gives 119.00 / 1.19 =
        ' 100.00, while with IST_NETTO 1 it stays 119.00. The result is rounded to two places and
        ' cast to numeric(14,2). This column owns the T_MWST join that 114, 124 and 126 reach
        ' through DependsOn(106).
        Builder.AddColumn(106, "CAST(ROUND(ANGEBOT_WAREN.PREIS_EINH/(CASE WHEN ANGEBOT_KOPF.IST_NETTO=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))").WithLocStringIds({"685"}).WithFormat("#,##0.00").WithCaptionGroup(grp_waren).DependsOn(100).WithJoin("LEFT JOIN T_MWST ON T_MWST.ID = ANGEBOT_WAREN.ID_T_MWST").Build()
        ' SUM marks the column for aggregation. #,##0.00 adds digit grouping, so 1234.5 shows as
        ' 1,234.50 under a culture using those separators.
        Builder.AddColumn(107, "ANGEBOT_WAREN.MENGE").WithLocStringIds({"575"}).WithFormat("#,##0.00").WithAggregate("SUM").WithCaptionGroup(grp_waren).DependsOn(100).Build()

        ' WARENKATALOG is joined through ID_WARENKATALOG_NUR_INFO and captioned in the shared
        ' C_Gen_Groups.GrUni_Warenkatalog group rather than grp_waren. Columns 109 and 116 hang
        ' off this join.
        Builder.AddColumn(108, "WARENKATALOG.NUMMER").WithLocStringIds({"735", "721"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(100).WithJoin("LEFT JOIN WARENKATALOG ON ANGEBOT_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID").Build()
        Builder.AddColumn(109, "WARENKATALOG.LANG").WithLocStringIds({"735"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()

        Builder.AddColumn(110, "T_WAREN_GR.NUMMER").WithLocStringIds({"681", "721"}).WithCaptionGroup(grp_waren).DependsOn(100).WithJoin("LEFT JOIN T_WAREN_GR ON ANGEBOT_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID").Build()
        Builder.AddColumn(111, "T_WAREN_GR.LANG").WithLocStringIds({"681"}).WithCaptionGroup(grp_waren).DependsOn(110).Build()
        ' T_ME is aliased WAREN_T_ME to keep it apart from the HAB_T_ME join of the same table in
        ' the HAB section. Column 113 reads it through DependsOn(112).
        Builder.AddColumn(112, "WAREN_T_ME.KURZ").WithLocStringIds({"723", "720"}).WithCaptionGroup(grp_waren).DependsOn(100).WithJoin("LEFT JOIN T_ME WAREN_T_ME ON ANGEBOT_WAREN.ID_T_ME = WAREN_T_ME.ID").Build()

        Builder.AddColumn(113, "WAREN_T_ME.LANG").WithLocStringIds({"723"}).WithCaptionGroup(grp_waren).DependsOn(112).Build()
        ' Line amount after discount. It repeats column 106's expression instead of referring to
        ' it, so a change to the net-price formula has to be made in 106, 114 and 126 alike.
        ' Trace: net unit 100.00 × MENGE 3 rounds to 300.00; with RABATT 10.0 this is multiplied
        ' by 1 − 10.0/100 = 0.9, giving 270.00. A null RABATT counts as 0 and leaves 300.00.
        Builder.AddColumn(114, "ROUND(ROUND(CAST(ROUND(ANGEBOT_WAREN.PREIS_EINH/(CASE WHEN ANGEBOT_KOPF.IST_NETTO=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))*ANGEBOT_WAREN.MENGE,2)*(1-ISNULL(ANGEBOT_WAREN.RABATT,0)/100),2)").WithLocStringIds({"734"}).WithFormat("#,##0.00").WithAggregate("SUM").WithCaptionGroup(grp_waren).DependsOn(106).Build()
        Builder.AddColumn(115, "ANGEBOT_WAREN.BESCHREIBUNG").WithLocStringIds({"3801"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        ' Has no captions and no caption group. It only exposes WARENKATALOG.KOMMASTELLEN through
        ' column 108's join, formatted as a whole number.
        Builder.AddColumn(116, "WARENKATALOG.KOMMASTELLEN").WithFormat("0").DependsOn(108).Build()


        ' Reads T_MWST through column 106's join, so it needs no join of its own.
        Builder.AddColumn(124, "T_MWST.KURZ").WithLocStringIds({"726"}).WithCaptionGroup(grp_waren).DependsOn(106).Build()
        Builder.AddColumn(125, "ANGEBOT_WAREN.RABATT").WithLocStringIds({"757"}).WithFormat("0.0").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        ' Line amount before discount: the same net unit price times MENGE, rounded to two places.
        ' For example, 100.00 × 3 = 300.00, and the difference from column 114 for the same row is
        ' the discount.
        Builder.AddColumn(126, "ROUND(CAST(ROUND(ANGEBOT_WAREN.PREIS_EINH/(CASE WHEN ANGEBOT_KOPF.IST_NETTO=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))*ANGEBOT_WAREN.MENGE,2)").WithLocStringIds({"1821"}).WithFormat("#,##0.00").WithAggregate("SUM").WithCaptionGroup(grp_waren).DependsOn(106).Build()

        ' The item free fields, flags and weights down to 421 depend only on column 100 and read
        ' ANGEBOT_WAREN directly.
        Builder.AddColumn(406, "ANGEBOT_WAREN.FREIDATUM1").WithLocStringIds({"759"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(407, "ANGEBOT_WAREN.FREIDATUM2").WithLocStringIds({"760"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(408, "ANGEBOT_WAREN.FREITEXT1").WithLocStringIds({"686"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(409, "ANGEBOT_WAREN.FREITEXT2").WithLocStringIds({"687"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(410, "ANGEBOT_WAREN.FREITEXT3").WithLocStringIds({"688"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(411, "ANGEBOT_WAREN.FREITEXT4").WithLocStringIds({"689"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(412, "ANGEBOT_WAREN.FREITEXT5").WithLocStringIds({"690"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(413, "ANGEBOT_WAREN.FREINUM1").WithLocStringIds({"691"}).WithFormat("0.00").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(414, "ANGEBOT_WAREN.FREINUM2").WithLocStringIds({"692"}).WithFormat("0.00").WithCaptionGroup(grp_waren).DependsOn(100).Build()

        Builder.AddColumn(415, "ANGEBOT_WAREN.FREIBIT1").WithLocStringIds({"1817"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(416, "ANGEBOT_WAREN.FREIBIT2").WithLocStringIds({"1818"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(417, "ANGEBOT_WAREN.FREIBIT3").WithLocStringIds({"1819"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(418, "ANGEBOT_WAREN.FREIBIT4").WithLocStringIds({"1820"}).WithCaptionGroup(grp_waren).DependsOn(100).Build()

        ' The three weight columns show four decimals and are marked for SUM aggregation.
        Builder.AddColumn(419, "ANGEBOT_WAREN.GEWICHT_BRUTTO").WithLocStringIds({"2682"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(420, "ANGEBOT_WAREN.GEWICHT_TARA").WithLocStringIds({"2683"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        Builder.AddColumn(421, "ANGEBOT_WAREN.GEWICHT_NETTO").WithLocStringIds({"2684"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(grp_waren).DependsOn(100).Build()
        '-----

        'HAB
        '----
        Builder.AddColumn(200, "").WithJoin("LEFT JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID").Build()
        ' Depends on 240, declared further down, because this join refers to the HAB alias that
        ' column 240's join introduces. The HAB chain runs 200 (ANGEBOT_HOLZ_HAB) → 240 (HAB) →
        ' 201 (HAB_KOPF) → 202 (HAB_KOPF_DEF), and each HAB column names the link it reads from.
        Builder.AddColumn(201, "").DependsOn(240).WithJoin("LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF").Build()
        ' Like 200 and 201, this column carries only a join, adding HAB_KOPF_DEF for columns
        ' 206–207, 214–223, 232–234 and their dependants.
        Builder.AddColumn(202, "").DependsOn(201).WithJoin("LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID").Build()
        ' The lambda receives the node tag and hides the column when the tag is exactly
        ' ANGEBOTFADOC. Every captioned column from here through 404 uses the same test. ACL is
        ' aliased HAB_KOPF_ACL to avoid clashing with the head's ACL join.
        Builder.AddColumn(203, "HAB_KOPF_ACL.LANG").WithLocStringIds({"90"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).WithJoin("LEFT JOIN ACL HAB_KOPF_ACL ON HAB_KOPF_ACL.ID = HAB_KOPF.ID_ACL").Build()
        Builder.AddColumn(205, "HAB_KOPF.DATUM").WithLocStringIds({"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()
        Builder.AddColumn(206, "HAB_KOPF_DEF.DATUM_FREIGABE").WithLocStringIds({"436"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).Build()
        Builder.AddColumn(207, "HAB_KOPF_DEF.DATUM_GESPERRT").WithLocStringIds({"438"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).Build()

        ' T_HABART is joined from HAB rather than HAB_KOPF, so this column depends on 240 even
        ' though it is captioned in grp_hab.
        Builder.AddColumn(209, "T_HABART.LANG").WithLocStringIds({"442"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART").Build()
        Builder.AddColumn(210, "HAB_KOPF.NAME").WithLocStringIds({"432"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()
        Builder.AddColumn(211, "HAB_KOPF.DATUM_DU").WithLocStringIds({"433"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()
        Builder.AddColumn(212, "HAB_KOPF.DATUM_HAB").WithLocStringIds({"434"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()
        ' Column 235 later reads T_FWJ.KURZ through this join.
        Builder.AddColumn(213, "T_FWJ.LANG").WithLocStringIds({"446"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).WithJoin("LEFT JOIN T_FWJ ON T_FWJ.ID = HAB_KOPF.ID_T_FWJ").Build()
        Builder.AddColumn(214, "HAB_KOPF_DEF_ADR.KURZBEZEICHNUNG").WithLocStringIds({"519"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN ADR HAB_KOPF_DEF_ADR ON HAB_KOPF_DEF_ADR.ID = HAB_KOPF_DEF.ID_ADR_WB").Build()

        Builder.AddColumn(215, "T_ZUGANGSART.LANG").WithLocStringIds({"450"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_ZUGANGSART ON T_ZUGANGSART.ID = HAB_KOPF_DEF.ID_T_ZUGANGSART").Build()
        ' T_LIEFERART is joined twice, under the _VK and _EK aliases, one for each key on
        ' HAB_KOPF_DEF. Both aliases can appear in the same query.
        Builder.AddColumn(216, "T_LIEFERART_VK.LANG").WithLocStringIds({"454"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_VK").Build()
        Builder.AddColumn(217, "T_LIEFERART_EK.LANG").WithLocStringIds({"458"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_EK").Build()
        Builder.AddColumn(218, "T_EINSCHLAGSART.LANG").WithLocStringIds({"462"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_KOPF_DEF.ID_T_EINSCHLAGSART").Build()
        Builder.AddColumn(219, "T_RUECKEART.LANG").WithLocStringIds({"466"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_KOPF_DEF.ID_T_RUECKEART").Build()
        Builder.AddColumn(220, "T_ABFUHR.LANG").WithLocStringIds({"470"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_KOPF_DEF.ID_T_ABFUHR").Build()
        Builder.AddColumn(221, "HAB_KOPF_DEF.LAGERORT").WithLocStringIds({"521"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).Build()
        Builder.AddColumn(222, "T_PROJEKT.LANG").WithLocStringIds({"474"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_PROJEKT ON T_PROJEKT.ID = HAB_KOPF_DEF.ID_T_PROJEKT").Build()
        Builder.AddColumn(223, "T_OBJEKT.LANG").WithLocStringIds({"478"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN T_OBJEKT ON T_OBJEKT.ID = HAB_KOPF_DEF.ID_T_OBJEKT").Build()

        Builder.AddColumn(224, "").Build()
        Builder.AddColumn(225, "").Build()

        ' The derived table counts HAB_LOS_KOPF rows per ID_HAB_KOPF before joining, so each
        ' HAB_KOPF matches at most one row and the join does not multiply result rows. A HAB_KOPF
        ' without any HAB_LOS_KOPF rows gets null rather than 0.
        Builder.AddColumn(226, "HAB_LOS_KOPF_CNT.COUNT_ID").WithLocStringIds({"590"}).WithFormat("0").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).WithJoin("LEFT JOIN (Select HAB_LOS_KOPF.ID_HAB_KOPF, COUNT(HAB_LOS_KOPF.ID) As COUNT_ID FROM HAB_LOS_KOPF GROUP BY HAB_LOS_KOPF.ID_HAB_KOPF) As HAB_LOS_KOPF_CNT ON HAB_LOS_KOPF_CNT.ID_HAB_KOPF = HAB_KOPF.ID").Build()

        ' CONVERT turns the GUID into text, which fits in NVARCHAR(50).
        Builder.AddColumn(227, "CONVERT(NVARCHAR(50),HAB_KOPF.GUID)").WithLocStringIds({"430"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()
        Builder.AddColumn(228, "HAB_KOPF.BEMERKUNG_INTERN").WithLocStringIds({"435"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()

        ' Further USERS aliases here and below (HAB_KOPF_USERS, _AND, USERS_FREIG, USERS_GESP,
        ' USERS_HAB) keep each user key's join separate from those of the head section.
        Builder.AddColumn(229, "HAB_KOPF_USERS.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).WithJoin("LEFT JOIN USERS HAB_KOPF_USERS ON HAB_KOPF_USERS.ID = HAB_KOPF.ID_USERS").Build()
        Builder.AddColumn(230, "HAB_KOPF_USERS_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).WithJoin("LEFT JOIN USERS HAB_KOPF_USERS_AND ON HAB_KOPF_USERS_AND.ID = HAB_KOPF.ID_USERS_ANDERUNG").Build()
        Builder.AddColumn(231, "HAB_KOPF.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(201).Build()
        Builder.AddColumn(232, "USERS_FREIG.KURZ").WithLocStringIds({"437"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_KOPF_DEF.ID_USERS_FREIGABE").Build()
        Builder.AddColumn(233, "USERS_GESP.KURZ").WithLocStringIds({"439"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).WithJoin("LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_KOPF_DEF.ID_USERS_GESPERRT").Build()

        Builder.AddColumn(234, "HAB_KOPF_DEF.BEMERKUNG").WithLocStringIds({"2255"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(202).Build()

        ' Columns 235–239 add the KURZ field of lookups already joined by 213, 215, 218, 220 and
        ' 222, so they depend on those columns and bring no join of their own.
        Builder.AddColumn(235, "T_FWJ.KURZ").WithLocStringIds({"331"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(213).Build()
        Builder.AddColumn(236, "T_ZUGANGSART.KURZ").WithLocStringIds({"447"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(215).Build()
        Builder.AddColumn(237, "T_EINSCHLAGSART.KURZ").WithLocStringIds({"459"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(218).Build()
        Builder.AddColumn(238, "T_ABFUHR.KURZ").WithLocStringIds({"467"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(220).Build()
        Builder.AddColumn(239, "T_PROJEKT.KURZ").WithLocStringIds({"471"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(222).Build()

        '-----------------------------------------------------------------------------------------------------------------------------------
        Builder.AddColumn(240, "HAB.NUMMER").WithLocStringIds({"568"}).WithFormat("0").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(200).WithJoin("LEFT JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB").Build()
        ' Column 240 above joins HAB through column 200's link table and anchors every grp_Fah_Auf
        ' column as well as 201 and 209. The result has one row for each matching link row.
        Builder.AddColumn(245, "USERS_HAB.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN USERS USERS_HAB ON USERS_HAB.ID = HAB.ID_USERS").Build()
        Builder.AddColumn(246, "USERS_AND_HAB.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN USERS USERS_AND_HAB ON USERS_AND_HAB.ID = HAB.ID_USERS_ANDERUNG").Build()
        Builder.AddColumn(247, "HAB.DATUM").WithLocStringIds({"62"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(248, "HAB.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        ' HAB_LOS_KOPF is joined here by HAB.ID_LOS_KOPF under its own name, separate from the
        ' counting derived table of column 226, which uses the alias HAB_LOS_KOPF_CNT.
        Builder.AddColumn(249, "HAB_LOS_KOPF.LOSNR").WithLocStringIds({"542"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF").Build()
        Builder.AddColumn(250, "T_ERFASSUNGSART.KURZ").WithLocStringIds({"485"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART").Build()
        Builder.AddColumn(251, "T_ERFASSUNGSART.LANG").WithLocStringIds({"486"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(250).Build()
        Builder.AddColumn(252, "T_KLST.KURZ").WithLocStringIds({"505"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST").Build()
        Builder.AddColumn(253, "T_KLST.LANG").WithLocStringIds({"506"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(252).Build()
        Builder.AddColumn(254, "T_FARBE.KURZ").WithLocStringIds({"509"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_FARBE ON T_FARBE.ID = HAB.ID_T_FARBE").Build()
        Builder.AddColumn(255, "T_FARBE.LANG").WithLocStringIds({"510"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(254).Build()
        Builder.AddColumn(256, "POLTER.NUMMER").WithLocStringIds({"563"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER").Build()
        Builder.AddColumn(257, "T_HOLZART.KURZ").WithLocStringIds({"489"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART").Build()
        Builder.AddColumn(258, "T_HOLZART.LANG").WithLocStringIds({"490"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(257).Build()
        Builder.AddColumn(259, "T_HOLZSORTE.KURZ").WithLocStringIds({"491"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE").Build()
        Builder.AddColumn(260, "T_GKL.KURZ").WithLocStringIds({"497"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL").Build()
        Builder.AddColumn(261, "T_GKL.LANG").WithLocStringIds({"498"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(260).Build()
        Builder.AddColumn(262, "T_STKL.KURZ").WithLocStringIds({"501"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL").Build()
        Builder.AddColumn(263, "T_STKL.LANG").WithLocStringIds({"502"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(262).Build()
        ' The format comes from C_Gen_Comm.GetLangeFormat at the moment CreateGenerator runs,
        ' rather than being written here.
        Builder.AddColumn(264, "HAB.LAENGE").WithLocStringIds({"571"}).WithFormat(C_Gen_Comm.GetLangeFormat()).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(265, "HAB.DM").WithLocStringIds({"572"}).WithFormat("0").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        ' Pieces, quantity and volume (266, 267, 271) are marked for SUM aggregation, while the
        ' conversion factor and bark values are not.
        Builder.AddColumn(266, "HAB.STK").WithLocStringIds({"573"}).WithFormat("0").WithAggregate("SUM").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(267, "HAB.MENGE").WithLocStringIds({"575"}).WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(268, "HAB_T_ME.KURZ").WithLocStringIds({"513"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_ME HAB_T_ME ON HAB_T_ME.ID = HAB.ID_T_ME").Build()
        Builder.AddColumn(269, "HAB_T_ME.LANG").WithLocStringIds({"514"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(268).Build()
        Builder.AddColumn(270, "HAB.UFAKT").WithLocStringIds({"574"}).WithFormat("0.000").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(271, "HAB.KUBATUR").WithLocStringIds({"576"}).WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(272, "T_RINDENKENNZ.KURZ").WithLocStringIds({"517"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = HAB.ID_T_RINDENKENNZ").Build()
        Builder.AddColumn(273, "T_RINDENKENNZ.LANG").WithLocStringIds({"518"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(272).Build()
        Builder.AddColumn(274, "HAB.RINDE_WERT").WithLocStringIds({"569"}).WithFormat("0.00").WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        Builder.AddColumn(275, "HAB.RINDE_PROZENT").WithLocStringIds({"570"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        ' Column 277 reads the second KAUFNR field through this join.
        Builder.AddColumn(276, "KAUFNR.NR_WERK").WithLocStringIds({"668"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).WithJoin("LEFT JOIN KAUFNR ON KAUFNR.ID = HAB.ID_KAUFNR").Build()
        Builder.AddColumn(277, "KAUFNR.NR_INTERN").WithLocStringIds({"669"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(276).Build()
        Builder.AddColumn(278, "HAB.BEMERKUNG").WithLocStringIds({"2257"}).WithCaptionGroup(grp_Fah_Auf).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(240).Build()
        '-----------------------------------------------------------------------------------------------------------------------------------
        Builder.AddColumn(279, "T_OBJEKT.KURZ").WithLocStringIds({"477"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(223).Build()
        Builder.AddColumn(280, "T_OBJEKT.BEMERKUNG").WithLocStringIds({"2261"}).WithCaptionGroup(grp_hab).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(223).Build()
        '----

        'Abschlag
        '--------
        Builder.AddColumn(400, "ANGEBOT_ABSCHLAG.BEZEICHNUNG").WithLocStringIds({"1889"}).WithCaptionGroup(grp_abschlag).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").WithJoin("LEFT JOIN ANGEBOT_ABSCHLAG ON ANGEBOT_ABSCHLAG.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID").Build()
        Builder.AddColumn(401, "ANGEBOT_ABSCHLAG.PREIS").WithLocStringIds({"1888"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(grp_abschlag).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(400).Build()
        Builder.AddColumn(402, "T_ABSCHLAG_TYP.KURZ").WithLocStringIds({"1085"}).WithCaptionGroup(grp_abschlag).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").DependsOn(400).WithJoin("LEFT JOIN T_ABSCHLAG_TYP ON T_ABSCHLAG_TYP.ID = ANGEBOT_ABSCHLAG.ID_T_ABSCHLAG_TYP").Build()
        '--------

        'Summary MWST
        '------------
        Builder.AddColumn(403, "MWST.PREIS").WithLocStringIds({"725"}).WithFormat("0.00").WithCaptionGroup(grp_mwst).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").WithJoin("LEFT JOIN (SELECT ID_ANGEBOT_KOPF, SUM(PREIS) AS PREIS FROM ANGEBOT_MWST GROUP BY ID_ANGEBOT_KOPF) MWST ON MWST.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID").Build()
        ' Joins ANGEBOT_MWST itself and then T_MWST under the alias RMWST, apart from the T_MWST
        ' join of column 106, giving one row per tax entry. When 403 is also selected, each of
        ' those rows carries the same summed total.
        Builder.AddColumn(404, "RMWST.KURZ").WithLocStringIds({"726"}).WithCaptionGroup(grp_mwst).VisibleWhen(Function(tag) tag <> "ANGEBOTFADOC").WithJoin("LEFT JOIN ANGEBOT_MWST ON ANGEBOT_MWST.ID_ANGEBOT_KOPF = ANGEBOT_KOPF.ID LEFT JOIN T_MWST RMWST ON RMWST.ID = ANGEBOT_MWST.ID_T_MWST").Build()
        '------------

        Return Builder.BuildAs(Function(name, table, cols) New C_Gen_Angebot(name, table, cols))
    End Function

    ''' <summary>
    ''' Builds seven preview sections in the order they are added; pNodeTag is not read. Each
    ''' section carries both a literal Title and a TitleLocId, and every column id it lists must
    ''' match a column registered in CreateGenerator.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType
        }
        ' Several of these fields (18, 21, 47) read joined tables, so the preview relies on the
        ' DependsOn chains to bring in RECH_KOPF, T_RECHNUNGSART and T_ANGEBOTSTATUS.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Kopfdaten", .TitleLocId = 1924, .ColumnIds = New List(Of Integer) From {2, 7, 18, 21, 47, 14, 15, 16, 17, 28}})
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Adressen", .TitleLocId = 295, .ColumnIds = New List(Of Integer) From {22}})
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "Freidaten", .TitleLocId = 4327, .ColumnIds = New List(Of Integer) From {30, 31, 32, 33, 34, 35, 36, 37, 39, 40, 41}})
        ' Column 210 reads HAB_KOPF, while 267 and 268 read HAB and HAB_T_ME, so this card draws
        ' on the whole 200 → 240 → 201 chain.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "Hab", .TitleLocId = 1937, .ColumnIds = New List(Of Integer) From {210, 267, 268}})
        ' Column 114 needs column 106's T_MWST join as well as column 100's item join.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Table, .Title = "Waren", .TitleLocId = 1940, .ColumnIds = New List(Of Integer) From {101, 104, 114}})
        ' The TitleLocIds of the two remark sections, 1913 and 1912, are the same string ids used
        ' for columns 24 and 23.
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "Bemerkung Ext", .TitleLocId = 1913, .ColumnIds = New List(Of Integer) From {24}})
        config.Sections.Add(New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "Bemerkung Int", .TitleLocId = 1912, .ColumnIds = New List(Of Integer) From {23}})
        Return config
    End Function

End Class
