' Sets up a report module over WPV_KOPF header rows, with their WPV_PLAN, WPV_NACHWEIS,
' WPV_PLAN_SORTIMENT, WPV_PLAN_MATERIAL and ADR details. CreateGenerator registers each column
' under a numeric id with an SQL expression and, optionally, a LEFT JOIN, caption group,
' localization ids, format, aggregate, visibility rule and DependsOn ids. In most entries, the
' DependsOn id names the column whose join supplies a table the expression or join reads. BuildAs
' hands the collected columns to the private constructor. The overrides then answer GenModule's
' questions by column id: which columns are the defaults, what FROM/WHERE pair to use under an
' ACL, and how the preview is laid out. colStringUni holds two localized texts, loaded once and
' spliced into CASE expressions as SQL literals.
Imports CalbeTra

Public Class C_Gen_WPV : Inherits GenModule
    ''' <summary>
    ''' Ignores pNodeTag and returns ids 2, 4 and 3 in that order: WPV_KOPF.NUMMER, T_FWJ.KURZ and
    ''' ADR.KURZBEZEICHNUNG. Each call builds a new list, so a caller that edits it does not change
    ''' later results.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 4, 3}
    End Function
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        ' Id 5 is the column whose join brings ACL into the query, so it is the id handed to
        ' GetFromSQL here. The ACL condition is built separately from BaseTable and pId_ACL.
        Dim fromSQL = GetFromSQL(5) 'mit ACL join

        Dim whereSQL = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)

        ' The pair is (FROM, WHERE), and the WHERE part contains only the ACL rule. Headers are
        ' therefore limited by pId_ACL alone, whatever node tag the caller holds.
        Return (fromSQL, whereSQL)
    End Function
    ''' <summary>
    ''' Builds the whole column catalog in one pass and returns a new generator.
    ''' GetDefaultColumnIds, GetMainFromWhere and GetPreviewConfig refer to these ids, so
    ''' renumbering a column means updating those lists as well. Ids are not added in ascending
    ''' order: 110 comes before 20, and column 154 names 162 before 162 is added.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_WPV
        ' Module type and base table are both WPV_KOPF. Every join below hangs off WPV_KOPF,
        ' either directly or through a chain of other joins.
        Dim b = New ModuleBuilder("WPV_KOPF", "WPV_KOPF")

        ' Each group is fetched once by its key and reused by every column of its section. From
        ' usage: gr2429 holds header fields, gr2430 WPV_PLAN fields, gr2433 WPV_NACHWEIS fields,
        ' gr2437 and gr2435 the T_GEMARKUNG and T_QUASATOR details, and gr4764_adr the address
        ' fields and area sums.
        Dim gr2429 = StringsColumn.Group("2429")
        Dim gr2430 = StringsColumn.Group("2431")
        Dim gr2433 = StringsColumn.Group("2433")
        Dim gr2435 = StringsColumn.Group("2435")
        Dim gr2437 = StringsColumn.Group("2437")
        Dim gr2438_Sortiment = StringsColumn.Group("2439")
        Dim gr2440_Material = StringsColumn.Group("2441")
        Dim gr4764_adr = StringsColumn.Group("2443")
        'KOPF
        b.AddColumn(1, "WPV_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(gr2429).Build
        ' Columns 3, 4, 5, 7, 9 and 12 each bring their own LEFT JOIN from WPV_KOPF. A header row
        ' therefore stays in the result when the referenced row is missing, and the shown value is
        ' NULL.
        b.AddColumn(2, "WPV_KOPF.NUMMER").WithLocStringIds({"332"}).WithCaptionGroup(gr2429).Build
        ' This join is the only place ADR enters the query. For that reason, the address columns
        ' 71 to 82 depend on column 3.
        b.AddColumn(3, "ADR.KURZBEZEICHNUNG").WithLocStringIds({"22"}).WithCaptionGroup(gr2429).WithJoin("LEFT JOIN ADR ON ADR.ID = WPV_KOPF.ID_ADR").Build
        b.AddColumn(4, "T_FWJ.KURZ").WithLocStringIds({"331"}).WithCaptionGroup(gr2429).WithJoin("LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ").Build
        b.AddColumn(5, "ACL.KURZ").WithLocStringIds({"90"}).WithCaptionGroup(gr2429).WithJoin("LEFT JOIN ACL ON WPV_KOPF.ID_ACL = ACL.ID").Build

        b.AddColumn(6, "").DependsOn({5}).Build

        b.AddColumn(7, "USERS.KURZ").WithLocStringIds({"60"}).WithCaptionGroup(gr2429).WithJoin("LEFT JOIN USERS ON USERS.ID = WPV_KOPF.ID_USERS").Build
        b.AddColumn(8, "WPV_KOPF.DATUM").WithLocStringIds({"62"}).WithCaptionGroup(gr2429).Build
        ' USERS is joined a second time under the alias USERS_AND. This lets column 7 read the
        ' creating user and this column read the changing user in the same query; two joins under
        ' the same table name would clash.
        b.AddColumn(9, "USERS_AND.KURZ").WithLocStringIds({"61"}).WithCaptionGroup(gr2429).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = WPV_KOPF.ID_USERS_ANDERUNG").Build
        b.AddColumn(10, "WPV_KOPF.DATUM_ANDERUNG").WithLocStringIds({"63"}).WithCaptionGroup(gr2429).Build
        b.AddColumn(11, "WPV_KOPF.BEMERKUNG").WithLocStringIds({"357"}).WithCaptionGroup(gr2429).Build

        b.AddColumn(12, "T_KAT_WPV.KURZ").WithLocStringIds({"715"}).WithCaptionGroup(gr2429).WithJoin("LEFT JOIN T_KAT_WPV ON T_KAT_WPV.ID = WPV_KOPF.ID_T_KAT_WPV").Build
        ' Reads LANG from the T_KAT_WPV row that column 12 joins, hence the dependency instead of
        ' a second join.
        b.AddColumn(13, "T_KAT_WPV.LANG").WithLocStringIds({"716"}).WithCaptionGroup(gr2429).DependsOn({12}).Build

        ' Sums T_QUASATOR.HEKTAR per ID_ADR_WB in a grouped subquery before joining on
        ' WPV_KOPF.ID_ADR. The join therefore matches at most one row per address and cannot
        ' multiply header rows; an address with no rows gets NULL. The column is hidden when the
        ' tag is exactly WALDPFLEGEVERTRAGE or ends with LNW_AUSWERTUNG: tag WPV_LNW_AUSWERTUNG
        ' hides it, tag WPV_PLAN shows it.
        b.AddColumn(14, "ALL_WO.SUM_FLACHE").WithLocStringIds({"713"}).WithFormat("0.0000").WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE" AndAlso Not tag.EndsWith("LNW_AUSWERTUNG")) _
            .WithJoin("LEFT JOIN (Select SUM(T_QUASATOR.HEKTAR) SUM_FLACHE,T_QUASATOR.ID_ADR_WB FROM T_QUASATOR GROUP BY T_QUASATOR.ID_ADR_WB) ALL_WO ON ALL_WO.ID_ADR_WB = WPV_KOPF.ID_ADR") _
            .Build()

        ' Follows the same pattern as column 14, but the hectares come from T_GEMARKUNG rows
        ' linked to the address through ADR_GEMARKUNGEN. The inner join inside the subquery drops
        ' T_GEMARKUNG rows that have no link. The outer aliases ALL_WO and ALL_GEM keep the two
        ' SUM_FLACHE values apart.
        b.AddColumn(15, "ALL_GEM.SUM_FLACHE").WithLocStringIds({"714"}).WithFormat("0.0000").WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE" AndAlso Not tag.EndsWith("LNW_AUSWERTUNG")) _
            .WithJoin("LEFT JOIN (Select SUM(T_GEMARKUNG.HEKTAR) SUM_FLACHE,ADR_GEMARKUNGEN.ID_ADR_WB FROM T_GEMARKUNG INNER JOIN ADR_GEMARKUNGEN ON ADR_GEMARKUNGEN.ID_T_GEMARKUNG= T_GEMARKUNG.ID GROUP BY ADR_GEMARKUNGEN.ID_ADR_WB ) ALL_GEM ON ALL_GEM.ID_ADR_WB = WPV_KOPF.ID_ADR") _
            .Build()

        'wpv_kopf
        b.AddColumn(110, "WPV_KOPF.LAUFZEITBEGINN").WithLocStringIds({"991"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(gr2429).Build
        ' Term start and end are shown as day.month.year through the dd.MM.yyyy pattern, the same
        ' pattern the other date columns use.
        b.AddColumn(111, "WPV_KOPF.LAUFZEITENDE").WithLocStringIds({"1261"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(gr2429).Build


        'LIST WPV_PLAN
        b.AddColumn(20, "").WithJoin("LEFT JOIN WPV_PLAN ON WPV_PLAN.ID_WPV_KOPF = WPV_KOPF.ID").Build

        b.AddColumn(21, "").DependsOn({20}).Build

        ' Column 20 has no expression and exists only to add the WPV_PLAN join, which every plan
        ' column depends on. Because a header can have several WPV_PLAN rows, the LEFT JOIN yields
        ' one result row per plan row. A header with three plans appears three times; a header
        ' with none appears once, with NULL plan fields.
        b.AddColumn(26, "WPV_PLAN.ORTSNAME").WithLocStringIds({"347"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(27, "WPV_PLAN.BESCHREIBUNG").WithLocStringIds({"349"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(28, "WPV_PLAN.MENGE_PLAN").WithLocStringIds({"345"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(29, "WPV_PLAN.AUSFUEHRUNG").WithLocStringIds({"348"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(30, "WPV_PLAN.DATUM_ERLEDIGT").WithLocStringIds({"350"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(31, "T_MASSNAHME.KURZ").WithLocStringIds({"341"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).WithJoin("LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_PLAN.ID_T_MASSNAHME").Build
        b.AddColumn(32, "T_NA.KURZ").WithLocStringIds({"340"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).WithJoin("LEFT JOIN T_NA ON T_NA.ID = WPV_PLAN.ID_T_NA").Build

        b.AddColumn(33, "TSM_HAG_WPV.KURZ").WithLocStringIds({"1775"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).WithJoin("LEFT JOIN TSM_HAG_WPV ON TSM_HAG_WPV.ID = WPV_PLAN.ID_TSM_HAG_WPV").Build
        b.AddColumn(34, "TSM_HSG_WPV.KURZ").WithLocStringIds({"1776"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).WithJoin("LEFT JOIN TSM_HSG_WPV ON TSM_HSG_WPV.ID = WPV_PLAN.ID_TSM_HSG_WPV").Build

        b.AddColumn(35, "T_ME.KURZ").WithLocStringIds({"344"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).WithJoin("LEFT JOIN T_ME ON T_ME.ID = WPV_PLAN.ID_T_ME").Build
        b.AddColumn(36, "WPV_PLAN.DATUM_PLAN").WithLocStringIds({"608"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build

        b.AddColumn(37, "WPV_PLAN.HEKTAR").WithLocStringIds({"709"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        ' Depends on 32 rather than 20 because its join reads T_NA.ID_TSM_NAG, and T_NA enters the
        ' query only through column 32.
        b.AddColumn(38, "TSM_NAG.KURZ").WithLocStringIds({"2277"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({32}).WithJoin("LEFT JOIN TSM_NAG ON TSM_NAG.ID = T_NA.ID_TSM_NAG").Build

        ' Turns the JAHR_WIEDERKEHR flag into one of two localized texts: value 1 takes text 1294,
        ' and any other value, including NULL, takes 1295 because a NULL comparison is not true in
        ' SQL. Each text is embedded as a literal with every apostrophe doubled, so a text it's
        ' becomes 'it''s' and cannot close the literal early.
        b.AddColumn(39, $"(Case When WPV_PLAN.JAHR_WIEDERKEHR = 1 Then '{Replace(CStr(colStringUni("1294")), "'", "''")}' ELSE '{Replace(CStr(colStringUni("1295")), "'", "''")}' END)").WithLocStringIds({"621"}).WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build


        ' YEAR and MONTH are evaluated per row in SQL. A completion date in March gives its year
        ' here and 3 in column 107; a NULL date gives NULL in both.
        b.AddColumn(106, "YEAR(WPV_PLAN.DATUM_ERLEDIGT)").WithLocStringIds({"1258"}).WithFormat("0x").WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(107, "MONTH(WPV_PLAN.DATUM_ERLEDIGT)").WithLocStringIds({"1257"}).WithFormat("0").WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        ' Applies the same year and month split to the planned date DATUM_PLAN.
        b.AddColumn(108, "YEAR(WPV_PLAN.DATUM_PLAN)").WithLocStringIds({"1260"}).WithFormat("0x").WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build
        b.AddColumn(109, "MONTH(WPV_PLAN.DATUM_PLAN)").WithLocStringIds({"1259"}).WithFormat("0").WithCaptionGroup(gr2430).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}).Build

        'Plan GEM
        b.AddColumn(90, "").DependsOn({20}) _
            .WithJoin("LEFT JOIN WPV_PLAN_T_GEMARKUNG ON WPV_PLAN_T_GEMARKUNG.ID_WPV_PLAN = WPV_PLAN.ID").Build

        ' Column 90 only adds the WPV_PLAN_T_GEMARKUNG link join, whose ON clause needs WPV_PLAN,
        ' hence its dependency on 20. This column joins T_GEMARKUNG through that link, and columns
        ' 92 to 94 and 97 read from it. Each linked T_GEMARKUNG row adds another result row per
        ' plan.
        b.AddColumn(91, "T_GEMARKUNG.GEMARKUNG").WithLocStringIds({"328"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_PLAN").DependsOn({90}) _
            .WithJoin("LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = WPV_PLAN_T_GEMARKUNG.ID_T_GEMARKUNG").Build
        b.AddColumn(92, "T_GEMARKUNG.GEMEINDE").WithLocStringIds({"619"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_PLAN").DependsOn({91}).Build
        b.AddColumn(93, "T_GEMARKUNG.FLURSTUECK").WithLocStringIds({"329"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_PLAN").DependsOn({91}).Build
        b.AddColumn(94, "T_GEMARKUNG.ORTSNAME").WithLocStringIds({"324"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_PLAN").DependsOn({91}).Build
        ' Hectares get four decimals and a SUM aggregate, unlike the descriptive T_GEMARKUNG
        ' columns 91 to 94.
        b.AddColumn(97, "T_GEMARKUNG.HEKTAR").WithLocStringIds({"325"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_PLAN").DependsOn({91}).Build

        'Plan WO
        b.AddColumn(95, "").DependsOn({20}) _
            .WithJoin("LEFT JOIN WPV_PLAN_T_QUASATOR ON WPV_PLAN_T_QUASATOR.ID_WPV_PLAN = WPV_PLAN.ID").Build


        ' Column 95 contributes only the WPV_PLAN_T_QUASATOR link join and needs WPV_PLAN from
        ' column 20. The plain name T_QUASATOR used here is also read by the ALL_WO subquery of
        ' column 14, but that use is scoped inside the subquery and does not clash.
        b.AddColumn(96, "T_QUASATOR.LANG").WithLocStringIds({"339"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({95}) _
            .WithJoin("LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WPV_PLAN_T_QUASATOR.ID_T_QUASATOR").Build

        ' These site fields use the T_QUASATOR join that column 96 supplies.
        b.AddColumn(98, "T_QUASATOR.WO1").WithLocStringIds({"317"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(99, "T_QUASATOR.WO2").WithLocStringIds({"318"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(100, "T_QUASATOR.WO3").WithLocStringIds({"319"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(101, "T_QUASATOR.WO4").WithLocStringIds({"320"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(102, "T_QUASATOR.WO5").WithLocStringIds({"321"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(103, "T_QUASATOR.WO6").WithLocStringIds({"322"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(104, "T_QUASATOR.ORTSNAME").WithLocStringIds({"324"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build
        b.AddColumn(105, "T_QUASATOR.HEKTAR").WithLocStringIds({"325"}).WithFormat("0.0000").WithAggregate("SUM").WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_PLAN").DependsOn({96}).Build

        'LIST WPV_NACHWEIS
        b.AddColumn(40, "").WithJoin("LEFT JOIN WPV_NACHWEIS ON WPV_NACHWEIS.ID_WPV_KOPF = WPV_KOPF.ID").Build

        b.AddColumn(41, "").DependsOn({40}).Build

        'NACHWEIS GEM
        b.AddColumn(45, "").DependsOn({40}) _
            .WithJoin("LEFT JOIN WPV_NACHWEIS_T_GEMARKUNG ON WPV_NACHWEIS_T_GEMARKUNG.ID_WPV_NACHWEIS = WPV_NACHWEIS.ID").Build

        'NACHWEIS WO
        b.AddColumn(46, "").DependsOn({40}) _
            .WithJoin("LEFT JOIN WPV_NACHWEIS_T_QUASATOR ON WPV_NACHWEIS_T_QUASATOR.ID_WPV_NACHWEIS = WPV_NACHWEIS.ID").Build


        ' Column 40 adds the WPV_NACHWEIS join, and columns 45 and 46 add its T_GEMARKUNG and
        ' T_QUASATOR link tables. Plan and WPV_NACHWEIS rows both join to WPV_KOPF, so when both
        ' are in the query they cross-multiply: two plans and three WPV_NACHWEIS rows give six
        ' rows per header. These columns are tied to the prefix WPV_LNW, while the plan columns
        ' use WPV_PLAN.
        b.AddColumn(42, "WPV_NACHWEIS.NUMMER_RECH").WithLocStringIds({"352"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build
        b.AddColumn(43, "WPV_NACHWEIS.DATUM_RECH").WithLocStringIds({"351"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build
        b.AddColumn(44, "WPV_NACHWEIS.DATUM_LEIST").WithLocStringIds({"353"}).WithFormat("dd.MM.yyyy").WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build
        b.AddColumn(47, "T_MASSNAHME.KURZ").WithLocStringIds({"341"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}) _
            .WithJoin("LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_NACHWEIS.ID_T_MASSNAHME").Build
        b.AddColumn(48, "WPV_NACHWEIS.BEMERKUNG").WithLocStringIds({"357"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build
        b.AddColumn(49, "WPV_NACHWEIS.EINNAHMEN").WithLocStringIds({"354"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build
        b.AddColumn(50, "WPV_NACHWEIS.AUSGABEN").WithLocStringIds({"355"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build

        b.AddColumn(51, "TSM_HAG_WPV.KURZ").WithLocStringIds({"342"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}) _
            .WithJoin("LEFT JOIN TSM_HAG_WPV ON TSM_HAG_WPV.ID = WPV_NACHWEIS.ID_TSM_HAG_WPV").Build
        b.AddColumn(52, "TSM_HSG_WPV.KURZ").WithLocStringIds({"343"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}) _
            .WithJoin("LEFT JOIN TSM_HSG_WPV ON TSM_HSG_WPV.ID = WPV_NACHWEIS.ID_TSM_HSG_WPV").Build

        b.AddColumn(53, "T_ME.KURZ").WithLocStringIds({"344"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}) _
            .WithJoin("LEFT JOIN T_ME ON T_ME.ID = WPV_NACHWEIS.ID_T_ME").Build
        b.AddColumn(54, "WPV_NACHWEIS.MENGE").WithLocStringIds({"607"}).WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build

        'adr
        b.AddColumn(70, "").Build
        ' The address columns depend on column 3 because ADR comes only from its join. They are
        ' hidden only for the exact tag WALDPFLEGEVERTRAGE, whereas the area sums 14 and 15 are
        ' also hidden for tags ending in LNW_AUSWERTUNG.
        b.AddColumn(71, "ADR.VORNAME").WithLocStringIds({"1006"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).Build()

        b.AddColumn(72, "ADR.NAME").WithLocStringIds({"1007"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).Build()

        b.AddColumn(73, "ADR.STRASSE").WithLocStringIds({"1008"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).Build()

        b.AddColumn(74, "ADR.PLZ").WithLocStringIds({"1009"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).Build()

        b.AddColumn(75, "ADR.ORT").WithLocStringIds({"1010"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).Build()

        b.AddColumn(76, "ADR.EMAIL").WithLocStringIds({"100"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).Build()

        ' T_NATIONEN is joined from ADR, so this column depends on 3. Column 78 then reads a
        ' second field from the same join.
        b.AddColumn(77, "T_NATIONEN.LANG").WithLocStringIds({"1011"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).WithJoin("LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ADR.ID_T_NATIONEN").Build()

        ' The caption is built from two localization ids, the first shared with column 77.
        b.AddColumn(78, "T_NATIONEN.KURZ_INTER").WithLocStringIds({"1011", "720"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({77}).Build()

        ' T_BUNDESLAND here, with column 80, and T_LANDKREIS in 81, with column 82, follow the
        ' same pattern. The LANG column owns the join from ADR, and its companion column depends
        ' on it.
        b.AddColumn(79, "T_BUNDESLAND.LANG").WithLocStringIds({"1012"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).WithJoin("LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND").Build()

        b.AddColumn(80, "T_BUNDESLAND.KURZ").WithLocStringIds({"1012", "720"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({79}).Build()

        b.AddColumn(81, "T_LANDKREIS.LANG").WithLocStringIds({"1013"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({3}).WithJoin("LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = ADR.ID_T_LANDKREIS").Build()

        b.AddColumn(82, "T_LANDKREIS.NUMMER").WithLocStringIds({"1013", "721"}).WithCaptionGroup(gr4764_adr) _
            .VisibleWhen(Function(tag) tag <> "WALDPFLEGEVERTRAGE").DependsOn({81}).Build()



        ' Year and month of DATUM_LEIST, computed per row like 106 and 107 and depending on the
        ' WPV_NACHWEIS join of column 40.
        b.AddColumn(112, "YEAR(WPV_NACHWEIS.DATUM_LEIST)").WithLocStringIds({"1292"}).WithFormat("0x").WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build
        b.AddColumn(113, "MONTH(WPV_NACHWEIS.DATUM_LEIST)").WithLocStringIds({"1293"}).WithFormat("0").WithCaptionGroup(gr2433).VisibleForNodePrefix("WPV_LNW").DependsOn({40}).Build

        'NACHWEIS GEM
        b.AddColumn(115, "T_GEMARKUNG_NACHWEIS.GEMEINDE").WithLocStringIds({"619"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_LNW").DependsOn({45}) _
            .WithJoin("LEFT JOIN T_GEMARKUNG T_GEMARKUNG_NACHWEIS ON T_GEMARKUNG_NACHWEIS.ID = WPV_NACHWEIS_T_GEMARKUNG.ID_T_GEMARKUNG").Build
        ' Column 115 joins T_GEMARKUNG a second time, as T_GEMARKUNG_NACHWEIS, so it can share one
        ' FROM clause with the plan-side T_GEMARKUNG join of column 91. Columns 116 to 119 read
        ' through that alias and therefore depend on 115.
        b.AddColumn(116, "T_GEMARKUNG_NACHWEIS.GEMARKUNG").WithLocStringIds({"328"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_LNW").DependsOn({115}).Build
        b.AddColumn(117, "T_GEMARKUNG_NACHWEIS.FLURSTUECK").WithLocStringIds({"329"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_LNW").DependsOn({115}).Build
        b.AddColumn(118, "T_GEMARKUNG_NACHWEIS.ORTSNAME").WithLocStringIds({"324"}).WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_LNW").DependsOn({115}).Build
        b.AddColumn(119, "T_GEMARKUNG_NACHWEIS.HEKTAR").WithLocStringIds({"325"}).WithAggregate("SUM").WithCaptionGroup(gr2437).VisibleForNodePrefix("WPV_LNW").DependsOn({115}).Build

        'NACHWEIS WO
        b.AddColumn(120, "T_QUASATOR_NACHWEIS.WO1").WithLocStringIds({"317"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({46}) _
            .WithJoin("LEFT JOIN T_QUASATOR T_QUASATOR_NACHWEIS ON T_QUASATOR_NACHWEIS.ID = WPV_NACHWEIS_T_QUASATOR.ID_T_QUASATOR").Build
        ' Column 120 aliases T_QUASATOR as T_QUASATOR_NACHWEIS through the link table of column
        ' 46, keeping it apart from the plan-side join of column 96. The remaining site fields
        ' depend on 120.
        b.AddColumn(121, "T_QUASATOR_NACHWEIS.WO2").WithLocStringIds({"318"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build
        b.AddColumn(122, "T_QUASATOR_NACHWEIS.WO3").WithLocStringIds({"319"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build
        b.AddColumn(123, "T_QUASATOR_NACHWEIS.WO4").WithLocStringIds({"320"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build
        b.AddColumn(124, "T_QUASATOR_NACHWEIS.WO5").WithLocStringIds({"321"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build
        b.AddColumn(125, "T_QUASATOR_NACHWEIS.WO6").WithLocStringIds({"322"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build
        b.AddColumn(126, "T_QUASATOR_NACHWEIS.ORTSNAME").WithLocStringIds({"324"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build

        b.AddColumn(127, "T_QUASATOR_NACHWEIS.LANG").WithLocStringIds({"339"}).WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build
        b.AddColumn(128, "T_QUASATOR_NACHWEIS.HEKTAR").WithLocStringIds({"325"}).WithAggregate("SUM").WithCaptionGroup(gr2435).VisibleForNodePrefix("WPV_LNW").DependsOn({120}).Build

        'LIST WPV_PLAN_SORTIMENT
        b.AddColumn(130, "WPV_PLAN_SORTIMENT.LDNR").WithLocStringIds({"1791"}).WithFormat("0").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}) _
            .WithJoin("LEFT JOIN WPV_PLAN_SORTIMENT ON WPV_PLAN_SORTIMENT.ID_WPV_PLAN = WPV_PLAN.ID").Build

        ' Column 130 joins WPV_PLAN_SORTIMENT to WPV_PLAN and shows LDNR. The lookup joins here
        ' use SO_ aliases so they do not collide with the TSM_HAG_WPV and TSM_HSG_WPV joins that
        ' columns 33 and 34 add for WPV_PLAN itself.
        b.AddColumn(131, "SO_HAG_WPV.KURZ").WithLocStringIds({"374"}).WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}) _
            .WithJoin("LEFT JOIN TSM_HAG_WPV SO_HAG_WPV ON SO_HAG_WPV.ID = WPV_PLAN_SORTIMENT.ID_TSM_HAG_WPV").Build

        b.AddColumn(132, "SO_HSG_WPV.KURZ").WithLocStringIds({"375"}).WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}) _
            .WithJoin("LEFT JOIN TSM_HSG_WPV SO_HSG_WPV ON SO_HSG_WPV.ID = WPV_PLAN_SORTIMENT.ID_TSM_HSG_WPV").Build

        b.AddColumn(133, "SO_GKLG_WPV.KURZ").WithLocStringIds({"1780"}).WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}) _
            .WithJoin("LEFT JOIN TSM_GKLG_WPV SO_GKLG_WPV ON SO_GKLG_WPV.ID = WPV_PLAN_SORTIMENT.ID_TSM_GKLG_WPV").Build

        b.AddColumn(134, "WPV_PLAN_SORTIMENT.MENGE").WithLocStringIds({"607"}).WithFormat("0").WithAggregate("SUM").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        ' GetLangeFormat is read once, when this call runs, so the length format is fixed for this
        ' generator after CreateGenerator returns.
        b.AddColumn(135, "WPV_PLAN_SORTIMENT.LAENGE").WithLocStringIds({"1781"}).WithFormat(C_Gen_Comm.GetLangeFormat).WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        b.AddColumn(136, "WPV_PLAN_SORTIMENT.LAENGE_ZUGABE").WithLocStringIds({"1782"}).WithFormat("0").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        b.AddColumn(137, "WPV_PLAN_SORTIMENT.DM").WithLocStringIds({"1784"}).WithFormat("0").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        b.AddColumn(138, "WPV_PLAN_SORTIMENT.DM_ZOPF").WithLocStringIds({"1783"}).WithFormat("0").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        b.AddColumn(139, "WPV_PLAN_SORTIMENT.ERLOS").WithLocStringIds({"1785"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        ' The product is formed per row in SQL and then summed. Rows with MENGE 10 and ERLOS 2.50
        ' and with MENGE 4 and ERLOS 3.00 give 25.00 and 12.00, for a total of 37.00. A NULL in
        ' either factor makes that row's product NULL.
        b.AddColumn(140, "WPV_PLAN_SORTIMENT.MENGE * WPV_PLAN_SORTIMENT.ERLOS").WithLocStringIds({"1786"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build
        b.AddColumn(141, "WPV_PLAN_SORTIMENT.BEMERKUNG").WithLocStringIds({"357"}).WithCaptionGroup(gr2438_Sortiment).VisibleForNodePrefix("WPV_PLAN").DependsOn({130}).Build

        'LIST WPV_PLAN_MATERIAL
        b.AddColumn(150, "WPV_PLAN_MATERIAL.LDNR").WithLocStringIds({"1791"}).WithFormat("0").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({20}) _
            .WithJoin("LEFT JOIN WPV_PLAN_MATERIAL ON WPV_PLAN_MATERIAL.ID_WPV_PLAN = WPV_PLAN.ID").Build

        ' Column 150 adds WPV_PLAN_MATERIAL. This column joins WARENKATALOG as MA_WARENKATALOG
        ' and, like 152 and 153, uses a caption group from C_Gen_Groups rather than
        ' gr2440_Material.
        b.AddColumn(151, "MA_WARENKATALOG.NUMMER").WithLocStringIds({"721"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}) _
            .WithJoin("LEFT JOIN WARENKATALOG MA_WARENKATALOG ON MA_WARENKATALOG.ID = WPV_PLAN_MATERIAL.ID_WARENKATALOG").Build

        b.AddColumn(152, "MA_WARENKATALOG.LANG").WithLocStringIds({"1792"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).VisibleForNodePrefix("WPV_PLAN").DependsOn({151}).Build
        b.AddColumn(153, "MA_WARENKATALOG.BEZEICHNUNG").WithLocStringIds({"1793"}).WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).VisibleForNodePrefix("WPV_PLAN").DependsOn({151}).Build
        ' The unit takes two join steps. Column 162 joins T_WAREN_GR as MA_T_WAREN_GR from
        ' MA_WARENKATALOG, and this join reads MA_T_WAREN_GR.ID_T_ME, so the chain is 150, 151,
        ' 162, 154. The alias MA_T_ME keeps this join apart from the T_ME joins of columns 35 and
        ' 53.
        b.AddColumn(154, "MA_T_ME.KURZ").WithLocStringIds({"344"}).WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({162}).WithJoin("LEFT JOIN T_ME MA_T_ME ON MA_T_ME.ID = MA_T_WAREN_GR.ID_T_ME").Build()


        b.AddColumn(155, "WPV_PLAN_MATERIAL.MENGE").WithLocStringIds({"607"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        b.AddColumn(156, "WPV_PLAN_MATERIAL.EK_PREIS").WithLocStringIds({"1787"}).WithFormat("0.00").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        b.AddColumn(157, "WPV_PLAN_MATERIAL.VK_PREIS").WithLocStringIds({"1788"}).WithFormat("0.00").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        ' Purchase total per row is MENGE times EK_PREIS; column 159 is the same with VK_PREIS.
        ' Both are summed.
        b.AddColumn(158, "WPV_PLAN_MATERIAL.MENGE*WPV_PLAN_MATERIAL.EK_PREIS").WithLocStringIds({"1789"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        b.AddColumn(159, "WPV_PLAN_MATERIAL.MENGE* WPV_PLAN_MATERIAL.VK_PREIS").WithLocStringIds({"1790"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        ' Margin is the sales total minus the purchase total, with ISNULL turning a missing
        ' product into 0. MENGE 2, EK_PREIS 3 and VK_PREIS 5 give 10 - 6 = 4, while a NULL
        ' VK_PREIS gives 0 - 6 = -6 instead of NULL.
        b.AddColumn(160, "ISNULL(WPV_PLAN_MATERIAL.MENGE* WPV_PLAN_MATERIAL.VK_PREIS,0)-ISNULL(WPV_PLAN_MATERIAL.MENGE*WPV_PLAN_MATERIAL.EK_PREIS,0)").WithLocStringIds({"1786"}).WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        b.AddColumn(161, "WPV_PLAN_MATERIAL.BEMERKUNG").WithLocStringIds({"357"}).WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({150}).Build
        ' A join-only column with an empty expression. It depends on 151 because its ON clause
        ' reads MA_WARENKATALOG.
        b.AddColumn(162, "").WithCaptionGroup(gr2440_Material).VisibleForNodePrefix("WPV_PLAN").DependsOn({151}).WithJoin("LEFT JOIN T_WAREN_GR MA_T_WAREN_GR ON MA_T_WAREN_GR.ID = MA_WARENKATALOG.ID_T_WAREN_GR ").Build
        'Freitexte
        b.AddColumn(163, "WPV_PLAN.FREITEXT1").WithLocStringIds({"5292"}).WithCaptionGroup(gr2430).DependsOn({20}).Build
        ' Column 163 and the free fields below depend on 20 for the WPV_PLAN join. Unlike the
        ' other plan columns, they carry no VisibleForNodePrefix call.
        b.AddColumn(164, "WPV_PLAN.FREITEXT2").WithLocStringIds({"5293"}).WithCaptionGroup(gr2430).DependsOn({20}).Build
        b.AddColumn(165, "WPV_PLAN.FREITEXT3").WithLocStringIds({"5294"}).WithCaptionGroup(gr2430).DependsOn({20}).Build

        b.AddColumn(166, "WPV_PLAN.FREINUM1").WithLocStringIds({"5289"}).WithFormat("0.00").WithCaptionGroup(gr2430).DependsOn({20}).Build
        b.AddColumn(167, "WPV_PLAN.FREINUM2").WithLocStringIds({"5290"}).WithFormat("0.00").WithCaptionGroup(gr2430).DependsOn({20}).Build
        b.AddColumn(168, "WPV_PLAN.FREINUM3").WithLocStringIds({"5291"}).WithFormat("0.00").WithCaptionGroup(gr2430).DependsOn({20}).Build

        ' Uses the same two-text CASE as column 39 for each FREIBIT flag: 1 gives text 1294, and
        ' anything else gives 1295.
        b.AddColumn(169, $"(CASE WHEN WPV_PLAN.FREIBIT1 = 1 THEN '{Replace(CStr(colStringUni("1294")), "'", "''")}' ELSE '{Replace(CStr(colStringUni("1295")), "'", "''")}' END)").WithLocStringIds({"5283"}).WithCaptionGroup(gr2430).DependsOn({20}).Build
        b.AddColumn(170, $"(CASE WHEN WPV_PLAN.FREIBIT2 = 1 THEN '{Replace(CStr(colStringUni("1294")), "'", "''")}' ELSE '{Replace(CStr(colStringUni("1295")), "'", "''")}' END)").WithLocStringIds({"5284"}).WithCaptionGroup(gr2430).DependsOn({20}).Build
        b.AddColumn(171, $"(CASE WHEN WPV_PLAN.FREIBIT3 = 1 THEN '{Replace(CStr(colStringUni("1294")), "'", "''")}' ELSE '{Replace(CStr(colStringUni("1295")), "'", "''")}' END)").WithLocStringIds({"5285"}).WithCaptionGroup(gr2430).DependsOn({20}).Build

        ' T_RELTABLE is joined three times, once per reference field, each under its own alias
        ' T_RELTABLE1 to T_RELTABLE3. This lets the three KURZ values be selected side by side.
        b.AddColumn(172, "T_RELTABLE1.KURZ").WithLocStringIds({"5286"}).WithCaptionGroup(gr2430).DependsOn({20}).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = WPV_PLAN.ID_T_RELTABLE1").Build
        b.AddColumn(173, "T_RELTABLE2.KURZ").WithLocStringIds({"5287"}).WithCaptionGroup(gr2430).DependsOn({20}).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = WPV_PLAN.ID_T_RELTABLE2").Build
        b.AddColumn(174, "T_RELTABLE3.KURZ").WithLocStringIds({"5288"}).WithCaptionGroup(gr2430).DependsOn({20}).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = WPV_PLAN.ID_T_RELTABLE3").Build

        ' BuildAs receives a factory because the constructor is private. The lambda takes the
        ' name, table and collected columns and returns the typed C_Gen_WPV.
        Return b.BuildAs(Function(name, table, cols) New C_Gen_WPV(name, table, cols))
    End Function

    ''' <summary>
    ''' Lays out the preview purely by column ids, whatever pNodeTag is. There is a field section
    ''' with 2, 4, 3, 12, 14 and 15, and a text section with the BEMERKUNG column 11. Two card
    ''' sections show plan columns 26, 37 and 28 and WPV_NACHWEIS columns 42, 43 and 54. These ids
    ''' refer to CreateGenerator, so renumbering a column there needs the same change here.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Return New GenDataPreview.PreviewConfig With {.ModuleType = ModuleType,
            .Sections = {New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Field, .Title = "kopf$", .TitleLocId = 333, .ColumnIds = New List(Of Integer) From {2, 4, 3, 12, 14, 15}},
                New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Text, .Title = "bemerkung$", .TitleLocId = 357, .ColumnIds = New List(Of Integer) From {11}},
                New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "plan$", .TitleLocId = 336, .ColumnIds = New List(Of Integer) From {26, 37, 28}},
                New GenDataPreview.PreviewSection With {.SectionType = GenDataPreview.PreviewSectionType.Card, .Title = "NACHWEIS$", .TitleLocId = 337, .ColumnIds = New List(Of Integer) From {42, 43, 54}}}}
    End Function

    ''' <summary>
    ''' Loaded through C_GenLocalizer with the keys 1294 and 1295 and read by key in CASE columns 39
    ''' and 169 to 171. As a Shared field, it is initialized before CreateGenerator, a Shared
    ''' member, reads it, even though it is declared below that method.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Microsoft.VisualBasic.Collection = C_GenLocalizer.LoadColString(0, "1294,1295")

    ''' <summary>
    ''' Private, so instances come only from the factory handed to BuildAs in CreateGenerator. It
    ''' forwards the module type, base table and column dictionary unchanged to GenModule.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub
End Class
