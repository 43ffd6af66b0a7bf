''' <summary>
''' Describes the queryable columns and query pieces for a generator over the KLR table, on top of
''' GenModule. CreateGenerator registers every column with a ModuleBuilder: its SQL expression,
''' caption string ids, format, aggregate, caption group, any LEFT JOIN it needs and the column it
''' depends on. It then passes the builder's name, table and column dictionary to the private
''' constructor through BuildAs. GetMainFromWhere supplies the FROM clause and an ACL-filtered WHERE
''' clause, GetDefaultColumnIds picks the starting columns, and GetPreviewConfig arranges column ids
''' into preview sections. The integer column ids are the key shared by all these methods, so
''' renumbering a column in CreateGenerator means updating the default list and the preview sections
''' too.
''' </summary>
Public Class C_Gen_KLR
    Inherits GenModule

    ''' <summary>
    ''' Shared ReadOnly field filled once, by the type initializer, before CreateGenerator or any
    ''' other shared member runs. It holds the texts looked up under the keys "1668" and "1695",
    ''' which every CASE expression below reads by those same keys, so both keys must stay in the
    ''' loaded list.
    ''' </summary>
    Private Shared ReadOnly colStringUni As Collection = C_GenLocalizer.LoadColString(0, "1668,1695", "")

    ''' <summary>
    ''' Private so that instances come only from the factory lambda passed to BuildAs in
    ''' CreateGenerator; the arguments go to GenModule unchanged.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType:=pModuleType, pBaseTable:=pBaseTable, pColumns:=pColumns)
    End Sub

    ''' <summary>
    ''' pNodeTag is ignored, so every node gets the same columns: KLR.QUELLE_NAME, KLR.BELEGENUMMER,
    ''' KLR.DATUM_BUCHUNG and KLR.MENGE (ids 2, 3, 11 and 12). A new list is built on each call, so
    ''' a caller that edits it does not change later results.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)

        Return {2, 3, 11, 12}.ToList
    End Function

    ''' <summary>
    ''' pNodeTag is ignored. The FROM text comes from the base class's GetFromSQL for the base
    ''' table, and the WHERE text comes from C_SqlDataSource.GetWhereACL for that table and pId_ACL.
    ''' Both are returned as an unnamed tuple, with Item1 holding FROM and Item2 holding WHERE.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)

        Dim sFrom As String = Me.GetFromSQL(0, Me.BaseTable)
        Dim sWhere As String = C_SqlDataSource.GetWhereACL(Me.BaseTable, pId_ACL)

        Return (sFrom, sWhere)
    End Function

    ''' <summary>
    ''' Each AddColumn chain ends in Build, which registers the column with cBur. Every expression
    ''' refers to the base table by the alias KLR, and every joined table is named by the alias in
    ''' its join text. A column that reads a joined alias either carries that join itself or points
    ''' with DependsOn to the column that does. For example, 35 reads WARENKATALOG_GR, which only
    ''' 34's join introduces, and 34's join in turn reads WARENKATALOG, which only 31's join
    ''' introduces.
    ''' </summary>
    Public Shared Function CreateGenerator() As C_Gen_KLR

        ' Both constructor arguments are "KLR", matching the KLR alias that every column
        ' expression and join condition below uses for the base table.
        Dim cBur As New ModuleBuilder("KLR", "KLR")

        ' Caption groups built from string ids. cGr10 holds KLR's own fields and their direct
        ' lookups, cGr01 the T_KLR_* lookup tables, and cGr30 and cGr29 the two ADR joins. Goods,
        ' machine and order columns use shared groups from C_Gen_Groups instead.
        Dim cGr10 As StringsColumn = StringsColumn.Group("2479")
        Dim cGr01 As StringsColumn = StringsColumn.Group("2484")
        Dim cGr30 As StringsColumn = StringsColumn.Group("2511")
        Dim cGr29 As StringsColumn = StringsColumn.Group("2512")

        '      GENDEF
        cBur.AddColumn(1, "KLR.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(2, "KLR.QUELLE_NAME").WithLocStringIds("3201").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(3, "KLR.BELEGENUMMER").WithLocStringIds("1478").WithCaptionGroup(cGr10).Build()
        ' Only this column carries the ACL join; columns 5 and 6 read ACL.KURZ and ACL.LANG and
        ' reach the join through DependsOn(4).
        cBur.AddColumn(4, "ACL.ACL").WithLocStringIds("1987").WithCaptionGroup(cGr10).WithJoin("LEFT JOIN ACL On ACL.ID = KLR.ID_ACL").Build()
        cBur.AddColumn(5, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(cGr10).DependsOn(4).Build()
        cBur.AddColumn(6, "ACL.LANG").WithLocStringIds("947").WithCaptionGroup(cGr10).DependsOn(4).Build()
        cBur.AddColumn(7, "KLR.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(cGr10).Build()
        ' USERS is joined here on KLR.ID_USERS and again by column 10 under the alias USERS_AND on
        ' KLR.ID_USERS_ANDERUNG. The separate aliases let both joins stand in one query.
        cBur.AddColumn(8, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(cGr10).WithJoin("LEFT JOIN USERS On USERS.ID = KLR.ID_USERS").Build()
        cBur.AddColumn(9, "KLR.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(10, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(cGr10).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = KLR.ID_USERS_ANDERUNG").Build()
        cBur.AddColumn(11, "KLR.DATUM_BUCHUNG").WithLocStringIds("1479").WithFormat("dd.MM.yyyy").WithCaptionGroup(cGr10).Build()
        ' MENGE, KOSTEN, ERLOESE and KUBATUR (12, 14, 15, 19) are the only columns given the SUM
        ' aggregate, each with a numeric format.
        cBur.AddColumn(12, "KLR.MENGE").WithLocStringIds("786").WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(13, "T_ME.KURZ").WithLocStringIds("367").WithCaptionGroup(cGr10).WithJoin("LEFT JOIN T_ME On T_ME.ID = KLR.ID_T_ME").Build()
        cBur.AddColumn(14, "KLR.KOSTEN").WithLocStringIds("1668").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(15, "KLR.ERLOESE").WithLocStringIds("1695").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(cGr10).Build()
        ' Columns 16 to 18 derive month, year and quarter from KLR.DATUM_BUCHUNG in SQL;
        ' DATEPART(Quarter, …) is SQL Server syntax. A booking on the 15th of May gives month 5
        ' and quarter 2.
        cBur.AddColumn(16, "MONTH(KLR.DATUM_BUCHUNG)").WithLocStringIds("1660").WithFormat("0").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(17, "YEAR( KLR.DATUM_BUCHUNG)").WithLocStringIds("1661").WithFormat("0x").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(18, "DATEPART(Quarter, KLR.DATUM_BUCHUNG)").WithLocStringIds("3203").WithFormat("0").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(19, "KLR.KUBATUR").WithLocStringIds("2106").WithFormat("0.000").WithAggregate("SUM").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(20, "KLR.FREMDBELEGNUMMER").WithLocStringIds("4574").WithCaptionGroup(cGr10).Build()

        ' ADR is joined twice, here as ADR_ARB on KLR.ID_ADR_ARB and by column 26 as ADR_KU on
        ' KLR.ID_ADR_KU. Columns 22 and 27 read KURZBEZEICHNUNG from their own alias through
        ' DependsOn.
        cBur.AddColumn(21, "ADR_ARB.NUMMER").WithLocStringIds("1000").WithCaptionGroup(cGr30).WithJoin("LEFT JOIN ADR ADR_ARB On ADR_ARB.ID = KLR.ID_ADR_ARB").Build()
        cBur.AddColumn(22, "ADR_ARB.KURZBEZEICHNUNG").WithLocStringIds("1003").WithCaptionGroup(cGr30).DependsOn(21).Build()

        ' These repeat the expressions of columns 16 and 17 but give no caption string ids, so
        ' they keep only the caption group.
        cBur.AddColumn(24, "MONTH(KLR.DATUM_BUCHUNG)").WithFormat("0").WithCaptionGroup(cGr10).Build()
        cBur.AddColumn(25, "YEAR(KLR.DATUM_BUCHUNG)").WithFormat("0x").WithCaptionGroup(cGr10).Build()

        cBur.AddColumn(26, "ADR_KU.NUMMER").WithLocStringIds("1000").WithCaptionGroup(cGr29).WithJoin("LEFT JOIN ADR ADR_KU On ADR_KU.ID = KLR.ID_ADR_KU").Build()
        cBur.AddColumn(27, "ADR_KU.KURZBEZEICHNUNG").WithLocStringIds("1003").WithCaptionGroup(cGr29).DependsOn(26).Build()

        cBur.AddColumn(31, "WARENKATALOG.NUMMER").WithLocStringIds("680").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).WithJoin("LEFT JOIN WARENKATALOG On WARENKATALOG.ID = KLR.ID_WARENKATALOG").Build()
        cBur.AddColumn(32, "WARENKATALOG.KURZ").WithLocStringIds("695").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(31).Build()
        cBur.AddColumn(33, "WARENKATALOG.LANG").WithLocStringIds("682").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(31).Build()
        ' This column both depends on 31 and adds its own join, because T_WAREN_GR is reached
        ' through WARENKATALOG.ID_T_WAREN_GR rather than from KLR directly.
        cBur.AddColumn(34, "WARENKATALOG_GR.KURZ").WithLocStringIds("681").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(31).WithJoin("LEFT JOIN T_WAREN_GR WARENKATALOG_GR On WARENKATALOG_GR.ID = WARENKATALOG.ID_T_WAREN_GR").Build()
        cBur.AddColumn(35, "WARENKATALOG_GR.LANG").WithLocStringIds("681", "1071").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(34).Build()
        cBur.AddColumn(36, "WARENKATALOG.BEZEICHNUNG").WithLocStringIds("683").WithCaptionGroup(C_Gen_Groups.GrUni_Warenkatalog).DependsOn(31).Build()

        cBur.AddColumn(37, "T_KAT_ADRESS.NUMMER").WithLocStringIds("2508").WithCaptionGroup(cGr10).WithJoin("LEFT JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = KLR.ID_T_KAT_ADRESS").Build()
        cBur.AddColumn(38, "T_KAT_ADRESS.KURZ").WithLocStringIds("2509").WithCaptionGroup(cGr10).DependsOn(37).Build()
        cBur.AddColumn(39, "T_KAT_ADRESS.LANG").WithLocStringIds("2510").WithCaptionGroup(cGr10).DependsOn(37).Build()
        cBur.AddColumn(40, "T_KAT_ADRESS.TYP").WithLocStringIds("268").WithCaptionGroup(cGr10).DependsOn(37).Build()
        ' CASE pattern used for every flag column. A flag equal to 1 yields the text for key
        ' "1668", and anything else yields the text for key "1695". That includes 0, and also NULL
        ' when the LEFT JOIN finds no T_KAT_ADRESS row, because NULL = 1 is not true.
        cBur.AddColumn(41, $"(CASE WHEN T_KAT_ADRESS.IST_WALDBESITZER = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1250").WithCaptionGroup(cGr10).DependsOn(37).Build()
        cBur.AddColumn(42, $"(CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("269").WithCaptionGroup(cGr10).DependsOn(37).Build()

        cBur.AddColumn(43, "MASCHINENBUCH.NUMMER").WithLocStringIds("1634").WithCaptionGroup(C_Gen_Groups.GrUni_Mashchienen).WithJoin("LEFT JOIN MASCHINENBUCH On MASCHINENBUCH.ID = KLR.ID_MASCHINENBUCH").Build()
        cBur.AddColumn(44, "MASCHINENBUCH.NAME").WithLocStringIds("1635").WithCaptionGroup(C_Gen_Groups.GrUni_Mashchienen).DependsOn(43).Build()
        cBur.AddColumn(45, "MASCHINENBUCH.NUTZUNGSDAUER").WithLocStringIds("1636").WithFormat("0.00").WithCaptionGroup(C_Gen_Groups.GrUni_Mashchienen).DependsOn(43).Build()
        cBur.AddColumn(46, "MASCHINENBUCH.FAHRGEST_NUM").WithLocStringIds("1637").WithCaptionGroup(C_Gen_Groups.GrUni_Mashchienen).DependsOn(43).Build()
        cBur.AddColumn(47, "MASCHINENBUCH.ANSCHAFF_JAHR").WithLocStringIds("1639").WithFormat("0x").WithCaptionGroup(C_Gen_Groups.GrUni_Mashchienen).DependsOn(43).Build()

        cBur.AddColumn(50, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).WithJoin("LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID = KLR.ID_AUFTRAG_KOPF").Build()
        cBur.AddColumn(51, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).Build()
        ' AUFTRAG_ADR_INTER hangs off AUFTRAG_KOPF rather than KLR, so the column depends on 50
        ' for the AUFTRAG_KOPF join before adding its own ADR join.
        cBur.AddColumn(53, "AUFTRAG_ADR_INTER.NUMMER").WithLocStringIds("1564", "2483").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).WithJoin("LEFT JOIN ADR AUFTRAG_ADR_INTER On AUFTRAG_ADR_INTER.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND").Build()
        cBur.AddColumn(54, "AUFTRAG_ADR_INTER.KURZBEZEICHNUNG").WithLocStringIds("1564").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(53).Build()
        cBur.AddColumn(55, "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG").WithLocStringIds("1565").WithFormat("dd.MM.yyyy").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).Build()
        ' Unlike the other flag columns, this one tests DATUM_ABSCHLIESEN for NOT NULL. Both a
        ' missing closing date and a missing AUFTRAG_KOPF row give the "1695" text.
        cBur.AddColumn(56, $"(CASE WHEN AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NOT NULL THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1751").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).Build()

        ' Priority and status are both looked up through AUFTRAG_KOPF, so each depends on 50.
        ' Their LANG columns (58, 60) then depend on the column that carries the join.
        cBur.AddColumn(57, "T_AUFTRAG_PRIORITAT.NUMMER").WithLocStringIds("2280", "2483").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).WithJoin("LEFT JOIN T_AUFTRAG_PRIORITAT On T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT").Build()
        cBur.AddColumn(58, "T_AUFTRAG_PRIORITAT.LANG").WithLocStringIds("2280").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(57).Build()
        cBur.AddColumn(59, "T_AUFTRAG_STATUS.NUMMER").WithLocStringIds("2281", "2483").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).WithJoin("LEFT JOIN T_AUFTRAG_STATUS On T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS").Build()
        cBur.AddColumn(60, "T_AUFTRAG_STATUS.LANG").WithLocStringIds("2281").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(59).Build()
        cBur.AddColumn(61, "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT").WithLocStringIds("2282").WithCaptionGroup(C_Gen_Groups.GrUni_AuftragAnfrage).DependsOn(50).Build()


        ' Cost-accounting lookups follow one pattern: NUMMER carries the join from KLR, and KURZ,
        ' LANG and the flag columns depend on it. The group row comes from T_KLR_GRUPPE under an
        ' alias per parent (T_KLR_KOSTENTRAEGER_GR, T_KLR_TAETIGKEIT_GR and so on), so all these
        ' groups can be joined in the same query.
        cBur.AddColumn(65, "T_KLR_KOSTENTRAEGER.NUMMER").WithLocStringIds("2487").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_KOSTENTRAEGER On T_KLR_KOSTENTRAEGER.ID = KLR.ID_T_KLR_KOSTENTRAEGER").Build()
        cBur.AddColumn(66, "T_KLR_KOSTENTRAEGER.KURZ").WithLocStringIds("2488").WithCaptionGroup(cGr01).DependsOn(65).Build()
        cBur.AddColumn(67, "T_KLR_KOSTENTRAEGER.LANG").WithLocStringIds("2486").WithCaptionGroup(cGr01).DependsOn(65).Build()
        ' This join starts from T_KLR_KOSTENTRAEGER.ID_T_KLR_GRUPPE, so it is valid only after
        ' column 65's join; hence DependsOn(65).
        cBur.AddColumn(68, "T_KLR_KOSTENTRAEGER_GR.NUMMER").WithLocStringIds("1528", "1533", "2483").WithCaptionGroup(cGr01).DependsOn(65).WithJoin("LEFT JOIN T_KLR_GRUPPE T_KLR_KOSTENTRAEGER_GR On T_KLR_KOSTENTRAEGER_GR.ID = T_KLR_KOSTENTRAEGER.ID_T_KLR_GRUPPE").Build()
        cBur.AddColumn(69, "T_KLR_KOSTENTRAEGER_GR.LANG").WithLocStringIds("1528", "1533").WithCaptionGroup(cGr01).DependsOn(68).Build()
        cBur.AddColumn(70, $"(CASE WHEN T_KLR_KOSTENTRAEGER.UNPRODUKTIV = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1528", "1541").WithCaptionGroup(cGr01).DependsOn(65).Build()
        cBur.AddColumn(71, "T_KLR_TAETIGKEIT.NUMMER").WithLocStringIds("2489").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_TAETIGKEIT On T_KLR_TAETIGKEIT.ID = KLR.ID_T_KLR_TAETIGKEIT").Build()
        cBur.AddColumn(72, "T_KLR_TAETIGKEIT.KURZ").WithLocStringIds("2490").WithCaptionGroup(cGr01).DependsOn(71).Build()
        cBur.AddColumn(73, "T_KLR_TAETIGKEIT.LANG").WithLocStringIds("2491").WithCaptionGroup(cGr01).DependsOn(71).Build()
        cBur.AddColumn(74, "T_KLR_TAETIGKEIT_GR.NUMMER").WithLocStringIds("1530", "1533", "2483").WithCaptionGroup(cGr01).DependsOn(71).WithJoin("LEFT JOIN T_KLR_GRUPPE T_KLR_TAETIGKEIT_GR On T_KLR_TAETIGKEIT_GR.ID = T_KLR_TAETIGKEIT.ID_T_KLR_GRUPPE").Build()
        cBur.AddColumn(75, "T_KLR_TAETIGKEIT_GR.LANG").WithLocStringIds("1530", "1533").WithCaptionGroup(cGr01).DependsOn(74).Build()
        cBur.AddColumn(76, "T_KLR_TAETIGKEIT.BAR_KST").WithLocStringIds("1543").WithCaptionGroup(cGr01).DependsOn(71).Build()
        cBur.AddColumn(77, $"(CASE WHEN T_KLR_TAETIGKEIT.DAG = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1544").WithCaptionGroup(cGr01).DependsOn(71).Build()
        cBur.AddColumn(78, $"(CASE WHEN T_KLR_TAETIGKEIT.FERIEN = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1545").WithCaptionGroup(cGr01).DependsOn(71).Build()

        ' KOSTENART
        cBur.AddColumn(79, "T_KLR_KOSTENART.NUMMER").WithLocStringIds("2492").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_KOSTENART On T_KLR_KOSTENART.ID = KLR.ID_T_KLR_KOSTENART").Build()
        cBur.AddColumn(80, "T_KLR_KOSTENART.KURZ").WithLocStringIds("2493").WithCaptionGroup(cGr01).DependsOn(79).Build()
        cBur.AddColumn(81, "T_KLR_KOSTENART.LANG").WithLocStringIds("2494").WithCaptionGroup(cGr01).DependsOn(79).Build()
        cBur.AddColumn(82, "T_KLR_KOSTENART_GR.NUMMER").WithLocStringIds("1527", "1533", "2483").WithCaptionGroup(cGr01).DependsOn(79).WithJoin("LEFT JOIN T_KLR_GRUPPE T_KLR_KOSTENART_GR ON T_KLR_KOSTENART_GR.ID = T_KLR_KOSTENART.ID_T_KLR_GRUPPE").Build()
        cBur.AddColumn(83, "T_KLR_KOSTENART_GR.LANG").WithLocStringIds("1527", "1533").WithCaptionGroup(cGr01).DependsOn(82).Build()
        cBur.AddColumn(84, "T_KLR_KOSTENART.BAR_KA").WithLocStringIds("1535").WithCaptionGroup(cGr01).DependsOn(79).Build()

        ' Erlösart
        cBur.AddColumn(85, "T_KLR_ERLOSART.NUMMER").WithLocStringIds("2495").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_ERLOSART On T_KLR_ERLOSART.ID = KLR.ID_T_KLR_ERLOSART").Build()
        cBur.AddColumn(86, "T_KLR_ERLOSART.KURZ").WithLocStringIds("2496").WithCaptionGroup(cGr01).DependsOn(85).Build()
        cBur.AddColumn(87, "T_KLR_ERLOSART.LANG").WithLocStringIds("2497").WithCaptionGroup(cGr01).DependsOn(85).Build()
        cBur.AddColumn(88, "T_KLR_ERLOSART_GR.NUMMER").WithLocStringIds("1525", "1533", "2483").WithCaptionGroup(cGr01).DependsOn(85).WithJoin("LEFT JOIN T_KLR_GRUPPE T_KLR_ERLOSART_GR On T_KLR_ERLOSART_GR.ID = T_KLR_ERLOSART.ID_T_KLR_GRUPPE").Build()
        cBur.AddColumn(89, "T_KLR_ERLOSART_GR.LANG").WithLocStringIds("1525", "1533").WithCaptionGroup(cGr01).DependsOn(88).Build()
        cBur.AddColumn(90, "T_KLR_ERLOSART.BAR_EA").WithLocStringIds("1534").WithCaptionGroup(cGr01).DependsOn(85).Build()

        ' Lohnart
        cBur.AddColumn(91, "T_KLR_LOHNARTEN.NUMMER").WithLocStringIds("2498").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_LOHNARTEN On T_KLR_LOHNARTEN.ID = KLR.ID_T_KLR_LOHNARTEN").Build()
        cBur.AddColumn(92, "T_KLR_LOHNARTEN.KURZ").WithLocStringIds("2499").WithCaptionGroup(cGr01).DependsOn(91).Build()
        cBur.AddColumn(93, "T_KLR_LOHNARTEN.LANG").WithLocStringIds("2500").WithCaptionGroup(cGr01).DependsOn(91).Build()
        cBur.AddColumn(94, "T_KLR_LOHNARTEN_GR.NUMMER").WithLocStringIds("1529", "1533", "2483").WithCaptionGroup(cGr01).DependsOn(91).WithJoin("LEFT JOIN T_KLR_GRUPPE T_KLR_LOHNARTEN_GR On T_KLR_LOHNARTEN_GR.ID = T_KLR_LOHNARTEN.ID_T_KLR_GRUPPE").Build()
        cBur.AddColumn(95, "T_KLR_LOHNARTEN_GR.LANG").WithLocStringIds("1529", "1533").WithCaptionGroup(cGr01).DependsOn(94).Build()
        cBur.AddColumn(96, $"(CASE WHEN T_KLR_LOHNARTEN.SLA = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1537").WithCaptionGroup(cGr01).DependsOn(91).Build()
        cBur.AddColumn(97, "T_KLR_LOHNARTEN_ME.KURZ").WithLocStringIds("1641").WithCaptionGroup(cGr01).DependsOn(91).WithJoin("LEFT JOIN T_ME T_KLR_LOHNARTEN_ME On T_KLR_LOHNARTEN_ME.ID = T_KLR_LOHNARTEN.ID_T_ME").Build()
        cBur.AddColumn(98, "T_KLR_LOHNARTEN_ME.LANG").WithCaptionGroup(cGr01).DependsOn(97).WithJoin("LEFT JOIN T_ME T_KLR_LOHNARTEN_ME On T_KLR_LOHNARTEN_ME.ID = T_KLR_LOHNARTEN.ID_T_ME").Build()
        ' The alias keeps this second T_KLR_KOSTENART join apart from column 79's unaliased one.
        ' Each can then carry a different row: the cost type stored on KLR versus the one stored
        ' on the wage type.
        cBur.AddColumn(99, "T_KLR_LOHNARTEN_KOSTENART.NUMMER").WithLocStringIds("1529", "1527", "2483").WithCaptionGroup(cGr01).DependsOn(91).WithJoin("LEFT JOIN T_KLR_KOSTENART T_KLR_LOHNARTEN_KOSTENART On T_KLR_LOHNARTEN_KOSTENART.ID = T_KLR_LOHNARTEN.ID_T_KLR_KOSTENART").Build()
        cBur.AddColumn(100, "T_KLR_LOHNARTEN_KOSTENART.LANG").WithLocStringIds("1529", "1527").WithCaptionGroup(cGr01).DependsOn(99).Build()
        cBur.AddColumn(101, $"(CASE WHEN T_KLR_LOHNARTEN.SUMME_STD = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1538").WithCaptionGroup(cGr01).DependsOn(91).Build()
        cBur.AddColumn(102, $"(CASE WHEN T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1539").WithCaptionGroup(cGr01).DependsOn(91).Build()
        cBur.AddColumn(103, $"(CASE WHEN T_KLR_LOHNARTEN.MASCHINEN = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1540").WithCaptionGroup(cGr01).DependsOn(91).Build()
        ' Same flag name as column 70 but read from T_KLR_LOHNARTEN. The two columns are told
        ' apart by their first caption string id ("1529" here, "1528" there).
        cBur.AddColumn(104, $"(CASE WHEN T_KLR_LOHNARTEN.UNPRODUKTIV = 1 THEN '{colStringUni("1668")}' ELSE '{colStringUni("1695")}' END)").WithLocStringIds("1529", "1541").WithCaptionGroup(cGr01).DependsOn(91).Build()
        cBur.AddColumn(105, "T_KLR_LOHNARTEN.BAR_LOHNART").WithLocStringIds("1542").WithCaptionGroup(cGr01).DependsOn(91).Build()

        ' Projekt
        cBur.AddColumn(106, "T_KLR_PROJEKT.NUMMER").WithLocStringIds("2140").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_PROJEKT On T_KLR_PROJEKT.ID = KLR.ID_T_KLR_PROJEKT").Build()
        cBur.AddColumn(107, "T_KLR_PROJEKT.KURZ").WithLocStringIds("2501").WithCaptionGroup(cGr01).DependsOn(106).Build()
        cBur.AddColumn(108, "T_KLR_PROJEKT.LANG").WithLocStringIds("2141").WithCaptionGroup(cGr01).DependsOn(106).Build()

        ' Zahlart
        cBur.AddColumn(109, "T_KLR_ZAHLART.NUMMER").WithLocStringIds("2503").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_ZAHLART On T_KLR_ZAHLART.ID = KLR.ID_T_KLR_ZAHLART").Build()
        cBur.AddColumn(110, "T_KLR_ZAHLART.KURZ").WithLocStringIds("2502").WithCaptionGroup(cGr01).DependsOn(109).Build()
        cBur.AddColumn(111, "T_KLR_ZAHLART.LANG").WithLocStringIds("2504").WithCaptionGroup(cGr01).DependsOn(109).Build()

        ' Betriebsnummer
        cBur.AddColumn(112, "T_KLR_BETRIEBSNR.NUMMER").WithLocStringIds("2505").WithCaptionGroup(cGr01).WithJoin("LEFT JOIN T_KLR_BETRIEBSNR On T_KLR_BETRIEBSNR.ID = KLR.ID_T_KLR_BETRIEBSNR").Build()
        cBur.AddColumn(113, "T_KLR_BETRIEBSNR.KURZ").WithLocStringIds("2506").WithCaptionGroup(cGr01).DependsOn(112).Build()
        cBur.AddColumn(114, "T_KLR_BETRIEBSNR.LANG").WithLocStringIds("2507").WithCaptionGroup(cGr01).DependsOn(112).Build()
        ' Same T_KLR_GRUPPE pattern for the business number, aliased T_KLR_BETRIEBSNR_GR and
        ' depending on column 112's join.
        cBur.AddColumn(115, "T_KLR_BETRIEBSNR_GR.NUMMER").WithLocStringIds("1772", "1533", "2483").WithCaptionGroup(cGr01).DependsOn(112).WithJoin("LEFT JOIN T_KLR_GRUPPE T_KLR_BETRIEBSNR_GR On T_KLR_BETRIEBSNR_GR.ID = T_KLR_BETRIEBSNR.ID_T_KLR_GRUPPE").Build()
        cBur.AddColumn(116, "T_KLR_BETRIEBSNR_GR.LANG").WithLocStringIds("1772", "1533").WithCaptionGroup(cGr01).DependsOn(115).Build()

        ' Erlösgruppe
        cBur.AddColumn(117, "T_KLR_ERLOESGRUPPE.NUMMER").WithLocStringIds("1547", "721").WithCaptionGroup(cGr10).WithJoin("LEFT JOIN T_KLR_ERLOESGRUPPE On T_KLR_ERLOESGRUPPE.ID = KLR.ID_T_KLR_ERLOESGRUPPE").Build()
        cBur.AddColumn(118, "T_KLR_ERLOESGRUPPE.LANG").WithLocStringIds("1547").WithCaptionGroup(cGr10).DependsOn(117).Build()
        '      GENEND

        Return cBur.BuildAs(Of C_Gen_KLR)(Function(pName, pTable, pCols) New C_Gen_KLR(pModuleType:=pName, pBaseTable:=pTable, pColumns:=pCols))
    End Function

    ''' <summary>
    ''' pNodeTag is ignored, and a new config is built on every call. Each section lists column ids
    ''' from CreateGenerator in the order given here, not sorted. For example, the goods card lists
    ''' 36 before 31. Every id used here must exist in CreateGenerator.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig

        ' ModuleType comes from the base class, set through the constructor from the builder's
        ' name.
        Dim cConfig As New GenDataPreview.PreviewConfig() With {
            .ModuleType = ModuleType}
        ' First field section: BELEGENUMMER, DATUM_BUCHUNG, MENGE and the unit T_ME.KURZ (ids 3,
        ' 11, 12, 13). Id 13 needs the T_ME join that column carries.
        cConfig.Sections.Add(
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Kopfdaten", .TitleLocId = 1696,
                    .ColumnIds = {3, 11, 12, 13}.ToList})
        ' Shows the LANG column of each cost-accounting lookup: Kostenträger 67, Tätigkeit 73,
        ' Kostenart 81, Erlösart 87, Lohnart 93, Projekt 108, Zahlart 111 and Betriebsnummer 114.
        cConfig.Sections.Add(
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Field,
                    .Title = "Kosten/Erlös", .TitleLocId = 1698,
                    .ColumnIds = {67, 73, 81, 87, 93, 108, 111, 114}.ToList})
        ' Card sections group joined entities. This one shows WARENKATALOG.BEZEICHNUNG, NUMMER and
        ' LANG (36, 31, 33), which all come through column 31's join.
        cConfig.Sections.Add(
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "waren", .TitleLocId = 735,
                    .ColumnIds = {36, 31, 33}.ToList})
        ' Machine card with MASCHINENBUCH.NUMMER and NAME (43, 44); 44 reaches the join through
        ' DependsOn(43).
        cConfig.Sections.Add(
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "mash", .TitleLocId = 1540,
                    .ColumnIds = {43, 44}.ToList})
        ' Order card with AUFTRAG_KOPF.NUMMER and NAME (50, 51); both come from column 50's join.
        cConfig.Sections.Add(
                New GenDataPreview.PreviewSection() With {
                    .SectionType = GenDataPreview.PreviewSectionType.Card,
                    .Title = "Auftrag", .TitleLocId = 1554,
                    .ColumnIds = {50, 51}.ToList})
        ' Five sections are returned in this order: two field sections first, then three cards.
        Return cConfig
    End Function

End Class
