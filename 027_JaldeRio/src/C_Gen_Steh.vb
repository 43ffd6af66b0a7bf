' Defines the query generator for rows of STEH_PROTOKOLL_KOPF and, through one join, their
' STEH_PROTOKOLL detail rows. CreateGenerator registers numbered column definitions, each with its
' SQL expression, caption text ids, display format, caption group, optional join and the columns
' it depends on. It then hands the finished column dictionary to the private constructor.
' GetMainFromWhere supplies the FROM text and the ACL filter for the base table.
' GetDefaultColumnIds and GetPreviewConfig pick columns only by those numeric ids, so every id
' they list must stay registered in CreateGenerator under the same number.
Imports CalbeTra
''' <summary>
''' Only the module-specific parts are overridden here: which columns exist, which are selected by
''' default, the base FROM/WHERE, and the preview layout.
''' </summary>
Public Class C_Gen_Steh
    Inherits GenModule

    ''' <summary>
    ''' Private, so the only way to get an instance is the lambda at the end of CreateGenerator.
    ''' That lambda can call this constructor because it is declared inside the class.
    ''' </summary>
    Private Sub New(pModuleType As String, pBaseTable As String, pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub
    ''' <summary>
    ''' pNodeTag is ignored, so every node gets the same five columns. Columns 57 and 58 depend on
    ''' column 9, whose join adds the STEH_PROTOKOLL detail table. Any default selection therefore
    ''' reaches into the detail rows.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 8, 57, 58, 12}
    End Function
    ''' <summary>
    ''' pNodeTag is ignored. The returned pair is (FROM text, WHERE text), and the WHERE part is
    ''' just the ACL restriction that C_SqlDataSource builds for the base table and the given ACL
    ''' id.
    ''' </summary>
    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim lFromSQL As String = GetFromSQL(0, BaseTable)
        Dim lWhereACL As String = C_SqlDataSource.GetWhereACL(BaseTable, pId_ACL)
        Return (lFromSQL, lWhereACL)
    End Function


    Public Shared Function CreateGenerator() As C_Gen_Steh
        ' "STEH" and the base table name are passed on by the builder as the first two arguments
        ' of the factory lambda at the end. They end up as ModuleType and BaseTable on the
        ' instance.
        Dim lBuilder = New ModuleBuilder("STEH", "STEH_PROTOKOLL_KOPF")

        ' Header columns use lLocG, detail-row columns use lLocG_FK, and OBRINO columns use
        ' lLocG_OBRINO. A new column should go in the group matching the table it reads from.
        Dim lLocG As StringsColumn = StringsColumn.Group("2445")
        Dim lLocG_FK As StringsColumn = StringsColumn.Group("2447")
        Dim lLocG_OBRINO As StringsColumn = StringsColumn.Group("4580")

        ' Loaded once, before any column is defined, because column 95 embeds two of its entries
        ' as SQL string literals. The entries are read by the keys "1294" and "1295".
        Dim lHolzart As Collection = C_GenLocalizer.LoadColString(0, "1294,1295", "")

        ' The only column that gets a literal caption instead of localized text ids.
        lBuilder.AddColumn(1, "STEH_PROTOKOLL_KOPF.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(lLocG).Build()
        lBuilder.AddColumn(2, "STEH_PROTOKOLL_KOPF.NUMMER").WithLocStringIds("1327").WithCaptionGroup(lLocG).Build()
        ' The joined ACL row comes from ID_ACL. Column 96 joins the same table a second time
        ' through ID_ACL_ORG.
        lBuilder.AddColumn(3, "ACL.KURZ").WithLocStringIds("90").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN ACL ON ACL.ID = STEH_PROTOKOLL_KOPF.ID_ACL").Build()
        lBuilder.AddColumn(4, "USERS.KURZ").WithLocStringIds("60").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN USERS ON USERS.ID = STEH_PROTOKOLL_KOPF.ID_USERS").Build()
        lBuilder.AddColumn(5, "STEH_PROTOKOLL_KOPF.DATUM").WithLocStringIds("62").WithFormat("dd.MM.yyyy").WithCaptionGroup(lLocG).Build()
        ' USERS is already joined for column 4, so this second join to the same table needs its
        ' own alias. The same applies to ACL_ORG, OBRINO_ADR_ANSPP, ADR_EINSATZLEITER and the
        ' numbered T_RELTABLE aliases.
        lBuilder.AddColumn(6, "USERS_AND.KURZ").WithLocStringIds("61").WithCaptionGroup(lLocG).WithJoin("LEFT JOIN USERS USERS_AND ON USERS_AND.ID = STEH_PROTOKOLL_KOPF.ID_USERS_ANDERUNG").Build()
        lBuilder.AddColumn(7, "STEH_PROTOKOLL_KOPF.DATUM_ANDERUNG").WithLocStringIds("63").WithFormat("dd.MM.yyyy").WithCaptionGroup(lLocG).Build()
        lBuilder.AddColumn(8, "STEH_PROTOKOLL_KOPF.DATUM_PROTOKOLL").WithLocStringIds("1328").WithFormat("dd.MM.yyyy").WithCaptionGroup(lLocG).Build()
        ' Joins the detail table on its foreign key to the header, which is a one-to-many LEFT
        ' JOIN. Once this join is active, a header with three detail rows yields three result
        ' rows, and a header with none still yields one row with NULL detail values. Every
        ' lLocG_FK column depends on this column, directly or through a chain.
        lBuilder.AddColumn(9, "STEH_PROTOKOLL.ID").WithLocStringIds("5038").WithFormat("0").WithCaptionGroup(lLocG_FK).WithJoin("LEFT JOIN STEH_PROTOKOLL ON STEH_PROTOKOLL.ID_STEH_PROTOKOLL_KOPF = STEH_PROTOKOLL_KOPF.ID").Build()
        lBuilder.AddColumn(10, "STEH_PROTOKOLL_KOPF.KORR_FAKTOR").WithLocStringIds("1324").WithFormat("0.00").WithCaptionGroup(lLocG).Build()
        lBuilder.AddColumn(11, "STEH_PROTOKOLL_KOPF.ZUSATZTEXT").WithLocStringIds("1329").WithCaptionGroup(lLocG).Build()
        lBuilder.AddColumn(12, "STEH_PROTOKOLL_KOPF.BEMERKUNG_INTERN").WithLocStringIds("1330").WithCaptionGroup(lLocG).Build()
        ' Each lookup is defined as a pair. The odd-numbered column carries the join, and its
        ' neighbour depends on it so the join is written once. Both captions share the first text
        ' id and differ only in the second.
        lBuilder.AddColumn(13, "T_STEH_WUCHSREGION.KURZ").WithLocStringIds("1308", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_STEH_WUCHSREGION ON T_STEH_WUCHSREGION.ID = STEH_PROTOKOLL_KOPF.ID_T_STEH_WUCHSREGION").Build()
        lBuilder.AddColumn(14, "T_STEH_WUCHSREGION.LANG").WithLocStringIds("1308", "1071").WithCaptionGroup(lLocG).DependsOn(13).Build()
        ' T_RELTABLE is joined sixteen times under aliases T_RELTABLE1 to T_RELTABLE16, one per
        ' ID_T_RELTABLEn foreign key. For alias n, the joining column id is 13 + 2n and its
        ' companion is 14 + 2n. For example, n = 1 gives 15 and 16, and n = 16 gives 45 and 46.
        lBuilder.AddColumn(15, "T_RELTABLE1.KURZ").WithLocStringIds("1302", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE1").Build()
        lBuilder.AddColumn(16, "T_RELTABLE1.LANG").WithLocStringIds("1302", "1071").WithCaptionGroup(lLocG).DependsOn(15).Build()
        lBuilder.AddColumn(17, "T_RELTABLE2.KURZ").WithLocStringIds("1303", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE2").Build()
        lBuilder.AddColumn(18, "T_RELTABLE2.LANG").WithLocStringIds("1303", "1071").WithCaptionGroup(lLocG).DependsOn(17).Build()
        lBuilder.AddColumn(19, "T_RELTABLE3.KURZ").WithLocStringIds("1304", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE3").Build()
        lBuilder.AddColumn(20, "T_RELTABLE3.LANG").WithLocStringIds("1304", "1071").WithCaptionGroup(lLocG).DependsOn(19).Build()
        lBuilder.AddColumn(21, "T_RELTABLE4.KURZ").WithLocStringIds("1305", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE4").Build()
        lBuilder.AddColumn(22, "T_RELTABLE4.LANG").WithLocStringIds("1305", "1071").WithCaptionGroup(lLocG).DependsOn(21).Build()
        lBuilder.AddColumn(23, "T_RELTABLE5.KURZ").WithLocStringIds("1306", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE5").Build()
        lBuilder.AddColumn(24, "T_RELTABLE5.LANG").WithLocStringIds("1306", "1071").WithCaptionGroup(lLocG).DependsOn(23).Build()

        ' The caption text ids for aliases 1 to 5 run 1302 to 1306. From alias 6 they restart at
        ' 1309 and run to 1319 for alias 16.
        lBuilder.AddColumn(25, "T_RELTABLE6.KURZ").WithLocStringIds("1309", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE6 ON T_RELTABLE6.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE6").Build()
        lBuilder.AddColumn(26, "T_RELTABLE6.LANG").WithLocStringIds("1309", "1071").WithCaptionGroup(lLocG).DependsOn(25).Build()
        lBuilder.AddColumn(27, "T_RELTABLE7.KURZ").WithLocStringIds("1310", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE7 ON T_RELTABLE7.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE7").Build()
        lBuilder.AddColumn(28, "T_RELTABLE7.LANG").WithLocStringIds("1310", "1071").WithCaptionGroup(lLocG).DependsOn(27).Build()
        lBuilder.AddColumn(29, "T_RELTABLE8.KURZ").WithLocStringIds("1311", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE8 ON T_RELTABLE8.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE8").Build()
        lBuilder.AddColumn(30, "T_RELTABLE8.LANG").WithLocStringIds("1311", "1071").WithCaptionGroup(lLocG).DependsOn(29).Build()
        lBuilder.AddColumn(31, "T_RELTABLE9.KURZ").WithLocStringIds("1312", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE9 ON T_RELTABLE9.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE9").Build()
        lBuilder.AddColumn(32, "T_RELTABLE9.LANG").WithLocStringIds("1312", "1071").WithCaptionGroup(lLocG).DependsOn(31).Build()
        lBuilder.AddColumn(33, "T_RELTABLE10.KURZ").WithLocStringIds("1313", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE10 ON T_RELTABLE10.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE10").Build()
        lBuilder.AddColumn(34, "T_RELTABLE10.LANG").WithLocStringIds("1313", "1071").WithCaptionGroup(lLocG).DependsOn(33).Build()
        lBuilder.AddColumn(35, "T_RELTABLE11.KURZ").WithLocStringIds("1314", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE11 ON T_RELTABLE11.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE11").Build()
        lBuilder.AddColumn(36, "T_RELTABLE11.LANG").WithLocStringIds("1314", "1071").WithCaptionGroup(lLocG).DependsOn(35).Build()
        lBuilder.AddColumn(37, "T_RELTABLE12.KURZ").WithLocStringIds("1315", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE12 ON T_RELTABLE12.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE12").Build()
        lBuilder.AddColumn(38, "T_RELTABLE12.LANG").WithLocStringIds("1315", "1071").WithCaptionGroup(lLocG).DependsOn(37).Build()
        lBuilder.AddColumn(39, "T_RELTABLE13.KURZ").WithLocStringIds("1316", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE13 ON T_RELTABLE13.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE13").Build()
        lBuilder.AddColumn(40, "T_RELTABLE13.LANG").WithLocStringIds("1316", "1071").WithCaptionGroup(lLocG).DependsOn(39).Build()
        lBuilder.AddColumn(41, "T_RELTABLE14.KURZ").WithLocStringIds("1317", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE14 ON T_RELTABLE14.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE14").Build()
        lBuilder.AddColumn(42, "T_RELTABLE14.LANG").WithLocStringIds("1317", "1071").WithCaptionGroup(lLocG).DependsOn(41).Build()
        lBuilder.AddColumn(43, "T_RELTABLE15.KURZ").WithLocStringIds("1318", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE15 ON T_RELTABLE15.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE15").Build()
        lBuilder.AddColumn(44, "T_RELTABLE15.LANG").WithLocStringIds("1318", "1071").WithCaptionGroup(lLocG).DependsOn(43).Build()
        lBuilder.AddColumn(45, "T_RELTABLE16.KURZ").WithLocStringIds("1319", "1070").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_RELTABLE T_RELTABLE16 ON T_RELTABLE16.ID = STEH_PROTOKOLL_KOPF.ID_T_RELTABLE16").Build()
        lBuilder.AddColumn(46, "T_RELTABLE16.LANG").WithLocStringIds("1319", "1071").WithCaptionGroup(lLocG).DependsOn(45).Build()

        ' No column 47 is registered; ids are keys into the column dictionary, not positions. ADR
        ' is joined here without an alias through ID_ADR_WB. Any further join to ADR, like those
        ' of columns 101 and 103, needs its own alias.
        lBuilder.AddColumn(48, "ADR.KURZBEZEICHNUNG").WithLocStringIds("1377").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN ADR ON ADR.ID = STEH_PROTOKOLL_KOPF.ID_ADR_WB").Build()
        lBuilder.AddColumn(49, "T_KLR_PROJEKT.NUMMER").WithLocStringIds("2140").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = STEH_PROTOKOLL_KOPF.ID_T_KLR_PROJEKT").Build()
        ' Depends on 49 so it reuses that join. The same pairing is used for 51/52, 67/68, 85/86
        ' and 87 with 88 and 89.
        lBuilder.AddColumn(50, "T_KLR_PROJEKT.LANG").WithLocStringIds("2141").WithCaptionGroup(lLocG).DependsOn(49).Build()
        lBuilder.AddColumn(51, "T_KLR_BETRIEBSNR.NUMMER").WithLocStringIds("1546").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = STEH_PROTOKOLL_KOPF.ID_T_KLR_BETRIEBSNR").Build()
        lBuilder.AddColumn(52, "T_KLR_BETRIEBSNR.LANG").WithLocStringIds("1772").WithCaptionGroup(lLocG).DependsOn(51).Build()
        ' The join condition reads STEH_PROTOKOLL.ID_T_HOLZART, a table that only exists in the
        ' query after column 9's join. That is why this column depends on 9. Columns 91, 93 and 95
        ' in turn depend on this one, because their joins or expressions read T_HOLZART.
        lBuilder.AddColumn(53, "T_HOLZART.KURZ").WithLocStringIds("489").WithCaptionGroup(lLocG_FK).DependsOn(9).WithJoin(
            "LEFT JOIN T_HOLZART ON T_HOLZART.ID = STEH_PROTOKOLL.ID_T_HOLZART").Build()
        lBuilder.AddColumn(54, "T_HOLZART.LANG").WithLocStringIds("490").WithCaptionGroup(lLocG_FK).DependsOn(53).Build()
        ' This column also joins off the detail row, so it depends on 9. Column 56 reuses this
        ' join.
        lBuilder.AddColumn(55, "T_STEH_BHD_STUFEN.BHD").WithLocStringIds("1321").WithFormat("0").WithCaptionGroup(lLocG_FK).DependsOn(9).WithJoin(
            "LEFT JOIN T_STEH_BHD_STUFEN ON T_STEH_BHD_STUFEN.ID = STEH_PROTOKOLL.ID_T_STEH_BHD_STUFEN").Build()
        lBuilder.AddColumn(56, "T_STEH_BHD_STUFEN.STUFE").WithLocStringIds("1322").WithFormat("0").WithCaptionGroup(lLocG_FK).DependsOn(55).Build()
        ' Marked with a SUM aggregate. When rows are grouped, the detail-row quantities of the
        ' group add up instead of being listed per row, and column 58 is treated the same way.
        lBuilder.AddColumn(57, "STEH_PROTOKOLL.STUCK").WithLocStringIds("573").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lLocG_FK).DependsOn(9).Build()
        lBuilder.AddColumn(58, "STEH_PROTOKOLL.KUBATUR").WithLocStringIds("576").WithFormat("0.00").WithAggregate("SUM").WithCaptionGroup(lLocG_FK).DependsOn(9).Build()
        ' Columns 59 and 60 each join a lookup from a detail-row foreign key, so both need column
        ' 9 first.
        lBuilder.AddColumn(59, "T_NA.KURZ").WithLocStringIds("340").WithCaptionGroup(lLocG_FK).DependsOn(9).WithJoin(
            "LEFT JOIN T_NA ON T_NA.ID = STEH_PROTOKOLL.ID_T_NA").Build()
        lBuilder.AddColumn(60, "T_KALAMITAET.KURZ").WithLocStringIds("949").WithCaptionGroup(lLocG_FK).DependsOn(9).WithJoin(
            "LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = STEH_PROTOKOLL.ID_T_KALAMITAET").Build()
        lBuilder.AddColumn(61, "STEH_PROTOKOLL.PARZELLE").WithLocStringIds("1323").WithCaptionGroup(lLocG_FK).DependsOn(9).Build()

        ' The join reads T_NA.ID_TSM_NAG, so this column needs column 59's join, which in turn
        ' needs column 9. Selecting 62 alone therefore pulls in a chain of three joins.
        lBuilder.AddColumn(62, "TSM_NAG.KURZ").WithLocStringIds("2277").WithCaptionGroup(lLocG_FK).DependsOn(59).WithJoin(
            "LEFT JOIN TSM_NAG ON TSM_NAG.ID = T_NA.ID_TSM_NAG").Build()

        ' The coordinate values come from database scalar functions applied to GEO_POSITION.GEO,
        ' reached through the detail row. Column 63 returns the Y value and carries the join.
        ' Columns 64 to 66 depend on it for the X value and the two _DMS variants.
        lBuilder.AddColumn(63, "dbo.GetCoordinate_Y(GEO_POSITION.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(lLocG_FK).DependsOn(9).WithJoin(
            "LEFT JOIN GEO_POSITION ON GEO_POSITION.ID = STEH_PROTOKOLL.ID_GEO_POSITION").Build()
        lBuilder.AddColumn(64, "dbo.GetCoordinate_X(GEO_POSITION.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(lLocG_FK).DependsOn(63).Build()
        lBuilder.AddColumn(65, "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)").WithLocStringIds("1845").WithCaptionGroup(lLocG_FK).DependsOn(63).Build()
        lBuilder.AddColumn(66, "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)").WithLocStringIds("1846").WithCaptionGroup(lLocG_FK).DependsOn(63).Build()

        ' A header-level lookup through ID_AUFTRAG_KOPF, so it is in the header group and needs no
        ' detail join.
        lBuilder.AddColumn(67, "AUFTRAG_KOPF.NUMMER").WithLocStringIds("1556").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = STEH_PROTOKOLL_KOPF.ID_AUFTRAG_KOPF").Build()
        lBuilder.AddColumn(68, "AUFTRAG_KOPF.NAME").WithLocStringIds("1557").WithCaptionGroup(lLocG).DependsOn(67).Build()
        ' Columns 69 to 84 add a third field per T_RELTABLE alias and depend on that alias's
        ' joining column. For alias n the id is 68 + n and the dependency is 13 + 2n; for example,
        ' alias 3 is column 71, which depends on 19.
        lBuilder.AddColumn(69, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("1302", "2768").WithCaptionGroup(lLocG).DependsOn(15).Build()
        lBuilder.AddColumn(70, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("1303", "2768").WithCaptionGroup(lLocG).DependsOn(17).Build()
        lBuilder.AddColumn(71, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("1304", "2768").WithCaptionGroup(lLocG).DependsOn(19).Build()
        lBuilder.AddColumn(72, "T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("1305", "2768").WithCaptionGroup(lLocG).DependsOn(21).Build()
        lBuilder.AddColumn(73, "T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("1306", "2768").WithCaptionGroup(lLocG).DependsOn(23).Build()

        lBuilder.AddColumn(74, "T_RELTABLE6.BESCHREIBUNG").WithLocStringIds("1309", "2768").WithCaptionGroup(lLocG).DependsOn(25).Build()
        lBuilder.AddColumn(75, "T_RELTABLE7.BESCHREIBUNG").WithLocStringIds("1310", "2768").WithCaptionGroup(lLocG).DependsOn(27).Build()
        lBuilder.AddColumn(76, "T_RELTABLE8.BESCHREIBUNG").WithLocStringIds("1311", "2768").WithCaptionGroup(lLocG).DependsOn(29).Build()
        lBuilder.AddColumn(77, "T_RELTABLE9.BESCHREIBUNG").WithLocStringIds("1312", "2768").WithCaptionGroup(lLocG).DependsOn(31).Build()
        lBuilder.AddColumn(78, "T_RELTABLE10.BESCHREIBUNG").WithLocStringIds("1313", "2768").WithCaptionGroup(lLocG).DependsOn(33).Build()
        lBuilder.AddColumn(79, "T_RELTABLE11.BESCHREIBUNG").WithLocStringIds("1314", "2768").WithCaptionGroup(lLocG).DependsOn(35).Build()
        lBuilder.AddColumn(80, "T_RELTABLE12.BESCHREIBUNG").WithLocStringIds("1315", "2768").WithCaptionGroup(lLocG).DependsOn(37).Build()
        lBuilder.AddColumn(81, "T_RELTABLE13.BESCHREIBUNG").WithLocStringIds("1316", "2768").WithCaptionGroup(lLocG).DependsOn(39).Build()
        lBuilder.AddColumn(82, "T_RELTABLE14.BESCHREIBUNG").WithLocStringIds("1317", "2768").WithCaptionGroup(lLocG).DependsOn(41).Build()
        lBuilder.AddColumn(83, "T_RELTABLE15.BESCHREIBUNG").WithLocStringIds("1318", "2768").WithCaptionGroup(lLocG).DependsOn(43).Build()
        lBuilder.AddColumn(84, "T_RELTABLE16.BESCHREIBUNG").WithLocStringIds("1319", "2768").WithCaptionGroup(lLocG).DependsOn(45).Build()
        lBuilder.AddColumn(85, "T_FWJ.KURZ").WithLocStringIds("331").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_FWJ ON T_FWJ.ID = STEH_PROTOKOLL_KOPF.ID_T_FWJ").Build()
        lBuilder.AddColumn(86, "T_FWJ.LANG").WithLocStringIds("446").WithCaptionGroup(lLocG).DependsOn(85).Build()

        ' Columns 88 and 89 both read T_QUASATOR and therefore depend on this column's join.
        lBuilder.AddColumn(87, "T_QUASATOR.WO_KURZ").WithLocStringIds("2806").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = STEH_PROTOKOLL_KOPF.ID_T_QUASATOR").Build()
        lBuilder.AddColumn(88, "T_QUASATOR.WO_LANG").WithLocStringIds("2807").WithCaptionGroup(lLocG).DependsOn(87).Build()
        lBuilder.AddColumn(89, "T_QUASATOR.LANG").WithLocStringIds("950").WithCaptionGroup(lLocG).DependsOn(87).Build()
        ' A single header-level column with its own join and no companion column.
        lBuilder.AddColumn(90, "T_GEMARKUNG.GEMARKUNG").WithLocStringIds("328").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = STEH_PROTOKOLL_KOPF.ID_T_GEMARKUNG").Build()
        ' Both joins read foreign keys stored on T_HOLZART, so they depend on column 53 rather
        ' than directly on column 9.
        lBuilder.AddColumn(91, "TSM_HAG_FORD.KURZ").WithLocStringIds("2563").WithCaptionGroup(lLocG_FK).DependsOn(53).WithJoin(
            "LEFT JOIN TSM_HAG_FORD ON TSM_HAG_FORD.ID = T_HOLZART.ID_TSM_HAG_FORD").Build()
        lBuilder.AddColumn(92, "TSM_HAG_FORD.LANG").WithLocStringIds("2564").WithCaptionGroup(lLocG_FK).DependsOn(91).Build()
        lBuilder.AddColumn(93, "TSM_HAG_FREE_1.KURZ").WithLocStringIds("2567").WithCaptionGroup(lLocG_FK).DependsOn(53).WithJoin(
            "LEFT JOIN TSM_HAG_FREE_1 ON TSM_HAG_FREE_1.ID = T_HOLZART.ID_TSM_HAG_FREE_1").Build()
        lBuilder.AddColumn(94, "TSM_HAG_FREE_1.LANG").WithLocStringIds("2568").WithCaptionGroup(lLocG_FK).DependsOn(93).Build()

        ' Builds a CASE expression whose branches are the two texts loaded at the start. Single
        ' quotes are doubled so that a text such as O'x becomes the SQL literal 'O''x' and cannot
        ' end the literal early. ISNULL(...,0) turns a missing T_HOLZART row or a NULL flag into
        ' 0. Such a detail row therefore shows the ELSE text, and only a stored 1 selects the
        ' first text.
        lBuilder.AddColumn(95, $"(CASE WHEN ISNULL(T_HOLZART.IST_LNH,0) = 1 THEN '{Replace(CStr(lHolzart("1294")), "'", "''")}' ELSE '{Replace(CStr(lHolzart("1295")), "'", "''")}' END)").WithLocStringIds("373").WithCaptionGroup(lLocG_FK).DependsOn(53).Build()
        ' Second join to ACL, here through ID_ACL_ORG, which is why it uses the ACL_ORG alias.
        lBuilder.AddColumn(96, "ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(lLocG).WithJoin(
            "LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = STEH_PROTOKOLL_KOPF.ID_ACL_ORG").Build()
        lBuilder.AddColumn(97, "STEH_PROTOKOLL_KOPF.BEMERKUNG_EXTERN").WithLocStringIds("3193").WithCaptionGroup(lLocG).Build()

        ' All OBRINO columns hang off this join, either directly or through 99, 101 and 103.
        lBuilder.AddColumn(98, "OBRINO_KOPF.NAME").WithLocStringIds("3038").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().WithJoin(
            "LEFT JOIN OBRINO_KOPF ON OBRINO_KOPF.ID = STEH_PROTOKOLL_KOPF.ID_OBRINO_KOPF").Build()
        ' T_OBRINO_MASSNAHMEN is joined through OBRINO_KOPF, so it requires column 98's join. Columns
        ' 101 and 103 follow the same pattern with their ADR aliases.
        lBuilder.AddColumn(99, "T_OBRINO_MASSNAHMEN.KURZ").WithLocStringIds("3049").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(98).WithJoin(
            "LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN").Build()
        ' Reuses the T_OBRINO_MASSNAHMEN join added by column 99.
        lBuilder.AddColumn(100, "T_OBRINO_MASSNAHMEN.LANG").WithLocStringIds("3083").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(99).Build()

        ' Joins ADR through the OBRINO_KOPF foreign key ID_ADR_ANSPP, so it depends on 98.
        lBuilder.AddColumn(101, "OBRINO_ADR_ANSPP.NUMMER").WithLocStringIds("3107").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(98).WithJoin(
            "LEFT JOIN ADR OBRINO_ADR_ANSPP ON OBRINO_ADR_ANSPP.ID = OBRINO_KOPF.ID_ADR_ANSPP").Build()
        ' Reuses column 101's alias; column 104 does the same with column 103's alias.
        lBuilder.AddColumn(102, "OBRINO_ADR_ANSPP.KURZBEZEICHNUNG").WithLocStringIds("3106").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(101).Build()

        lBuilder.AddColumn(103, "ADR_EINSATZLEITER.NUMMER").WithLocStringIds("3105").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(98).WithJoin(
            "LEFT JOIN ADR ADR_EINSATZLEITER ON ADR_EINSATZLEITER.ID = OBRINO_KOPF.ID_ADR_EINSATZLEITER").Build()
        lBuilder.AddColumn(104, "ADR_EINSATZLEITER.KURZBEZEICHNUNG").WithLocStringIds("3045").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(103).Build()

        ' Columns 105 to 107 read OBRINO_KOPF directly, so depending on 98 alone is enough. The
        ' dates use the same display format as the header dates.
        lBuilder.AddColumn(105, "OBRINO_KOPF.DATUM_BEGINN").WithLocStringIds("3055").WithFormat("dd.MM.yyyy").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(98).Build()
        lBuilder.AddColumn(106, "OBRINO_KOPF.DATUM_ENDE").WithLocStringIds("3054").WithFormat("dd.MM.yyyy").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(98).Build()
        lBuilder.AddColumn(107, "OBRINO_KOPF.BEMERKUNG").WithLocStringIds("3064").WithCaptionGroup(lLocG_OBRINO).ForceAddSuffix().DependsOn(98).Build()
        ' The builder supplies the module type, base table and collected column dictionary to this
        ' factory. The factory is the single place where the private constructor is called.
        Return lBuilder.BuildAs(Of C_Gen_Steh)(Function(name, table, cols) New C_Gen_Steh(name, table, cols))
    End Function

    ''' <summary>
    ''' pNodeTag is ignored, so every node gets the same four sections. Each section lists column
    ''' ids from CreateGenerator, and removing or renumbering a column there leaves a dangling id
    ''' here.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        ' ModuleType is the value "STEH" that CreateGenerator passed to the builder.
        Dim lConfig As New GenDataPreview.PreviewConfig With {
            .ModuleType = Me.ModuleType
        }
        lConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Steh$",
            .TitleLocId = 1299,
            .ColumnIds = New Collections.Generic.List(Of Integer) From {2, 8, 48, 10, 13, 11}
        })
        ' Lists the joining column of each T_RELTABLE alias, which is 13 + 2n for n = 1 to 16,
        ' from 15 up to 45.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Steh Frei$",
            .TitleLocId = 5250,
            .ColumnIds = New Collections.Generic.List(Of Integer) From {15, 17, 19, 21, 23, 25, 27, 29, 31, 33, 35, 37, 39, 41, 43, 45}
        })
        ' Combines the wood-type column with the two SUM-aggregated detail columns 57 and 58. All
        ' three depend on column 9, so the detail table is always part of this section's query.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Stamme$ (gesamt) $",
            .TitleLocId = 5251,
            .ColumnIds = New Collections.Generic.List(Of Integer) From {53, 57, 58}
        })
        ' Every id listed here is a detail-row column, so the rows of this section follow the
        ' STEH_PROTOKOLL rows rather than the header.
        lConfig.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Table,
            .Title = "Stamme$",
            .TitleLocId = 5252,
            .ColumnIds = New Collections.Generic.List(Of Integer) From {53, 55, 56, 57, 58}
        })
        Return lConfig
    End Function

End Class
