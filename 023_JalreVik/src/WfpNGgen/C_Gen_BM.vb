' Maps numeric column ids to captions, SQL select expressions and the LEFT JOIN chains those
' expressions need, for lists built on BM_KOPF. ComboTypArr registers each id with a caption and
' group through Addlv, GetColumn turns an id into a column expression with format and aggregate
' hints, and GetFrom returns the join text for that id, requesting prerequisite ids first. Ids at
' or above the list thresholds are resolved from the shared AlRech, AlAuftrag and AlHAB lists,
' loaded on first use. With option DEMO_GENERATOR set to 1, each method first delegates to a Demo_
' routine; GetColumn and GetFrom fall back to their own tables when it returns an empty string.
Imports LanreTo.VBS
Namespace WfpNGgen
''' <summary>
''' Every member is Shared, so callers never create an instance; the generator flag, the caption
''' collection and the AlHAB, AlRech and AlAuftrag lists read by the methods are state shared by all
''' callers of this class.
''' </summary>
Public Class C_Gen_BM

    Inherits C_GenOld

    ''' <summary>
    ''' Caption collection fetched once, when the class is first used, holding the keys 1294 and
    ''' 1295. GetColumn id 284 inlines these two texts as the THEN and ELSE labels of its CASE
    ''' expression, so any change to this key list must keep both keys, or the lookup there fails.
    ''' </summary>
    Private Shared ReadOnly ColString As Collection = WfpLocCore.C_Loc.LoadColString(0, "1294, 1295", "")
    ''' <summary>
    ''' Read once at type initialisation: the DEMO_GENERATOR option must equal exactly 1, and any
    ''' other number leaves the fixed Select tables below in charge. Nothing in this class assigns
    ''' the flag again, so changing the option after the class has been used does not switch
    ''' generators.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' Shared field initialisers run before the body of this shared constructor, so useNewGenerator
    ''' already holds the option value when it is tested here, and ColString is already loaded.
    ''' </summary>
    Shared Sub New()
        ' The module lookup for key BM only happens when the demo generator is on; its return
        ' value is discarded, so the call matters only for whatever GetModule does on its own.
        If useNewGenerator Then JaldeRio.GenModuleRegistry.GetModule("BM", Nothing)
    End Sub

    '' Besitz ==========================================
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
        ' Fills pArrComboByRef, through Addlv, with every column id this generator offers,
        ' together with its caption, group and flag. With the demo generator on, Demo_ComboTypArr
        ' fills the array for module BM and the method returns at once, so none of the fixed or
        ' list-driven entries below are added in that mode.
        If useNewGenerator Then Demo_ComboTypArr(pArrComboByRef, pNodeTag, "BM") : Exit Sub

        ' Dictionary of captions keyed by id string; the two group captions strNummer and strOrt
        ' are read from it directly below and serve as the group for ids 1 to 26 and 31 to 65.
        Dim StrColumn As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2312,2313", "")
        ' Every key later read from StrColumn_ must be requested in this list: the Dictionary
        ' indexer throws KeyNotFoundException for a key it does not hold, and that would abort the
        ' whole registration. Adding a new caption key to an Addlv call therefore means adding it
        ' to this string as well.
        Dim StrColumn_ As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "60, 61, 62, 63, 73, 90,331,430, 431, 432, 433, 434, 435, 436, 437, 438, 439, 442, 446, 447, 450, 454, 458, 459, 462, 466, 467, 470, 471, 474, 475, 477, 478, 485, 486, 489, 490, 491, 497, 498,501, 502, 505, 506, 509, 510, 513, 514, 517, 518, 519, 520, 521, 542, 563, 568, 569, 570, 571, 572, 573, 574, 575, 576, 590,602, 668, 669, 680, 681, 682, 683, 684, 685, 695, 696, 698,700, 701, 702, 704, 705, 706, 707, 720, 721, 723, 724, 725, 726, 728, 734, 735, 757,843, 845, 846, 847, 848, 849, 850, 851, 852, 853, 854, 855, 856, 858, 859, 860, 861, 862, 863, 864, 865,947,1070, 1071, 1085,2768,373,1265, 1272, 2966,2957,2958,2959,2960,1546, 1550, 1556, 1557, 1562,1821, 1823, 1824, 1839, 1851, 1852, 1853, 1854, 1855, 1856, 1857, 1858, 1859, 1860, 1861, 1862,2052, 2053, 2054, 2055, 2056, 2057, 2058, 2059, 2060, 2061, 2062, 2063, 2064, 2065, 2066, 2067, 2068, 2069, 2070, 2071, 2072, 2073, 2074, 2075, 2076,2141, 2255, 2257, 2261,2033,2034,2818,2819,2820,2821,2822,2823,2824,2825,2826,2827,2828,2829,2830,2831,2832,1874,1875,1845,1846,481,482,2258,2102,2079,2080,1374,1375,2256,1373,465,455,451,2181,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,543,544,545,546,547,1565,1566,1567,1568,2091,2092,2282,949,340,2280,2281,328,950,2806,2807,1564,1560,1635,1563,1558,1559,3099,3098,2244,3020,924,619,4553,4478,4479", "")
        ' Direct indexing again, so both keys must be returned by the lookup above; the remaining
        ' fixed sections use the GrUni_ group constants instead of these two captions.
        Dim strNummer As StringsColumn = StrColumn("2312")
        Dim strOrt As StringsColumn = StrColumn("2313")
        '' --- Seite 1 --- allgemein ---
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), strNummer, False)
        ' Each Addlv call passes the target array, the column id that GetColumn and GetFrom switch
        ' on, the caption, the group and a flag. An id only produces a usable column when both
        ' methods handle it; GetColumn returns an empty expression for an id with no Case below
        ' the list thresholds. Id 1 above builds its caption from a literal instead of a lookup
        ' key.
        Addlv(pArrComboByRef, 2, StrColumn_("1851"), strNummer, False) 'Name
        Addlv(pArrComboByRef, 3, StrColumn_("90"), strNummer, False) 'Besitzart
        Addlv(pArrComboByRef, 4, StrColumn_("947"), strNummer, False) 'Quasator Nummer
        Addlv(pArrComboByRef, 5, StrColumn_("1852"), strNummer, False) 'Quasator
        Addlv(pArrComboByRef, 6, StrColumn_("60"), strNummer, False) 'Geschäftsfeld Kurz
        Addlv(pArrComboByRef, 7, StrColumn_("63"), strNummer, False) 'Geschäftsfeld Lang
        Addlv(pArrComboByRef, 8, StrColumn_("61"), strNummer, False) 'Geschäftsfeld Bechreibung
        Addlv(pArrComboByRef, 9, StrColumn_("1855"), strNummer, False) 'Baumart Kurz
        Addlv(pArrComboByRef, 10, StrColumn_("1856"), strNummer, False) 'Baumart Lang
        Addlv(pArrComboByRef, 11, StrColumn_("1862"), strNummer, False) 'Baumart Botanisch
        Addlv(pArrComboByRef, 12, StrColumn_("1853"), strNummer, False) 'Kulturart Kurz
        Addlv(pArrComboByRef, 13, StrColumn_("1859"), strNummer, False) 'Bestocknug Kurztext
        Addlv(pArrComboByRef, 14, StrColumn_("1857"), strNummer, False) 'Alter
        Addlv(pArrComboByRef, 15, StrColumn_("602"), strNummer, False) 'Verantwortung
        Addlv(pArrComboByRef, 16, StrColumn_("1854"), strNummer, False) 'Kulturart kurz + Lang
        Addlv(pArrComboByRef, 17, StrColumn_("431"), strNummer, False) 'Holzartengruppe
        Addlv(pArrComboByRef, 18, StrColumn_("1861"), strNummer, False) 'Pionier
        Addlv(pArrComboByRef, 19, StrColumn_("1860"), strNummer, False) 'Fremdländer
        Addlv(pArrComboByRef, 20, StrColumn_("1858"), strNummer, False) 'Wertigkeit Kurztext
        Addlv(pArrComboByRef, 21, StrColumn_("2033"), strNummer, False) 'Quasator Lage-Karte - Y
        Addlv(pArrComboByRef, 22, StrColumn_("2034"), strNummer, False) 'Quasator Lage-Karte - X

        ' Ids 23 to 26 close the general section; GetColumn maps 23 and 25 to dates on BM_KOPF and
        ' 24 and 26 to user short names that need the aliased USERS joins GetFrom adds for exactly
        ' those two ids.
        Addlv(pArrComboByRef, 23, StrColumn_("3099"), strNummer, False) 'Geocache Lage Gemeinde Nummer 
        Addlv(pArrComboByRef, 24, StrColumn_("3098"), strNummer, False) 'Geocache Lage Gemeinde Kurztext
        Addlv(pArrComboByRef, 25, StrColumn_("3020"), strNummer, False) 'Geocache Lage Bundesland 
        Addlv(pArrComboByRef, 26, StrColumn_("2244"), strNummer, False) 'Geocache Status



        '' --- Seite 6 --- Freifelder 
        Addlv(pArrComboByRef, 31, StrColumn_("2057"), strOrt, False)
        ' Ids 31 to 55 are plain lookups with the strOrt group; GetColumn maps 31 to 50 to
        ' BM_KOPF_FREE columns and 51 to 55 to the KURZ column of T_RELTABLE1 to 5.
        Addlv(pArrComboByRef, 32, StrColumn_("2058"), strOrt, False)
        Addlv(pArrComboByRef, 33, StrColumn_("2059"), strOrt, False)
        Addlv(pArrComboByRef, 34, StrColumn_("2060"), strOrt, False)
        Addlv(pArrComboByRef, 35, StrColumn_("2061"), strOrt, False)
        Addlv(pArrComboByRef, 36, StrColumn_("2067"), strOrt, False)
        Addlv(pArrComboByRef, 37, StrColumn_("2068"), strOrt, False)
        Addlv(pArrComboByRef, 38, StrColumn_("2069"), strOrt, False)
        Addlv(pArrComboByRef, 39, StrColumn_("2070"), strOrt, False)
        Addlv(pArrComboByRef, 40, StrColumn_("2071"), strOrt, False)
        Addlv(pArrComboByRef, 41, StrColumn_("2062"), strOrt, False)
        Addlv(pArrComboByRef, 42, StrColumn_("2063"), strOrt, False)
        Addlv(pArrComboByRef, 43, StrColumn_("2064"), strOrt, False)
        Addlv(pArrComboByRef, 44, StrColumn_("2065"), strOrt, False)
        Addlv(pArrComboByRef, 45, StrColumn_("2066"), strOrt, False)
        Addlv(pArrComboByRef, 46, StrColumn_("2072"), strOrt, False)
        Addlv(pArrComboByRef, 47, StrColumn_("2073"), strOrt, False)
        Addlv(pArrComboByRef, 48, StrColumn_("2074"), strOrt, False)
        Addlv(pArrComboByRef, 49, StrColumn_("2075"), strOrt, False)
        Addlv(pArrComboByRef, 50, StrColumn_("2076"), strOrt, False)
        Addlv(pArrComboByRef, 51, StrColumn_("2052"), strOrt, False)
        Addlv(pArrComboByRef, 52, StrColumn_("2053"), strOrt, False)
        Addlv(pArrComboByRef, 53, StrColumn_("2054"), strOrt, False)
        Addlv(pArrComboByRef, 54, StrColumn_("2055"), strOrt, False)
        Addlv(pArrComboByRef, 55, StrColumn_("2056"), strOrt, False)
        ' From 56 on each caption is a two-part array: the table caption of keys 2052 to 2056
        ' paired with key 1071, and GetColumn maps ids 56 to 60 to the LANG column of T_RELTABLE1
        ' to 5.
        Addlv(pArrComboByRef, 56, New StringsColumn() {StrColumn_("2052"), StrColumn_("1071")}, strOrt, False)
        Addlv(pArrComboByRef, 57, New StringsColumn() {StrColumn_("2053"), StrColumn_("1071")}, strOrt, False)
        Addlv(pArrComboByRef, 58, New StringsColumn() {StrColumn_("2054"), StrColumn_("1071")}, strOrt, False)
        Addlv(pArrComboByRef, 59, New StringsColumn() {StrColumn_("2055"), StrColumn_("1071")}, strOrt, False)
        Addlv(pArrComboByRef, 60, New StringsColumn() {StrColumn_("2056"), StrColumn_("1071")}, strOrt, False)
        ' Ids 61 to 65 pair the same five table captions with key 2768, and GetColumn returns the
        ' matching BESCHREIBUNG column, so the second caption part is what tells the three columns
        ' of one relation table apart in the list.
        Addlv(pArrComboByRef, 61, New StringsColumn() {StrColumn_("2052"), StrColumn_("2768")}, strOrt, False)
        Addlv(pArrComboByRef, 62, New StringsColumn() {StrColumn_("2053"), StrColumn_("2768")}, strOrt, False)
        Addlv(pArrComboByRef, 63, New StringsColumn() {StrColumn_("2054"), StrColumn_("2768")}, strOrt, False)
        Addlv(pArrComboByRef, 64, New StringsColumn() {StrColumn_("2055"), StrColumn_("2768")}, strOrt, False)
        Addlv(pArrComboByRef, 65, New StringsColumn() {StrColumn_("2056"), StrColumn_("2768")}, strOrt, False)


        '' --- Seite 2 --- BM-Halte Kopfdaten ---

        Addlv(pArrComboByRef, 203, StrColumn_("90"), GrUni_HabKopfDaten)  'Besitzart

        ' From here on the ids describe rows reached from BM_KOPF through BM_HAB; GetFrom resolves
        ' each of them by chaining back to id 200. The groups switch to the GrUni_Hab constants,
        ' and most calls in these sections omit the flag argument.
        Addlv(pArrComboByRef, 204, StrColumn_("947"), GrUni_HabKopfDaten) 'Quasator Nummer
        Addlv(pArrComboByRef, 205, StrColumn_("62"), GrUni_HabKopfDaten) 'Geschäftsfeld Kurz
        Addlv(pArrComboByRef, 206, StrColumn_("436"), GrUni_HabKopfDaten) 'Freitext 2
        Addlv(pArrComboByRef, 207, StrColumn_("438"), GrUni_HabKopfDaten) 'Freitext 4

        ' Id 209 carries GrUni_HabDaten while its neighbours carry the head group; GetFrom joins
        ' its T_HABART alias on HAB.ID_T_HABART, not on the head tables.
        Addlv(pArrComboByRef, 209, StrColumn_("442"), GrUni_HabDaten) 'Habart Kurz

        Addlv(pArrComboByRef, 210, StrColumn_("432"), GrUni_HabKopfDaten)  'Freidatum 3
        Addlv(pArrComboByRef, 211, StrColumn_("433"), GrUni_HabKopfDaten) 'Freidatum 4
        Addlv(pArrComboByRef, 212, StrColumn_("434"), GrUni_HabKopfDaten) 'Freidatum 5
        Addlv(pArrComboByRef, 213, StrColumn_("446"), GrUni_HabKopfDaten) 'Freizeltable 1 Kurz
        Addlv(pArrComboByRef, 214, StrColumn_("519"), GrUni_HabKopfDaten) 'Waldbesitzer

        ' Ids 215 to 220 are lookup tables referenced from HAB_KOPF_DEF; in GetFrom each requests
        ' id 202 first, which in turn pulls in 201, 239 and 200, so four joins precede the lookup
        ' join itself.
        Addlv(pArrComboByRef, 215, StrColumn_("450"), GrUni_HabDaten) 'Zugangsart Kurz
        Addlv(pArrComboByRef, 216, StrColumn_("454"), GrUni_HabDaten) 'Verkaufsliefrerart Kurz 
        Addlv(pArrComboByRef, 217, StrColumn_("458"), GrUni_HabDaten) 'Einkaufsliefrerart Kurz 
        Addlv(pArrComboByRef, 218, StrColumn_("462"), GrUni_HabDaten) 'Einschlagart Kurz 
        Addlv(pArrComboByRef, 219, StrColumn_("466"), GrUni_HabDaten) 'Rückeart Kurz 
        Addlv(pArrComboByRef, 220, StrColumn_("470"), GrUni_HabDaten) 'Abfuhrart Kurz 
        ' Id 221 needs no lookup table: GetFrom only requests id 202 for it and GetColumn reads
        ' HAB_KOPF_DEF.LAGERORT directly.
        Addlv(pArrComboByRef, 221, StrColumn_("521"), GrUni_HabKopfDaten) 'Lagerort
        Addlv(pArrComboByRef, 222, StrColumn_("2141"), GrUni_HabDaten) 'Projekt Kurztext

        '' Kopf Freifelder
        Addlv(pArrComboByRef, 600, StrColumn_("527"), GrUni_HabKopfFrei, True) 'FREIDATUM1
        ' Ids 600 to 619 read free columns straight from HAB_KOPF_DEF, so GetFrom covers them with
        ' the same bare request for id 202; the whole free-field block passes True as the flag.
        Addlv(pArrComboByRef, 601, StrColumn_("528"), GrUni_HabKopfFrei, True) 'FREIDATUM2
        Addlv(pArrComboByRef, 602, StrColumn_("529"), GrUni_HabKopfFrei, True) 'FREIDATUM3
        Addlv(pArrComboByRef, 603, StrColumn_("530"), GrUni_HabKopfFrei, True) 'FREIDATUM4
        Addlv(pArrComboByRef, 604, StrColumn_("531"), GrUni_HabKopfFrei, True) 'FREIDATUM5
        Addlv(pArrComboByRef, 605, StrColumn_("532"), GrUni_HabKopfFrei, True) 'FREITEXT1
        Addlv(pArrComboByRef, 606, StrColumn_("533"), GrUni_HabKopfFrei, True) 'FREITEXT2
        Addlv(pArrComboByRef, 607, StrColumn_("534"), GrUni_HabKopfFrei, True) 'FREITEXT3
        Addlv(pArrComboByRef, 608, StrColumn_("535"), GrUni_HabKopfFrei, True) 'FREITEXT4
        Addlv(pArrComboByRef, 609, StrColumn_("536"), GrUni_HabKopfFrei, True) 'FREITEXT5
        Addlv(pArrComboByRef, 610, StrColumn_("537"), GrUni_HabKopfFrei, True) 'FREINUM1
        Addlv(pArrComboByRef, 611, StrColumn_("538"), GrUni_HabKopfFrei, True) 'FREINUM2
        Addlv(pArrComboByRef, 612, StrColumn_("539"), GrUni_HabKopfFrei, True) 'FREINUM3
        Addlv(pArrComboByRef, 613, StrColumn_("540"), GrUni_HabKopfFrei, True) 'FREINUM4
        Addlv(pArrComboByRef, 614, StrColumn_("541"), GrUni_HabKopfFrei, True) 'FREINUM5
        Addlv(pArrComboByRef, 615, StrColumn_("2966"), GrUni_HabKopfFrei, True) 'FREIBIT1
        Addlv(pArrComboByRef, 616, StrColumn_("2957"), GrUni_HabKopfFrei, True) 'FREIBIT2
        Addlv(pArrComboByRef, 617, StrColumn_("2958"), GrUni_HabKopfFrei, True) 'FREIBIT3
        Addlv(pArrComboByRef, 618, StrColumn_("2959"), GrUni_HabKopfFrei, True) 'FREIBIT4
        Addlv(pArrComboByRef, 619, StrColumn_("2960"), GrUni_HabKopfFrei, True) 'FREIBIT5
        ' Ids 620 to 634 come in threes per relation table: key 1070 pairs with the KURZ column,
        ' 1071 with LANG and 2768 with BESCHREIBUNG of T_RELTABLEn_HAB_KOPF. For example id 626 is
        ' the third table's KURZ, which GetFrom joins on HAB_KOPF_DEF.ID_T_RELTABLE3.
        Addlv(pArrComboByRef, 620, New StringsColumn() {StrColumn_("522"), StrColumn_("1070")}, GrUni_HabKopfFrei, True) 'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 621, New StringsColumn() {StrColumn_("522"), StrColumn_("1071")}, GrUni_HabKopfFrei, True) 'Freitabelle1 Lang
        Addlv(pArrComboByRef, 622, New StringsColumn() {StrColumn_("522"), StrColumn_("2768")}, GrUni_HabKopfFrei, True) 'Freitabelle1 Beschreibung
        Addlv(pArrComboByRef, 623, New StringsColumn() {StrColumn_("523"), StrColumn_("1070")}, GrUni_HabKopfFrei, True) 'Freitabelle2 Kurz
        Addlv(pArrComboByRef, 624, New StringsColumn() {StrColumn_("523"), StrColumn_("1071")}, GrUni_HabKopfFrei, True) 'Freitabelle2 Lang
        Addlv(pArrComboByRef, 625, New StringsColumn() {StrColumn_("523"), StrColumn_("2768")}, GrUni_HabKopfFrei, True) 'Freitabelle2 Beschreibung
        Addlv(pArrComboByRef, 626, New StringsColumn() {StrColumn_("524"), StrColumn_("1070")}, GrUni_HabKopfFrei, True) 'Freitabelle3 Kurz
        Addlv(pArrComboByRef, 627, New StringsColumn() {StrColumn_("524"), StrColumn_("1071")}, GrUni_HabKopfFrei, True) 'Freitabelle3 Lang
        Addlv(pArrComboByRef, 628, New StringsColumn() {StrColumn_("524"), StrColumn_("2768")}, GrUni_HabKopfFrei, True) 'Freitabelle3 Beschreibung
        Addlv(pArrComboByRef, 629, New StringsColumn() {StrColumn_("525"), StrColumn_("1070")}, GrUni_HabKopfFrei, True) 'Freitabelle4 Kurz
        Addlv(pArrComboByRef, 630, New StringsColumn() {StrColumn_("525"), StrColumn_("1071")}, GrUni_HabKopfFrei, True) 'Freitabelle4 Lang
        Addlv(pArrComboByRef, 631, New StringsColumn() {StrColumn_("525"), StrColumn_("2768")}, GrUni_HabKopfFrei, True) 'Freitabelle4 Beschreibung
        Addlv(pArrComboByRef, 632, New StringsColumn() {StrColumn_("526"), StrColumn_("1070")}, GrUni_HabKopfFrei, True) 'Freitabelle5 Kurz
        Addlv(pArrComboByRef, 633, New StringsColumn() {StrColumn_("526"), StrColumn_("1071")}, GrUni_HabKopfFrei, True) 'Freitabelle5 Lang
        Addlv(pArrComboByRef, 634, New StringsColumn() {StrColumn_("526"), StrColumn_("2768")}, GrUni_HabKopfFrei, True) 'Freitabelle5 Beschreibung

        ' Ids 279 and 223 share the T_OBJEKT join that GetFrom adds for 223, 279 and 280; the
        ' final InStr check in GetFrom skips a join text already present in the passed FROM
        ' string, so selecting several of them does not repeat the join.
        Addlv(pArrComboByRef, 279, StrColumn_("477"), GrUni_HabKopfDaten) 'Objekt Kurztext
        Addlv(pArrComboByRef, 223, StrColumn_("478"), GrUni_HabKopfDaten) 'Objekt Lang

        Addlv(pArrComboByRef, 280, StrColumn_("2261"), GrUni_HabKopfDaten) 'Objekt Bemerkung
        ' Id 226 shows a per-head row count taken from a grouped derived table; heads with no
        ' HAB_LOS_KOPF rows get NULL there rather than 0.
        Addlv(pArrComboByRef, 226, StrColumn_("590"), GrUni_HabDaten) 'Losanzahl (Auftr.Halteliste
        Addlv(pArrComboByRef, 227, StrColumn_("430"), GrUni_HabKopfDaten) 'GUID
        Addlv(pArrComboByRef, 228, StrColumn_("435"), GrUni_HabKopfDaten) 'Freitext 1
        Addlv(pArrComboByRef, 229, StrColumn_("60"), GrUni_HabDaten) 'Geschäftsfeld Kurz
        Addlv(pArrComboByRef, 230, StrColumn_("61"), GrUni_HabDaten) 'Geschäftsfeld Lang
        Addlv(pArrComboByRef, 231, StrColumn_("63"), GrUni_HabKopfDaten) 'Geschäftsfeld Bechreibung
        Addlv(pArrComboByRef, 232, StrColumn_("437"), GrUni_HabDaten) 'Freitext 3
        Addlv(pArrComboByRef, 233, StrColumn_("439"), GrUni_HabDaten) 'Freitext 5
        Addlv(pArrComboByRef, 234, StrColumn_("2255"), GrUni_HabKopfDaten) 'Objekt Bemerkung
        Addlv(pArrComboByRef, 235, StrColumn_("331"), GrUni_HabKopfDaten) 'Frewj
        Addlv(pArrComboByRef, 236, StrColumn_("447"), GrUni_HabDaten) 'Freizeltable 1 Lang

        Addlv(pArrComboByRef, 237, StrColumn_("459"), GrUni_HabDaten) 'Freizeltable 3 Lang
        Addlv(pArrComboByRef, 238, StrColumn_("467"), GrUni_HabDaten) 'Freizeltable 4 Lang
        Addlv(pArrComboByRef, 239, StrColumn_("2141"), GrUni_HabDaten) 'Projekt Lang

        ' Id 240 is HAB.NUMMER with format 0; it sits in the GetFrom list of ids that only need
        ' the HAB join.
        Addlv(pArrComboByRef, 240, StrColumn_("568"), GrUni_HabDaten) 'Habnummer

        '' --- Seite 3 --- BM-Halte Daten


        Addlv(pArrComboByRef, 245, StrColumn_("60"), GrUni_HabDaten) 'Geschäftsfeld Kurz
        ' Ids 245 and 246 resolve in GetColumn to user short names through aliased USERS joins on
        ' HAB; 247 and 248 resolve to HAB dates formatted dd.MM.yyyy and need only the HAB join.
        Addlv(pArrComboByRef, 246, StrColumn_("61"), GrUni_HabDaten) 'Geschäftsfeld Lang
        Addlv(pArrComboByRef, 247, StrColumn_("62"), GrUni_HabDaten) 'Geschäftsfeld Bezeichnung

        Addlv(pArrComboByRef, 248, StrColumn_("63"), GrUni_HabDaten) 'Geschäftsfeld Bechreibung

        Addlv(pArrComboByRef, 249, StrColumn_("542"), GrUni_HabDaten) 'Losnr

        Addlv(pArrComboByRef, 250, StrColumn_("485"), GrUni_HabDaten) 'Erfassungsart kurz
        Addlv(pArrComboByRef, 251, StrColumn_("486"), GrUni_HabDaten) 'Erfassungsart lang
        Addlv(pArrComboByRef, 252, StrColumn_("505"), GrUni_HabDaten) 'Kalk Kurz
        Addlv(pArrComboByRef, 253, StrColumn_("506"), GrUni_HabDaten) 'Kalk Lang
        Addlv(pArrComboByRef, 254, StrColumn_("509"), GrUni_HabDaten) 'Farbe Kurz
        Addlv(pArrComboByRef, 255, StrColumn_("510"), GrUni_HabDaten) 'Farbe Lang
        ' Id 256 returns POLTER.NUMMER, the same column as id 330, and GetFrom lists both with the
        ' POLTER join; 256 is also the id that the POLTER free fields, coordinates, status and
        ' community ids request as their prerequisite.
        Addlv(pArrComboByRef, 256, StrColumn_("563"), GrUni_HabDaten, True) 'Poltername

        Addlv(pArrComboByRef, 257, StrColumn_("489"), GrUni_HabDaten) 'Holzart Kurz

        Addlv(pArrComboByRef, 258, StrColumn_("490"), GrUni_HabDaten) 'Holzart Lang
        Addlv(pArrComboByRef, 259, StrColumn_("491"), GrUni_HabDaten) 'Holzsorte Kurz
        Addlv(pArrComboByRef, 260, StrColumn_("497"), GrUni_HabDaten) 'GKL Kurz
        Addlv(pArrComboByRef, 261, StrColumn_("498"), GrUni_HabDaten) 'GKL Lang
        Addlv(pArrComboByRef, 262, StrColumn_("501"), GrUni_HabDaten) 'STKL Kurz
        Addlv(pArrComboByRef, 263, StrColumn_("502"), GrUni_HabDaten) 'STKL Lang
        ' Id 264, HAB.LAENGE in GetColumn, takes its number of decimal places from the LAENGE_DEC
        ' app setting rather than a fixed format.
        Addlv(pArrComboByRef, 264, StrColumn_("571"), GrUni_HabDaten) 'Laenge
        Addlv(pArrComboByRef, 265, StrColumn_("572"), GrUni_HabDaten) 'Dm
        Addlv(pArrComboByRef, 266, StrColumn_("573"), GrUni_HabDaten) 'Status
        Addlv(pArrComboByRef, 267, StrColumn_("575"), GrUni_HabDaten) 'Anzahl
        Addlv(pArrComboByRef, 268, StrColumn_("513"), GrUni_HabDaten) 'Einheit Kurz
        Addlv(pArrComboByRef, 269, StrColumn_("514"), GrUni_HabDaten) 'Einheit Lang
        Addlv(pArrComboByRef, 270, StrColumn_("574"), GrUni_HabDaten) 'Ufaktor
        Addlv(pArrComboByRef, 271, StrColumn_("576"), GrUni_HabDaten) 'Menge

        Addlv(pArrComboByRef, 272, StrColumn_("517"), GrUni_HabDaten) 'Rinde Kurz 
        Addlv(pArrComboByRef, 273, StrColumn_("518"), GrUni_HabDaten) 'Rinde Lang
        Addlv(pArrComboByRef, 274, StrColumn_("569"), GrUni_HabDaten) 'Rindenabzug Wert'
        Addlv(pArrComboByRef, 275, StrColumn_("570"), GrUni_HabDaten) 'Rinde Prozent'
        Addlv(pArrComboByRef, 276, StrColumn_("668"), GrUni_HabDaten) 'Kaufnummer Werknummer
        Addlv(pArrComboByRef, 277, StrColumn_("669"), GrUni_HabDaten) 'Kaufnummer interne Nummer'
        Addlv(pArrComboByRef, 278, StrColumn_("2257"), GrUni_HabDaten, True) 'Bemerkung

        ' Ids 281 and 282 read AUFTRAG_KOPF, joined on HAB.ID_AUFTRAG_KOPF; 281 is the anchor that
        ' ids 520 to 538 and 550 to 564 request first in GetFrom.
        Addlv(pArrComboByRef, 281, StrColumn_("1556"), GrUni_HabDaten, True) 'Auftragsnummer
        Addlv(pArrComboByRef, 282, StrColumn_("1557"), GrUni_HabDaten, True) 'Auftragsname
        ' Id 284 is computed, not stored: GetColumn turns the T_HOLZART flag into one of the two
        ' ColString texts, and GetFrom gives it the same T_HOLZART join as 257 and 258.
        Addlv(pArrComboByRef, 284, StrColumn_("373"), GrUni_HabDaten) 'Holzart

        '' Seite 8 Zusatz
        Addlv(pArrComboByRef, 470, StrColumn_("548"), GrUni_HabDatenFrei, True) 'FREIDATUM1
        ' Ids 470 to 498 attach to HAB_ZUSATZ, joined on HAB_ZUSATZ.ID_HAB; each of them reaches
        ' the HAB join first, either directly or through id 470.
        Addlv(pArrComboByRef, 471, StrColumn_("549"), GrUni_HabDatenFrei, True) 'FREIDATUM2
        Addlv(pArrComboByRef, 472, StrColumn_("550"), GrUni_HabDatenFrei, True) 'FREIDATUM3
        Addlv(pArrComboByRef, 473, StrColumn_("551"), GrUni_HabDatenFrei, True) 'FREIDATUM4
        Addlv(pArrComboByRef, 474, StrColumn_("552"), GrUni_HabDatenFrei, True) 'FREIDATUM5
        Addlv(pArrComboByRef, 475, StrColumn_("553"), GrUni_HabDatenFrei, True) 'FREITEXT1
        Addlv(pArrComboByRef, 476, StrColumn_("554"), GrUni_HabDatenFrei, True) 'FREITEXT2
        Addlv(pArrComboByRef, 477, StrColumn_("555"), GrUni_HabDatenFrei, True) 'FREITEXT3
        Addlv(pArrComboByRef, 478, StrColumn_("556"), GrUni_HabDatenFrei, True) 'FREITEXT4
        Addlv(pArrComboByRef, 479, StrColumn_("557"), GrUni_HabDatenFrei, True) 'FREITEXT5
        Addlv(pArrComboByRef, 480, StrColumn_("558"), GrUni_HabDatenFrei, True) 'FREINUM1
        Addlv(pArrComboByRef, 481, StrColumn_("559"), GrUni_HabDatenFrei, True) 'FREINUM2
        Addlv(pArrComboByRef, 482, StrColumn_("560"), GrUni_HabDatenFrei, True) 'FREINUM3
        ' The FREINUM4 caption is registered under 499 and FREINUM5 under 483, matching GetColumn,
        ' so this block is not contiguous and GetFrom lists 499 separately next to the range 470
        ' To 483.
        Addlv(pArrComboByRef, 499, StrColumn_("561"), GrUni_HabDatenFrei, True) 'FREINUM4
        Addlv(pArrComboByRef, 483, StrColumn_("562"), GrUni_HabDatenFrei, True) 'FREINUM5

        ' Relation tables of HAB_ZUSATZ follow the threefold 1070, 1071, 2768 caption pattern; ids
        ' 484 to 498 each request 470 in GetFrom, so HAB_ZUSATZ is joined before the
        ' T_RELTABLEn_HAB alias that reads from it.
        Addlv(pArrComboByRef, 484, New StringsColumn() {StrColumn_("543"), StrColumn_("1070")}, GrUni_HabDatenFrei, True) 'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 485, New StringsColumn() {StrColumn_("543"), StrColumn_("1071")}, GrUni_HabDatenFrei, True) 'Freitabelle1 Lang
        Addlv(pArrComboByRef, 486, New StringsColumn() {StrColumn_("543"), StrColumn_("2768")}, GrUni_HabDatenFrei, True) 'Freitabelle1 Beschriebung
        Addlv(pArrComboByRef, 487, New StringsColumn() {StrColumn_("544"), StrColumn_("1070")}, GrUni_HabDatenFrei, True) 'Freitabelle2 Kurz
        Addlv(pArrComboByRef, 488, New StringsColumn() {StrColumn_("544"), StrColumn_("1071")}, GrUni_HabDatenFrei, True) 'Freitabelle2 Lang
        Addlv(pArrComboByRef, 489, New StringsColumn() {StrColumn_("544"), StrColumn_("2768")}, GrUni_HabDatenFrei, True) 'Freitabelle2 Beschriebung
        Addlv(pArrComboByRef, 490, New StringsColumn() {StrColumn_("545"), StrColumn_("1070")}, GrUni_HabDatenFrei, True) 'Freitabelle3 Kurz
        Addlv(pArrComboByRef, 491, New StringsColumn() {StrColumn_("545"), StrColumn_("1071")}, GrUni_HabDatenFrei, True) 'Freitabelle3 Lang
        Addlv(pArrComboByRef, 492, New StringsColumn() {StrColumn_("545"), StrColumn_("2768")}, GrUni_HabDatenFrei, True) 'Freitabelle3 Beschriebung
        Addlv(pArrComboByRef, 493, New StringsColumn() {StrColumn_("546"), StrColumn_("1070")}, GrUni_HabDatenFrei, True) 'Freitabelle4 Kurz
        Addlv(pArrComboByRef, 494, New StringsColumn() {StrColumn_("546"), StrColumn_("1071")}, GrUni_HabDatenFrei, True) 'Freitabelle4 Lang
        Addlv(pArrComboByRef, 495, New StringsColumn() {StrColumn_("546"), StrColumn_("2768")}, GrUni_HabDatenFrei, True) 'Freitabelle4 Beschriebung
        Addlv(pArrComboByRef, 496, New StringsColumn() {StrColumn_("547"), StrColumn_("1070")}, GrUni_HabDatenFrei, True) 'Freitabelle5 Kurz
        Addlv(pArrComboByRef, 497, New StringsColumn() {StrColumn_("547"), StrColumn_("1071")}, GrUni_HabDatenFrei, True) 'Freitabelle5 Lang
        Addlv(pArrComboByRef, 498, New StringsColumn() {StrColumn_("547"), StrColumn_("2768")}, GrUni_HabDatenFrei, True) 'Freitabelle5 Beschriebung

        '' Seite 1 Poltem **********

        Addlv(pArrComboByRef, 330, StrColumn_("563"), GrUni_HabPolter)  'Polternummer


        ' Ids 331 to 334 are values computed by the dbo.GetCoordinate functions over
        ' GEO_POS_POLTER.GEO; GetFrom joins GEO_POSITION from POLTER, which itself needs id 256.
        Addlv(pArrComboByRef, 331, StrColumn_("1874"), GrUni_HabPolter) 'Lage Latitude
        Addlv(pArrComboByRef, 332, StrColumn_("1875"), GrUni_HabPolter) 'Lage Longitude
        Addlv(pArrComboByRef, 333, StrColumn_("1845"), GrUni_HabPolter) 'Lage Latitude DMS
        Addlv(pArrComboByRef, 334, StrColumn_("1846"), GrUni_HabPolter) 'Lage Longitude DMS

        Addlv(pArrComboByRef, 335, StrColumn_("481"), GrUni_HabPolter) 'Polterstatus Kurztext
        Addlv(pArrComboByRef, 336, StrColumn_("482"), GrUni_HabPolter) 'Polterstatus Langtext


        Addlv(pArrComboByRef, 337, StrColumn_("2258"), GrUni_HabPolter, True) 'Polter Bemerkung
        ' Ids 337 to 340, 345 and 346 read POLTER columns directly and sit in GetFrom's POLTER
        ' list; 335, 336 and 341 to 344 add a lookup or aliased USERS join on top of POLTER.
        Addlv(pArrComboByRef, 338, StrColumn_("1374"), GrUni_HabPolter) 'Datum
        Addlv(pArrComboByRef, 339, StrColumn_("1375"), GrUni_HabPolter) 'Lagerplatz
        Addlv(pArrComboByRef, 340, StrColumn_("2102"), GrUni_HabPolter) 'Holzschauung

        Addlv(pArrComboByRef, 341, StrColumn_("2079"), GrUni_HabPolter) 'Wegezustand Kurztext
        Addlv(pArrComboByRef, 342, StrColumn_("2080"), GrUni_HabPolter)  'Wegezustand Langtext

        Addlv(pArrComboByRef, 343, StrColumn_("60"), GrUni_HabPolter) 'Geschäftsfeld kurz
        Addlv(pArrComboByRef, 344, StrColumn_("61"), GrUni_HabPolter) 'Geschäftsfeld lang
        Addlv(pArrComboByRef, 345, StrColumn_("62"), GrUni_HabPolter) 'Geschäftsfeld Bezeichnung
        Addlv(pArrComboByRef, 346, StrColumn_("63"), GrUni_HabPolter) 'Geschäftsfeld bechreibung

        ' Ids 347 to 349 join T_GEMEINDE on POLTER; 350 and 351 request 347 first and then join
        ' T_BUNDESLAND under the alias T_GEMEINDE_BUNDESLAND, the deepest chain in this class.
        Addlv(pArrComboByRef, 347, StrColumn_("924"), GrUni_HabPolter) 'Gemeinde-Nr
        Addlv(pArrComboByRef, 348, StrColumn_("619"), GrUni_HabPolter) 'Gemeinde lang
        Addlv(pArrComboByRef, 349, StrColumn_("4553"), GrUni_HabPolter) 'Gemeinde kurz
        Addlv(pArrComboByRef, 350, StrColumn_("4478"), GrUni_HabPolter) 'Gemeinde Bundesland kurz
        Addlv(pArrComboByRef, 351, StrColumn_("4479"), GrUni_HabPolter) 'Gemeinde Bundesland lang


        '' Seite 8 Zusatz
        Addlv(pArrComboByRef, 301, StrColumn_("2821"), GrUni_HabPolterFrei, True) 'FREIDATUM1
        ' Free fields 301 to 312 all hang off POLTER_FREE; GetFrom's range 300 To 312 includes id
        ' 300, which is the anchor requested by the relation ids 313 to 321.
        Addlv(pArrComboByRef, 302, StrColumn_("2822"), GrUni_HabPolterFrei, True) 'FREIDATUM2
        Addlv(pArrComboByRef, 303, StrColumn_("2823"), GrUni_HabPolterFrei, True) 'FREIDATUM3
        Addlv(pArrComboByRef, 304, StrColumn_("2824"), GrUni_HabPolterFrei, True) 'FREITEXT1
        Addlv(pArrComboByRef, 305, StrColumn_("2825"), GrUni_HabPolterFrei, True) 'FREITEXT2
        Addlv(pArrComboByRef, 306, StrColumn_("2826"), GrUni_HabPolterFrei, True) 'FREITEXT3
        Addlv(pArrComboByRef, 307, StrColumn_("2827"), GrUni_HabPolterFrei, True) 'FREINUM1
        Addlv(pArrComboByRef, 308, StrColumn_("2828"), GrUni_HabPolterFrei, True) 'FREINUM2
        Addlv(pArrComboByRef, 309, StrColumn_("2829"), GrUni_HabPolterFrei, True) 'FREINUM3
        Addlv(pArrComboByRef, 310, StrColumn_("2830"), GrUni_HabPolterFrei, True) 'FREICHECK1
        Addlv(pArrComboByRef, 311, StrColumn_("2831"), GrUni_HabPolterFrei, True) 'FREICHECK2
        Addlv(pArrComboByRef, 312, StrColumn_("2832"), GrUni_HabPolterFrei, True) 'FREICHECK3
        ' GetColumn maps 313 to 315 to T_RELTABLE1_POL, 316 to 318 to T_RELTABLE2_POL and 319 to
        ' 321 to T_RELTABLE3_POL, each in KURZ, LANG, BESCHREIBUNG order to match the 1070, 1071,
        ' 2768 caption parts.
        Addlv(pArrComboByRef, 313, New StringsColumn() {StrColumn_("2818"), StrColumn_("1070")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 314, New StringsColumn() {StrColumn_("2818"), StrColumn_("1071")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Lang
        Addlv(pArrComboByRef, 315, New StringsColumn() {StrColumn_("2818"), StrColumn_("2768")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Beschreibung
        Addlv(pArrComboByRef, 316, New StringsColumn() {StrColumn_("2819"), StrColumn_("1070")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 317, New StringsColumn() {StrColumn_("2819"), StrColumn_("1071")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Lang
        Addlv(pArrComboByRef, 318, New StringsColumn() {StrColumn_("2819"), StrColumn_("2768")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Beschreibung
        Addlv(pArrComboByRef, 319, New StringsColumn() {StrColumn_("2820"), StrColumn_("1070")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 320, New StringsColumn() {StrColumn_("2820"), StrColumn_("1071")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Lang
        Addlv(pArrComboByRef, 321, New StringsColumn() {StrColumn_("2820"), StrColumn_("2768")}, GrUni_HabPolterFrei, True) 'Freitabelle1 Beschreibung

        '' **** Multicolumn Los ***
        Addlv(pArrComboByRef, 400, StrColumn_("542"), GrUni_HabLos, True) 'Losnr


        ' Ids 401 and 402 share the ADR alias ADR_WB_LOS; the two-part caption with key 721 goes
        ' with 401, which GetColumn maps to NUMMER, and the plain caption with 402, mapped to
        ' KURZBEZEICHNUNG.
        Addlv(pArrComboByRef, 401, New StringsColumn() {StrColumn_("519"), StrColumn_("721")}, GrUni_HabLos, True) 'Waldbesitzer nummer
        Addlv(pArrComboByRef, 402, StrColumn_("519"), GrUni_HabLos, True) 'Waldbesitzer kurztext
        Addlv(pArrComboByRef, 403, StrColumn_("2256"), GrUni_HabLos, True) 'Bemerkung Los
        ' Ids 404 to 417 and 422 to 426 pass False as the flag; 404 and 405 read HAB_LOS_KOPF
        ' columns directly, while 406 to 423 each add their own lookup or USERS alias on
        ' HAB_LOS_KOPF.
        Addlv(pArrComboByRef, 404, StrColumn_("521"), GrUni_HabLos, False) 'Lagerort
        Addlv(pArrComboByRef, 405, StrColumn_("2181"), GrUni_HabLos, False) 'Abfrachtungsort Los
        Addlv(pArrComboByRef, 406, StrColumn_("447"), GrUni_HabLos, False) 'Zugangsart kurz
        Addlv(pArrComboByRef, 407, StrColumn_("450"), GrUni_HabLos, False) 'Zugangsart lang
        Addlv(pArrComboByRef, 408, StrColumn_("451"), GrUni_HabLos, False) 'Verkaufliefart kurz
        Addlv(pArrComboByRef, 409, StrColumn_("454"), GrUni_HabLos, False) 'Verkaufliefart lang
        Addlv(pArrComboByRef, 410, StrColumn_("455"), GrUni_HabLos, False) 'Einkaufliefart kurz
        Addlv(pArrComboByRef, 411, StrColumn_("458"), GrUni_HabLos, False) 'Einkaufliefart lang
        Addlv(pArrComboByRef, 412, StrColumn_("459"), GrUni_HabLos, False) 'Einschlagart kurz
        Addlv(pArrComboByRef, 413, StrColumn_("462"), GrUni_HabLos, False) 'Einschlagart lang
        Addlv(pArrComboByRef, 414, StrColumn_("465"), GrUni_HabLos, False) 'Riuckeart kurz
        Addlv(pArrComboByRef, 415, StrColumn_("466"), GrUni_HabLos, False) 'Rueckeart lang
        Addlv(pArrComboByRef, 416, StrColumn_("467"), GrUni_HabLos, False) 'Abfuhrart kurz
        Addlv(pArrComboByRef, 417, StrColumn_("470"), GrUni_HabLos, False) 'Abfuhrart lang
        Addlv(pArrComboByRef, 418, StrColumn_("471"), GrUni_HabLos, True) 'Projekt kurz
        Addlv(pArrComboByRef, 419, StrColumn_("474"), GrUni_HabLos, True) 'Projekt lang
        Addlv(pArrComboByRef, 420, StrColumn_("477"), GrUni_HabLos, True) 'Objekt kurz
        Addlv(pArrComboByRef, 421, StrColumn_("478"), GrUni_HabLos, True) 'Objekt Lang
        Addlv(pArrComboByRef, 422, StrColumn_("60"), GrUni_HabLos, False) 'Geschäftsfeld kurz
        Addlv(pArrComboByRef, 423, StrColumn_("61"), GrUni_HabLos, False) 'Geschäftsfeld lang
        Addlv(pArrComboByRef, 424, StrColumn_("62"), GrUni_HabLos, False) 'Geschäftsfeld Bezeichnung
        Addlv(pArrComboByRef, 425, StrColumn_("63"), GrUni_HabLos, False) 'Geschäftsfeld bechreibung
        ' Ids 422 and 423 join USERS under two aliases on HAB_LOS_KOPF; 424 to 426 are dd.MM.yyyy
        ' dates read from that table itself.
        Addlv(pArrComboByRef, 426, StrColumn_("1373"), GrUni_HabLos, False) 'Losdatum


        ' Ids 430 to 444 reuse the caption keys 527 to 541 of the head free fields 600 to 614 but
        ' read HAB_LOS_KOPF columns; GetFrom lists them with the HAB_LOS_KOPF join and needs
        ' nothing more.
        Addlv(pArrComboByRef, 430, StrColumn_("527"), GrUni_HabLosfrei, True) 'FREIDATUM1
        Addlv(pArrComboByRef, 431, StrColumn_("528"), GrUni_HabLosfrei, True) 'FREIDATUM2
        Addlv(pArrComboByRef, 432, StrColumn_("529"), GrUni_HabLosfrei, True) 'FREIDATUM3
        Addlv(pArrComboByRef, 433, StrColumn_("530"), GrUni_HabLosfrei, True) 'FREIDATUM4
        Addlv(pArrComboByRef, 434, StrColumn_("531"), GrUni_HabLosfrei, True) 'FREIDATUM5
        Addlv(pArrComboByRef, 435, StrColumn_("532"), GrUni_HabLosfrei, True) 'FREITEXT1
        Addlv(pArrComboByRef, 436, StrColumn_("533"), GrUni_HabLosfrei, True) 'FREITEXT2
        Addlv(pArrComboByRef, 437, StrColumn_("534"), GrUni_HabLosfrei, True) 'FREITEXT3
        Addlv(pArrComboByRef, 438, StrColumn_("535"), GrUni_HabLosfrei, True) 'FREITEXT4
        Addlv(pArrComboByRef, 439, StrColumn_("536"), GrUni_HabLosfrei, True) 'FREITEXT5
        Addlv(pArrComboByRef, 440, StrColumn_("537"), GrUni_HabLosfrei, True) 'FREINUM1
        Addlv(pArrComboByRef, 441, StrColumn_("538"), GrUni_HabLosfrei, True) 'FREINUM2
        Addlv(pArrComboByRef, 442, StrColumn_("539"), GrUni_HabLosfrei, True) 'FREINUM3
        Addlv(pArrComboByRef, 443, StrColumn_("540"), GrUni_HabLosfrei, True) 'FREINUM4
        Addlv(pArrComboByRef, 444, StrColumn_("541"), GrUni_HabLosfrei, True) 'FREINUM5
        ' Relation captions 445 to 459 reuse keys 522 to 526 with 1070, 1071 and 2768; GetFrom
        ' requests 249 for them, so the HAB_LOS_KOPF join precedes each T_RELTABLEn_LOS alias.
        Addlv(pArrComboByRef, 445, New StringsColumn() {StrColumn_("522"), StrColumn_("1070")}, GrUni_HabLosfrei, True) 'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 446, New StringsColumn() {StrColumn_("522"), StrColumn_("1071")}, GrUni_HabLosfrei, True) 'Freitabelle1 Lang
        Addlv(pArrComboByRef, 447, New StringsColumn() {StrColumn_("522"), StrColumn_("2768")}, GrUni_HabLosfrei, True) 'Freitabelle1 Beschreibung
        Addlv(pArrComboByRef, 448, New StringsColumn() {StrColumn_("523"), StrColumn_("1070")}, GrUni_HabLosfrei, True) 'Freitabelle2 Kurz
        Addlv(pArrComboByRef, 449, New StringsColumn() {StrColumn_("523"), StrColumn_("1071")}, GrUni_HabLosfrei, True) 'Freitabelle2 Lang
        Addlv(pArrComboByRef, 450, New StringsColumn() {StrColumn_("523"), StrColumn_("2768")}, GrUni_HabLosfrei, True) 'Freitabelle2 Beschreibung
        Addlv(pArrComboByRef, 451, New StringsColumn() {StrColumn_("524"), StrColumn_("1070")}, GrUni_HabLosfrei, True) 'Freitabelle3 Kurz
        Addlv(pArrComboByRef, 452, New StringsColumn() {StrColumn_("524"), StrColumn_("1071")}, GrUni_HabLosfrei, True) 'Freitabelle3 Lang
        Addlv(pArrComboByRef, 453, New StringsColumn() {StrColumn_("524"), StrColumn_("2768")}, GrUni_HabLosfrei, True) 'Freitabelle3 Beschreibung
        Addlv(pArrComboByRef, 454, New StringsColumn() {StrColumn_("525"), StrColumn_("1070")}, GrUni_HabLosfrei, True) 'Freitabelle4 Kurz
        Addlv(pArrComboByRef, 455, New StringsColumn() {StrColumn_("525"), StrColumn_("1071")}, GrUni_HabLosfrei, True) 'Freitabelle4 Lang
        Addlv(pArrComboByRef, 456, New StringsColumn() {StrColumn_("525"), StrColumn_("2768")}, GrUni_HabLosfrei, True) 'Freitabelle4 Beschreibung
        Addlv(pArrComboByRef, 457, New StringsColumn() {StrColumn_("526"), StrColumn_("1070")}, GrUni_HabLosfrei, True) 'Freitabelle5 Kurz
        Addlv(pArrComboByRef, 458, New StringsColumn() {StrColumn_("526"), StrColumn_("1071")}, GrUni_HabLosfrei, True) 'Freitabelle5 Lang
        Addlv(pArrComboByRef, 459, New StringsColumn() {StrColumn_("526"), StrColumn_("2768")}, GrUni_HabLosfrei, True) 'Freitabelle5 Beschreibung


        '' *******

        Addlv(pArrComboByRef, 510, StrColumn_("1556"), GrUni_AuftragAnfrage, False) 'Auftrag Nummer
        ' Order ids 510 to 543 hang off AUFTRAG_KOPF; in GetFrom 510 to 519 and 543 share the
        ' plain join of 281, while the others request 281 and add their own alias.
        Addlv(pArrComboByRef, 511, StrColumn_("1557"), GrUni_AuftragAnfrage, False) 'Name
        Addlv(pArrComboByRef, 512, StrColumn_("1562"), GrUni_AuftragAnfrage, False) 'Beschreibung
        Addlv(pArrComboByRef, 513, StrColumn_("1563"), GrUni_AuftragAnfrage, False) 'Intern Notiz
        Addlv(pArrComboByRef, 514, StrColumn_("1565"), GrUni_AuftragAnfrage, False) 'Erstbearbeitung
        Addlv(pArrComboByRef, 515, StrColumn_("1566"), GrUni_AuftragAnfrage, False) 'Erstkontakt
        Addlv(pArrComboByRef, 516, StrColumn_("1567"), GrUni_AuftragAnfrage, False) 'Erstbesichtigung
        Addlv(pArrComboByRef, 517, StrColumn_("1568"), GrUni_AuftragAnfrage, False) 'Auftragsort
        Addlv(pArrComboByRef, 518, StrColumn_("2091"), GrUni_AuftragAnfrage, False) 'Zeitraum Von
        Addlv(pArrComboByRef, 519, StrColumn_("2092"), GrUni_AuftragAnfrage, False) 'Zeitraum Bis
        ' Pairs 520/521 up to 528/529 follow one rule: the even id with key 721 in its caption
        ' returns NUMMER, the odd one the short text or name of the same alias, so both ids of a
        ' pair share one join.
        Addlv(pArrComboByRef, 520, New StringsColumn() {StrColumn_("1558"), StrColumn_("721")}, GrUni_AuftragAnfrage, False) 'Auftraggeber Kurztext
        Addlv(pArrComboByRef, 521, StrColumn_("1558"), GrUni_AuftragAnfrage, False) 'Auftraggeber Kurztext
        Addlv(pArrComboByRef, 522, New StringsColumn() {StrColumn_("1559"), StrColumn_("721")}, GrUni_AuftragAnfrage, False) 'Ansprechpartner Kurztext
        Addlv(pArrComboByRef, 523, StrColumn_("1559"), GrUni_AuftragAnfrage, False) 'Ansprechpartner Kurztext
        Addlv(pArrComboByRef, 524, New StringsColumn() {StrColumn_("1560"), StrColumn_("721")}, GrUni_AuftragAnfrage, False) 'Rechnungsempfänger
        Addlv(pArrComboByRef, 525, StrColumn_("1560"), GrUni_AuftragAnfrage, False) 'Rechnungsempfänger
        Addlv(pArrComboByRef, 526, New StringsColumn() {StrColumn_("1564"), StrColumn_("721")}, GrUni_AuftragAnfrage, False) 'Auftraggeber
        Addlv(pArrComboByRef, 527, StrColumn_("1564"), GrUni_AuftragAnfrage, False) 'Auftraggeber
        Addlv(pArrComboByRef, 528, New StringsColumn() {StrColumn_("1635"), StrColumn_("721")}, GrUni_AuftragAnfrage, False) 'Zustand
        Addlv(pArrComboByRef, 529, StrColumn_("1635"), GrUni_AuftragAnfrage, False) 'Zustand
        ' For 530 to 537 the order flips: the even id with the plain caption returns KURZ and the
        ' odd id with key 1071 returns LANG of the same lookup alias.
        Addlv(pArrComboByRef, 530, StrColumn_("340"), GrUni_AuftragQuasator, False) 'Quasator NA
        Addlv(pArrComboByRef, 531, New StringsColumn() {StrColumn_("340"), StrColumn_("1071")}, GrUni_AuftragQuasator, False) 'Quasator NA
        Addlv(pArrComboByRef, 532, StrColumn_("949"), GrUni_AuftragQuasator, False) 'Quasator NA Nummer
        Addlv(pArrComboByRef, 533, New StringsColumn() {StrColumn_("949"), StrColumn_("1071")}, GrUni_AuftragQuasator, False) 'Quasator NA Nummer
        Addlv(pArrComboByRef, 534, StrColumn_("2281"), GrUni_AuftragAnfrage, False) 'Status 
        Addlv(pArrComboByRef, 535, New StringsColumn() {StrColumn_("2281"), StrColumn_("1071")}, GrUni_AuftragAnfrage, False) 'Status 
        Addlv(pArrComboByRef, 536, StrColumn_("2280"), GrUni_AuftragAnfrage, False) 'Priorität 
        Addlv(pArrComboByRef, 537, New StringsColumn() {StrColumn_("2280"), StrColumn_("1071")}, GrUni_AuftragAnfrage, False) 'Priorität 
        ' Id 538 alone here passes True; it reads T_GEMARKUNG_AUFTRAG.GEMARKUNG through an alias
        ' on AUFTRAG_KOPF.
        Addlv(pArrComboByRef, 538, StrColumn_("328"), GrUni_AuftragQuasator, True) 'Gemarkung
        Addlv(pArrComboByRef, 543, StrColumn_("2282"), GrUni_AuftragAnfrage, False) 'Erledigung Prozent
        ' Order free fields 550 to 579 reuse the keys 548 to 562 and 543 to 547 of the HAB_ZUSATZ
        ' block but read AUFTRAG_KOPF_FREE, which GetFrom joins after id 281; relation ids 565 to
        ' 579 request 550 first.
        Addlv(pArrComboByRef, 550, StrColumn_("548"), GrUni_AuftragFrei, True)  'Freidatum1
        Addlv(pArrComboByRef, 551, StrColumn_("549"), GrUni_AuftragFrei, True)  'Freidatum2
        Addlv(pArrComboByRef, 552, StrColumn_("550"), GrUni_AuftragFrei, True)  'Freidatum3
        Addlv(pArrComboByRef, 553, StrColumn_("551"), GrUni_AuftragFrei, True)  'Freidatum4
        Addlv(pArrComboByRef, 554, StrColumn_("552"), GrUni_AuftragFrei, True)  'Freidatum5
        Addlv(pArrComboByRef, 555, StrColumn_("553"), GrUni_AuftragFrei, True)  'Freitext1
        Addlv(pArrComboByRef, 556, StrColumn_("554"), GrUni_AuftragFrei, True)  'Freitext2
        Addlv(pArrComboByRef, 557, StrColumn_("555"), GrUni_AuftragFrei, True)  'Freitext3
        Addlv(pArrComboByRef, 558, StrColumn_("556"), GrUni_AuftragFrei, True)  'Freitext4
        Addlv(pArrComboByRef, 559, StrColumn_("557"), GrUni_AuftragFrei, True)  'Freitext5
        Addlv(pArrComboByRef, 560, StrColumn_("558"), GrUni_AuftragFrei, True)  'Freinum1
        Addlv(pArrComboByRef, 561, StrColumn_("559"), GrUni_AuftragFrei, True)  'Freinum2
        Addlv(pArrComboByRef, 562, StrColumn_("560"), GrUni_AuftragFrei, True)  'Freinum3
        Addlv(pArrComboByRef, 563, StrColumn_("561"), GrUni_AuftragFrei, True)  'Freinum4
        Addlv(pArrComboByRef, 564, StrColumn_("562"), GrUni_AuftragFrei, True)  'Freinum5
        Addlv(pArrComboByRef, 565, New StringsColumn() {StrColumn_("543"), StrColumn_("1070")}, GrUni_AuftragFrei, True)  'Freitabelle1 Kurz
        Addlv(pArrComboByRef, 566, New StringsColumn() {StrColumn_("543"), StrColumn_("1071")}, GrUni_AuftragFrei, True)  'Freitabelle1 Lang
        Addlv(pArrComboByRef, 567, New StringsColumn() {StrColumn_("543"), StrColumn_("2768")}, GrUni_AuftragFrei, True)  'Freitabelle1 Beschriebung
        Addlv(pArrComboByRef, 568, New StringsColumn() {StrColumn_("544"), StrColumn_("1070")}, GrUni_AuftragFrei, True)  'Freitabelle2 Kurz
        Addlv(pArrComboByRef, 569, New StringsColumn() {StrColumn_("544"), StrColumn_("1071")}, GrUni_AuftragFrei, True)  'Freitabelle2 Lang
        Addlv(pArrComboByRef, 570, New StringsColumn() {StrColumn_("544"), StrColumn_("2768")}, GrUni_AuftragFrei, True)  'Freitabelle2 Beschriebung
        Addlv(pArrComboByRef, 571, New StringsColumn() {StrColumn_("545"), StrColumn_("1070")}, GrUni_AuftragFrei, True)  'Freitabelle3 Kurz
        Addlv(pArrComboByRef, 572, New StringsColumn() {StrColumn_("545"), StrColumn_("1071")}, GrUni_AuftragFrei, True)  'Freitabelle3 Lang
        Addlv(pArrComboByRef, 573, New StringsColumn() {StrColumn_("545"), StrColumn_("2768")}, GrUni_AuftragFrei, True)  'Freitabelle3 Beschriebung
        Addlv(pArrComboByRef, 574, New StringsColumn() {StrColumn_("546"), StrColumn_("1070")}, GrUni_AuftragFrei, True)  'Freitabelle4 Kurz
        Addlv(pArrComboByRef, 575, New StringsColumn() {StrColumn_("546"), StrColumn_("1071")}, GrUni_AuftragFrei, True)  'Freitabelle4 Lang
        Addlv(pArrComboByRef, 576, New StringsColumn() {StrColumn_("546"), StrColumn_("2768")}, GrUni_AuftragFrei, True)  'Freitabelle4 Beschriebung
        Addlv(pArrComboByRef, 577, New StringsColumn() {StrColumn_("547"), StrColumn_("1070")}, GrUni_AuftragFrei, True)  'Freitabelle5 Kurz
        Addlv(pArrComboByRef, 578, New StringsColumn() {StrColumn_("547"), StrColumn_("1071")}, GrUni_AuftragFrei, True)  'Freitabelle5 Lang
        Addlv(pArrComboByRef, 579, New StringsColumn() {StrColumn_("547"), StrColumn_("2768")}, GrUni_AuftragFrei, True)  'Freitabelle5 Beschriebung



        ' Fields from the AlHAB list come next; the list is filled only when it is empty, so later
        ' calls and the lookups in GetColumn and GetFrom reuse it. Each entry's own ColId becomes
        ' the registered id, with the shared GrUni_HabVermarktung group and flag False.
        If AlHAB.Count = 0 Then LoadAlHab()
        For i = 0 To AlHAB.Count - 1
            Addlv(pArrComboByRef, AlHAB(i).ColId, New StringsColumn(AlHAB(i).ColCaption.ToString), GrUni_HabVermarktung, False)
        Next

        ' AlRech is loaded the same lazy way with the arguments False and an empty string, the
        ' same arguments GetColumn and GetFrom use, so all three read one list.
        If AlRech.Count = 0 Then LoadalRech(False, "")
        For i = 0 To AlRech.Count - 1
            ' Entries with an empty caption are not registered, although GetColumn and GetFrom
            ' still resolve their ids when asked.
            If AlRech(i).ColCaption <> "" Then
                Dim Rech As StringsColumn
                Rech = AlRech(i).ColGroup
                ' Each entry keeps its own ColGroup as group, and the flag is True only when that
                ' group's LVCaption begins with (READR; a caption of (READR) Sums gives True,
                ' plain Sums gives False.
                Addlv(pArrComboByRef, AlRech(i).ColId, New StringsColumn(AlRech(i).ColCaption.ToString), AlRech(i).ColGroup, If(Rech.LVCaption.StartsWith("(READR"), True, False))
            End If
        Next

        ' Unlike the other two lists, LoadAlAuftrag runs on every call and takes the type derived
        ' from pNodeTag by TypGen; GetColumn and GetFrom pass pTyp instead, so that value has to
        ' match for the registered ids to resolve there.
        LoadAlAuftrag(TypGen(pNodeTag))
        For i = 0 To AlAuftrag.Count - 1
            Addlv(pArrComboByRef, AlAuftrag(i).ColId, New StringsColumn(AlAuftrag(i).ColCaption), GrUni_AuftragVermarktung, False)
        Next

    End Sub

    ''' <summary>
    ''' Returns the SQL select expression for column id pId and hands back a display format in
    ''' pstrFormatByRef and an aggregate name in pstrAgregateByRef. An id with no Case and below
    ''' every list threshold returns an empty string, as do 66, 224 and 225, which have Cases but
    ''' assign nothing.
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        ' Evaluated on every call before anything else; ids 11 and 15 use it to swap their column
        ' for a literal NULL.
        Dim bl_result As Boolean = AllowAusgangRechData()
        ' All three outputs start empty, so a Case that sets only the column leaves format and
        ' aggregate empty instead of carrying values the caller passed in through the ByRef
        ' arguments.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""
        ' With the demo generator on, Demo_GetColumn answers first; only a non-empty answer is
        ' returned, otherwise the fixed table below decides.
        If useNewGenerator Then
            Dim dl_result = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If dl_result <> "" Then GetColumn = CStr(dl_result) : Exit Function
        End If
        ' Cases fall into blocks: 1 to 65 read BM_KOPF and its free tables, 203 to 284 the HAB and
        ' head rows, 301 to 351 the POLTER rows, 400 to 459 HAB_LOS_KOPF, 470 to 499 HAB_ZUSATZ,
        ' 510 to 579 the order tables and 600 to 634 HAB_KOPF_DEF. Each expression names a table
        ' or alias that GetFrom must join for the same id.
        Select Case pId
            '' Seite 1 Allgemein
            Case 1
                ' Numeric ids use format 0, dates dd.MM.yyyy and free numbers 0.00; these strings
                ' are only returned to the caller and never applied inside this class.
                GetColumn = "BM_KOPF.ID"
                pstrFormatByRef = "0"
            Case 2
                GetColumn = "BM_KOPF.NAME"
            Case 3
                GetColumn = "ACL.KURZ"
            Case 4
                GetColumn = "ACL.LANG"
            Case 5
                GetColumn = "BM_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 6
                GetColumn = "USERS.KURZ"
            Case 7
                GetColumn = "BM_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 8
                GetColumn = "USERS_AND.KURZ"
            Case 9
                GetColumn = "BM_KOPF.DATUM_ABFUHR_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 10
                GetColumn = "BM_KOPF.DATUM_ABFUHR_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 11
                ' Without permission from AllowAusgangRechData the select list still gets a column
                ' at this position, filled with SQL NULL, while GetFrom still adds the ADR_KU join
                ' for id 11.
                GetColumn = If(bl_result, "ADR_KU.KURZBEZEICHNUNG", "NULL")
            Case 12
                GetColumn = "ADR_TRANS.KURZBEZEICHNUNG"
            Case 13
                GetColumn = "ADR_ANSPP_LIEFER.KURZBEZEICHNUNG"
            Case 14
                GetColumn = "ADR_ANSPP.KURZBEZEICHNUNG"
            Case 15
                ' Same rule as id 11: VERTRAG_KOPF.NUMMER only when AllowAusgangRechData returned
                ' True, a literal NULL otherwise.
                GetColumn = If(bl_result, "VERTRAG_KOPF.NUMMER", "NULL")
            Case 16
                GetColumn = "T_LIEFERART.LANG"
            Case 17
                GetColumn = "T_HABART.LANG"
            Case 18
                GetColumn = "BM_KOPF.BEMERKUNG_INTERN"
            Case 19
                GetColumn = "BM_KOPF.BEMERKUNG_EXTERN"
            Case 20
                GetColumn = "BM_KOPF.KAUFNUMMER"
            Case 21
                GetColumn = "BM_KOPF.DATUM_EMAIL_KUNDE"
                ' Ids 21 and 22 are the only fixed cases whose format carries a time part.
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 22
                GetColumn = "BM_KOPF.DATUM_EMAIL_SPEDITEUR"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 23
                GetColumn = "BM_KOPF.DATUM_GESPERRT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 24
                GetColumn = "BM_USERS_GESPERRT.KURZ"
            Case 25
                GetColumn = "BM_KOPF.DATUM_FREIGABE"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 26
                GetColumn = "BM_USERS_FREIGABE.KURZ"
             '' Seite 6 Freifelder
            Case 31
                ' Free fields 31 to 65 read BM_KOPF_FREE or its relation tables, which GetFrom
                ' joins by way of id 30.
                GetColumn = "BM_KOPF_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 32
                GetColumn = "BM_KOPF_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 33
                GetColumn = "BM_KOPF_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 34
                GetColumn = "BM_KOPF_FREE.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 35
                GetColumn = "BM_KOPF_FREE.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 36
                GetColumn = "BM_KOPF_FREE.FREITEXT1"
            Case 37
                GetColumn = "BM_KOPF_FREE.FREITEXT2"
            Case 38
                GetColumn = "BM_KOPF_FREE.FREITEXT3"
            Case 39
                GetColumn = "BM_KOPF_FREE.FREITEXT4"
            Case 40
                GetColumn = "BM_KOPF_FREE.FREITEXT5"
            Case 41
                GetColumn = "BM_KOPF_FREE.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 42
                GetColumn = "BM_KOPF_FREE.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 43
                GetColumn = "BM_KOPF_FREE.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 44
                GetColumn = "BM_KOPF_FREE.FREINUM4"
                pstrFormatByRef = "0.00"
            Case 45
                GetColumn = "BM_KOPF_FREE.FREINUM5"
                pstrFormatByRef = "0.00"
            Case 46
                GetColumn = "BM_KOPF_FREE.FREICHECK1"
            Case 47
                GetColumn = "BM_KOPF_FREE.FREICHECK2"
            Case 48
                GetColumn = "BM_KOPF_FREE.FREICHECK3"
            Case 49
                GetColumn = "BM_KOPF_FREE.FREICHECK4"
            Case 50
                GetColumn = "BM_KOPF_FREE.FREICHECK5"
            Case 51
                ' 51 to 55 read KURZ, 56 to 60 LANG and 61 to 65 BESCHREIBUNG of T_RELTABLE1 to 5;
                ' for example id 58 is T_RELTABLE3.LANG, whose join GetFrom adds for 53, 58 and 63
                ' alike.
                GetColumn = "T_RELTABLE1.KURZ"
            Case 52
                GetColumn = "T_RELTABLE2.KURZ"
            Case 53
                GetColumn = "T_RELTABLE3.KURZ"
            Case 54
                GetColumn = "T_RELTABLE4.KURZ"
            Case 55
                GetColumn = "T_RELTABLE5.KURZ"
            Case 56
                GetColumn = "T_RELTABLE1.LANG"
            Case 57
                GetColumn = "T_RELTABLE2.LANG"
            Case 58
                GetColumn = "T_RELTABLE3.LANG"
            Case 59
                GetColumn = "T_RELTABLE4.LANG"
            Case 60
                GetColumn = "T_RELTABLE5.LANG"
            Case 61
                GetColumn = "T_RELTABLE1.BESCHREIBUNG"
            Case 62
                GetColumn = "T_RELTABLE2.BESCHREIBUNG"
            Case 63
                GetColumn = "T_RELTABLE3.BESCHREIBUNG"
            Case 64
                GetColumn = "T_RELTABLE4.BESCHREIBUNG"
            Case 65
                GetColumn = "T_RELTABLE5.BESCHREIBUNG"

                '' -- Halteseiten ----------------------------------------------------------------
                '' Kopf
            Case 203
                ' Head columns use the alias HAB_KOPF_ACL, so the BM_KOPF-level ACL join of ids 3
                ' and 4 and this one can live in the same query without a name clash.
                GetColumn = "HAB_KOPF_ACL.LANG"

            Case 205
                GetColumn = "HAB_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 206
                GetColumn = "HAB_KOPF_DEF.DATUM_FREIGABE"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 207
                GetColumn = "HAB_KOPF_DEF.DATUM_GESPERRT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 209
                GetColumn = "T_HABART_HAB.LANG"
            Case 210
                GetColumn = "HAB_KOPF.NAME"
            Case 211
                GetColumn = "HAB_KOPF.DATUM_DU"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 212
                GetColumn = "HAB_KOPF.DATUM_HAB"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 213
                ' T_FWJ provides LANG for 213 and KURZ for 235 through one join on
                ' HAB_KOPF.ID_T_FWJ.
                GetColumn = "T_FWJ.LANG"
            Case 214
                GetColumn = "HAB_KOPF_DEF_ADR.KURZBEZEICHNUNG"
            Case 215
                GetColumn = "T_ZUGANGSART.LANG"
            Case 216
                GetColumn = "T_LIEFERART_VK.LANG"
            Case 217
                GetColumn = "T_LIEFERART_EK.LANG"
            Case 218
                GetColumn = "T_EINSCHLAGSART.LANG"
            Case 219
                GetColumn = "T_RUECKEART.LANG"
            Case 220
                GetColumn = "T_ABFUHR.LANG"
            Case 221
                GetColumn = "HAB_KOPF_DEF.LAGERORT"
            Case 222
                GetColumn = "T_PROJEKT.LANG"
            Case 223
                GetColumn = "T_OBJEKT.LANG"
            Case 226
                ' COUNT_ID comes from the grouped derived table GetFrom joins for 226; a head
                ' without HAB_LOS_KOPF rows gives NULL here, shown with format 0.
                GetColumn = "HAB_LOS_KOPF_CNT.COUNT_ID"
                pstrFormatByRef = "0"
            Case 227
                ' The GUID is converted to NVARCHAR(50) inside the SQL, so the column reaches the
                ' caller as text.
                GetColumn = "CONVERT(NVARCHAR(50),HAB_KOPF.GUID)"
            Case 228
                GetColumn = "HAB_KOPF.BEMERKUNG_INTERN"
            Case 229
                GetColumn = "HAB_KOPF_USERS.KURZ"
            Case 230
                GetColumn = "HAB_KOPF_USERS_AND.KURZ"
            Case 231
                GetColumn = "HAB_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 232
                GetColumn = "USERS_FREIG.KURZ"
            Case 233
                GetColumn = "USERS_GESP.KURZ"
            Case 234
                GetColumn = "HAB_KOPF_DEF.BEMERKUNG"
            Case 235
                GetColumn = "T_FWJ.KURZ"
            Case 236
                GetColumn = "T_ZUGANGSART.KURZ"
            Case 237
                GetColumn = "T_EINSCHLAGSART.KURZ"
            Case 238
                GetColumn = "T_ABFUHR.KURZ"

                '' Daten
            Case 240
                GetColumn = "HAB.NUMMER"
                pstrFormatByRef = "0"
            Case 245
                GetColumn = "USERS_HAB.KURZ"
            Case 246
                GetColumn = "USERS_AND_HAB.KURZ"
            Case 247
                GetColumn = "HAB.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 248
                GetColumn = "HAB.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 249
                GetColumn = "HAB_LOS_KOPF.LOSNR"
            Case 250
                GetColumn = "T_ERFASSUNGSART.KURZ"
            Case 251
                GetColumn = "T_ERFASSUNGSART.LANG"
            Case 252
                GetColumn = "T_KLST.KURZ"
            Case 253
                GetColumn = "T_KLST.LANG"
            Case 254
                GetColumn = "T_FARBE.KURZ"
            Case 255
                GetColumn = "T_FARBE.LANG"
            Case 256
                GetColumn = "POLTER.NUMMER"
            Case 257
                GetColumn = "T_HOLZART.KURZ"
            Case 258
                GetColumn = "T_HOLZART.LANG"
            Case 259
                GetColumn = "T_HOLZSORTE.KURZ"
            Case 260
                GetColumn = "T_GKL.KURZ"
            Case 261
                GetColumn = "T_GKL.LANG"
            Case 262
                GetColumn = "T_STKL.KURZ"
            Case 263
                GetColumn = "T_STKL.LANG"
            Case 264
                GetColumn = "HAB.LAENGE"
                ' The decimal places come from the LAENGE_DEC app setting: with 2 the format
                ' becomes 0. followed by two zeros, giving 0.00; with 0 it is just 0.; a negative
                ' setting makes StrDup throw ArgumentException.
                pstrFormatByRef = "0." & StrDup(LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
            Case 265
                GetColumn = "HAB.DM"
                pstrFormatByRef = "0"
            Case 266
                GetColumn = "HAB.STK"
                ' STK, MENGE and KUBATUR carry SUM so that grouped lists can total them; they are
                ' the only fixed ids with an aggregate.
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0"
            Case 267
                GetColumn = "HAB.MENGE"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.000"
            Case 268
                GetColumn = "HAB_T_ME.KURZ"
            Case 269
                GetColumn = "HAB_T_ME.LANG"
            Case 270
                ' UFAKT uses three decimals like MENGE and KUBATUR but carries no aggregate, so it
                ' is not summed.
                GetColumn = "HAB.UFAKT"
                pstrFormatByRef = "0.000"
            Case 271
                GetColumn = "HAB.KUBATUR"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.000"
            Case 272
                GetColumn = "T_RINDENKENNZ.KURZ"
            Case 273
                GetColumn = "T_RINDENKENNZ.LANG"
            Case 274
                GetColumn = "HAB.RINDE_WERT"
                pstrFormatByRef = "0.00"
            Case 275
                GetColumn = "HAB.RINDE_PROZENT"
            Case 276
                GetColumn = "KAUFNR.NR_WERK"
            Case 277
                GetColumn = "KAUFNR.NR_INTERN"
            Case 278
                GetColumn = "HAB.BEMERKUNG"
            Case 279
                GetColumn = "T_OBJEKT.KURZ"
            Case 280
                GetColumn = "T_OBJEKT.BEMERKUNG"

            Case 281
                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 282
                GetColumn = "AUFTRAG_KOPF.NAME"
            Case 283
                GetColumn = "T_PROJEKT.KURZ"
            Case 284 'Holzart + Lang + lnh
                ' Builds a CASE over T_HOLZART.IST_LNH: a flag of 1 yields the text stored under
                ' key 1294, anything else, including NULL through ISNULL(...,0), yields the text
                ' under 1295. ColString was filled once at type initialisation, so both texts stay
                ' fixed for the life of the process.
                GetColumn = "(CASE WHEN ISNULL(T_HOLZART.IST_LNH,0) = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"

            '' -- Polterseiten ---------------------------------------------------------------- 
            Case 301
                GetColumn = "POLTER_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 302
                GetColumn = "POLTER_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 303
                GetColumn = "POLTER_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 304
                GetColumn = "POLTER_FREE.FREITEXT1"
            Case 305
                GetColumn = "POLTER_FREE.FREITEXT2"
            Case 306
                GetColumn = "POLTER_FREE.FREITEXT3"
            Case 307
                GetColumn = "POLTER_FREE.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 308
                GetColumn = "POLTER_FREE.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 309
                GetColumn = "POLTER_FREE.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 310
                GetColumn = "POLTER_FREE.FREICHECK1"
            Case 311
                GetColumn = "POLTER_FREE.FREICHECK2"
            Case 312
                GetColumn = "POLTER_FREE.FREICHECK3"
            Case 313
                GetColumn = "T_RELTABLE1_POL.KURZ"
            Case 314
                GetColumn = "T_RELTABLE1_POL.LANG"
            Case 315
                GetColumn = "T_RELTABLE1_POL.BESCHREIBUNG"
            Case 316
                GetColumn = "T_RELTABLE2_POL.KURZ"
            Case 317
                GetColumn = "T_RELTABLE2_POL.LANG"
            Case 318
                GetColumn = "T_RELTABLE2_POL.BESCHREIBUNG"
            Case 319
                GetColumn = "T_RELTABLE3_POL.KURZ"
            Case 320
                GetColumn = "T_RELTABLE3_POL.LANG"
            Case 321
                GetColumn = "T_RELTABLE3_POL.BESCHREIBUNG"

            Case 330
                GetColumn = "POLTER.NUMMER"
            Case 331
                ' Coordinates come from database functions over the GEO column: the Y function
                ' serves 331 and the X function 332, and the DMS variants for 333 and 334 get no
                ' format string.
                GetColumn = "dbo.GetCoordinate_Y(GEO_POS_POLTER.GEO)"
                pstrFormatByRef = "0f"
            Case 332
                GetColumn = "dbo.GetCoordinate_X(GEO_POS_POLTER.GEO)"
                pstrFormatByRef = "0f"
            Case 333
                GetColumn = "dbo.GetCoordinate_Y_DMS(GEO_POS_POLTER.GEO)"
            Case 334
                GetColumn = "dbo.GetCoordinate_X_DMS(GEO_POS_POLTER.GEO)"
            Case 335
                GetColumn = "T_ABFUHRSTATUS.KURZ"
            Case 336
                GetColumn = "T_ABFUHRSTATUS.LANG"
            Case 337
                GetColumn = "POLTER.BEMERKUNG"
            Case 338
                GetColumn = "POLTER.DATUM_POLTER"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 339
                GetColumn = "POLTER.LAGERPLATZ"
            Case 340
                GetColumn = "POLTER.IST_HOLZSCHUTZ"
            Case 341
                GetColumn = "T_WEGEZUSTAND.KURZ"
            Case 342
                GetColumn = "T_WEGEZUSTAND.LANG"
            Case 343
                GetColumn = "USERS_POLTER.KURZ"
            Case 344
                GetColumn = "USERS_AND_POLTER.KURZ"
            Case 345
                GetColumn = "POLTER.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 346
                GetColumn = "POLTER.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 347
                GetColumn = "T_GEMEINDE.NUMMER"
            Case 348
                GetColumn = "T_GEMEINDE.LANG"
            Case 349
                GetColumn = "T_GEMEINDE.KURZ"
            Case 350
                GetColumn = "T_GEMEINDE_BUNDESLAND.KURZ"
            Case 351
                GetColumn = "T_GEMEINDE_BUNDESLAND.LANG"
                '' -- Losdetail -------------------------------------------------
            Case 400
                ' Id 400 returns the same LOSNR as 249, and GetFrom gives both the same
                ' HAB_LOS_KOPF join.
                GetColumn = "HAB_LOS_KOPF.LOSNR"
            Case 401
                GetColumn = "ADR_WB_LOS.NUMMER"
            Case 402
                GetColumn = "ADR_WB_LOS.KURZBEZEICHNUNG"
            Case 403
                GetColumn = "HAB_LOS_KOPF.BEMERKUNG"
            Case 404
                GetColumn = "HAB_LOS_KOPF.LAGERORT"
            Case 405
                GetColumn = "HAB_LOS_KOPF.ABFRACHTUNGS_ORT"
            Case 406
                GetColumn = "T_ZUGANGSART_LOS.KURZ"
            Case 407
                GetColumn = "T_ZUGANGSART_LOS.LANG"
            Case 408
                GetColumn = "T_LIEFERART_VK_LOS.KURZ"
            Case 409
                GetColumn = "T_LIEFERART_VK_LOS.LANG"
            Case 410
                GetColumn = "T_LIEFERART_EK_LOS.KURZ"
            Case 411
                GetColumn = "T_LIEFERART_EK_LOS.LANG"
            Case 412
                GetColumn = "T_EINSCHLAGSART_LOS.KURZ"
            Case 413
                GetColumn = "T_EINSCHLAGSART_LOS.LANG"
            Case 414
                GetColumn = "T_RUECKEART_LOS.KURZ"
            Case 415
                GetColumn = "T_RUECKEART_LOS.LANG"
            Case 416
                GetColumn = "T_ABFUHR_LOS.KURZ"
            Case 417
                GetColumn = "T_ABFUHR_LOS.LANG"
            Case 418
                GetColumn = "T_PROJEKT_LOS.KURZ"
            Case 419
                GetColumn = "T_PROJEKT_LOS.LANG"
            Case 420
                GetColumn = "T_OBJEKT_LOS.KURZ"
            Case 421
                GetColumn = "T_OBJEKT_LOS.LANG"
            Case 422
                GetColumn = "USERS_LOS.KURZ"
            Case 423
                GetColumn = "USERS_AND_LOS.KURZ"
            Case 424
                GetColumn = "HAB_LOS_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 425
                GetColumn = "HAB_LOS_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 426
                GetColumn = "HAB_LOS_KOPF.DATUM_LOS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 430
                GetColumn = "HAB_LOS_KOPF.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 431
                GetColumn = "HAB_LOS_KOPF.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 432
                GetColumn = "HAB_LOS_KOPF.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 433
                GetColumn = "HAB_LOS_KOPF.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 434
                GetColumn = "HAB_LOS_KOPF.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 435
                GetColumn = "HAB_LOS_KOPF.FREITEXT1"
            Case 436
                GetColumn = "HAB_LOS_KOPF.FREITEXT2"
            Case 437
                GetColumn = "HAB_LOS_KOPF.FREITEXT3"
            Case 438
                GetColumn = "HAB_LOS_KOPF.FREITEXT4"
            Case 439
                GetColumn = "HAB_LOS_KOPF.FREITEXT5"
            Case 440
                GetColumn = "HAB_LOS_KOPF.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 441
                GetColumn = "HAB_LOS_KOPF.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 442
                GetColumn = "HAB_LOS_KOPF.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 443
                GetColumn = "HAB_LOS_KOPF.FREINUM4"
                pstrFormatByRef = "0.00"
            Case 444
                GetColumn = "HAB_LOS_KOPF.FREINUM5"
                pstrFormatByRef = "0.00"
            Case 445
                GetColumn = "T_RELTABLE1_LOS.KURZ"
            Case 446
                GetColumn = "T_RELTABLE1_LOS.LANG"
            Case 447
                GetColumn = "T_RELTABLE1_LOS.BESCHREIBUNG"
            Case 448
                GetColumn = "T_RELTABLE2_LOS.KURZ"
            Case 449
                GetColumn = "T_RELTABLE2_LOS.LANG"
            Case 450
                GetColumn = "T_RELTABLE2_LOS.BESCHREIBUNG"
            Case 451
                GetColumn = "T_RELTABLE3_LOS.KURZ"
            Case 452
                GetColumn = "T_RELTABLE3_LOS.LANG"
            Case 453
                GetColumn = "T_RELTABLE3_LOS.BESCHREIBUNG"
            Case 454
                GetColumn = "T_RELTABLE4_LOS.KURZ"
            Case 455
                GetColumn = "T_RELTABLE4_LOS.LANG"
            Case 456
                GetColumn = "T_RELTABLE4_LOS.BESCHREIBUNG"
            Case 457
                GetColumn = "T_RELTABLE5_LOS.KURZ"
            Case 458
                GetColumn = "T_RELTABLE5_LOS.LANG"
            Case 459
                GetColumn = "T_RELTABLE5_LOS.BESCHREIBUNG"
            Case 470
                GetColumn = "HAB_ZUSATZ.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 471
                GetColumn = "HAB_ZUSATZ.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 472
                GetColumn = "HAB_ZUSATZ.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 473
                GetColumn = "HAB_ZUSATZ.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 474
                GetColumn = "HAB_ZUSATZ.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 475
                GetColumn = "HAB_ZUSATZ.FREITEXT1"
            Case 476
                GetColumn = "HAB_ZUSATZ.FREITEXT2"
            Case 477
                GetColumn = "HAB_ZUSATZ.FREITEXT3"
            Case 478
                GetColumn = "HAB_ZUSATZ.FREITEXT4"
            Case 479
                GetColumn = "HAB_ZUSATZ.FREITEXT5"
            Case 480
                GetColumn = "HAB_ZUSATZ.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 481
                GetColumn = "HAB_ZUSATZ.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 482
                GetColumn = "HAB_ZUSATZ.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 483
                ' Id 483 returns FREINUM5 while FREINUM4 is id 499 further down; the ids follow
                ' the captions registered in ComboTypArr rather than column order.
                GetColumn = "HAB_ZUSATZ.FREINUM5"
                pstrFormatByRef = "0.00"
            Case 484
                GetColumn = "T_RELTABLE1_HAB.KURZ"
            Case 485
                GetColumn = "T_RELTABLE1_HAB.LANG"
            Case 486
                GetColumn = "T_RELTABLE1_HAB.BESCHREIBUNG"
            Case 487
                GetColumn = "T_RELTABLE2_HAB.KURZ"
            Case 488
                GetColumn = "T_RELTABLE2_HAB.LANG"
            Case 489
                GetColumn = "T_RELTABLE2_HAB.BESCHREIBUNG"
            Case 490
                GetColumn = "T_RELTABLE3_HAB.KURZ"
            Case 491
                GetColumn = "T_RELTABLE3_HAB.LANG"
            Case 492
                GetColumn = "T_RELTABLE3_HAB.BESCHREIBUNG"
            Case 493
                GetColumn = "T_RELTABLE4_HAB.KURZ"
            Case 494
                GetColumn = "T_RELTABLE4_HAB.LANG"
            Case 495
                GetColumn = "T_RELTABLE4_HAB.BESCHREIBUNG"
            Case 496
                GetColumn = "T_RELTABLE5_HAB.KURZ"
            Case 497
                GetColumn = "T_RELTABLE5_HAB.LANG"
            Case 498
                GetColumn = "T_RELTABLE5_HAB.BESCHREIBUNG"
            Case 499
                GetColumn = "HAB_ZUSATZ.FREINUM4"
                pstrFormatByRef = "0.00"

                '' Auftragsdaten
            Case 510
                ' Ids 510 and 511 return the same AUFTRAG_KOPF columns as 281 and 282, and GetFrom
                ' gives them the same join.
                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 511
                GetColumn = "AUFTRAG_KOPF.NAME"
            Case 512
                GetColumn = "AUFTRAG_KOPF.BESCHREIBUNG"
            Case 513
                GetColumn = "AUFTRAG_KOPF.INTERTN_NOTIZ"
            Case 514
                GetColumn = "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 515
                GetColumn = "AUFTRAG_KOPF.DATUM_1_KONTAKT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 516
                GetColumn = "AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 517
                GetColumn = "AUFTRAG_KOPF.AUFTRAGSORT"
            Case 518
                GetColumn = "AUFTRAG_KOPF.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 519
                GetColumn = "AUFTRAG_KOPF.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 520
                ' Each address role uses its own ADR alias, so several address roles of one order
                ' can be selected side by side without their joins clashing.
                GetColumn = "ADR_AUFTRAGGEBER.NUMMER"
            Case 521
                GetColumn = "ADR_AUFTRAGGEBER.KURZBEZEICHNUNG"
            Case 522
                GetColumn = "ADR_ANSP_AUFTRAG.NUMMER"
            Case 523
                GetColumn = "ADR_ANSP_AUFTRAG.KURZBEZEICHNUNG"
            Case 524
                GetColumn = "ADR_RECH_AUFTRAG.NUMMER"
            Case 525
                GetColumn = "ADR_RECH_AUFTRAG.KURZBEZEICHNUNG"
            Case 526
                GetColumn = "ADR_ZUSTAND_AUFTRAG.NUMMER"
            Case 527
                GetColumn = "ADR_ZUSTAND_AUFTRAG.KURZBEZEICHNUNG"
            Case 528
                GetColumn = "MASCHINENBUCH_AUFTRAG.NUMMER"
            Case 529
                GetColumn = "MASCHINENBUCH_AUFTRAG.NAME"
            Case 530
                GetColumn = "T_NA_AUFTRAG.KURZ"
            Case 531
                GetColumn = "T_NA_AUFTRAG.LANG"
            Case 532
                GetColumn = "T_KALAMITAET_AUFTRAG.KURZ"
            Case 533
                GetColumn = "T_KALAMITAET_AUFTRAG.LANG"
            Case 534
                GetColumn = "T_AUFTRAG_STATUS_AUFTRAG.KURZ"
            Case 535
                GetColumn = "T_AUFTRAG_STATUS_AUFTRAG.LANG"
            Case 536
                GetColumn = "T_AUFTRAG_PRIORITAT_AUFTRAG.KURZ"
            Case 537
                GetColumn = "T_AUFTRAG_PRIORITAT_AUFTRAG.LANG"
            Case 538
                GetColumn = "T_GEMARKUNG_AUFTRAG.GEMARKUNG"
            Case 543
                GetColumn = "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT"
                pstrFormatByRef = "0"
            Case 550
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 551
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 552
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 553
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 554
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 555
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT1"
            Case 556
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT2"
            Case 557
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT3"
            Case 558
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT4"
            Case 559
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT5"
            Case 560
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 561
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 562
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 563
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM4"
                pstrFormatByRef = "0.00"
            Case 564
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM5"
                pstrFormatByRef = "0.00"
            Case 565
                GetColumn = "T_RELTABLE1_AUFTRAG.KURZ"
            Case 566
                GetColumn = "T_RELTABLE1_AUFTRAG.LANG"
            Case 567
                GetColumn = "T_RELTABLE1_AUFTRAG.BESCHREIBUNG"
            Case 568
                GetColumn = "T_RELTABLE2_AUFTRAG.KURZ"
            Case 569
                GetColumn = "T_RELTABLE2_AUFTRAG.LANG"
            Case 570
                GetColumn = "T_RELTABLE2_AUFTRAG.BESCHREIBUNG"
            Case 571
                GetColumn = "T_RELTABLE3_AUFTRAG.KURZ"
            Case 572
                GetColumn = "T_RELTABLE3_AUFTRAG.LANG"
            Case 573
                GetColumn = "T_RELTABLE3_AUFTRAG.BESCHREIBUNG"
            Case 574
                GetColumn = "T_RELTABLE4_AUFTRAG.KURZ"
            Case 575
                GetColumn = "T_RELTABLE4_AUFTRAG.LANG"
            Case 576
                GetColumn = "T_RELTABLE4_AUFTRAG.BESCHREIBUNG"
            Case 577
                GetColumn = "T_RELTABLE5_AUFTRAG.KURZ"
            Case 578
                GetColumn = "T_RELTABLE5_AUFTRAG.LANG"
            Case 579
                GetColumn = "T_RELTABLE5_AUFTRAG.BESCHREIBUNG"
            Case 600
                ' Ids 600 to 634 are the HAB_KOPF_DEF free fields; for 600 to 619 GetFrom only
                ' requests id 202, since these are plain columns of that table.
                GetColumn = "HAB_KOPF_DEF.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 601
                GetColumn = "HAB_KOPF_DEF.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 602
                GetColumn = "HAB_KOPF_DEF.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 603
                GetColumn = "HAB_KOPF_DEF.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 604
                GetColumn = "HAB_KOPF_DEF.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 605
                GetColumn = "HAB_KOPF_DEF.FREITEXT1"
            Case 606
                GetColumn = "HAB_KOPF_DEF.FREITEXT2"
            Case 607
                GetColumn = "HAB_KOPF_DEF.FREITEXT3"
            Case 608
                GetColumn = "HAB_KOPF_DEF.FREITEXT4"
            Case 609
                GetColumn = "HAB_KOPF_DEF.FREITEXT5"
            Case 610
                GetColumn = "HAB_KOPF_DEF.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 611
                GetColumn = "HAB_KOPF_DEF.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 612
                GetColumn = "HAB_KOPF_DEF.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 613
                GetColumn = "HAB_KOPF_DEF.FREINUM4"
                pstrFormatByRef = "0.00"
            Case 614
                GetColumn = "HAB_KOPF_DEF.FREINUM5"
                pstrFormatByRef = "0.00"
            Case 615
                GetColumn = "HAB_KOPF_DEF.FREIBIT1"
            Case 616
                GetColumn = "HAB_KOPF_DEF.FREIBIT2"
            Case 617
                GetColumn = "HAB_KOPF_DEF.FREIBIT3"
            Case 618
                GetColumn = "HAB_KOPF_DEF.FREIBIT4"
            Case 619
                GetColumn = "HAB_KOPF_DEF.FREIBIT5"

                '------------------------------------------------------------------------- Freifelder
            Case 620
                GetColumn = "T_RELTABLE1_HAB_KOPF.KURZ"
            Case 621
                GetColumn = "T_RELTABLE1_HAB_KOPF.LANG"
            Case 622
                GetColumn = "T_RELTABLE1_HAB_KOPF.BESCHREIBUNG"
            Case 623
                GetColumn = "T_RELTABLE2_HAB_KOPF.KURZ"
            Case 624
                GetColumn = "T_RELTABLE2_HAB_KOPF.LANG"
            Case 625
                GetColumn = "T_RELTABLE2_HAB_KOPF.BESCHREIBUNG"
            Case 626
                GetColumn = "T_RELTABLE3_HAB_KOPF.KURZ"
            Case 627
                GetColumn = "T_RELTABLE3_HAB_KOPF.LANG"
            Case 628
                GetColumn = "T_RELTABLE3_HAB_KOPF.BESCHREIBUNG"
            Case 629
                GetColumn = "T_RELTABLE4_HAB_KOPF.KURZ"
            Case 630
                GetColumn = "T_RELTABLE4_HAB_KOPF.LANG"
            Case 631
                GetColumn = "T_RELTABLE4_HAB_KOPF.BESCHREIBUNG"
            Case 632
                GetColumn = "T_RELTABLE5_HAB_KOPF.KURZ"
            Case 633
                GetColumn = "T_RELTABLE5_HAB_KOPF.LANG"
            Case 634
                GetColumn = "T_RELTABLE5_HAB_KOPF.BESCHREIBUNG"
                '-------------------------------------- comments
            Case 66

            ' Ids 66, 224 and 225 match a Case with no statement, so they end with an empty
            ' expression and never reach the list lookups in Case Else.
            Case 224

            Case 225

            ' Ids without a fixed Case are looked up in the run-time lists. The thresholds are
            ' tested from alRech_ColumnID down to alHAB_ColumnID, so an id at or above several of
            ' them is resolved only from the first list whose threshold it reaches; below
            ' alHAB_ColumnID the result stays empty.
            Case Else
                '-------------------------------------- starts with
                If pId >= alRech_ColumnID Then
                    ' The list is loaded only when empty; the loop does not stop at a match, so if
                    ' two entries share an id the last one sets the column, aggregate and format.
                    If AlRech.Count = 0 Then LoadalRech(False, "")
                    For l = 0 To AlRech.Count - 1
                        If AlRech(l).ColId = pId Then
                            GetColumn = AlRech(l).ColField
                            pstrAgregateByRef = AlRech(l).ColAgregateTyp
                            pstrFormatByRef = AlRech(l).ColFormat
                        End If
                    Next
                ElseIf pId >= alAuftrag_ColumnID Then
                    ' LoadAlAuftrag runs on each lookup with pTyp; entries from this list never
                    ' carry an aggregate, so pstrAgregateByRef is set empty on a match.
                    LoadAlAuftrag(pTyp)
                    For l = 0 To AlAuftrag.Count - 1
                        If AlAuftrag(l).ColId = pId Then
                            GetColumn = AlAuftrag(l).ColField
                            pstrAgregateByRef = ""
                            pstrFormatByRef = AlAuftrag(l).ColFormat
                        End If
                    Next
                ElseIf pId >= alHAB_ColumnID Then
                    ' AlHAB is loaded lazily like AlRech; a match takes column and format but no
                    ' aggregate, and as above a later entry with the same id overrides an earlier
                    ' one.
                    If AlHAB.Count = 0 Then LoadAlHab()
                    For l = 0 To AlHAB.Count - 1
                        If AlHAB(l).ColId = pId Then
                            GetColumn = AlHAB(l).ColField
                            pstrAgregateByRef = ""
                            pstrFormatByRef = AlHAB(l).ColFormat
                        End If
                    Next
                End If
        End Select
    End Function

    ''' <summary>
    ''' Returns the FROM text for column id pId: the text passed in pStrFrom, extended by the join
    ''' that id requires, with BM_KOPF reported as base table through pBasicTableByRef. Dependent
    ''' ids first request their prerequisite id through the three-argument GetFrom overload, feeding
    ''' the returned text back into pStrFrom, and only then add their own join, so each join comes
    ''' after the tables it refers to.
    ''' </summary>
    Public Overloads Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim bl_result As Boolean
        ' Holds the one join this id adds; it stays empty for ids whose columns live on BM_KOPF or
        ' on a table a prerequisite request already joins.
        Dim AddJoinTable As String = ""

        ' Set before the demo call, so callers learn the base table even when Demo_GetFrom
        ' supplies the answer.
        pBasicTableByRef = "BM_KOPF"

        If useNewGenerator Then
            Dim strFrom = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            ' A non-empty demo answer is returned as it is; an empty one falls through to the
            ' fixed cases below.
            If strFrom <> "" Then Return strFrom
        End If
        Select Case pId
            '' Seite 2 Kopfdaten
            Case 3, 4
                ' ACL joins straight onto BM_KOPF, so ids 3 and 4 need no prerequisite; every join
                ' text here starts with a space so that concatenated joins stay separated.
                AddJoinTable = " LEFT JOIN ACL ON ACL.ID = BM_KOPF.ID_ACL "

            ' USERS is joined twice on BM_KOPF, under USERS and USERS_AND, so the two user columns
            ' of ids 6 and 8 can be selected together.
            Case 6
                AddJoinTable = " LEFT JOIN USERS ON USERS.ID = BM_KOPF.ID_USERS"
            Case 8
                AddJoinTable = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = BM_KOPF.ID_USERS_ANDERUNG"
            Case 11 ' Auftraggeber
                ' Ids 11 to 14 all join ADR, each under its own alias tied to a different BM_KOPF
                ' key; id 11 is joined even when GetColumn selects NULL for it.
                AddJoinTable = " LEFT JOIN ADR ADR_KU ON ADR_KU.ID = BM_KOPF.ID_ADR_KU"
            Case 12 ' Transport
                AddJoinTable = " LEFT JOIN ADR ADR_TRANS ON ADR_TRANS.ID = BM_KOPF.ID_ADR_TRANS"
            Case 13 ' Lieferanschrift
                AddJoinTable = " LEFT JOIN ADR ADR_ANSPP_LIEFER ON ADR_ANSPP_LIEFER.ID = BM_KOPF.ID_ADR_ANSPP_LIEFER"
            Case 14 ' Kostensteller
                AddJoinTable = " LEFT JOIN ADR ADR_ANSPP ON ADR_ANSPP.ID = BM_KOPF.ID_ADR_ANSPP"
            Case 15 ' Verträge
                AddJoinTable = " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF"
            Case 16 ' Liefer
                AddJoinTable = " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART"
            Case 17 ' Habart
                AddJoinTable = " LEFT JOIN T_HABART ON T_HABART.ID = BM_KOPF.ID_T_HABART"

            Case 24
                ' Ids 24 and 26 use the BM_USERS_ prefix for their aliases, distinct from the
                ' USERS_FREIG and USERS_GESP aliases of ids 232 and 233 on HAB_KOPF_DEF.
                AddJoinTable = " LEFT JOIN USERS BM_USERS_GESPERRT ON BM_USERS_GESPERRT.ID = BM_KOPF.ID_USERS_GESPERRT"
            Case 26
                AddJoinTable = " LEFT JOIN USERS BM_USERS_FREIGABE ON BM_USERS_FREIGABE.ID = BM_KOPF.ID_USERS_FREIGABE"
                '' Seite Freifelder
            Case 30 To 50
                ' Header rows without a BM_KOPF_FREE row stay in the result and show NULL.
                ' Ids 51 to 65 request id 30 first, so their T_RELTABLE joins always
                ' follow this one.
                AddJoinTable = " LEFT JOIN BM_KOPF_FREE ON BM_KOPF_FREE.ID_BM_KOPF = BM_KOPF.ID"
            Case 51, 56, 61
                ' One join per relation table serves three ids: 51, 56 and 61 select KURZ, LANG
                ' and BESCHREIBUNG of the same T_RELTABLE1 alias, and the final InStr check keeps
                ' a query with all three at a single join.
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = BM_KOPF_FREE.ID_T_RELTABLE1 "
            Case 52, 57, 62
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = BM_KOPF_FREE.ID_T_RELTABLE2 "
            Case 53, 58, 63
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = BM_KOPF_FREE.ID_T_RELTABLE3 "
            Case 54, 59, 64
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = BM_KOPF_FREE.ID_T_RELTABLE4 "
            Case 55, 60, 65
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = BM_KOPF_FREE.ID_T_RELTABLE5 "
            Case 66
                AddJoinTable = " LEFT JOIN BM_EUDR_KOPF  ON BM_EUDR_KOPF.ID_BM_KOPF = BM_KOPF.ID "
            Case 200
                ' Id 200 is the root of every HAB-side chain: it joins BM_HAB on BM_KOPF and is
                ' requested, directly or through 239, by every id from 201 up that the cases below
                ' handle.
                AddJoinTable = " LEFT JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID"
                '' Seite 9 Haltekopf
            Case 202
                ' HAB_KOPF_DEF is reached through HAB_KOPF, so 202 requests 201, which requests
                ' 239 and through it 200. For id 214 the requests run 214, 202, 201, 239, 200,
                ' each step adding its join after the one it requested, giving BM_HAB, HAB,
                ' HAB_KOPF, HAB_KOPF_DEF and finally the HAB_KOPF_DEF_ADR alias.
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                AddJoinTable = " LEFT JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID"
            ' These ids read columns of HAB itself; 239 also serves as the anchor other HAB-side
            ' ids request, so all of them build on this one HAB join from BM_HAB.ID_HAB.
            Case 239, 240, 247, 248, 264, 265, 266, 267, 270, 271, 274, 275, 278
                pStrFrom = GetFrom(pTyp, 200, pStrFrom)
                AddJoinTable = " LEFT JOIN HAB ON HAB.ID = BM_HAB.ID_HAB"
            Case 201, 205, 210, 211, 212, 227, 228, 231 '' Daten Kopf
                ' HAB_KOPF is joined from HAB.ID_HAB_KOPF, so the head of every BM_HAB row is
                ' reached through its HAB row, never directly from BM_KOPF.
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF "
            Case 203
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                AddJoinTable = " LEFT JOIN ACL HAB_KOPF_ACL ON HAB_KOPF_ACL.ID = HAB_KOPF.ID_ACL"

            ' These ids read plain columns of HAB_KOPF_DEF, which the request for 202 already
            ' joins, so AddJoinTable stays empty and only the prerequisite chain is returned.
            Case 206, 207, 221, 234, 600 To 619
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)

            Case 209
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                ' Id 209 hangs its T_HABART alias on HAB, and the alias T_HABART_HAB keeps it
                ' apart from the BM_KOPF-level T_HABART join of id 17.
                AddJoinTable = " LEFT JOIN T_HABART  T_HABART_HAB ON T_HABART_HAB.ID = HAB.ID_T_HABART"

            Case 213, 235
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                AddJoinTable = " LEFT JOIN T_FWJ ON T_FWJ.ID = HAB_KOPF.ID_T_FWJ"
            Case 214


                ' The ADR alias for 214 reads HAB_KOPF_DEF.ID_ADR_WB; id 401 joins ADR again under
                ' ADR_WB_LOS from HAB_LOS_KOPF.ID_ADR_WB, so the two levels stay distinct in one
                ' query.
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN ADR HAB_KOPF_DEF_ADR ON  HAB_KOPF_DEF_ADR.ID = HAB_KOPF_DEF.ID_ADR_WB"
            Case 215, 236
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                ' Ids 215 and 236 share this join, one selecting LANG and the other KURZ; 218 with
                ' 237 and 220 with 238 pair up the same way.
                AddJoinTable = " LEFT JOIN T_ZUGANGSART ON T_ZUGANGSART.ID = HAB_KOPF_DEF.ID_T_ZUGANGSART"
            Case 216
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_VK"
            Case 217
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_EK"
            Case 218, 237
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_KOPF_DEF.ID_T_EINSCHLAGSART"
            Case 219
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_KOPF_DEF.ID_T_RUECKEART"
            Case 220, 238
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_KOPF_DEF.ID_T_ABFUHR"
            Case 222, 283
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                ' T_PROJEKT and T_OBJEKT hang off HAB_KOPF_DEF here; the ids 418 to 421 use
                ' separate _LOS aliases on HAB_LOS_KOPF, so both levels can appear in one query.
                AddJoinTable = " LEFT JOIN T_PROJEKT ON T_PROJEKT.ID = HAB_KOPF_DEF.ID_T_PROJEKT"
            Case 223, 279, 280
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_OBJEKT ON T_OBJEKT.ID = HAB_KOPF_DEF.ID_T_OBJEKT"
            Case 226
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                ' Counts HAB_LOS_KOPF rows per ID_HAB_KOPF in a derived table before joining, so
                ' each head row stays a single row instead of multiplying by its HAB_LOS_KOPF
                ' rows; a head with three such rows shows 3, one with none shows NULL.
                AddJoinTable = " LEFT JOIN (Select HAB_LOS_KOPF.ID_HAB_KOPF, COUNT(HAB_LOS_KOPF.ID) As COUNT_ID FROM HAB_LOS_KOPF GROUP BY HAB_LOS_KOPF.ID_HAB_KOPF) As HAB_LOS_KOPF_CNT ON HAB_LOS_KOPF_CNT.ID_HAB_KOPF = HAB_KOPF.ID "

            Case 229
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS HAB_KOPF_USERS ON HAB_KOPF_USERS.ID = HAB_KOPF.ID_USERS "
            Case 230
                pStrFrom = GetFrom(pTyp, 201, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS HAB_KOPF_USERS_AND ON HAB_KOPF_USERS_AND.ID = HAB_KOPF.ID_USERS_ANDERUNG"
            Case 232
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_KOPF_DEF.ID_USERS_FREIGABE"
            Case 233
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_KOPF_DEF.ID_USERS_GESPERRT"
                '' Daten ---------------------
            Case 245
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_HAB ON USERS_HAB.ID = HAB.ID_USERS "
            Case 246
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_AND_HAB ON USERS_AND_HAB.ID = HAB.ID_USERS_ANDERUNG "
            ' All of these read HAB_LOS_KOPF, joined from HAB.ID_LOS_KOPF; 249 is the anchor the
            ' other HAB_LOS_KOPF ids request, and the free fields 430 to 444 are plain columns of
            ' this table needing nothing more.
            Case 249, 400, 403, 404, 405, 424, 425, 426, 430, 431, 432, 433, 434, 435, 436, 437, 438, 439, 440, 441, 442, 443, 444
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN HAB_LOS_KOPF  ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF "
            Case 250, 251
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART "
            Case 252, 253
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST "
            Case 254, 255
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_FARBE ON T_FARBE.ID = HAB.ID_T_FARBE "
            ' POLTER is joined from HAB.ID_POLTER; 256 is the anchor for every POLTER-side id that
            ' needs a further join.
            Case 256, 330, 337, 338, 339, 340, 345, 346
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER "
            ' Id 284's CASE reads T_HOLZART.IST_LNH, so it needs the same T_HOLZART join as 257
            ' and 258.
            Case 257, 258, 284
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART "
            Case 259
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE "
            Case 260, 261
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL "
            Case 262, 263
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL "
            Case 268, 269
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_ME HAB_T_ME ON HAB_T_ME.ID = HAB.ID_T_ME "
            Case 272, 273
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = HAB.ID_T_RINDENKENNZ "
            Case 276, 277
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN KAUFNR ON KAUFNR.ID = HAB.ID_KAUFNR "
            ' AUFTRAG_KOPF is joined from HAB.ID_AUFTRAG_KOPF; 281 is the anchor that address,
            ' lookup and free-field order ids request, and the run-time AlAuftrag ids request it
            ' too.
            Case 281, 282, 510, 511, 512, 513, 514, 515, 516, 517, 518, 519, 543
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN AUFTRAG_KOPF  ON AUFTRAG_KOPF.ID = HAB.ID_AUFTRAG_KOPF "

                '' Polter Detail
            Case 300 To 312
                ' POLTER_FREE needs POLTER, so the free fields request 256; id 300 in this range
                ' is the anchor requested by the relation ids 313 to 321.
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                AddJoinTable = " LEFT JOIN POLTER_FREE ON POLTER_FREE.ID_POLTER = POLTER.ID"
            Case 313, 314, 315
                ' Each POLTER_FREE relation table gets an alias with suffix _POL, so it does not
                ' clash with the T_RELTABLE aliases of BM_KOPF_FREE, HAB_LOS_KOPF, HAB_ZUSATZ,
                ' AUFTRAG_KOPF_FREE or HAB_KOPF_DEF.
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1_POL ON T_RELTABLE1_POL.ID = POLTER_FREE.ID_T_RELTABLE1 "
            Case 316, 317, 318
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2_POL ON T_RELTABLE2_POL.ID = POLTER_FREE.ID_T_RELTABLE2 "
            Case 319, 320, 321
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3_POL ON T_RELTABLE3_POL.ID = POLTER_FREE.ID_T_RELTABLE3 "
            Case 331 To 334
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                ' All four coordinate ids share one GEO_POSITION join under alias GEO_POS_POLTER,
                ' taken from POLTER.ID_GEO_POSITION.
                AddJoinTable = " LEFT JOIN GEO_POSITION GEO_POS_POLTER ON GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION"

            Case 335, 336
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                AddJoinTable = " LEFT JOIN T_ABFUHRSTATUS  ON T_ABFUHRSTATUS.ID = POLTER.ID_T_ABFUHRSTATUS"
            Case 341, 342
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                AddJoinTable = " LEFT JOIN T_WEGEZUSTAND  ON T_WEGEZUSTAND.ID = POLTER.ID_T_WEGEZUSTAND"
            Case 343
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_POLTER  ON USERS_POLTER.ID = POLTER.ID_USERS"
            Case 344
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_AND_POLTER  ON USERS_AND_POLTER.ID = POLTER.ID_USERS_ANDERUNG"
            Case 347, 348, 349
                pStrFrom = GetFrom(pTyp, 256, pStrFrom)
                AddJoinTable = " LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = POLTER.ID_T_GEMEINDE"
            Case 350, 351
                ' Chain for id 351: 351 requests 347, 347 requests 256, 256 requests 239 and 239
                ' requests 200, so the joins run BM_HAB, HAB, POLTER, T_GEMEINDE and finally the
                ' T_GEMEINDE_BUNDESLAND alias.
                pStrFrom = GetFrom(pTyp, 347, pStrFrom)
                AddJoinTable = " LEFT JOIN T_BUNDESLAND T_GEMEINDE_BUNDESLAND ON T_GEMEINDE_BUNDESLAND.ID = T_GEMEINDE.ID_T_BUNDESLAND "
                '' Los
            Case 401, 402
                ' Every lookup on HAB_LOS_KOPF requests 249, which itself requests 239, so
                ' HAB_LOS_KOPF is in the FROM text before these aliases refer to it.
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN ADR  ADR_WB_LOS ON ADR_WB_LOS.ID = HAB_LOS_KOPF.ID_ADR_WB"
            Case 406, 407
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_ZUGANGSART  T_ZUGANGSART_LOS ON T_ZUGANGSART_LOS.ID = HAB_LOS_KOPF.ID_T_ZUGANGSART "
            Case 408, 409
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_LIEFERART  T_LIEFERART_VK_LOS ON T_LIEFERART_VK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_VK "
            Case 410, 411
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_LIEFERART  T_LIEFERART_EK_LOS ON T_LIEFERART_EK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_EK "
            Case 412, 413
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_EINSCHLAGSART  T_EINSCHLAGSART_LOS ON T_EINSCHLAGSART_LOS.ID = HAB_LOS_KOPF.ID_T_EINSCHLAGSART "
            Case 414, 415
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RUECKEART  T_RUECKEART_LOS ON T_RUECKEART_LOS.ID = HAB_LOS_KOPF.ID_T_RUECKEART "
            Case 416, 417
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_ABFUHR  T_ABFUHR_LOS ON T_ABFUHR_LOS.ID = HAB_LOS_KOPF.ID_T_ABFUHR "
            Case 418, 419
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_PROJEKT  T_PROJEKT_LOS ON T_PROJEKT_LOS.ID = HAB_LOS_KOPF.ID_T_PROJEKT "
            Case 420, 421
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_OBJEKT  T_OBJEKT_LOS ON T_OBJEKT_LOS.ID = HAB_LOS_KOPF.ID_T_OBJEKT "
            Case 422
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_LOS  ON USERS_LOS.ID = HAB_LOS_KOPF.ID_USERS"
            Case 423
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN USERS USERS_AND_LOS  ON USERS_AND_LOS.ID = HAB_LOS_KOPF.ID_USERS_ANDERUNG"
            Case 445 To 447
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1_LOS ON T_RELTABLE1_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE1 "
            Case 448 To 450
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2_LOS ON T_RELTABLE2_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE2 "
            Case 451 To 453
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3_LOS ON T_RELTABLE3_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE3 "
            Case 454 To 456
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE4_LOS ON T_RELTABLE4_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE4 "
            Case 457 To 459
                pStrFrom = GetFrom(pTyp, 249, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE5_LOS ON T_RELTABLE5_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE5 "
                '' Seite 8 Zusatz
            Case 470 To 483, 499
                ' Id 499 sits outside the 470 To 483 range but reads HAB_ZUSATZ.FREINUM4, so it is
                ' listed here explicitly to get the same join.
                pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                AddJoinTable = " LEFT JOIN HAB_ZUSATZ  ON HAB_ZUSATZ.ID_HAB = HAB.ID "
            Case 484 To 486
                ' The HAB_ZUSATZ relation tables request 470 instead of 239, so that HAB_ZUSATZ is
                ' joined before the alias that reads its ID_T_RELTABLE columns.
                pStrFrom = GetFrom(pTyp, 470, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1_HAB ON T_RELTABLE1_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE1 "
            Case 487 To 489
                pStrFrom = GetFrom(pTyp, 470, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2_HAB ON T_RELTABLE2_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE2 "
            Case 490 To 492
                pStrFrom = GetFrom(pTyp, 470, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3_HAB ON T_RELTABLE3_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE3 "
            Case 493 To 495
                pStrFrom = GetFrom(pTyp, 470, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE4_HAB ON T_RELTABLE4_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE4 "
            Case 496 To 498
                pStrFrom = GetFrom(pTyp, 470, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE5_HAB ON T_RELTABLE5_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE5 "

                '' Seite 7 Auftrag
            Case 520, 521
                ' Order address joins request 281 so that AUFTRAG_KOPF exists first; each role
                ' joins ADR under its own alias on a different AUFTRAG_KOPF key.
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN ADR  ADR_AUFTRAGGEBER ON ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER"
            Case 522, 523
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN ADR  ADR_ANSP_AUFTRAG ON ADR_ANSP_AUFTRAG.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH"
            Case 524, 525
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN ADR  ADR_RECH_AUFTRAG ON ADR_RECH_AUFTRAG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG"
            Case 526, 527
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN ADR  ADR_ZUSTAND_AUFTRAG ON ADR_ZUSTAND_AUFTRAG.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND"
            Case 528, 529
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                ' MASCHINENBUCH is joined the same way as the address roles, giving ids 528 and
                ' 529 its NUMMER and NAME.
                AddJoinTable = " LEFT JOIN MASCHINENBUCH  MASCHINENBUCH_AUFTRAG ON MASCHINENBUCH_AUFTRAG.ID = AUFTRAG_KOPF.ID_MASCHINENBUCH"

            Case 530, 531
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN T_NA  T_NA_AUFTRAG ON T_NA_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_NA"

            Case 532, 533
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN T_KALAMITAET  T_KALAMITAET_AUFTRAG ON T_KALAMITAET_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_KALAMITAET"

            Case 534, 535
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN T_AUFTRAG_STATUS  T_AUFTRAG_STATUS_AUFTRAG ON T_AUFTRAG_STATUS_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS"

            Case 536, 537
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN T_AUFTRAG_PRIORITAT  T_AUFTRAG_PRIORITAT_AUFTRAG ON T_AUFTRAG_PRIORITAT_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT"

            Case 538
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN T_GEMARKUNG  T_GEMARKUNG_AUFTRAG ON T_GEMARKUNG_AUFTRAG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG"

            Case 550 To 564
                ' AUFTRAG_KOPF_FREE is joined on ID_AUFTRAG_KOPF; 550 is the anchor that relation
                ' ids 565 to 579 request.
                pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                AddJoinTable = " LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"
            Case 565 To 567
                pStrFrom = GetFrom(pTyp, 550, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1_AUFTRAG ON T_RELTABLE1_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1 "
            Case 568 To 570
                pStrFrom = GetFrom(pTyp, 550, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2_AUFTRAG ON T_RELTABLE2_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2 "
            Case 571 To 573
                pStrFrom = GetFrom(pTyp, 550, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3_AUFTRAG ON T_RELTABLE3_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3 "
            Case 574 To 576
                pStrFrom = GetFrom(pTyp, 550, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE4_AUFTRAG ON T_RELTABLE4_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4 "
            Case 577 To 579
                pStrFrom = GetFrom(pTyp, 550, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE5_AUFTRAG ON T_RELTABLE5_AUFTRAG.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5 "

            Case 620 To 622
                ' The head relation tables 620 to 634 need only HAB_KOPF_DEF, so they request 202
                ' and join on its ID_T_RELTABLE1 to 5 keys.
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1_HAB_KOPF ON T_RELTABLE1_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE1 "

            Case 623 To 625
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2_HAB_KOPF ON T_RELTABLE2_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE2 "

            Case 626 To 628
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3_HAB_KOPF ON T_RELTABLE3_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE3 "

            Case 629 To 631
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE4_HAB_KOPF ON T_RELTABLE4_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE4 "

            Case 632 To 634
                pStrFrom = GetFrom(pTyp, 202, pStrFrom)
                AddJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE5_HAB_KOPF ON T_RELTABLE5_HAB_KOPF.ID = HAB_KOPF_DEF.ID_T_RELTABLE5 "
                '------------------------ comments
            Case 1 '' ID
            ' Ids 1, 2, 5, 7, 9, 10 and 18 to 22 read columns of BM_KOPF itself; these empty Cases
            ' keep them out of Case Else, so only the passed text or the base table is returned.
            Case 2 '' Fremdschlüssel
            Case 5 '' Datum
            Case 7
            Case 9
            Case 10
            Case 18
            Case 19
            Case 20
            Case 21
            Case 22

            ' Ids without a fixed case are matched against the run-time lists, testing 499999 for
            ' AlRech first and then the alAuftrag and alHAB thresholds, so each id is looked up in
            ' at most one list.
            Case Else
                '------------------------ starts with 
                If pId >= 499999 Then

                    ' AlRech entries always sit on the HAB side: the HAB join of 239 is requested
                    ' first, then the entry's RelationId when it is not 0, and only then is its
                    ' SqlJoinTable appended.
                    If AlRech.Count = 0 Then LoadalRech(False, "")
                    For i = 0 To AlRech.Count - 1
                        If AlRech(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                            ' A RelationId of 0 means no extra prerequisite; any other value is
                            ' fed back as an ordinary column id, so it can name any fixed case,
                            ' such as 256 to get the POLTER join.
                            If AlRech(i).RelationId <> 0 Then
                                pStrFrom = GetFrom(pTyp, AlRech(i).RelationId, pStrFrom)
                            End If
                            AddJoinTable &= AlRech(i).SqlJoinTable
                            ' Unlike the other two list branches, this one stops at the first
                            ' matching entry.
                            Exit For
                        End If
                    Next
                ElseIf pId >= alAuftrag_ColumnID Then
                    ' AlAuftrag is reloaded for pTyp on every call, as in GetColumn; its entries
                    ' are placed after AUFTRAG_KOPF by requesting 281.
                    LoadAlAuftrag(pTyp)
                    For i = 0 To AlAuftrag.Count - 1
                        If AlAuftrag(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 281, pStrFrom)
                            ' SqlAddTable is taken only when pStrFrom does not already contain it,
                            ' so two list columns needing the same extra table join it once;
                            ' SqlJoinTable is appended after it in either case.
                            If InStr(pStrFrom, AlAuftrag(i).SqlAddTable) = 0 Then
                                AddJoinTable = AlAuftrag(i).SqlAddTable
                            End If

                            AddJoinTable &= AlAuftrag(i).SqlJoinTable
                        End If
                    Next
                ElseIf pId >= alHAB_ColumnID Then
                    ' AlHAB entries follow the same pattern against the HAB join of id 239; as in
                    ' the AlAuftrag branch the loop keeps running after a match, so a later entry
                    ' with the same id reassigns AddJoinTable.
                    If AlHAB.Count = 0 Then LoadAlHab()
                    For i = 0 To AlHAB.Count - 1
                        If AlHAB(i).ColId = pId Then

                            pStrFrom = GetFrom(pTyp, 239, pStrFrom)
                            If InStr(pStrFrom, AlHAB(i).SqlAddTable) = 0 Then
                                AddJoinTable = AlHAB(i).SqlAddTable
                            End If
                            AddJoinTable &= AlHAB(i).SqlJoinTable

                        End If
                    Next
                End If
                '======================================================= gemeinsamme Felder
        End Select

        ' A caller starting with an empty pStrFrom gets BM_KOPF as the starting text, so every
        ' join built here has the base table in front of it.
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        If bl_result Then
            GetFrom = " FROM " & pStrFrom & If(InStr(pStrFrom, AddJoinTable) = 0, AddJoinTable, "")
        Else
            ' The join is appended only when pStrFrom does not already contain the exact text,
            ' which keeps a table joined once when several requested ids share a prerequisite;
            ' asking for 215 with a text that already holds the HAB_KOPF_DEF join adds only the
            ' T_ZUGANGSART join.
            GetFrom = pStrFrom & If(InStr(pStrFrom, AddJoinTable) = 0, AddJoinTable, "")
        End If


    End Function

End Class
End Namespace
