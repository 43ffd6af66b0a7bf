' Builds the catalogue of report columns for orders stored in AUFTRAG_KOPF and answers the queries
' that GenModule makes of a module. CreateGenerator gives a ModuleBuilder each column's id, SQL
' expression, caption, format, join and dependencies. It then hands the builder to
' C_Gen_Comm.LoadAlAuftrag, and BuildAs calls the private constructor with the resulting column
' map. A join belongs to one column, and other columns reach its alias by naming that column in
' DependsOn, so a single join serves many columns. GetDefaultColumnIds, GetMainFromWhere and
' GetPreviewConfig refer to columns only by id, so those ids must stay in step with the catalogue.
Imports CalbeTra

''' <summary>
''' The class declares no fields of its own. The overrides below read only the inherited ModuleType
''' and BaseTable, plus the column ids fixed in CreateGenerator.
''' </summary>
Public Class C_Gen_Auftrag
    Inherits GenModule

    ''' <summary>
    ''' The constructor is private, so instances come only from CreateGenerator, via the factory
    ''' passed to BuildAs.
    ''' </summary>
    Private Sub New(ByVal pModuleType As String, ByVal pBaseTable As String, ByVal pColumns As Dictionary(Of Integer, GenColumn))
        ' Module type, base table and column map go to GenModule unchanged. Nothing else needs
        ' setting up, because this class keeps no state of its own.
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' All four ids are plain AUFTRAG_KOPF columns with no WithJoin, so the default selection needs
    ''' no join from the catalogue.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        ' Returns the columns for the order number, name, date and change date. These ids must
        ' keep matching entries in CreateGenerator. pNodeTag is not used.
        Return New List(Of Integer) From {2, 3, 8, 9}
    End Function

    ''' <summary>
    ''' Returns the FROM clause together with a WHERE clause that GetWhereACL builds from BaseTable
    ''' and pId_ACL.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(ByVal pNodeTag As String, ByVal pId_ACL As Integer) As (String, String)
        ' The FROM text comes from the inherited GetFromSQL, called with BaseTable. pNodeTag plays
        ' no part, so every node of this module gets the same FROM and WHERE pair for a given
        ' pId_ACL.
        Dim mFrom = GetFromSQL(3, BaseTable)
        ' GetWhereACL gets the same BaseTable as the FROM call, so both halves of the result name
        ' one table. The ACL condition is the only filter this method adds.
        Dim mWhere = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        ' The tuple holds FROM first and WHERE second. Callers that unpack it by position depend
        ' on that order.
        Return (mFrom, mWhere)
    End Function

    ''' <summary>
    ''' Builds the full column catalogue for the order module. Every expression qualifies fields
    ''' with AUFTRAG_KOPF, the base table named here. Columns whose joins read another column's
    ''' alias must list that column in DependsOn.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_Auftrag
        ' The first argument is the module type and the second the base table. BuildAs later
        ' passes them to the constructor as name and table. Every ON clause below joins back to
        ' AUFTRAG_KOPF by that exact name.
        Dim mBuilder As New ModuleBuilder("AUFTRAG", "AUFTRAG_KOPF")
        ' Each group object is created once, and the same instance is handed to every column of
        ' that group. pGr_Auftrag covers 1 to 21, 56 to 58, 64 to 66 and 151. EUDR and catalogue
        ' columns use groups kept on C_Gen_Groups instead of these local ones.
        Dim pGr_Auftrag = StringsColumn.Group("2304")
        ' pGr_Freiauftrag covers 30 to 54 and 59 to 63, which are all the columns that read
        ' AUFTRAG_KOPF_FREE or one of its T_RELTABLE slots.
        Dim pGr_Freiauftrag = StringsColumn.Group("2305")
        ' pGr_Tbau collects 22 to 27, 55, 149 and 150. These are lookups reached from the order
        ' through T_NA, T_KALAMITAET, T_QUASATOR and T_GEMARKUNG.
        Dim pGr_Tbau = StringsColumn.Group("2306")
        Dim pGr_Kette = StringsColumn.Group("2307")
        ' pGr_Waren covers 101 to 148 and 214 to 215. Among them, 115 to 117 read order fields and
        ' need no goods join.
        Dim pGr_Waren = StringsColumn.Group("2396")
        ' pGr_Abwicklung holds only columns reached through order link tables: 152 to 157 and 216
        ' to 224.
        Dim pGr_Abwicklung = StringsColumn.Group("3244")
        ' pGr_OBRINO covers 226 to 228 and 238.
        Dim pGr_OBRINO As StringsColumn = StringsColumn.Group("4580")
        ' pGr_Journal covers the journal block, 229 to 237.
        Dim pGr_Journal As StringsColumn = StringsColumn.Group("4748")

        ' Column 1 is the only entry with a literal caption instead of localisation ids. Format 0
        ' shows the id as a whole number. The same id and expression are passed to
        ' C_Gen_Comm.LoadAlAuftrag at the end.
        mBuilder.AddColumn(1, "AUFTRAG_KOPF.ID").WithCaption("ID").WithCaptionGroup(pGr_Auftrag).WithFormat("0").Build()
        ' Ids are keys, not positions, and the numbering has gaps: there is no 4, 29, 67 to 89, 95
        ' to 99 or 223. Chains ending in Build() each register one column with the builder.
        mBuilder.AddColumn(2, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(pGr_Auftrag).Build()
        mBuilder.AddColumn(3, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(pGr_Auftrag).Build()
        ' ACL is joined here under its bare name. Columns 151 and 210 therefore join the same
        ' table as ACL_ORG and WARENKATALOG_ACL_ORG, because a second bare ACL join in the same
        ' query would clash with this one.
        mBuilder.AddColumn(5, "ACL.LANG").WithLocStringIds("90").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN ACL ON ACL.ID = AUFTRAG_KOPF.ID_ACL").Build()
        ' This join uses the bare USERS name. The other USERS joins use USERS_AND,
        ' USERS_ABSCHLIESEN, USERS_JOURNAL and USERS_JOURN_AND, so any of them can sit next to
        ' this one.
        mBuilder.AddColumn(6, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN USERS ON USERS.ID = AUFTRAG_KOPF.ID_USERS").Build()
        ' The USERS table is aliased here because column 6 already joins it unaliased. Both joins
        ' can appear in one query, so every alias in this module must stay distinct. The ADR
        ' aliases in columns 44–47 follow the same rule.
        mBuilder.AddColumn(7, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = AUFTRAG_KOPF.ID_USERS_ANDERUNG").Build()
        ' dd.MM.yyyy is a .NET custom date format: a two-digit day and month separated by dots,
        ' then the four-digit year. Every date column in this module uses it, including the
        ' appointment date in 232.
        mBuilder.AddColumn(8, "AUFTRAG_KOPF.DATUM").WithLocStringIds("62").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(9, "AUFTRAG_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        ' Columns 10 to 13 each join ADR under their own alias (ADR_AUFTRAGGEBER, ADR_ANSPRECH,
        ' ADR_RECHNUNG, ADR_INTER_ZUSTAND), each through a different AUFTRAG_KOPF foreign key. All
        ' four can therefore be selected together. Each matches on the address ID, so it adds at
        ' most one row per order as long as ADR.ID is unique.
        mBuilder.AddColumn(10, "ADR_AUFTRAGGEBER.KURZBEZEICHNUNG").WithLocStringIds("1558").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN ADR ADR_AUFTRAGGEBER ON ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER").Build()
        mBuilder.AddColumn(11, "ADR_ANSPRECH.KURZBEZEICHNUNG").WithLocStringIds("1559").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN ADR ADR_ANSPRECH ON ADR_ANSPRECH.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH").Build()
        mBuilder.AddColumn(12, "ADR_RECHNUNG.KURZBEZEICHNUNG").WithLocStringIds("1560").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN ADR ADR_RECHNUNG ON ADR_RECHNUNG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG").Build()
        mBuilder.AddColumn(13, "ADR_INTER_ZUSTAND.KURZBEZEICHNUNG").WithLocStringIds("1564").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN ADR ADR_INTER_ZUSTAND ON ADR_INTER_ZUSTAND.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND").Build()
        ' Columns 14 to 17 and 19 to 21 read fields straight from AUFTRAG_KOPF and need no join.
        mBuilder.AddColumn(14, "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG").WithLocStringIds("1565").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(15, "AUFTRAG_KOPF.DATUM_1_KONTAKT").WithLocStringIds("1566").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(16, "AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG").WithLocStringIds("1567").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(17, "AUFTRAG_KOPF.AUFTRAGSORT").WithLocStringIds("1568").WithCaptionGroup(pGr_Auftrag).Build()
        ' USERS_ABSCHLIESEN reads a third user key on the order, ID_USERS_ABSCHLIESEN. Column 19
        ' next to it is a plain AUFTRAG_KOPF date and needs no join.
        mBuilder.AddColumn(18, "USERS_ABSCHLIESEN.KURZ").WithLocStringIds("1753").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN USERS USERS_ABSCHLIESEN ON USERS_ABSCHLIESEN.ID = AUFTRAG_KOPF.ID_USERS_ABSCHLIESEN").Build()
        mBuilder.AddColumn(19, "AUFTRAG_KOPF.DATUM_ABSCHLIESEN").WithLocStringIds("1752").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(20, "AUFTRAG_KOPF.DATUM_VON").WithLocStringIds("2091").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(21, "AUFTRAG_KOPF.DATUM_BIS").WithLocStringIds("2092").WithCaptionGroup(pGr_Auftrag).WithFormat("dd.MM.yyyy").Build()
        ' Column 22's AUFTRAG_T_NA join is the root for columns 23 and 55, so renumbering 22 means
        ' updating both DependsOn(22) calls.
        mBuilder.AddColumn(22, "AUFTRAG_T_NA.KURZ").WithLocStringIds("3149").WithCaptionGroup(pGr_Tbau).WithJoin("LEFT JOIN T_NA AUFTRAG_T_NA ON AUFTRAG_T_NA.ID = AUFTRAG_KOPF.ID_T_NA").Build()
        ' There is no join of its own; the AUFTRAG_T_NA alias comes from column 22. Without the
        ' dependency the alias would be unknown in the generated SQL.
        mBuilder.AddColumn(23, "AUFTRAG_T_NA.LANG").WithLocStringIds("3150").WithCaptionGroup(pGr_Tbau).DependsOn(22).Build()
        ' This has the same KURZ/LANG split as 22 and 23: 24 owns the T_KALAMITAET join under the
        ' AUFTRAG_T_KALAMITAET alias, and 25 reads LANG through it.
        mBuilder.AddColumn(24, "AUFTRAG_T_KALAMITAET.KURZ").WithLocStringIds("949").WithCaptionGroup(pGr_Tbau).WithJoin("LEFT JOIN T_KALAMITAET AUFTRAG_T_KALAMITAET ON AUFTRAG_T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET").Build()
        mBuilder.AddColumn(25, "AUFTRAG_T_KALAMITAET.LANG").WithLocStringIds("950", "1071").WithCaptionGroup(pGr_Tbau).DependsOn(24).Build()
        ' ATWO is joined through AUFTRAG_T_QUASATOR, which only column 28 brings in. Columns 149
        ' and 150 reuse the ATWO alias through their dependency on 26.
        mBuilder.AddColumn(26, "ATWO.LANG").WithLocStringIds("950").WithCaptionGroup(pGr_Tbau).DependsOn(28).WithJoin("LEFT JOIN T_QUASATOR ATWO ON ATWO.ID = AUFTRAG_T_QUASATOR.ID_T_QUASATOR").Build()
        ' T_GEMARKUNG is aliased AUFTRAG_T_GEMARKUNG here and WAREN_T_GEMARKUNG in column 130, so
        ' the order's value and a goods row's value can appear in one query.
        mBuilder.AddColumn(27, "AUFTRAG_T_GEMARKUNG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(pGr_Tbau).WithJoin("LEFT JOIN T_GEMARKUNG AUFTRAG_T_GEMARKUNG ON AUFTRAG_T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG").Build()
        ' This entry has no expression and no caption, only a join. It exists so that column 26
        ' can pull the AUFTRAG_T_QUASATOR link table in. Columns 90, 91, 100, 222 and 225 follow
        ' the same join-only pattern.
        mBuilder.AddColumn(28, "").WithJoin("LEFT JOIN AUFTRAG_T_QUASATOR ON AUFTRAG_T_QUASATOR.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' Column 30 both shows a value and carries the AUFTRAG_KOPF_FREE join. Columns 31–54
        ' depend on it, so selecting any free field pulls this join in.
        mBuilder.AddColumn(30, "AUFTRAG_KOPF_FREE.FREIDATUM1").WithLocStringIds("4755").WithCaptionGroup(pGr_Freiauftrag).WithJoin("LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").WithFormat("dd.MM.yyyy").Build()
        ' AUFTRAG_KOPF_FREE is matched on ID_AUFTRAG_KOPF. If an order had more than one free row,
        ' every order column would repeat once per free row, just as with the goods join.
        mBuilder.AddColumn(31, "AUFTRAG_KOPF_FREE.FREIDATUM2").WithLocStringIds("4756").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(32, "AUFTRAG_KOPF_FREE.FREIDATUM3").WithLocStringIds("4757").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(33, "AUFTRAG_KOPF_FREE.FREIDATUM4").WithLocStringIds("4758").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(34, "AUFTRAG_KOPF_FREE.FREIDATUM5").WithLocStringIds("4759").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(35, "AUFTRAG_KOPF_FREE.FREITEXT1").WithLocStringIds("4766").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).Build()
        mBuilder.AddColumn(36, "AUFTRAG_KOPF_FREE.FREITEXT2").WithLocStringIds("4767").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).Build()
        mBuilder.AddColumn(37, "AUFTRAG_KOPF_FREE.FREITEXT3").WithLocStringIds("4768").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).Build()
        mBuilder.AddColumn(38, "AUFTRAG_KOPF_FREE.FREITEXT4").WithLocStringIds("4769").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).Build()
        mBuilder.AddColumn(39, "AUFTRAG_KOPF_FREE.FREITEXT5").WithLocStringIds("4770").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).Build()
        ' Free numbers use format 0.00, which gives two decimals. For example, 3.456 shows as 3.46
        ' and 3 shows as 3.00.
        mBuilder.AddColumn(40, "AUFTRAG_KOPF_FREE.FREINUM1").WithLocStringIds("4761").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("0.00").Build()
        mBuilder.AddColumn(41, "AUFTRAG_KOPF_FREE.FREINUM2").WithLocStringIds("4762").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("0.00").Build()
        mBuilder.AddColumn(42, "AUFTRAG_KOPF_FREE.FREINUM3").WithLocStringIds("4763").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("0.00").Build()
        mBuilder.AddColumn(43, "AUFTRAG_KOPF_FREE.FREINUM4").WithLocStringIds("4764").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("0.00").Build()
        mBuilder.AddColumn(44, "AUFTRAG_KOPF_FREE.FREINUM5").WithLocStringIds("4765").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithFormat("0.00").Build()
        ' The join reads AUFTRAG_KOPF_FREE.ID_T_RELTABLE1, hence DependsOn(30). Columns 46 and 59
        ' reuse this alias through 45. Columns 47–63 repeat the pattern for slots 2–5.
        mBuilder.AddColumn(45, "AUFTRAG_T_RELTABLE1.KURZ").WithLocStringIds("4771", "1070").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE1 ON AUFTRAG_T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1").Build()
        ' LANG reuses the AUFTRAG_T_RELTABLE1 alias, so it depends on 45. Column 45's own
        ' DependsOn(30) supplies AUFTRAG_KOPF_FREE.
        mBuilder.AddColumn(46, "AUFTRAG_T_RELTABLE1.LANG").WithLocStringIds("4771", "1071").WithCaptionGroup(pGr_Freiauftrag).DependsOn(45).Build()
        ' The five slots join the same T_RELTABLE under AUFTRAG_T_RELTABLE1 to
        ' AUFTRAG_T_RELTABLE5, each on its own ID_T_RELTABLEn field. A slot's number must agree
        ' across its alias, its foreign key, and the dependencies of its LANG and BESCHREIBUNG
        ' columns.
        mBuilder.AddColumn(47, "AUFTRAG_T_RELTABLE2.KURZ").WithLocStringIds("4772", "1070").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE2 ON AUFTRAG_T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2").Build()
        mBuilder.AddColumn(48, "AUFTRAG_T_RELTABLE2.LANG").WithLocStringIds("4772", "1071").WithCaptionGroup(pGr_Freiauftrag).DependsOn(47).Build()
        mBuilder.AddColumn(49, "AUFTRAG_T_RELTABLE3.KURZ").WithLocStringIds("4773", "1070").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE3 ON AUFTRAG_T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3").Build()
        mBuilder.AddColumn(50, "AUFTRAG_T_RELTABLE3.LANG").WithLocStringIds("4773", "1071").WithCaptionGroup(pGr_Freiauftrag).DependsOn(49).Build()
        mBuilder.AddColumn(51, "AUFTRAG_T_RELTABLE4.KURZ").WithLocStringIds("4774", "1070").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE4 ON AUFTRAG_T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4").Build()
        mBuilder.AddColumn(52, "AUFTRAG_T_RELTABLE4.LANG").WithLocStringIds("4774", "1071").WithCaptionGroup(pGr_Freiauftrag).DependsOn(51).Build()
        mBuilder.AddColumn(53, "AUFTRAG_T_RELTABLE5.KURZ").WithLocStringIds("4775", "1070").WithCaptionGroup(pGr_Freiauftrag).DependsOn(30).WithJoin("LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE5 ON AUFTRAG_T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5").Build()
        mBuilder.AddColumn(54, "AUFTRAG_T_RELTABLE5.LANG").WithLocStringIds("4775", "1071").WithCaptionGroup(pGr_Freiauftrag).DependsOn(53).Build()
        ' The join reads AUFTRAG_T_NA.ID_TSM_NAG, so it needs column 22's join to be present
        ' first.
        mBuilder.AddColumn(55, "AUFTRAG_TSM_NAG.KURZ").WithLocStringIds("2277").WithCaptionGroup(pGr_Tbau).DependsOn(22).WithJoin("LEFT JOIN TSM_NAG AUFTRAG_TSM_NAG ON AUFTRAG_TSM_NAG.ID = AUFTRAG_T_NA.ID_TSM_NAG").Build()
        ' Priority and status are joined under their bare table names. No other column joins
        ' T_AUFTRAG_PRIORITAT or T_AUFTRAG_STATUS, so the names do not clash.
        mBuilder.AddColumn(56, "T_AUFTRAG_PRIORITAT.LANG").WithLocStringIds("2280").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN T_AUFTRAG_PRIORITAT ON T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT").Build()
        mBuilder.AddColumn(57, "T_AUFTRAG_STATUS.LANG").WithLocStringIds("2281").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN T_AUFTRAG_STATUS ON T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS").Build()
        ' Format 0 shows the percentage as a whole number, so a stored 37.6 would appear as 38.
        mBuilder.AddColumn(58, "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT").WithLocStringIds("2282").WithCaptionGroup(pGr_Auftrag).WithFormat("0").Build()
        ' Columns 59 to 63 add BESCHREIBUNG for slots 1 to 5. Each depends on that slot's KURZ
        ' column (45, 47, 49, 51, 53), not directly on 30.
        mBuilder.AddColumn(59, "AUFTRAG_T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("4771", "2768").WithCaptionGroup(pGr_Freiauftrag).DependsOn(45).Build()
        mBuilder.AddColumn(60, "AUFTRAG_T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("4772", "2768").WithCaptionGroup(pGr_Freiauftrag).DependsOn(47).Build()
        mBuilder.AddColumn(61, "AUFTRAG_T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("4773", "2768").WithCaptionGroup(pGr_Freiauftrag).DependsOn(49).Build()
        mBuilder.AddColumn(62, "AUFTRAG_T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("4774", "2768").WithCaptionGroup(pGr_Freiauftrag).DependsOn(51).Build()
        mBuilder.AddColumn(63, "AUFTRAG_T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("4775", "2768").WithCaptionGroup(pGr_Freiauftrag).DependsOn(53).Build()
        ' Column 64 owns the T_AUFTRAGSART join, and 65 reads LANG through it. Both sit in the
        ' order group.
        mBuilder.AddColumn(64, "T_AUFTRAGSART.KURZ").WithLocStringIds("4483").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN T_AUFTRAGSART ON T_AUFTRAGSART.ID = AUFTRAG_KOPF.ID_T_AUFTRAGSART").Build()
        mBuilder.AddColumn(65, "T_AUFTRAGSART.LANG").WithLocStringIds("4483", "1071").WithCaptionGroup(pGr_Auftrag).DependsOn(64).Build()
        ' Only the value 1 yields 'Ja'. Every other value, including NULL, yields 'Nein'. These
        ' literals are fixed German text in the SQL, not localised strings, and columns 163, 164,
        ' 189–192 and 209 use the same mapping.
        mBuilder.AddColumn(66, "(CASE WHEN AUFTRAG_KOPF.ZEITERFASSUNG = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("2999").WithCaptionGroup(pGr_Auftrag).Build()
        ' AUFTRAG_EUDR_KOPF is matched by ID_AUFTRAG_KOPF. An order linked to several EUDR records
        ' therefore repeats once per link whenever any of 92 to 94 is selected.
        mBuilder.AddColumn(90, "").WithJoin("LEFT JOIN AUFTRAG_EUDR_KOPF ON AUFTRAG_EUDR_KOPF.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' Reads AUFTRAG_EUDR_KOPF from column 90's join. Columns 92–94 take their EUDR_KOPF alias
        ' from this column.
        mBuilder.AddColumn(91, "").WithJoin("LEFT JOIN EUDR_KOPF ON EUDR_KOPF.ID = AUFTRAG_EUDR_KOPF.ID_EUDR_KOPF").DependsOn(90).Build()
        ' The EUDR columns use the shared C_Gen_Groups.GrUni_Eudr group and need 91, whose own
        ' dependency brings in 90.
        mBuilder.AddColumn(92, "EUDR_KOPF.REFERENZNUMMER").WithLocStringIds("4599").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(91).Build()
        mBuilder.AddColumn(93, "EUDR_KOPF.VERIFIZIERUNGSNUMMER").WithLocStringIds("4600").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(91).Build()
        mBuilder.AddColumn(94, "EUDR_KOPF.NAME").WithLocStringIds("4605").WithCaptionGroup(C_Gen_Groups.GrUni_Eudr).DependsOn(91).Build()
        ' AUFTRAG_WAREN rows are matched by ID_AUFTRAG_KOPF. When several goods rows match, every
        ' order column repeats once per goods row. A SUM over an order-level value would then
        ' count it several times.
        mBuilder.AddColumn(100, "").WithJoin("LEFT JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' Columns 101 to 105 read goods fields directly and need only the join from 100.
        mBuilder.AddColumn(101, "AUFTRAG_WAREN.NUMMER").WithLocStringIds("680").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(102, "AUFTRAG_WAREN.KURZ").WithLocStringIds("695").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(103, "AUFTRAG_WAREN.LANG").WithLocStringIds("682").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(104, "AUFTRAG_WAREN.BEZEICHNUNG").WithLocStringIds("683").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(105, "AUFTRAG_WAREN.BEMERKUNG").WithLocStringIds("684").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        ' The price is cast to numeric(14,2), and columns 114 and 126 reference it as @106.
        ' Renumbering this column means updating both of their expressions and their
        ' UsesColumns(106) calls. The T_MWST join made here also supplies column 124, which is why
        ' 124 depends on 106.
        mBuilder.AddColumn(106, "CAST(ROUND(AUFTRAG_WAREN.PREIS_EINH/(CASE WHEN 1=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))").WithLocStringIds("685").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_MWST ON T_MWST.ID = AUFTRAG_WAREN.ID_T_MWST").WithFormat("#,##0.00").Build()
        ' Only 107, 114, 126 and 144 to 146 carry the SUM aggregate. Unit price 106 and discount
        ' 125 have none, so no total is configured for them.
        mBuilder.AddColumn(107, "AUFTRAG_WAREN.MENGE").WithLocStringIds("575").WithCaptionGroup(pGr_Waren).DependsOn(100).WithAggregate("SUM").WithFormat("#,##0.00").Build()
        ' Column 108's WARENKATALOG join is the root for the whole catalogue group, 158–213. It
        ' links through AUFTRAG_WAREN, so it depends on 100.
        mBuilder.AddColumn(108, "WARENKATALOG.NUMMER").WithLocStringIds("735", "721").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN WARENKATALOG ON AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID").Build()
        ' WARENKATALOG.LANG has no join of its own and takes the catalogue alias from 108.
        mBuilder.AddColumn(109, "WARENKATALOG.LANG").WithLocStringIds("735").WithCaptionGroup(pGr_Waren).DependsOn(108).Build()
        ' T_WAREN_GR is joined under its bare name for the goods row's group. Column 159 joins it
        ' again as WARENKATALOG_T_WAREN_GR for the catalogue's group, so both can be selected
        ' together.
        mBuilder.AddColumn(110, "T_WAREN_GR.NUMMER").WithLocStringIds("681", "721").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_WAREN_GR ON AUFTRAG_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID").Build()
        mBuilder.AddColumn(111, "T_WAREN_GR.LANG").WithLocStringIds("681").WithCaptionGroup(pGr_Waren).DependsOn(110).Build()
        ' T_ME is aliased WAREN_T_ME here and WARENKATALOG_T_ME in column 181. The goods row and
        ' its catalogue entry each have their own unit.
        mBuilder.AddColumn(112, "WAREN_T_ME.KURZ").WithLocStringIds("723", "720").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_ME WAREN_T_ME ON AUFTRAG_WAREN.ID_T_ME = WAREN_T_ME.ID").Build()
        mBuilder.AddColumn(113, "WAREN_T_ME.LANG").WithLocStringIds("723").WithCaptionGroup(pGr_Waren).DependsOn(112).Build()
        ' Line total after discount. It rounds twice: first the undiscounted amount to two places,
        ' then the discounted result. For example, 12.35 × 3 = 37.05, and with RABATT 10 that
        ' gives 37.05 × 0.9 = 33.345, which rounds to 33.35. A NULL RABATT counts as no discount.
        ' The expression reads @106 from column 106, which UsesColumns(106) declares.
        mBuilder.AddColumn(114, "ROUND(ROUND(@106*AUFTRAG_WAREN.MENGE,2)*(1-ISNULL(AUFTRAG_WAREN.RABATT,0)/100),2)").WithLocStringIds("734").WithCaptionGroup(pGr_Waren).DependsOn(106).UsesColumns(106).WithAggregate("SUM").WithFormat("#,##0.00").Build()
        ' These columns reuse base-table expressions without any join. They only place order
        ' fields under the goods group, next to the goods columns.
        mBuilder.AddColumn(115, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(pGr_Waren).Build()
        mBuilder.AddColumn(116, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(pGr_Waren).Build()
        mBuilder.AddColumn(117, "AUFTRAG_KOPF.BESCHREIBUNG").WithLocStringIds("1562").WithCaptionGroup(pGr_Waren).Build()
        ' T_KLR_PROJEKT is joined under its bare name from the goods row. The link-table join in
        ' column 156 uses T_KLR_PROJEKT_ABW, so both projects can be in one query.
        mBuilder.AddColumn(118, "T_KLR_PROJEKT.NUMMER").WithLocStringIds("1550", "73").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = AUFTRAG_WAREN.ID_T_KLR_PROJEKT").Build()
        mBuilder.AddColumn(119, "T_KLR_PROJEKT.KURZ").WithLocStringIds("1550", "1070").WithCaptionGroup(pGr_Waren).DependsOn(118).Build()
        mBuilder.AddColumn(120, "T_KLR_PROJEKT.LANG").WithLocStringIds("1550", "1071").WithCaptionGroup(pGr_Waren).DependsOn(118).Build()
        ' T_KLR_BETRIEBSNR follows the same split. It is joined bare here through the goods row,
        ' and as T_KLR_BETRIEBSNR_ABW in column 219 through the order's link table.
        mBuilder.AddColumn(121, "T_KLR_BETRIEBSNR.NUMMER").WithLocStringIds("1546", "73").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = AUFTRAG_WAREN.ID_T_KLR_BETRIEBSNR").Build()
        mBuilder.AddColumn(122, "T_KLR_BETRIEBSNR.KURZ").WithLocStringIds("1546", "1070").WithCaptionGroup(pGr_Waren).DependsOn(121).Build()
        mBuilder.AddColumn(123, "T_KLR_BETRIEBSNR.LANG").WithLocStringIds("1546", "1071").WithCaptionGroup(pGr_Waren).DependsOn(121).Build()
        ' No join of its own. T_MWST is joined by column 106.
        mBuilder.AddColumn(124, "T_MWST.KURZ").WithLocStringIds("726").WithCaptionGroup(pGr_Waren).DependsOn(106).Build()
        ' Format 0.0 shows the discount with one decimal, so 10 appears as 10.0. Column 114 reads
        ' the same field but treats NULL as 0.
        mBuilder.AddColumn(125, "AUFTRAG_WAREN.RABATT").WithLocStringIds("757").WithCaptionGroup(pGr_Waren).DependsOn(100).WithFormat("0.0").Build()
        ' Undiscounted line amount. It equals column 114's inner term, so with RABATT 0 or NULL,
        ' 114 and 126 agree. For example, 12.35 × 3 = 37.05.
        mBuilder.AddColumn(126, "ROUND(@106*AUFTRAG_WAREN.MENGE,2)").WithLocStringIds("1821").WithCaptionGroup(pGr_Waren).DependsOn(106).UsesColumns(106).WithAggregate("SUM").WithFormat("#,##0.00").Build()
        mBuilder.AddColumn(127, "AUFTRAG_WAREN.DATUM_LEISTBRING").WithLocStringIds("758").WithCaptionGroup(pGr_Waren).DependsOn(100).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(128, "AUFTRAG_WAREN.FREIDATUM1").WithLocStringIds("759").WithCaptionGroup(pGr_Waren).DependsOn(100).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(129, "AUFTRAG_WAREN.FREIDATUM2").WithLocStringIds("760").WithCaptionGroup(pGr_Waren).DependsOn(100).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(130, "WAREN_T_GEMARKUNG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_GEMARKUNG WAREN_T_GEMARKUNG ON WAREN_T_GEMARKUNG.ID = AUFTRAG_WAREN.ID_T_GEMARKUNG").Build()
        ' WAREN_T_QUASATOR is the second T_QUASATOR alias after ATWO in column 26, and
        ' WARENKATALOG_QUASATOR in 212 is the third. Columns 147 and 148 read WO_KURZ and WO_LANG
        ' through 131.
        mBuilder.AddColumn(131, "WAREN_T_QUASATOR.LANG").WithLocStringIds("339").WithCaptionGroup(pGr_Waren).ForceAddSuffix.DependsOn(100).WithJoin("LEFT JOIN T_QUASATOR WAREN_T_QUASATOR ON WAREN_T_QUASATOR.ID = AUFTRAG_WAREN.ID_T_QUASATOR").Build()
        ' The supplier here comes from AUFTRAG_WAREN.ID_ADR_LIEF. Column 199 reads the catalogue
        ' entry's supplier under WARENKATALOG_ADR_LIEF, so the two can differ on one row.
        mBuilder.AddColumn(132, "WAREN_ADR_LIEFERANT.KURZBEZEICHNUNG").WithLocStringIds("1072").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN ADR WAREN_ADR_LIEFERANT ON WAREN_ADR_LIEFERANT.ID = AUFTRAG_WAREN.ID_ADR_LIEF").Build()
        mBuilder.AddColumn(133, "AUFTRAG_WAREN.FREITEXT1").WithLocStringIds("686").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(134, "AUFTRAG_WAREN.FREITEXT2").WithLocStringIds("687").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(135, "AUFTRAG_WAREN.FREITEXT3").WithLocStringIds("688").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(136, "AUFTRAG_WAREN.FREITEXT4").WithLocStringIds("689").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(137, "AUFTRAG_WAREN.FREITEXT5").WithLocStringIds("690").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(138, "AUFTRAG_WAREN.FREINUM1").WithLocStringIds("691").WithCaptionGroup(pGr_Waren).DependsOn(100).WithFormat("0.00").Build()
        mBuilder.AddColumn(139, "AUFTRAG_WAREN.FREINUM2").WithLocStringIds("692").WithCaptionGroup(pGr_Waren).DependsOn(100).WithFormat("0.00").Build()
        ' The goods free bits 140 to 143 are selected as raw values. The catalogue free bits in
        ' 189 to 192 go through the Ja/Nein CASE instead.
        mBuilder.AddColumn(140, "AUFTRAG_WAREN.FREIBIT1").WithLocStringIds("1817").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(141, "AUFTRAG_WAREN.FREIBIT2").WithLocStringIds("1818").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(142, "AUFTRAG_WAREN.FREIBIT3").WithLocStringIds("1819").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        mBuilder.AddColumn(143, "AUFTRAG_WAREN.FREIBIT4").WithLocStringIds("1820").WithCaptionGroup(pGr_Waren).DependsOn(100).Build()
        ' Weights are summed and shown with four decimals, so 1.5 appears as 1.5000. The catalogue
        ' weights 195 to 197 use the same format but carry no SUM.
        mBuilder.AddColumn(144, "AUFTRAG_WAREN.GEWICHT_BRUTTO").WithLocStringIds("2682").WithCaptionGroup(pGr_Waren).DependsOn(100).WithAggregate("SUM").WithFormat("0.0000").Build()
        mBuilder.AddColumn(145, "AUFTRAG_WAREN.GEWICHT_TARA").WithLocStringIds("2683").WithCaptionGroup(pGr_Waren).DependsOn(100).WithAggregate("SUM").WithFormat("0.0000").Build()
        mBuilder.AddColumn(146, "AUFTRAG_WAREN.GEWICHT_NETTO").WithLocStringIds("2684").WithCaptionGroup(pGr_Waren).DependsOn(100).WithAggregate("SUM").WithFormat("0.0000").Build()
        ' Columns 147 and 148 depend on 131 for the WAREN_T_QUASATOR alias, and they reach the
        ' goods join through it.
        mBuilder.AddColumn(147, "WAREN_T_QUASATOR.WO_KURZ").WithLocStringIds("2806").WithCaptionGroup(pGr_Waren).ForceAddSuffix.DependsOn(131).Build()
        mBuilder.AddColumn(148, "WAREN_T_QUASATOR.WO_LANG").WithLocStringIds("2807").WithCaptionGroup(pGr_Waren).ForceAddSuffix.DependsOn(131).Build()
        ' Selecting 149 or 150 pulls in both the ATWO join and the AUFTRAG_T_QUASATOR link join of
        ' 28. Several link rows for one order repeat that order's row.
        mBuilder.AddColumn(149, "ATWO.WO_KURZ").WithLocStringIds("2806").WithCaptionGroup(pGr_Tbau).DependsOn(26).Build()
        mBuilder.AddColumn(150, "ATWO.WO_LANG").WithLocStringIds("2807").WithCaptionGroup(pGr_Tbau).DependsOn(26).Build()
        ' ACL_ORG reads a second ACL key on the order, ID_ACL_ORG, which is separate from the
        ' ID_ACL key that column 5 joins.
        mBuilder.AddColumn(151, "ACL_ORG.LANG").WithLocStringIds("91").WithCaptionGroup(pGr_Auftrag).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = AUFTRAG_KOPF.ID_ACL_ORG").Build()
        ' The two joins form one string, and the second reads AUFTRAG_ADR_ARB from the first, so
        ' they must stay in this order. Columns 154, 156 and 216 use the same
        ' link-table-then-target pattern. Several links per order repeat the order row.
        mBuilder.AddColumn(152, "ADR_ARB.NUMMER").WithLocStringIds("3232", "73").WithCaptionGroup(pGr_Abwicklung).WithJoin("LEFT JOIN AUFTRAG_ADR_ARB ON AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID " &
                                                                                                                                                   "LEFT JOIN ADR ADR_ARB ON ADR_ARB.ID = AUFTRAG_ADR_ARB.ID_ADR").Build()
        ' ADR_ARB and its link table both come from 152's two-part join, so 153 needs only
        ' DependsOn(152).
        mBuilder.AddColumn(153, "ADR_ARB.KURZBEZEICHNUNG").WithLocStringIds("3232", "1070").WithCaptionGroup(pGr_Abwicklung).DependsOn(152).Build()
        ' MASCHINENBUCH and AUFTRAG_MASCHINENBUCH are joined under their bare names. Column 155
        ' reads NAME through this column.
        mBuilder.AddColumn(154, "MASCHINENBUCH.NUMMER").WithLocStringIds("3233", "73").WithCaptionGroup(pGr_Abwicklung).WithJoin("LEFT JOIN AUFTRAG_MASCHINENBUCH ON AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID " &
                                                                                                                                                           "LEFT JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH").Build()
        mBuilder.AddColumn(155, "MASCHINENBUCH.NAME").WithLocStringIds("3233", "428").WithCaptionGroup(pGr_Abwicklung).DependsOn(154).Build()
        ' The _ABW alias keeps this project join apart from column 118's bare T_KLR_PROJEKT, which
        ' is reached from the goods row rather than from the order's link table.
        mBuilder.AddColumn(156, "T_KLR_PROJEKT_ABW.NUMMER").WithLocStringIds("3239", "73").WithCaptionGroup(pGr_Abwicklung).WithJoin("LEFT JOIN AUFTRAG_T_KLR_PROJEKT ON AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID " &
                                                                                                                                                                  "LEFT JOIN T_KLR_PROJEKT T_KLR_PROJEKT_ABW ON T_KLR_PROJEKT_ABW.ID = AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT").Build()
        mBuilder.AddColumn(157, "T_KLR_PROJEKT_ABW.LANG").WithLocStringIds("3239", "1071").WithCaptionGroup(pGr_Abwicklung).DependsOn(156).Build()
        ' WARENKATALOG is reached through AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO. A goods row
        ' without that link leaves 158 to 213 NULL, except that the CASE columns 163, 164, 189 to
        ' 192 and 209 show Nein, because NULL = 1 is not true.
        mBuilder.AddColumn(158, "WARENKATALOG.KURZ").WithLocStringIds("695").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        ' WARENKATALOG_T_WAREN_GR follows WARENKATALOG.ID_T_WAREN_GR, the catalogue's own group.
        ' It is not the AUFTRAG_WAREN.ID_T_WAREN_GR that column 110 reads.
        mBuilder.AddColumn(159, "WARENKATALOG_T_WAREN_GR.LANG").WithLocStringIds("681").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_WAREN_GR WARENKATALOG_T_WAREN_GR ON WARENKATALOG.ID_T_WAREN_GR = WARENKATALOG_T_WAREN_GR.ID").Build()
        mBuilder.AddColumn(160, "WARENKATALOG.BEZEICHNUNG").WithLocStringIds("683").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(161, "WARENKATALOG.BEMERKUNG").WithLocStringIds("684").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        ' WARENKATALOG_T_MWST is the catalogue entry's tax rate. It is kept apart from column
        ' 106's bare T_MWST, which belongs to the goods row, so each price block computes with the
        ' catalogue's own PROZENT.
        mBuilder.AddColumn(162, "WARENKATALOG_T_MWST.KURZ").WithLocStringIds("726").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_MWST WARENKATALOG_T_MWST ON WARENKATALOG_T_MWST.ID = WARENKATALOG.ID_T_MWST").Build()
        mBuilder.AddColumn(163, "(CASE WHEN WARENKATALOG.FAKTURA = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("693").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(164, "(CASE WHEN WARENKATALOG.UNZULASSIG = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("165").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        ' Purchase net price for category A. If the catalogue stores gross (IST_NETTO = 0), the
        ' tax is divided out: 119.00 at PROZENT 19 gives 119 / 1.19 = 100.00. PROZENT comes from
        ' column 162's WARENKATALOG_T_MWST join, hence DependsOn(162). A missing tax row makes
        ' PROZENT NULL, so the converted branch yields NULL. The PA join keeps only prices whose
        ' category KURZ is 'A'. More than one matching price row per article would repeat the
        ' report row.
        mBuilder.AddColumn(165, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_NETTO END)").WithLocStringIds("1773", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(162).WithJoin("LEFT JOIN WARENKATALOG_PREISE PA ON PA.ID_WARENKATALOG = WARENKATALOG.ID And PA.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'A')").WithFormat("0.00").Build()
        ' Gross counterpart of 165: a stored net price is multiplied up, so 100.00 at 19 becomes
        ' 119.00. It depends on 165 for the PA alias.
        mBuilder.AddColumn(166, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_EINKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_BRUTTO END)").WithLocStringIds("1773", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(165).WithFormat("0.00").Build()
        ' Note which test each column uses: 165 and 167 test IST_NETTO = 0, while 166 and 168 test
        ' IST_NETTO = 1. With IST_NETTO 1, 167 returns the stored sales net price unchanged. With
        ' 0, it divides the stored gross price by (PROZENT+100)/100. With NULL or any other value,
        ' neither test holds, so 167 returns the stored net price and 168 the stored gross price,
        ' with no conversion in either.
        mBuilder.AddColumn(167, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_NETTO END)").WithLocStringIds("1774", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(165).WithFormat("0.00").Build()
        mBuilder.AddColumn(168, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_VERKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_BRUTTO END)").WithLocStringIds("1774", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(165).WithFormat("0.00").Build()
        ' Columns 169–180 repeat the 165–168 pattern for price categories B, C and D. Each first
        ' column of a block owns its PB, PC or PD join, and the other three columns of that block
        ' depend on it.
        mBuilder.AddColumn(169, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_NETTO END)").WithLocStringIds("1773", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(162).WithJoin("LEFT JOIN WARENKATALOG_PREISE PB ON PB.ID_WARENKATALOG = WARENKATALOG.ID And PB.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'B')").WithFormat("0.00").Build()
        ' All four blocks join WARENKATALOG_PREISE, so each needs its own alias (PA, PB, PC, PD).
        ' A further price category would need a new alias and a new first column depending on 162.
        mBuilder.AddColumn(170, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_EINKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_BRUTTO END)").WithLocStringIds("1773", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(169).WithFormat("0.00").Build()
        mBuilder.AddColumn(171, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_NETTO END)").WithLocStringIds("1774", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(169).WithFormat("0.00").Build()
        mBuilder.AddColumn(172, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_VERKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_BRUTTO END)").WithLocStringIds("1774", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(169).WithFormat("0.00").Build()
        mBuilder.AddColumn(173, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_NETTO END)").WithLocStringIds("1773", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(162).WithJoin("LEFT JOIN WARENKATALOG_PREISE PC ON PC.ID_WARENKATALOG = WARENKATALOG.ID And PC.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'C')").WithFormat("0.00").Build()
        mBuilder.AddColumn(174, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_EINKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_BRUTTO END)").WithLocStringIds("1773", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(173).WithFormat("0.00").Build()
        mBuilder.AddColumn(175, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_NETTO END)").WithLocStringIds("1774", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(173).WithFormat("0.00").Build()
        mBuilder.AddColumn(176, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_VERKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_BRUTTO END)").WithLocStringIds("1774", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(173).WithFormat("0.00").Build()
        ' The D filter matches T_KAT_PREISE rows by KURZ. If no row has KURZ 'D', the left join
        ' finds nothing, PD stays NULL for every article, and 177 to 180 all come out NULL.
        mBuilder.AddColumn(177, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_NETTO END)").WithLocStringIds("1773", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(162).WithJoin("LEFT JOIN WARENKATALOG_PREISE PD ON PD.ID_WARENKATALOG = WARENKATALOG.ID And PD.ID_T_KAT_PREISE IN (SELECT ID FROM T_KAT_PREISE WHERE KURZ = 'D')").WithFormat("0.00").Build()
        mBuilder.AddColumn(178, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_EINKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_BRUTTO END)").WithLocStringIds("1773", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(177).WithFormat("0.00").Build()
        mBuilder.AddColumn(179, "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_NETTO END)").WithLocStringIds("1774", "823").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(177).WithFormat("0.00").Build()
        mBuilder.AddColumn(180, "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_VERKAUF_NETTO*((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_BRUTTO END)").WithLocStringIds("1774", "824").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(177).WithFormat("0.00").Build()
        ' This is the second T_ME alias. It reads the catalogue entry's unit, not the goods row's
        ' unit from column 112.
        mBuilder.AddColumn(181, "WARENKATALOG_T_ME.KURZ").WithLocStringIds("344").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_ME WARENKATALOG_T_ME ON WARENKATALOG.ID_T_ME = WARENKATALOG_T_ME.ID").Build()
        ' Columns 182 to 194 reuse the localisation ids of goods columns 128, 129 and 133 to 143,
        ' so only the caption group tells the goods and catalogue versions apart.
        mBuilder.AddColumn(182, "WARENKATALOG.FREITEXT1").WithLocStringIds("686").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(183, "WARENKATALOG.FREITEXT2").WithLocStringIds("687").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(184, "WARENKATALOG.FREITEXT3").WithLocStringIds("688").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(185, "WARENKATALOG.FREITEXT4").WithLocStringIds("689").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(186, "WARENKATALOG.FREITEXT5").WithLocStringIds("690").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(187, "WARENKATALOG.FREINUM1").WithLocStringIds("691").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("0.00").Build()
        mBuilder.AddColumn(188, "WARENKATALOG.FREINUM2").WithLocStringIds("692").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("0.00").Build()
        mBuilder.AddColumn(189, "(CASE WHEN WARENKATALOG.FREIBIT1 = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("1817").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(190, "(CASE WHEN WARENKATALOG.FREIBIT2 = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("1818").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(191, "(CASE WHEN WARENKATALOG.FREIBIT3 = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("1819").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(192, "(CASE WHEN WARENKATALOG.FREIBIT4 = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("1820").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        mBuilder.AddColumn(193, "WARENKATALOG.FREIDATUM1").WithLocStringIds("759").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(194, "WARENKATALOG.FREIDATUM2").WithLocStringIds("760").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("dd.MM.yyyy").Build()
        mBuilder.AddColumn(195, "WARENKATALOG.GEWICHT_BRUTTO").WithLocStringIds("2682").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("0.0000").Build()
        mBuilder.AddColumn(196, "WARENKATALOG.GEWICHT_TARA").WithLocStringIds("2683").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("0.0000").Build()
        mBuilder.AddColumn(197, "WARENKATALOG.GEWICHT_NETTO").WithLocStringIds("2684").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithFormat("0.0000").Build()
        ' The catalogue's cost unit is aliased WARENKATALOG_T_KLR_KOSTENTRAEGER. Column 216 joins
        ' T_KLR_KOSTENTRAEGER under its bare name through the order's link table, so the two do
        ' not clash.
        mBuilder.AddColumn(198, "WARENKATALOG_T_KLR_KOSTENTRAEGER.LANG").WithLocStringIds("1528").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_KLR_KOSTENTRAEGER WARENKATALOG_T_KLR_KOSTENTRAEGER ON WARENKATALOG_T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER").Build()
        ' This is the seventh ADR alias in the module, after the four order addresses,
        ' WAREN_ADR_LIEFERANT and ADR_ARB. Column 200 reads KURZBEZEICHNUNG through it.
        mBuilder.AddColumn(199, "WARENKATALOG_ADR_LIEF.NUMMER").WithLocStringIds("1073", "721").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN ADR WARENKATALOG_ADR_LIEF ON WARENKATALOG_ADR_LIEF.ID = WARENKATALOG.ID_ADR_LIEF").Build()
        mBuilder.AddColumn(200, "WARENKATALOG_ADR_LIEF.KURZBEZEICHNUNG").WithLocStringIds("1073").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(199).Build()
        mBuilder.AddColumn(201, "WARENKATALOG_T_KLR_KOSTENART.NUMMER").WithLocStringIds("1527").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_KLR_KOSTENART WARENKATALOG_T_KLR_KOSTENART ON WARENKATALOG_T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART").Build()
        mBuilder.AddColumn(202, "WARENKATALOG_T_KLR_KOSTENART.LANG").WithLocStringIds("1527", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(201).Build()
        mBuilder.AddColumn(203, "WARENKATALOG_T_KLR_ERLOSART.NUMMER").WithLocStringIds("1525").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_KLR_ERLOSART WARENKATALOG_T_KLR_ERLOSART ON WARENKATALOG_T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART").Build()
        mBuilder.AddColumn(204, "WARENKATALOG_T_KLR_ERLOSART.LANG").WithLocStringIds("1525", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(203).Build()
        ' T_KONTO is joined twice from the catalogue: as WARENKATALOG_T_KONTO_ERLOS here and as
        ' WARENKATALOG_T_KONTO_AUFWAND in 207, each on its own foreign key. Columns 206 and 208
        ' read LANG through their own root.
        mBuilder.AddColumn(205, "WARENKATALOG_T_KONTO_ERLOS.NUMMER").WithLocStringIds("2536").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_KONTO WARENKATALOG_T_KONTO_ERLOS ON WARENKATALOG_T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS").Build()
        mBuilder.AddColumn(206, "WARENKATALOG_T_KONTO_ERLOS.LANG").WithLocStringIds("2536", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(205).Build()
        mBuilder.AddColumn(207, "WARENKATALOG_T_KONTO_AUFWAND.NUMMER").WithLocStringIds("2540").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN T_KONTO WARENKATALOG_T_KONTO_AUFWAND ON WARENKATALOG_T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND").Build()
        mBuilder.AddColumn(208, "WARENKATALOG_T_KONTO_AUFWAND.LANG").WithLocStringIds("2540", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(207).Build()
        mBuilder.AddColumn(209, "(CASE WHEN WARENKATALOG.IST_ABSCHLAGSZAHLUNG = 1 THEN 'Ja' ELSE 'Nein' END)").WithLocStringIds("1977").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).Build()
        ' This is the third ACL alias. It follows WARENKATALOG.ID_ACL_ORG, and 211 reads LANG
        ' through it.
        mBuilder.AddColumn(210, "WARENKATALOG_ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(108).WithJoin("LEFT JOIN ACL WARENKATALOG_ACL_ORG ON WARENKATALOG_ACL_ORG.ID = WARENKATALOG.ID_ACL_ORG").Build()
        mBuilder.AddColumn(211, "WARENKATALOG_ACL_ORG.LANG").WithLocStringIds("91", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(210).Build()
        ' WARENKATALOG_QUASATOR follows WARENKATALOG.ID_T_QUASATOR. Only WO_KURZ and WO_LANG are
        ' offered for it, in 212 and 213.
        mBuilder.AddColumn(212, "WARENKATALOG_QUASATOR.WO_KURZ").WithLocStringIds("2806").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).ForceAddSuffix.DependsOn(108).WithJoin("LEFT JOIN T_QUASATOR WARENKATALOG_QUASATOR ON WARENKATALOG_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR").Build()
        mBuilder.AddColumn(213, "WARENKATALOG_QUASATOR.WO_LANG").WithLocStringIds("2807").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).ForceAddSuffix.DependsOn(212).Build()
        ' T_KLR_TAETIGKEIT is reached from the goods row, so it depends on 100 and sits in the
        ' goods group. Column 215 reads LANG through it.
        mBuilder.AddColumn(214, "T_KLR_TAETIGKEIT.NUMMER").WithLocStringIds("1530").WithCaptionGroup(pGr_Waren).DependsOn(100).WithJoin("LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = AUFTRAG_WAREN.ID_T_KLR_TAETIGKEIT").Build()
        mBuilder.AddColumn(215, "T_KLR_TAETIGKEIT.LANG").WithLocStringIds("1530", "1071").WithCaptionGroup(pGr_Waren).DependsOn(214).Build()
        ' Because the catalogue's join in 198 uses an alias, this link-table join can keep the
        ' bare T_KLR_KOSTENTRAEGER name. Columns 217 and 218 depend on 216 for it.
        mBuilder.AddColumn(216, "T_KLR_KOSTENTRAEGER.NUMMER").WithLocStringIds("3235", "73").WithCaptionGroup(pGr_Abwicklung).WithJoin("LEFT JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID " &
                                                                                                                                                                      "LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER").Build()
        mBuilder.AddColumn(217, "T_KLR_KOSTENTRAEGER.LANG").WithLocStringIds("3235", "1071").WithCaptionGroup(pGr_Abwicklung).DependsOn(216).Build()
        mBuilder.AddColumn(218, "T_KLR_KOSTENTRAEGER.KURZ").WithLocStringIds("3235", "1070").WithCaptionGroup(pGr_Abwicklung).DependsOn(216).Build()
        ' Reads AUFTRAG_T_KLR_BETRIEBSNR, which only column 222's join introduces. That is why it
        ' depends on 222 even though 222 is declared later.
        mBuilder.AddColumn(219, "T_KLR_BETRIEBSNR_ABW.NUMMER").WithLocStringIds("3238", "73").WithCaptionGroup(pGr_Abwicklung).DependsOn(222).WithJoin("LEFT JOIN T_KLR_BETRIEBSNR T_KLR_BETRIEBSNR_ABW ON T_KLR_BETRIEBSNR_ABW.ID = AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR").Build()
        ' Columns 220 and 221 depend on 219, which needs 222. Selecting either of them therefore
        ' pulls in both the link join and the target join.
        mBuilder.AddColumn(220, "T_KLR_BETRIEBSNR_ABW.LANG").WithLocStringIds("3238", "1071").WithCaptionGroup(pGr_Abwicklung).DependsOn(219).Build()
        mBuilder.AddColumn(221, "T_KLR_BETRIEBSNR_ABW.KURZ").WithLocStringIds("3238", "1070").WithCaptionGroup(pGr_Abwicklung).DependsOn(219).Build()
        ' Matched by ID_AUFTRAG_KOPF, several AUFTRAG_T_KLR_BETRIEBSNR rows for one order repeat
        ' that order's row once 219 to 221 are selected.
        mBuilder.AddColumn(222, "").WithJoin("LEFT JOIN AUFTRAG_T_KLR_BETRIEBSNR ON AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' The T_KLR_PROJEKT_ABW alias comes from column 156's join.
        mBuilder.AddColumn(224, "T_KLR_PROJEKT_ABW.KURZ").WithLocStringIds("3239", "1070").WithCaptionGroup(pGr_Abwicklung).DependsOn(156).Build()
        ' AUFTRAG_OBRINO_MASSNAHME is matched by ID_AUFTRAG_KOPF, so each link row of an order
        ' yields its own report row once any OBRINO column is selected.
        mBuilder.AddColumn(225, "").WithJoin("LEFT JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' This chain runs 225 → 226 → 227 → 228, with 238 hanging off 226. Each join reads the
        ' alias introduced by the one before it.
        mBuilder.AddColumn(226, "OBRINO_KOPF.NAME").WithLocStringIds("3038").WithCaptionGroup(pGr_OBRINO).ForceAddSuffix.DependsOn(225).WithJoin("LEFT JOIN OBRINO_KOPF ON OBRINO_KOPF.ID = AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF").Build()
        ' T_OBRINO_MASSNAHMEN is read through OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN. An order without
        ' an OBRINO link leaves 226, 227 and 228 NULL together.
        mBuilder.AddColumn(227, "T_OBRINO_MASSNAHMEN.KURZ").WithLocStringIds("3049").WithCaptionGroup(pGr_OBRINO).ForceAddSuffix.DependsOn(226).WithJoin("LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN").Build()
        mBuilder.AddColumn(228, "T_OBRINO_MASSNAHMEN.LANG").WithLocStringIds("3083").WithCaptionGroup(pGr_OBRINO).ForceAddSuffix.DependsOn(227).Build()
        ' Column 229 owns the AUFTRAG_JOURNAL join. Journal columns 230–237 depend on it, and one
        ' order with several journal entries yields several rows.
        mBuilder.AddColumn(229, "AUFTRAG_JOURNAL.BETREFF").WithLocStringIds("56").WithCaptionGroup(pGr_Journal).ForceAddSuffix.WithJoin("LEFT JOIN AUFTRAG_JOURNAL ON AUFTRAG_JOURNAL.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID").Build()
        ' NOTIZ, together with 234 and 236, reads AUFTRAG_JOURNAL directly. Of the journal
        ' columns, only 231, 232, 233, 235 and 237 add joins of their own on top of 229.
        mBuilder.AddColumn(230, "AUFTRAG_JOURNAL.NOTIZ").WithLocStringIds("57").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).Build()
        ' T_KAT_JOURNAL is joined under its bare name and is read only by this column.
        mBuilder.AddColumn(231, "T_KAT_JOURNAL.KURZ").WithLocStringIds("59").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithJoin("LEFT JOIN T_KAT_JOURNAL ON T_KAT_JOURNAL.ID = AUFTRAG_JOURNAL.ID_T_KAT_JOURNAL").Build()
        ' The subquery groups appointments per journal entry and keeps the earliest STARTDATE. The
        ' join therefore adds at most one row per journal entry, instead of one row per
        ' appointment.
        mBuilder.AddColumn(232, "SCH.STARTDATE").WithLocStringIds("623").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithJoin("LEFT JOIN (SELECT MIN(SCH_APPOINTMENTS.STARTDATE) STARTDATE, SCH_APPOINTMENTS.ID_AUFTRAG_JOURNAL FROM SCH_APPOINTMENTS GROUP BY SCH_APPOINTMENTS.ID_AUFTRAG_JOURNAL) SCH ON SCH.ID_AUFTRAG_JOURNAL = AUFTRAG_JOURNAL.ID").WithFormat("dd.MM.yyyy").Build()
        ' USERS_JOURNAL reads the journal entry's user through AUFTRAG_JOURNAL.ID_USERS. Column 6
        ' reads the order's user under the bare USERS name, so the two can appear side by side.
        mBuilder.AddColumn(233, "USERS_JOURNAL.KURZ").WithLocStringIds("60").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithJoin("LEFT JOIN USERS USERS_JOURNAL ON USERS_JOURNAL.ID = AUFTRAG_JOURNAL.ID_USERS").Build()
        mBuilder.AddColumn(234, "AUFTRAG_JOURNAL.DATUM").WithLocStringIds("62").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithFormat("dd.MM.yyyy").Build()
        ' USERS_JOURN_AND is the fifth name under which USERS is joined. It follows
        ' AUFTRAG_JOURNAL.ID_USERS_ANDERUNG.
        mBuilder.AddColumn(235, "USERS_JOURN_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithJoin("LEFT JOIN USERS USERS_JOURN_AND ON USERS_JOURN_AND.ID = AUFTRAG_JOURNAL.ID_USERS_ANDERUNG").Build()
        mBuilder.AddColumn(236, "AUFTRAG_JOURNAL.DATUM_ANDERUNG").WithLocStringIds("63").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithFormat("dd.MM.yyyy").Build()
        ' Several documents per journal entry repeat the journal row, and with it the order row.
        mBuilder.AddColumn(237, "AUFTRAG_JOURNAL_DOKUMENTE.DOKUMENTE_NAME").WithLocStringIds("427").WithCaptionGroup(pGr_Journal).ForceAddSuffix.DependsOn(229).WithJoin("LEFT JOIN AUFTRAG_JOURNAL_DOKUMENTE ON AUFTRAG_JOURNAL_DOKUMENTE.ID_AUFTRAG_JOURNAL = AUFTRAG_JOURNAL.ID").Build()
        ' Column 238 is declared last but depends on 226, just as 227 does. It reads OBRINO_KOPF
        ' directly and adds no join.
        mBuilder.AddColumn(238, "OBRINO_KOPF.BEMERKUNG").WithLocStringIds("3064").WithCaptionGroup(pGr_OBRINO).ForceAddSuffix.DependsOn(226).Build()
        ' This runs on the same builder after every AddColumn above and before BuildAs. It
        ' receives the id 1 and the AUFTRAG_KOPF.ID expression of the first column.
        C_Gen_Comm.LoadAlAuftrag(mBuilder, 1, "AUFTRAG_KOPF.ID")

        ' The lambda is declared inside the class, which lets it reach the private constructor.
        Return mBuilder.BuildAs(Function(name, table, cols) New C_Gen_Auftrag(name, table, cols))
    End Function

    ''' <summary>
    ''' Every id listed in the sections must exist in CreateGenerator. Renumbering a column requires
    ''' the same change here.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' ModuleType is read from the inherited property, so the preview carries the same module
        ' type as this instance.
        Dim mConfig = New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType
        }
        ' Title holds literal text and TitleLocId a localisation id. Every id in this Field
        ' section is either a base-table column or a lookup joined on a single ID, so each gives
        ' one value per order. The list keeps its own sequence rather than id order.
        mConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Auftragsdaten$", .TitleLocId = 1725,
            .ColumnIds = New List(Of Integer) From {2, 3, 20, 21, 56, 57, 64, 10, 11, 12, 13, 14, 15, 16, 17}
        })
        ' The five related-table short names come first, followed by free fields 30–44.
        mConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Auftragsfrei$", .TitleLocId = 2120,
            .ColumnIds = New List(Of Integer) From {45, 47, 49, 51, 53,
                                                    30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44}
        })
        ' These columns come from link tables that can hold several rows per order.
        mConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Abwicklung$", .TitleLocId = 1729,
            .ColumnIds = New List(Of Integer) From {153, 155, 157, 217, 220}
        })
        ' Column 109 reaches AUFTRAG_WAREN through 108, and column 126 through 106. Both therefore
        ' pull in the goods join.
        mConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Table,
            .Title = "Waren$", .TitleLocId = 1183,
            .ColumnIds = New List(Of Integer) From {109, 126}
        })
        ' All four sections are added unconditionally, and pNodeTag has no effect on the result.
        Return mConfig
    End Function

End Class
