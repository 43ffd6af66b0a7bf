''' <summary>
''' Describes a query module over the HOLZLAGER table as a catalog of numbered columns, each with a
''' SQL expression, caption string ids, an optional format, an optional LEFT JOIN and an optional
''' dependency on another column. Since the constructor is private, the shared CreateGenerator
''' method is the only way to get an instance: it registers every column on a ModuleBuilder and
''' hands the collected dictionary to the constructor through BuildAs. GetMainFromWhere supplies the
''' FROM and WHERE parts and limits rows to the group id carried in the tree node tag.
''' GetDefaultColumnIds and GetPreviewConfig pick column ids from that catalog by number, so ids
''' must stay the same in all three places.
''' </summary>
Public Class C_Gen_HolzLager
    Inherits GenModule

    ''' <summary>
    ''' Private so that instances only come from CreateGenerator, which passes the column dictionary
    ''' keyed by the same ids that the other methods use.
    ''' </summary>
    Private Sub New(ByVal pModuleType As String, ByVal pBaseTable As String, ByVal pColumns As Dictionary(Of Integer, GenColumn))
        MyBase.New(pModuleType, pBaseTable, pColumns)
    End Sub

    ''' <summary>
    ''' Returns the same ids for every node tag, and a new list on each call, so a caller can change
    ''' its copy without touching later results. None of these columns needs a DependsOn chain: 2 is
    ''' a plain HOLZLAGER column, 12 and 13 read HOLZLAGER directly, and 7 to 11 each add one LEFT
    ''' JOIN keyed off HOLZLAGER.
    ''' </summary>
    Public Overrides Function GetDefaultColumnIds(pNodeTag As String) As List(Of Integer)
        Return New List(Of Integer) From {2, 7, 8, 9, 10, 11, 12, 13}
    End Function

    Public Overrides Function GetMainFromWhere(pNodeTag As String, pId_ACL As Integer) As (String, String)
        Dim sFROM As String
        Dim sWHERE As String

        ' The FROM text comes from the inherited GetFromSQL helper for the base table. Catalog
        ' joins are not written here.
        sFROM = GetFromSQL(0, BaseTable)
        ' Mid is 1-based, so the group id is read from the 17th character of the tag onward. Val
        ' parses leading digits, skips spaces and stops at the first non-numeric character, so a
        ' 16-character prefix followed by "42" gives 42, and "42x" also gives 42. A tag of 16
        ' characters or fewer gives an empty string, which makes Val return 0 and filters on id 0.
        ' CLng rounds any fraction and throws OverflowException when the value is outside the Long
        ' range.
        sWHERE = "HOLZLAGER.ID_T_HOLZLAGERGRUPPE = " & CLng(Val(Mid(pNodeTag, 17)))

        Return (sFROM, sWHERE)
    End Function

    Public Shared Function CreateGenerator() As C_Gen_HolzLager
        ' Module type and base table are both passed as "HOLZLAGER". Every AddColumn chain must
        ' end in Build to be registered on this builder.
        Dim builder As New ModuleBuilder("HOLZLAGER", "HOLZLAGER")
        ' Caption groups are built from string ids and shared by all columns of a section.
        ' Freidaten collects the T_RELTABLE1 to 5 columns that come through HOLZLAGER_FREE.
        Dim GroupHolzlager = StringsColumn.Group("3970")
        Dim GroupFreidaten = StringsColumn.Group("5068")

        ' Column 1 alone uses a literal caption in place of string ids, and the "0" format shows
        ' it as a whole number.
        builder.AddColumn(1, "HOLZLAGER.ID").WithCaption("ID").WithFormat("0").WithCaptionGroup(GroupHolzlager).Build()
        builder.AddColumn(2, "HOLZLAGER.NUMMER").WithLocStringIds("5039").WithCaptionGroup(GroupHolzlager).Build()
        builder.AddColumn(3, "HOLZLAGER.BESCHREIBUNG").WithLocStringIds("5055").WithCaptionGroup(GroupHolzlager).Build()
        builder.AddColumn(4, "T_ME.KURZ").WithLocStringIds("5054").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_ME ON T_ME.ID = HOLZLAGER.ID_T_ME").Build()
        ' Column 6 brings in T_HOLZLAGERGRUPPE. It is registered ahead of column 5, whose join
        ' condition reads that table.
        builder.AddColumn(6, "T_HOLZLAGERGRUPPE.LANG").WithLocStringIds("5041").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_HOLZLAGERGRUPPE ON T_HOLZLAGERGRUPPE.ID = HOLZLAGER.ID_T_HOLZLAGERGRUPPE").Build()
        ' DependsOn(6) is needed because this join condition references T_HOLZLAGERGRUPPE, which
        ' only column 6's join adds. Without it, picking column 5 alone would yield SQL naming a
        ' table that is not in the FROM clause.
        builder.AddColumn(5, "T_HOLZLAGERBEREICH.LANG").WithLocStringIds("5040").WithCaptionGroup(GroupHolzlager).DependsOn(6).WithJoin("LEFT JOIN T_HOLZLAGERBEREICH ON T_HOLZLAGERBEREICH.ID = T_HOLZLAGERGRUPPE.ID_T_HOLZLAGERBEREICH").Build()
        builder.AddColumn(7, "T_HOLZART.KURZ").WithLocStringIds("5049").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_HOLZART ON T_HOLZART.ID = HOLZLAGER.ID_T_HOLZART").Build()
        builder.AddColumn(8, "T_HOLZSORTE.KURZ").WithLocStringIds("5050").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HOLZLAGER.ID_T_HOLZSORTE").Build()
        builder.AddColumn(9, "T_GKL.KURZ").WithLocStringIds("5051").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_GKL ON T_GKL.ID = HOLZLAGER.ID_T_GKL").Build()
        builder.AddColumn(10, "T_STKL.KURZ").WithLocStringIds("5052").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_STKL ON T_STKL.ID = HOLZLAGER.ID_T_STKL").Build()
        builder.AddColumn(11, "T_GEMEINDE.LANG").WithLocStringIds("924").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = HOLZLAGER.ID_T_GEMEINDE").Build()
        ' Columns 12 and 13 share their first caption id and differ only in the second. Both take
        ' their format from C_Gen_Comm.GetLangeFormat, so the two lengths always display alike.
        builder.AddColumn(12, "HOLZLAGER.LAENGE_VON").WithLocStringIds("5053", "418").WithFormat(C_Gen_Comm.GetLangeFormat()).WithCaptionGroup(GroupHolzlager).Build()
        builder.AddColumn(13, "HOLZLAGER.LAENGE_BIS").WithLocStringIds("5053", "1625").WithFormat(C_Gen_Comm.GetLangeFormat()).WithCaptionGroup(GroupHolzlager).Build()
        builder.AddColumn(14, "ADR.KURZBEZEICHNUNG").WithLocStringIds("5062").WithCaptionGroup(GroupHolzlager).WithJoin("LEFT JOIN ADR ON ADR.ID = HOLZLAGER.ID_ADR").Build()
        ' Column 20 has an empty expression and no caption group. It exists only to carry the
        ' HOLZLAGER_FREE join, which columns 21, 24, 27, 30 and 33 depend on.
        builder.AddColumn(20, "").WithJoin("LEFT JOIN HOLZLAGER_FREE ON HOLZLAGER_FREE.ID_HOLZLAGER = HOLZLAGER.ID").Build()
        ' T_RELTABLE is joined five times, once per ID_T_RELTABLEn field of HOLZLAGER_FREE. Each
        ' join therefore needs its own alias, T_RELTABLE1 to T_RELTABLE5, or two selected lookups
        ' would clash in one query.
        builder.AddColumn(21, "T_RELTABLE1.KURZ").WithLocStringIds("5063", "1070").WithCaptionGroup(GroupFreidaten).DependsOn(20).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = HOLZLAGER_FREE.ID_T_RELTABLE1").Build()
        ' Columns 22 and 23 add no join of their own and read the T_RELTABLE1 alias from column
        ' 21. The chain 22 → 21 → 20 pulls in both joins, and the same pattern repeats for aliases
        ' 2 to 5.
        builder.AddColumn(22, "T_RELTABLE1.LANG").WithLocStringIds("5063", "1071").WithCaptionGroup(GroupFreidaten).DependsOn(21).Build()
        builder.AddColumn(23, "T_RELTABLE1.BESCHREIBUNG").WithLocStringIds("5063", "2768").WithCaptionGroup(GroupFreidaten).DependsOn(21).Build()
        builder.AddColumn(24, "T_RELTABLE2.KURZ").WithLocStringIds("5064", "1070").WithCaptionGroup(GroupFreidaten).DependsOn(20).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = HOLZLAGER_FREE.ID_T_RELTABLE2").Build()
        builder.AddColumn(25, "T_RELTABLE2.LANG").WithLocStringIds("5064", "1071").WithCaptionGroup(GroupFreidaten).DependsOn(24).Build()
        builder.AddColumn(26, "T_RELTABLE2.BESCHREIBUNG").WithLocStringIds("5064", "2768").WithCaptionGroup(GroupFreidaten).DependsOn(24).Build()
        builder.AddColumn(27, "T_RELTABLE3.KURZ").WithLocStringIds("5065", "1070").WithCaptionGroup(GroupFreidaten).DependsOn(20).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = HOLZLAGER_FREE.ID_T_RELTABLE3").Build()
        builder.AddColumn(28, "T_RELTABLE3.LANG").WithLocStringIds("5065", "1071").WithCaptionGroup(GroupFreidaten).DependsOn(27).Build()
        builder.AddColumn(29, "T_RELTABLE3.BESCHREIBUNG").WithLocStringIds("5065", "2768").WithCaptionGroup(GroupFreidaten).DependsOn(27).Build()
        builder.AddColumn(30, "T_RELTABLE4.KURZ").WithLocStringIds("5066", "1070").WithCaptionGroup(GroupFreidaten).DependsOn(20).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = HOLZLAGER_FREE.ID_T_RELTABLE4").Build()
        builder.AddColumn(31, "T_RELTABLE4.LANG").WithLocStringIds("5066", "1071").WithCaptionGroup(GroupFreidaten).DependsOn(30).Build()
        builder.AddColumn(32, "T_RELTABLE4.BESCHREIBUNG").WithLocStringIds("5066", "2768").WithCaptionGroup(GroupFreidaten).DependsOn(30).Build()
        builder.AddColumn(33, "T_RELTABLE5.KURZ").WithLocStringIds("5067", "1070").WithCaptionGroup(GroupFreidaten).DependsOn(20).WithJoin("LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = HOLZLAGER_FREE.ID_T_RELTABLE5").Build()
        builder.AddColumn(34, "T_RELTABLE5.LANG").WithLocStringIds("5067", "1071").WithCaptionGroup(GroupFreidaten).DependsOn(33).Build()
        builder.AddColumn(35, "T_RELTABLE5.BESCHREIBUNG").WithLocStringIds("5067", "2768").WithCaptionGroup(GroupFreidaten).DependsOn(33).Build()
        builder.AddColumn(36, "HOLZLAGER.DATUM_LAGERSTAND_AKTUALISIERUNG").WithLocStringIds("5264").WithCaptionGroup(GroupHolzlager).WithFormat("dd.MM.yyyy hh:mi:ss").Build()
        builder.AddColumn(37, "HOLZLAGER.LAGERMENGE").WithLocStringIds("5042").WithCaptionGroup(GroupHolzlager).WithFormat("0.00").Build()
        builder.AddColumn(38, "HOLZLAGER.LETZTE_INVENTUR").WithLocStringIds("5043").WithCaptionGroup(GroupHolzlager).WithFormat("dd.MM.yyyy").Build()
        builder.AddColumn(39, "HOLZLAGER.INVENTURMENGE").WithLocStringIds("5045").WithCaptionGroup(GroupHolzlager).WithFormat("0.00").Build()
        builder.AddColumn(40, "HOLZLAGER.LAGERZUGAENGE").WithLocStringIds("5044").WithCaptionGroup(GroupHolzlager).WithFormat("0.00").Build()
        builder.AddColumn(41, "HOLZLAGER.LAGERABGAENGE").WithLocStringIds("5046").WithCaptionGroup(GroupHolzlager).WithFormat("0.00").Build()
        builder.AddColumn(42, "HOLZLAGER.DPREH").WithLocStringIds("5047").WithCaptionGroup(GroupHolzlager).WithFormat("0.00").Build()
        builder.AddColumn(43, "HOLZLAGER.LAGERWERT").WithLocStringIds("5048").WithCaptionGroup(GroupHolzlager).WithFormat("0.00").Build()

        ' Every column from 100 onward sits in this group and depends, directly or through a
        ' chain, on column 100's VERTRAG_KOPF join.
        Dim GroupVertrag = StringsColumn.Group("2384")

        ' The join goes from VERTRAG_KOPF back to HOLZLAGER, so a HOLZLAGER row with three
        ' matching VERTRAG_KOPF rows appears three times once any contract column is selected. A
        ' row with no match appears once, with NULL in the contract columns.
        builder.AddColumn(100, "VERTRAG_KOPF.NUMMER").WithLocStringIds("602").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_HOLZLAGER = HOLZLAGER.ID").Build()
        ' Columns that read VERTRAG_KOPF directly add no join and depend on 100, so the table is
        ' joined once however many of them are picked.
        builder.AddColumn(101, "VERTRAG_KOPF.VERTRAG_NR_EXTERN").WithLocStringIds("2182").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(102, "VERTRAG_KOPF.RAHMENVERTRAG").WithLocStringIds("4572").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(103, "T_RECHNUNGSART.NUMMER").WithLocStringIds("810").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = VERTRAG_KOPF.ID_T_RECHNUNGSART").DependsOn(100).Build()
        builder.AddColumn(104, "VERTRAG_KOPF.DATUM_VERTRAG").WithLocStringIds("764").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(105, "T_HABART.KURZ").WithLocStringIds("1974").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_HABART ON T_HABART.ID = VERTRAG_KOPF.ID_T_HABART").DependsOn(100).Build()
        builder.AddColumn(106, "VERTRAG_KOPF.LANGUAGE").WithLocStringIds("294").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(107, "T_ERFUELLUNGSORT_TYP.KURZ").WithLocStringIds("2155").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_ERFUELLUNGSORT_TYP ON T_ERFUELLUNGSORT_TYP.ID = VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP").DependsOn(100).Build()
        builder.AddColumn(108, "T_LIEFERART.KURZ").WithLocStringIds("1975").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART").DependsOn(100).Build()
        builder.AddColumn(109, "VERTRAG_KOPF.NETTOTAGE").WithLocStringIds("122").WithFormat("0").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(110, "T_NETTOTAGE.LANG").WithLocStringIds("122", "1071").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = VERTRAG_KOPF.ID_T_NETTOTAGE").DependsOn(100).Build()
        builder.AddColumn(111, "VERTRAG_KOPF.SKONTOTAGE1").WithLocStringIds("118").WithFormat("0").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(112, "VERTRAG_KOPF.SKONTOTAGE2").WithLocStringIds("120").WithFormat("0").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(113, "VERTRAG_KOPF.DATUM_LIEFER_VON").WithLocStringIds("767").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(114, "VERTRAG_KOPF.DATUM_LIEFER_BIS").WithLocStringIds("768").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        ' ADR is joined up to four times: unaliased for column 14, and as ANSPP_KU, ADR_ANSPP_WB
        ' and ADR_ES here and below. Each contract role needs a distinct alias in the same query.
        builder.AddColumn(115, "ANSPP_KU.KURZBEZEICHNUNG").WithLocStringIds("1972").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN ADR ANSPP_KU ON ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU").DependsOn(100).Build()
        builder.AddColumn(116, "ADR_ANSPP_WB.KURZBEZEICHNUNG").WithLocStringIds("1973").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN ADR ADR_ANSPP_WB ON ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB").DependsOn(100).Build()
        builder.AddColumn(117, "VERTRAG_KOPF.KURS").WithLocStringIds("3973").WithFormat("0.0000").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(118, "T_WAEHRUNG.KURZ").WithLocStringIds("3312").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID = VERTRAG_KOPF.ID_T_WAEHRUNG").DependsOn(100).Build()
        builder.AddColumn(119, "ACL_ORG.KURZ").WithLocStringIds("91").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = VERTRAG_KOPF.ID_ACL_ORG").DependsOn(100).Build()
        ' The alias T_ME_TRANSPORT keeps this join apart from the unaliased T_ME join of column 4,
        ' which links to HOLZLAGER.ID_T_ME.
        builder.AddColumn(120, "T_ME_TRANSPORT.KURZ").WithLocStringIds("4573").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_ME T_ME_TRANSPORT ON T_ME_TRANSPORT.ID = VERTRAG_KOPF.ID_T_ME_TRANSPORT").DependsOn(100).Build()
        builder.AddColumn(121, "T_TRANSPORTMITTEL.LANG").WithLocStringIds("2209").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = VERTRAG_KOPF.ID_T_TRANSPORTMITTEL").DependsOn(100).Build()
        builder.AddColumn(122, "AK_VK.NAME").WithLocStringIds("2093").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN AUFTRAG_KOPF AK_VK ON AK_VK.ID = VERTRAG_KOPF.ID_AUFTRAG_KOPF").DependsOn(100).Build()
        ' The derived table NAT_VK holds one row per VERTRAG_KOPF id with its nations as one
        ' string. FOR XML PATH('') concatenates ", " plus each trimmed KURZ_NATIO in LDNR order,
        ' and STUFF(...,1,2,'') removes the first two characters. For example ", AT, DE" becomes
        ' "AT, DE". A contract with no nations gets NULL. The inner T_NATIONEN has its own scope,
        ' so it does not collide with column 128's join.
        builder.AddColumn(123, "NAT_VK.KURZ").WithLocStringIds("4571").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN (SELECT VERTRAG_KOPF.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_NATIONEN.KURZ_NATIO)) FROM VERTRAG_KOPF_NATIONEN INNER JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF_NATIONEN.ID_T_NATIONEN WHERE VERTRAG_KOPF_NATIONEN.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID ORDER BY T_NATIONEN.LDNR FOR XML PATH('')), 1, 2, '') KURZ FROM VERTRAG_KOPF) NAT_VK ON NAT_VK.ID = VERTRAG_KOPF.ID").DependsOn(100).Build()
        ' Column 124, like 20, is a join-only entry with an empty expression. Its join condition
        ' reads VERTRAG_KOPF, hence DependsOn(100), and column 125 depends on it in turn.
        builder.AddColumn(124, "").WithJoin("LEFT JOIN ADR_FISKALVERTRETUNG ON ADR_FISKALVERTRETUNG.ID = VERTRAG_KOPF.ID_ADR_FISKALVERTRETUNG").DependsOn(100).Build()
        ' The alias T_NATIONEN_FIS is needed because column 128 also joins T_NATIONEN without an
        ' alias, and both columns can be selected together.
        builder.AddColumn(125, "T_NATIONEN_FIS.KURZ_NATIO").WithLocStringIds("4744").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_NATIONEN AS T_NATIONEN_FIS ON T_NATIONEN_FIS.ID = ADR_FISKALVERTRETUNG.ID_T_NATIONEN").DependsOn(124).Build()
        builder.AddColumn(126, "ADR_ES.KURZBEZEICHNUNG").WithLocStringIds("2156").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES").DependsOn(100).Build()
        builder.AddColumn(127, "ADR_LAGERPLATZ.LAGERNAME").WithLocStringIds("2157").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES").DependsOn(100).Build()
        builder.AddColumn(128, "T_NATIONEN.KURZ_NATIO").WithLocStringIds("2158").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF.ID_T_NATIONEN_ES").DependsOn(100).Build()
        builder.AddColumn(129, "T_BUNDESLAND.KURZ").WithLocStringIds("2159").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = VERTRAG_KOPF.ID_T_BUNDESLAND_ES").DependsOn(100).Build()
        builder.AddColumn(130, "VERTRAG_KOPF.PLZ_ES").WithLocStringIds("2160").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        builder.AddColumn(131, "VERTRAG_KOPF.ORT_ES").WithLocStringIds("2161").WithCaptionGroup(GroupVertrag).DependsOn(100).Build()
        ' The GEO_POSITION join is declared here under the alias GEO_POS. Column 133 reads the
        ' same alias and depends on 132, so either coordinate brings in one join.
        builder.AddColumn(132, "dbo.GetCoordinate_Y(GEO_POS.GEO)").WithLocStringIds("1874").WithFormat("0f").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN GEO_POSITION GEO_POS ON GEO_POS.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES").DependsOn(100).Build()
        builder.AddColumn(133, "dbo.GetCoordinate_X(GEO_POS.GEO)").WithLocStringIds("1875").WithFormat("0f").WithCaptionGroup(GroupVertrag).DependsOn(132).Build()
        ' This is a LEFT JOIN like the others. Selecting any column from 141 to 175 keeps
        ' every row that has no VERTRAG_KOPF_FREE record, including storage items without a
        ' contract.
        builder.AddColumn(140, "").WithJoin("LEFT JOIN VERTRAG_KOPF_FREE ON VERTRAG_KOPF_FREE.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID").DependsOn(100).Build()
        builder.AddColumn(141, "VERTRAG_KOPF_FREE.FREIDATUM1").WithLocStringIds("769").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(142, "VERTRAG_KOPF_FREE.FREIDATUM2").WithLocStringIds("770").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(143, "VERTRAG_KOPF_FREE.FREIDATUM3").WithLocStringIds("771").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(144, "VERTRAG_KOPF_FREE.FREIDATUM4").WithLocStringIds("4358").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(145, "VERTRAG_KOPF_FREE.FREIDATUM5").WithLocStringIds("4359").WithFormat("dd.MM.yyyy").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(146, "VERTRAG_KOPF_FREE.FREITEXT1").WithLocStringIds("772").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(147, "VERTRAG_KOPF_FREE.FREITEXT2").WithLocStringIds("773").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(148, "VERTRAG_KOPF_FREE.FREITEXT3").WithLocStringIds("774").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(149, "VERTRAG_KOPF_FREE.FREITEXT4").WithLocStringIds("4360").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(150, "VERTRAG_KOPF_FREE.FREITEXT5").WithLocStringIds("4361").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(151, "VERTRAG_KOPF_FREE.FREINUM1").WithLocStringIds("775").WithFormat("0.00").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(152, "VERTRAG_KOPF_FREE.FREINUM2").WithLocStringIds("776").WithFormat("0.00").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(153, "VERTRAG_KOPF_FREE.FREINUM3").WithLocStringIds("777").WithFormat("0.00").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(154, "VERTRAG_KOPF_FREE.FREINUM4").WithLocStringIds("4362").WithFormat("0.00").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(155, "VERTRAG_KOPF_FREE.FREINUM5").WithLocStringIds("4363").WithFormat("0.00").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        ' The VK_RELTABLE1 to 5 aliases differ from the T_RELTABLE1 to 5 aliases above. Both
        ' families join T_RELTABLE and can appear in one query.
        builder.AddColumn(156, "VK_RELTABLE1.KURZ").WithLocStringIds("778").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_RELTABLE VK_RELTABLE1 ON VK_RELTABLE1.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE1").DependsOn(140).Build()
        builder.AddColumn(157, "VK_RELTABLE2.KURZ").WithLocStringIds("779").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_RELTABLE VK_RELTABLE2 ON VK_RELTABLE2.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE2").DependsOn(140).Build()
        builder.AddColumn(158, "VK_RELTABLE3.KURZ").WithLocStringIds("780").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_RELTABLE VK_RELTABLE3 ON VK_RELTABLE3.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE3").DependsOn(140).Build()
        builder.AddColumn(159, "VK_RELTABLE4.KURZ").WithLocStringIds("4364").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_RELTABLE VK_RELTABLE4 ON VK_RELTABLE4.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE4").DependsOn(140).Build()
        builder.AddColumn(160, "VK_RELTABLE5.KURZ").WithLocStringIds("4365").WithCaptionGroup(GroupVertrag).WithJoin("LEFT JOIN T_RELTABLE VK_RELTABLE5 ON VK_RELTABLE5.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE5").DependsOn(140).Build()
        ' The LANG and BESCHREIBUNG columns for each VK_RELTABLEn alias add no join and depend on
        ' the matching KURZ column 156 to 160, which carries it. For example, 166 → 156 → 140 →
        ' 100.
        builder.AddColumn(161, "VK_RELTABLE1.LANG").WithLocStringIds("778", "1071").WithCaptionGroup(GroupVertrag).DependsOn(156).Build()
        builder.AddColumn(162, "VK_RELTABLE2.LANG").WithLocStringIds("779", "1071").WithCaptionGroup(GroupVertrag).DependsOn(157).Build()
        builder.AddColumn(163, "VK_RELTABLE3.LANG").WithLocStringIds("780", "1071").WithCaptionGroup(GroupVertrag).DependsOn(158).Build()
        builder.AddColumn(164, "VK_RELTABLE4.LANG").WithLocStringIds("4364", "1071").WithCaptionGroup(GroupVertrag).DependsOn(159).Build()
        builder.AddColumn(165, "VK_RELTABLE5.LANG").WithLocStringIds("4365", "1071").WithCaptionGroup(GroupVertrag).DependsOn(160).Build()
        builder.AddColumn(166, "VK_RELTABLE1.BESCHREIBUNG").WithLocStringIds("778", "2768").WithCaptionGroup(GroupVertrag).DependsOn(156).Build()
        builder.AddColumn(167, "VK_RELTABLE2.BESCHREIBUNG").WithLocStringIds("779", "2768").WithCaptionGroup(GroupVertrag).DependsOn(157).Build()
        builder.AddColumn(168, "VK_RELTABLE3.BESCHREIBUNG").WithLocStringIds("780", "2768").WithCaptionGroup(GroupVertrag).DependsOn(158).Build()
        builder.AddColumn(169, "VK_RELTABLE4.BESCHREIBUNG").WithLocStringIds("4364", "2768").WithCaptionGroup(GroupVertrag).DependsOn(159).Build()
        builder.AddColumn(170, "VK_RELTABLE5.BESCHREIBUNG").WithLocStringIds("4365", "2768").WithCaptionGroup(GroupVertrag).DependsOn(160).Build()
        ' The five flag columns set no format and read VERTRAG_KOPF_FREE straight through helper
        ' 140.
        builder.AddColumn(171, "VERTRAG_KOPF_FREE.FREIBIT1").WithLocStringIds("4366").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(172, "VERTRAG_KOPF_FREE.FREIBIT2").WithLocStringIds("4367").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(173, "VERTRAG_KOPF_FREE.FREIBIT3").WithLocStringIds("4368").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(174, "VERTRAG_KOPF_FREE.FREIBIT4").WithLocStringIds("4369").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()
        builder.AddColumn(175, "VERTRAG_KOPF_FREE.FREIBIT5").WithLocStringIds("4370").WithCaptionGroup(GroupVertrag).DependsOn(140).Build()

        ' BuildAs takes a factory because the constructor is private. The lambda receives the
        ' module name, the table and the collected column dictionary, and returns the instance
        ' CreateGenerator gives back.
        Return builder.BuildAs(Of C_Gen_HolzLager)(Function(name, table, cols) New C_Gen_HolzLager(name, table, cols))
    End Function

    ''' <summary>
    ''' Builds the preview layout from catalog ids, and the result does not depend on pNodeTag.
    ''' Renumbering a column in CreateGenerator means updating these lists too.
    ''' </summary>
    Public Overrides Function GetPreviewConfig(Optional pNodeTag As String = "") As GenDataPreview.PreviewConfig
        Dim config As New GenDataPreview.PreviewConfig With {
            .ModuleType = ModuleType
        }
        ' Column 5 is listed together with 6, which it depends on, and 12 and 13 show the length
        ' range. The order of ids here is the order of fields, not catalog order.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Kopfdaten$",
            .TitleLocId = 5039,
            .ColumnIds = New List(Of Integer) From {2, 3, 14, 5, 6, 12, 13, 7, 8, 9, 10, 11}
        })
        ' Only the LANG column of each T_RELTABLEn alias is shown. Each one reaches HOLZLAGER_FREE
        ' through its KURZ column and helper 20, for example 25 → 24 → 20.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Field,
            .Title = "Freidaten$",
            .TitleLocId = 5385,
            .ColumnIds = New List(Of Integer) From {22, 25, 28, 31, 34}
        })
        ' Unlike the two Field sections above, this is a Card section. Its three ids all rest on
        ' column 100's VERTRAG_KOPF join, since 115 and 116 depend on 100.
        config.Sections.Add(New GenDataPreview.PreviewSection With {
            .SectionType = GenDataPreview.PreviewSectionType.Card,
            .Title = "Vertrag$",
            .TitleLocId = 729,
            .ColumnIds = New List(Of Integer) From {100, 115, 116}
        })
        Return config
    End Function

End Class
