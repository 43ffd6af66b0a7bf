' Builds the column catalogue and SQL fragments for a LIEFERSCHEIN query generator. ComboTypArr
' registers column ids with captions and group columns, GetColumn turns an id into a select
' expression with format and aggregate hints, and GetFrom turns the same id into the LEFT JOIN
' chain that expression needs on the LIEFERSCHEIN base table. Ids from alLieferschein_ColumnID
' upward come from the AlLieferschein list, which is loaded on first use when empty. When the
' DEMO_GENERATOR option is 1, each method first asks its Demo_ counterpart; GetColumn and GetFrom
' fall back to the hard-coded cases on an empty result, ComboTypArr does not.
Imports LanviVo
Imports MidetorLocCore
Imports JaldeRio

Namespace JalreVik
''' <summary>
''' All members are Shared, so the class keeps no per-instance state. Helpers such as Addlv,
''' LoadGeneratorColString, AlLieferschein, LoadAlLieferschein, the Demo_ methods and the shorter
''' GetFrom and GetColumn overloads are not declared here; they resolve through the base class
''' C_GenOld or the imported namespaces. The Overloads keyword on GetColumn and GetFrom adds these
''' signatures next to the inherited ones instead of hiding them.
''' </summary>
Public Class C_Gen_BRIRIVO_TDN : Inherits C_GenOld

    ''' <summary>
    ''' Read once, when the type is initialised, and kept for the rest of the process, so a later
    ''' change to the DEMO_GENERATOR option does not affect this class until a restart. Any number
    ''' other than 1 selects the hard-coded catalogue below. As a shared field initialiser it runs
    ''' ahead of the Shared Sub New body, so the constructor already sees the final value.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' Runs once, before the first use of any shared member, so with the flag on the LIEFERSCHEIN
    ''' module has been requested from GenModuleRegistry before ComboTypArr, GetColumn or GetFrom
    ''' can delegate to it. The returned module is held only in a local and then dropped; only the
    ''' effects of the GetModule call itself remain. An exception thrown here surfaces as a
    ''' TypeInitializationException on every later access to the class.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator Then
            ' Load Module at start
            Dim mod1 = GenModuleRegistry.GetModule("LIEFERSCHEIN", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Fills pArrComboByRef through Addlv, one call per selectable column, passing the column id,
    ''' its caption (a single caption entry or an array of entries), the group column it is listed
    ''' under and a flag. The ids are the same ones GetColumn and GetFrom accept, so an entry added
    ''' here needs matching cases there; otherwise GetColumn returns an empty string for it unless
    ''' the id is an AlLieferschein column. pNodeTag is both the key for the caption lookups and the
    ''' switch between the two variants built below.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
        If useNewGenerator Then
            ' With the flag on, the array is filled by Demo_ComboTypArr alone; nothing from the
            ' hard-coded list is merged in, unlike GetColumn and GetFrom, which still fall back
            ' when the demo gives nothing.
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "LIEFERSCHEIN")
            Exit Sub
        End If
        ' Both lookups take their ids as one comma-separated string and return dictionaries keyed
        ' by the id text, which is why every lookup below uses a quoted number such as "2422". The
        ' Dictionary indexer throws KeyNotFoundException for an absent key, so every id read below
        ' has to come back in the returned dictionary; when adding an Addlv line, add its caption
        ' id to the matching list string as well.
        Dim lvGridFilter As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2422, 2424,2651,2712,2856,4328", "")
        ' Holds the column captions, while the first dictionary supplies only the six entries used
        ' as group columns. One caption id is often looked up several times because the same
        ' caption can label columns in different groups, for example "2545" for id 26 under the
        ' date group and for id 80 under the DatumSenden group.
        Dim lvGroupByGrid As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "947, 60, 61, 62, 63, 90,91, 487, 495,434,511, 721,1070,1071,2768,1971,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,2194,2199,2215, 2217, 2218,  2200, 2201, 2211, 2213, 2205,2209,2547,2454,1874,1875,1845,1846,432,2216,2249,2250,2545,2546,2210,2548,2093,2542,2544,2543,2191,2192,2219,2196,2197,2219,2198,2142,2220,2221,2222,2223,2212,2224,2225,2214,2630,2631,2642,2643,2644,2427,2202,2203,2204,2703,2545,2695,2696,2547,511,2864,2954,3002,3003,3253,3252,3251,3250,3249,3246,3247,3248,3775,3776,2710,4273,4905,4906,4907,4908,4909,4910,4911,4912,4913,4914,4900,4901,4902,4903,4904,4915,4916,4917,4918,4919,4920,4921,4922,4923,4924,2226,3896,2708,3313,3314,4401,4402,575,685,734,696,698,728,3718, 4425,2806,2807,4426,4427,340,949,3020,2669,576,2252", "")

        ' True only for the node tag LIEFERSCHEIN_VORLAGE. In that variant id 2 takes caption 2864
        ' instead of 2215, and ids 25, 44, 45, 61 to 64, 95 and 96 are left out, as is the guarded
        ' block further down (ids 101 to 112, 200 to 207, 210 to 239 and 301 to 335); every other
        ' entry is identical in both variants.
        Dim pboolTDN As Boolean = pNodeTag = "LIEFERSCHEIN_VORLAGE"
        Dim pstrStringsColumnListID As StringsColumn = lvGridFilter("2422")
        Dim pstringsColumnListDate As StringsColumn = lvGridFilter("2424")
        Dim pstringsColumnListDatumSenden As StringsColumn = lvGridFilter("2712")
        Dim pstringsColumnListStatusDatum As StringsColumn = lvGridFilter("2651")
        Dim pstringsColumnListDatumStorno As StringsColumn = lvGridFilter("2856")
        Dim pstringsColumnListDatumFreigabePositionen As StringsColumn = lvGridFilter("4328")

        ' Id 1 gets a literal "ID" caption instead of one from the dictionaries, so its text does
        ' not depend on the loaded captions. Ids 15 and 18 are never registered: GetFrom uses them
        ' only as join prerequisites for other ids.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), pstrStringsColumnListID, False)
        ' Both captions label the same GetColumn expression, LIEFERSCHEIN.NUMMER; only the visible
        ' text changes with the variant.
        Addlv(pArrComboByRef, 2, If(pboolTDN, lvGroupByGrid("2864"), lvGroupByGrid("2215")), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 3, lvGroupByGrid("2217"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 4, lvGroupByGrid("2218"), pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 6, lvGroupByGrid("2201"), pstrStringsColumnListID, False)
        ' A two-entry caption array pairs a party caption with entry 721. Throughout the list this
        ' pairing marks the id whose GetColumn expression is a NUMMER column (7, 10, 12, 29, 50,
        ' 66, 68, 70, 75, 243, 245, 247, 249), while the single caption marks the KURZBEZEICHNUNG
        ' or NAME column of the same join, so both ids of a pair share one caption stem.
        Addlv(pArrComboByRef, 7, New StringsColumn() {lvGroupByGrid("2201"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 8, lvGroupByGrid("2200"), pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 9, lvGroupByGrid("2199"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 10, New StringsColumn() {lvGroupByGrid("2199"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 11, lvGroupByGrid("2205"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 12, New StringsColumn() {lvGroupByGrid("2205"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 13, lvGroupByGrid("2213"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 14, lvGroupByGrid("511"), pstrStringsColumnListID, False)

        ' Ids 16 and 17 read lookup tables through LIEFERSCHEIN_DETAIL, and GetFrom routes them
        ' through prerequisite id 15; a new detail-level lookup added here also needs a GetFrom
        ' case that pulls 15 first.
        Addlv(pArrComboByRef, 16, lvGroupByGrid("2211"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 17, lvGroupByGrid("487"), pstringsColumnListDate, False)

        ' GetColumn 19 reads VERTRAG_KOPF.NUMMER, which GetFrom reaches only through
        ' TRANSPORTAUFTRAG by pulling id 18 first.
        Addlv(pArrComboByRef, 19, lvGroupByGrid("2194"), pstrStringsColumnListID, False)
        ' Caption 511 also labels id 14 (T_ME.KURZ of the header) and id 84; here it sits under
        ' the date group and GetColumn 20 reads the detail unit alias DETAIL_ME, so the group is
        ' what tells the detail unit apart from the header unit.
        Addlv(pArrComboByRef, 20, lvGroupByGrid("511"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 21, lvGroupByGrid("2547"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 22, lvGroupByGrid("2209"), pstringsColumnListDate, False)

        ' Id 24 reads LIEFERSCHEIN.DATUM_SENDEN straight from the base table, which is why GetFrom
        ' has an explicit empty case for it.
        Addlv(pArrComboByRef, 24, lvGroupByGrid("2454"), pstrStringsColumnListID, False)
        ' Id 25 reads XML_HDS.HAB_NAME from the derived table GetFrom builds for ids 25 and 96; id
        ' 96 is left out of the template variant as well.
        If Not pboolTDN Then Addlv(pArrComboByRef, 25, lvGroupByGrid("432"), pstringsColumnListDate, False)

        Addlv(pArrComboByRef, 26, lvGroupByGrid("2545"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 27, lvGroupByGrid("2546"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 28, lvGroupByGrid("2210"), pstringsColumnListDate, False)

        ' Ids 29 and 30 read AUFTRAG_KOPF through the detail rows, so selecting them gives one
        ' result row per detail line of the header.
        Addlv(pArrComboByRef, 29, New StringsColumn() {lvGroupByGrid("2093"), lvGroupByGrid("721")}, pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 30, lvGroupByGrid("2093"), pstringsColumnListDate, False)

        Addlv(pArrComboByRef, 31, lvGroupByGrid("2542"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 32, lvGroupByGrid("2544"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 33, lvGroupByGrid("2543"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 34, lvGroupByGrid("2548"), pstringsColumnListDate, False)

        ' Captions 62, 63, 60 and 61 are used twice: here for ids 35 to 38, which read dates and
        ' users from LIEFERSCHEIN_DETAIL, and under the ID group for ids 71 to 74, which read the
        ' same kinds of values from the LIEFERSCHEIN header.
        Addlv(pArrComboByRef, 35, lvGroupByGrid("62"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 36, lvGroupByGrid("63"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 37, lvGroupByGrid("60"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 38, lvGroupByGrid("61"), pstringsColumnListDate, False)

        ' Ids 40 to 43 call the database functions dbo.GetCoordinate_Y, _X, _Y_DMS and _X_DMS on
        ' GEO_POSITION.GEO, so those functions must exist in the target database for these columns
        ' to run.
        Addlv(pArrComboByRef, 40, lvGroupByGrid("1874"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 41, lvGroupByGrid("1875"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 42, lvGroupByGrid("1845"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 43, lvGroupByGrid("1846"), pstrStringsColumnListID, False)

        If Not pboolTDN Then
            Addlv(pArrComboByRef, 44, lvGroupByGrid("2191"), pstrStringsColumnListID, False)
            Addlv(pArrComboByRef, 45, lvGroupByGrid("2192"), pstrStringsColumnListID, False)
        End If

        Addlv(pArrComboByRef, 46, lvGroupByGrid("2216"), pstrStringsColumnListID, False)

        ' Ids 47 and 48 join LIEFERSCHEIN_ZERT on its ID_LIEFERSCHEIN, so a header with several
        ' matching ZERT rows appears once per matching row when either id is selected.
        Addlv(pArrComboByRef, 47, lvGroupByGrid("2196"), GrUni_LogistikZert, False)
        Addlv(pArrComboByRef, 48, lvGroupByGrid("2252"), GrUni_LogistikZert, False)
        Addlv(pArrComboByRef, 49, lvGroupByGrid("2219"), pstrStringsColumnListID, False)

        ' Id 50 (caption pair with 721) reads ADR_KUNDE.NUMMER and id 51 reads
        ' ADR_KUNDE.KURZBEZEICHNUNG; both share one ADR_KUNDE join in GetFrom.
        Addlv(pArrComboByRef, 50, New StringsColumn() {lvGroupByGrid("2198"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 51, lvGroupByGrid("2198"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 52, lvGroupByGrid("2142"), pstrStringsColumnListID, False)
        ' Ids 53 to 56 and 57 to 60 read plain header columns, apart from 56 and 57, whose
        ' expressions embed the texts of caption entries 1294 and 1295 in a CASE.
        Addlv(pArrComboByRef, 53, lvGroupByGrid("2220"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 54, lvGroupByGrid("2221"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 55, lvGroupByGrid("2222"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 56, lvGroupByGrid("2223"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 57, lvGroupByGrid("2212"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 58, lvGroupByGrid("2224"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 59, lvGroupByGrid("2225"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 60, lvGroupByGrid("2214"), pstrStringsColumnListID, False)
        If Not pboolTDN Then
            Addlv(pArrComboByRef, 61, lvGroupByGrid("2249"), pstrStringsColumnListID, False)
            Addlv(pArrComboByRef, 62, lvGroupByGrid("2250"), pstrStringsColumnListID, False)
            Addlv(pArrComboByRef, 63, lvGroupByGrid("2630"), pstrStringsColumnListID, False)
            Addlv(pArrComboByRef, 64, lvGroupByGrid("2631"), pstrStringsColumnListID, False)
        End If

        ' Ids 65 to 70 are three party pairs (ADR_ERSTELLER, ADR_FAHRER, ADR_FRACHTZAHLER), each
        ' pair sharing one ADR join, with the 721 pairing marking the NUMMER column.
        Addlv(pArrComboByRef, 65, lvGroupByGrid("2642"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 66, New StringsColumn() {lvGroupByGrid("2642"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 67, lvGroupByGrid("2644"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 68, New StringsColumn() {lvGroupByGrid("2644"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 69, lvGroupByGrid("2643"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 70, New StringsColumn() {lvGroupByGrid("2643"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 71, lvGroupByGrid("62"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 72, lvGroupByGrid("63"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 73, lvGroupByGrid("60"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 74, lvGroupByGrid("61"), pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 75, New StringsColumn() {lvGroupByGrid("2703"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 76, lvGroupByGrid("2703"), pstrStringsColumnListID, False)
        ' Id 77 reads the ACL row joined under the alias LIEFERSCHEIN_ACL_ORG.
        Addlv(pArrComboByRef, 77, lvGroupByGrid("91"), pstrStringsColumnListID, False)

        ' Ids 78 and 79 are computed per header by correlated subqueries in GetColumn that list
        ' the numbers of related LIEFERSCHEIN rows, and report the aggregate hint FORXML instead
        ' of SUM.
        Addlv(pArrComboByRef, 78, lvGroupByGrid("2954"), pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 79, lvGroupByGrid("4273"), pstrStringsColumnListID, False)

        ' Ids 91 and 92 read the original and sub numbers from the SUB_TDN derived table in
        ' GetFrom; rows outside a sub relation get NULL for both.
        Addlv(pArrComboByRef, 91, lvGroupByGrid("3002"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 92, lvGroupByGrid("3003"), pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 93, lvGroupByGrid("2710"), pstrStringsColumnListID, False)
        ' GetColumn 94 is the ISO week of DATUM_LIEFERSCHEIN, the column shown as id 4, so its
        ' caption pairs 2218, the caption of id 4, with entry 4425.
        Addlv(pArrComboByRef, 94, New StringsColumn() {lvGroupByGrid("2218"), lvGroupByGrid("4425")}, pstrStringsColumnListID, False)
        ' Id 95 sums HAB.KUBATUR through the detail rows; id 96 below reads XML_HDS.DATUM_HAB and,
        ' like 25, is missing from the template variant.
        If Not pboolTDN Then Addlv(pArrComboByRef, 95, lvGroupByGrid("576"), pstringsColumnListDate, False)

        If Not pboolTDN Then Addlv(pArrComboByRef, 96, lvGroupByGrid("434"), pstrStringsColumnListID, False)

        ' Ids 80 to 86 read LIEFERSCHEIN_WAREN and its unit and address; their captions are reused
        ' from ids 26, 21 and 14, and the DatumSenden group keeps them apart from those.
        Addlv(pArrComboByRef, 80, lvGroupByGrid("2545"), pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 81, lvGroupByGrid("2695"), pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 82, lvGroupByGrid("2696"), pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 83, lvGroupByGrid("2547"), pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 84, lvGroupByGrid("511"), pstringsColumnListDatumSenden, False)
        ' Id 86 is the only entry in this group registered with the flag set to True.
        Addlv(pArrComboByRef, 86, lvGroupByGrid("728"), pstringsColumnListDatumSenden, True)

        ' Ids 271 to 278 reach RECH_WAREN and RECH_KOPF through LIEFERSCHEIN_WAREN (GetFrom
        ' prerequisite 80). Captions starting with 4402 go with the RECH_WAREN values (quantity,
        ' unit price, amount) and those starting with 4401 with the RECH_KOPF side (number, date,
        ' address, category).
        Addlv(pArrComboByRef, 271, New StringsColumn() {lvGroupByGrid("4402"), lvGroupByGrid("575")}, pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 272, New StringsColumn() {lvGroupByGrid("4402"), lvGroupByGrid("685")}, pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 274, New StringsColumn() {lvGroupByGrid("4402"), lvGroupByGrid("734")}, pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 275, New StringsColumn() {lvGroupByGrid("4401"), lvGroupByGrid("696")}, pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 276, New StringsColumn() {lvGroupByGrid("4401"), lvGroupByGrid("698")}, pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 277, New StringsColumn() {lvGroupByGrid("4401"), lvGroupByGrid("728")}, pstringsColumnListDatumSenden, False)
        Addlv(pArrComboByRef, 278, New StringsColumn() {lvGroupByGrid("4401"), lvGroupByGrid("3718")}, pstringsColumnListDatumSenden, False)

        ' Ids 240 and 241 read the FREIGABE_ABGLEICH date on the header and the user joined as
        ' USERS_FREIGABE_ABGLEICH.
        Addlv(pArrComboByRef, 240, lvGroupByGrid("3776"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 241, lvGroupByGrid("3775"), pstrStringsColumnListID, False)

        Addlv(pArrComboByRef, 243, New StringsColumn() {lvGroupByGrid("2200"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        ' Ids 243 to 249 cover three more party joins (ADR_EINKAUFER number, ADR_SUBLIEFERANT,
        ' ADR_LOGISTIKKOORDINATOR, ADR_LOGISTIKANSPRECHPARTNER), again pairing 721 with each
        ' NUMMER id.
        Addlv(pArrComboByRef, 244, lvGroupByGrid("2202"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 245, New StringsColumn() {lvGroupByGrid("2202"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 246, lvGroupByGrid("2203"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 247, New StringsColumn() {lvGroupByGrid("2203"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 248, lvGroupByGrid("2204"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 249, New StringsColumn() {lvGroupByGrid("2204"), lvGroupByGrid("721")}, pstrStringsColumnListID, False)
        ' Ids 250 to 252 are plain header contract and demand numbers and need no join.
        Addlv(pArrComboByRef, 250, lvGroupByGrid("2708"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 251, lvGroupByGrid("3313"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 252, lvGroupByGrid("3314"), pstrStringsColumnListID, False)

        ' Id 254 reads MODELS_APP_KONFIG.NAME, which GetFrom reaches only through prerequisite
        ' 253; id 255 reads the unit joined as T_ME_VM.
        Addlv(pArrComboByRef, 254, lvGroupByGrid("3896"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 255, lvGroupByGrid("2226"), pstrStringsColumnListID, False)

        ' Ids 256 to 261 read lookup tables joined on LIEFERSCHEIN_DETAIL, so each pulls the
        ' detail join (id 15) first in GetFrom.
        Addlv(pArrComboByRef, 256, lvGroupByGrid("2806"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 257, lvGroupByGrid("2807"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 258, lvGroupByGrid("4426"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 259, lvGroupByGrid("4427"), pstringsColumnListDate, False)

        Addlv(pArrComboByRef, 260, lvGroupByGrid("340"), pstringsColumnListDate, False)
        Addlv(pArrComboByRef, 261, lvGroupByGrid("949"), pstringsColumnListDate, False)

        ' Ids 262 and 263 read two header date columns formatted as dd.MM.yyyy.
        Addlv(pArrComboByRef, 262, lvGroupByGrid("3020"), pstrStringsColumnListID, False)
        Addlv(pArrComboByRef, 263, lvGroupByGrid("2669"), pstrStringsColumnListID, False)

        ' The whole guarded block is offered only outside the template variant: JALVEVIA address
        ' names (101 to 112, all pulling the OUTER APPLY of GetFrom id 100), detail columns and
        ' free fields (200 to 239) and header free fields (301 to 335).
        If Not pboolTDN Then
            ' These reuse the party captions of the ADR columns, such as 2198 and 2200. They sit
            ' under GrUni_LogistikJALVEVIA, so the same label shows up in two groups with different
            ' sources.
            Addlv(pArrComboByRef, 101, lvGroupByGrid("2198"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 102, lvGroupByGrid("2200"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 103, lvGroupByGrid("2201"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 104, lvGroupByGrid("2202"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 105, lvGroupByGrid("2642"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 106, lvGroupByGrid("2199"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 107, lvGroupByGrid("2644"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 108, lvGroupByGrid("2703"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 109, lvGroupByGrid("2203"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 110, lvGroupByGrid("2204"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 111, lvGroupByGrid("2643"), GrUni_LogistikJALVEVIA, True)
            Addlv(pArrComboByRef, 112, lvGroupByGrid("2205"), GrUni_LogistikJALVEVIA, True)

            ' Ids 200 to 207 read the NL_ columns of LIEFERSCHEIN_DETAIL; 207 carries a SUM
            ' aggregate hint in GetColumn.
            Addlv(pArrComboByRef, 200, lvGroupByGrid("3248"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 201, lvGroupByGrid("3247"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 202, lvGroupByGrid("3246"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 203, lvGroupByGrid("3253"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 204, lvGroupByGrid("3249"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 205, lvGroupByGrid("3250"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 206, lvGroupByGrid("3251"), pstringsColumnListDate, False)
            Addlv(pArrComboByRef, 207, lvGroupByGrid("3252"), pstringsColumnListDate, False)

            'FreeFelder

            Addlv(pArrComboByRef, 210, lvGroupByGrid("548"), pstringsColumnListDatumStorno, False)
            ' Ids 210 to 224 read LIEFERSCHEIN_DETAIL_FREE. In the pairs from 225 to 239, captions
            ' 543 to 547 select the related table 1 to 5, and the second entry selects the column:
            ' 1070 goes with KURZ, 1071 with LANG and 2768 with BESCHREIBUNG, as traced through
            ' GetColumn 225 to 239.
            Addlv(pArrComboByRef, 211, lvGroupByGrid("549"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 212, lvGroupByGrid("550"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 213, lvGroupByGrid("551"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 214, lvGroupByGrid("552"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 215, lvGroupByGrid("553"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 216, lvGroupByGrid("554"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 217, lvGroupByGrid("555"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 218, lvGroupByGrid("556"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 219, lvGroupByGrid("557"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 220, lvGroupByGrid("558"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 221, lvGroupByGrid("559"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 222, lvGroupByGrid("560"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 223, lvGroupByGrid("561"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 224, lvGroupByGrid("562"), pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 225, New StringsColumn() {lvGroupByGrid("543"), lvGroupByGrid("1070")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 226, New StringsColumn() {lvGroupByGrid("543"), lvGroupByGrid("1071")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 227, New StringsColumn() {lvGroupByGrid("543"), lvGroupByGrid("2768")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 228, New StringsColumn() {lvGroupByGrid("544"), lvGroupByGrid("1070")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 229, New StringsColumn() {lvGroupByGrid("544"), lvGroupByGrid("1071")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 230, New StringsColumn() {lvGroupByGrid("544"), lvGroupByGrid("2768")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 231, New StringsColumn() {lvGroupByGrid("545"), lvGroupByGrid("1070")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 232, New StringsColumn() {lvGroupByGrid("545"), lvGroupByGrid("1071")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 233, New StringsColumn() {lvGroupByGrid("545"), lvGroupByGrid("2768")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 234, New StringsColumn() {lvGroupByGrid("546"), lvGroupByGrid("1070")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 235, New StringsColumn() {lvGroupByGrid("546"), lvGroupByGrid("1071")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 236, New StringsColumn() {lvGroupByGrid("546"), lvGroupByGrid("2768")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 237, New StringsColumn() {lvGroupByGrid("547"), lvGroupByGrid("1070")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 238, New StringsColumn() {lvGroupByGrid("547"), lvGroupByGrid("1071")}, pstringsColumnListDatumStorno, False)
            Addlv(pArrComboByRef, 239, New StringsColumn() {lvGroupByGrid("547"), lvGroupByGrid("2768")}, pstringsColumnListDatumStorno, False)

            ' Ids 301 to 335 mirror the detail free fields for the header table LIEFERSCHEIN_FREE,
            ' with captions 4920 to 4924 paired with 1070, 1071 and 2768 in the same way, all
            ' registered with the flag set to True.
            Addlv(pArrComboByRef, 301, lvGroupByGrid("4900"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 302, lvGroupByGrid("4901"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 303, lvGroupByGrid("4902"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 304, lvGroupByGrid("4903"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 305, lvGroupByGrid("4904"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 306, lvGroupByGrid("4905"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 307, lvGroupByGrid("4906"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 308, lvGroupByGrid("4907"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 309, lvGroupByGrid("4908"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 310, lvGroupByGrid("4909"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 311, lvGroupByGrid("4910"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 312, lvGroupByGrid("4911"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 313, lvGroupByGrid("4912"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 314, lvGroupByGrid("4913"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 315, lvGroupByGrid("4914"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 316, lvGroupByGrid("4915"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 317, lvGroupByGrid("4916"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 318, lvGroupByGrid("4917"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 319, lvGroupByGrid("4918"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 320, lvGroupByGrid("4919"), pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 321, New StringsColumn() {lvGroupByGrid("4920"), lvGroupByGrid("1070")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 322, New StringsColumn() {lvGroupByGrid("4920"), lvGroupByGrid("1071")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 323, New StringsColumn() {lvGroupByGrid("4920"), lvGroupByGrid("2768")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 324, New StringsColumn() {lvGroupByGrid("4921"), lvGroupByGrid("1070")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 325, New StringsColumn() {lvGroupByGrid("4921"), lvGroupByGrid("1071")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 326, New StringsColumn() {lvGroupByGrid("4921"), lvGroupByGrid("2768")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 327, New StringsColumn() {lvGroupByGrid("4922"), lvGroupByGrid("1070")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 328, New StringsColumn() {lvGroupByGrid("4922"), lvGroupByGrid("1071")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 329, New StringsColumn() {lvGroupByGrid("4922"), lvGroupByGrid("2768")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 330, New StringsColumn() {lvGroupByGrid("4923"), lvGroupByGrid("1070")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 331, New StringsColumn() {lvGroupByGrid("4923"), lvGroupByGrid("1071")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 332, New StringsColumn() {lvGroupByGrid("4923"), lvGroupByGrid("2768")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 333, New StringsColumn() {lvGroupByGrid("4924"), lvGroupByGrid("1070")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 334, New StringsColumn() {lvGroupByGrid("4924"), lvGroupByGrid("1071")}, pstringsColumnListDatumFreigabePositionen, True)
            Addlv(pArrComboByRef, 335, New StringsColumn() {lvGroupByGrid("4924"), lvGroupByGrid("2768")}, pstringsColumnListDatumFreigabePositionen, True)
        End If

        ' The extra column list is loaded only when empty; if it is still empty afterwards the
        ' loop does nothing. Each entry is registered under its own ColId with a caption built
        ' from its ColCaption text, not from the caption dictionaries, and all of them go under
        ' the status date group.
        If AlLieferschein.Count = 0 Then LoadAlLieferschein()
        For i As Integer = 0 To AlLieferschein.Count - 1
            Addlv(pArrComboByRef, AlLieferschein(i).ColId, New StringsColumn(AlLieferschein(i).ColCaption), pstringsColumnListStatusDatum, False)
        Next
        ' Ids 265 and 266 sit after the guarded block, so both variants offer them; GetFrom
        ' reaches T_LIEFERART through the contract join of id 264.
        Addlv(pArrComboByRef, 265, New StringsColumn() {lvGroupByGrid("1971"), lvGroupByGrid("1070")}, pstringsColumnListStatusDatum, True)
        Addlv(pArrComboByRef, 266, New StringsColumn() {lvGroupByGrid("1971"), lvGroupByGrid("1071")}, pstringsColumnListStatusDatum, True)


    End Sub

    ''' <summary>
    ''' Returns the SQL select expression for column pId and reports its display format and
    ''' aggregate hint through the two ByRef strings. The hard-coded cases choose their result from
    ''' pId alone; pAgregate and pInGroupBy are passed on only to Demo_GetColumn.
    ''' </summary>
    Public Shared Overloads Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        ' All three outputs start empty, so a case that sets no format or aggregate reports none,
        ' and an id matched by no case ends with an empty expression rather than an error.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""
        If useNewGenerator Then
            Dim mod1 = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' An empty string from the demo generator means it has no column for this id, and the
            ' hard-coded cases answer instead.
            If mod1 <> "" Then
                Return mod1
            End If
        End If
        ' Loaded on every call whatever pId is, though only ids 56 and 57 read it. Collection.Item
        ' with a string key reads by key and throws when the key is absent.
        Dim colLoc As Collection = C_Loc.LoadColString(0, "1294,1295", "")
        Select Case pId
            Case 1
                GetColumn = "LIEFERSCHEIN.ID" : pstrFormatByRef = "0"
            Case 2
                GetColumn = "LIEFERSCHEIN.NUMMER"
            Case 3
                GetColumn = "LIEFERSCHEIN.NUMMER_EXTERN"
            Case 4
                GetColumn = "LIEFERSCHEIN.DATUM_LIEFERSCHEIN" : pstrFormatByRef = "dd.MM.yyyy"

            Case 6
                GetColumn = "ADR_LIEFERANT.KURZBEZEICHNUNG"
            Case 7
                GetColumn = "ADR_LIEFERANT.NUMMER"
            Case 8
                GetColumn = "ADR_EINKAUFER.KURZBEZEICHNUNG"
            Case 9
                GetColumn = "ADR_TRANSPORTER.KURZBEZEICHNUNG"
            Case 10
                GetColumn = "ADR_TRANSPORTER.NUMMER"
            Case 11
                GetColumn = "ADR_LIEFERUNG.KURZBEZEICHNUNG"
            Case 12
                GetColumn = "ADR_LIEFERUNG.NUMMER"
            Case 13
                GetColumn = "LIEFERSCHEIN.MENGE" : pstrFormatByRef = "0.000"
            Case 14
                GetColumn = "T_ME.KURZ"

            Case 16
                GetColumn = "T_HOLZSORTE.KURZ"
            Case 17
                GetColumn = "T_HOLZART.KURZ"

            Case 19
                GetColumn = "VERTRAG_KOPF.NUMMER"
            Case 20
                GetColumn = "DETAIL_ME.KURZ"
            Case 21
                ' The SUM hint goes with the detail quantity, which comes from the
                ' one-row-per-detail LIEFERSCHEIN_DETAIL join; ids 31, 83, 95, 207, 271 and 274
                ' carry the same hint.
                GetColumn = "LIEFERSCHEIN_DETAIL.MENGE" : pstrAgregateByRef = "SUM" : pstrFormatByRef = "0.000"
            Case 22
                GetColumn = "T_TRANSPORTMITTEL.KURZ"
            Case 23
                GetColumn = "T_TRANSPORTMITTEL.LANG"
            Case 24
                GetColumn = "LIEFERSCHEIN.DATUM_SENDEN" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 25
                GetColumn = "XML_HDS.HAB_NAME"
            Case 26
                GetColumn = "LIEFERSCHEIN_DETAIL.ORDNUNG"
            Case 27
                GetColumn = "LIEFERSCHEIN_DETAIL.PROJEKT_NUMMER"
            Case 28
                GetColumn = "LIEFERSCHEIN_DETAIL.TRANSPORTMITTEL_NR"

            Case 29
                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 30
                GetColumn = "AUFTRAG_KOPF.NAME"

            Case 31
                GetColumn = "LIEFERSCHEIN_DETAIL.STUCK" : pstrAgregateByRef = "SUM" : pstrFormatByRef = "0"
            Case 32
                GetColumn = "LIEFERSCHEIN_DETAIL.LAGER"
            Case 33
                GetColumn = "LIEFERSCHEIN_DETAIL.LAGER_NR"
            Case 34
                GetColumn = "LIEFERSCHEIN_DETAIL.BEMERKUNG"

            Case 35
                GetColumn = "LIEFERSCHEIN_DETAIL.DATUM" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 36
                GetColumn = "LIEFERSCHEIN_DETAIL.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 37
                GetColumn = "DETAIL_USERS.KURZ"
            Case 38
                GetColumn = "DETAIL_USERS_AND.KURZ"
            Case 40
                GetColumn = "dbo.GetCoordinate_Y(GEO_POSITION.GEO)" : pstrFormatByRef = "0f"
            Case 41
                GetColumn = "dbo.GetCoordinate_X(GEO_POSITION.GEO)" : pstrFormatByRef = "0f"
            Case 42
                GetColumn = "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)"
            Case 43
                GetColumn = "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)"
            Case 44
                GetColumn = "BEREITSMELDUNG.NUMMER"
            Case 45
                GetColumn = "TRANSPORTAUFTRAG.NUMMER"
            Case 46
                GetColumn = "LIEFERSCHEIN.NUMMER_AN"
            Case 47
                GetColumn = "T_ZERT_ART.KURZ"
            Case 48
                GetColumn = "LIEFERSCHEIN_ZERT.PROZENT" : pstrFormatByRef = "0"
            Case 49
                GetColumn = "LIEFERSCHEIN.NUMMER_DCN"
            Case 50
                GetColumn = "ADR_KUNDE.NUMMER"
            Case 51
                GetColumn = "ADR_KUNDE.KURZBEZEICHNUNG"

            Case 52
                GetColumn = "ADR_LAGERPLATZ.LAGERNAME"
            Case 53
                GetColumn = "LIEFERSCHEIN.REVIER"
            Case 54
                GetColumn = "LIEFERSCHEIN.HERKUNFT"
            Case 55
                GetColumn = "LIEFERSCHEIN.BELADEPUNKTE"
            Case 56
                ' The two caption texts are placed inside SQL string literals, so each single
                ' quote in them is doubled; a text such as O'X becomes 'O''X' and stays one
                ' literal. Which text appears depends only on whether IST_SNOWCHAINS is 1; NULL or
                ' any other value takes the ELSE branch.
                GetColumn = "(CASE WHEN LIEFERSCHEIN.IST_SNOWCHAINS = 1 THEN '" & Replace(CStr(colLoc.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(colLoc.Item("1295")), "'", "''") & "' END) "
            Case 57
                GetColumn = "(CASE WHEN LIEFERSCHEIN.IST_VORFRACHT = 1 THEN '" & Replace(CStr(colLoc.Item("1294")), "'", "''") & "' ELSE '" & Replace(CStr(colLoc.Item("1295")), "'", "''") & "' END)"
            Case 58
                GetColumn = "LIEFERSCHEIN.RESTMENGE" : pstrFormatByRef = "0.000"
            Case 59
                GetColumn = "T_ME_RM.KURZ"
            Case 60
                GetColumn = "LIEFERSCHEIN.BEMERKUNG"
            Case 61
                GetColumn = "LIEFERSCHEIN_STATUS.STATUS_GER"
            Case 62
                GetColumn = "LIEFERSCHEIN_STATUS.STATUS_DATUM"

            Case 63
                GetColumn = "USERS_STORNO.KURZ"
            Case 64
                GetColumn = "LIEFERSCHEIN.DATUM_STORNO" : pstrFormatByRef = "dd.MM.yyyy"

            Case 65
                GetColumn = "ADR_ERSTELLER.KURZBEZEICHNUNG"
            Case 66
                GetColumn = "ADR_ERSTELLER.NUMMER"
            Case 67
                GetColumn = "ADR_FAHRER.KURZBEZEICHNUNG"
            Case 68
                GetColumn = "ADR_FAHRER.NUMMER"

            Case 69
                GetColumn = "ADR_FRACHTZAHLER.KURZBEZEICHNUNG"
            Case 70
                GetColumn = "ADR_FRACHTZAHLER.NUMMER"

            Case 71
                GetColumn = "LIEFERSCHEIN.DATUM" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 72
                GetColumn = "LIEFERSCHEIN.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 73
                GetColumn = "USERS.KURZ"
            Case 74
                GetColumn = "USERS_AND.KURZ"
            Case 75
                GetColumn = "ADR_ABHOLADRESSE.NUMMER"
            Case 76
                GetColumn = "ADR_ABHOLADRESSE.KURZBEZEICHNUNG"

            Case 77
                GetColumn = "LIEFERSCHEIN_ACL_ORG.KURZ"

            Case 78
                ' Lists the numbers of every LIEFERSCHEIN row that shares this row's
                ' GUID_GROUPING, the row itself included. Each number is prefixed with ", " and
                ' FOR XML PATH('') concatenates them, then STUFF removes the first two characters:
                ' numbers A and B give ", A, B", then "A, B". A NULL GUID_GROUPING matches no row,
                ' since NULL = NULL is not true in SQL, so no numbers come back.
                GetColumn = "STUFF((SELECT ', ' + LTRIM(RTRIM(LI_GROUP.NUMMER)) FROM LIEFERSCHEIN M " & _
                                  "  INNER JOIN LIEFERSCHEIN LI_GROUP ON LI_GROUP.GUID_GROUPING  =M.GUID_GROUPING WHERE M.ID = LIEFERSCHEIN.ID FOR XML PATH('')), 1, 2, '')" : pstrAgregateByRef = "FORXML"
            Case 79
                ' Same pattern as id 78, but the related rows are those sharing GUID_LADUNG.
                GetColumn = "STUFF((SELECT ', ' + LTRIM(RTRIM(LI_FUHR_GROUP.NUMMER)) FROM LIEFERSCHEIN LF " & _
                                  "  INNER JOIN LIEFERSCHEIN LI_FUHR_GROUP ON LI_FUHR_GROUP.GUID_LADUNG  =LF.GUID_LADUNG WHERE LF.ID = LIEFERSCHEIN.ID FOR XML PATH('')), 1, 2, '')" : pstrAgregateByRef = "FORXML"
            Case 80
                GetColumn = "LIEFERSCHEIN_WAREN.ORDNUNG"
            Case 81
                GetColumn = "LIEFERSCHEIN_WAREN.NUMMER"
            Case 82
                GetColumn = "LIEFERSCHEIN_WAREN.BEZEICHNUNG"
            Case 83
                GetColumn = "LIEFERSCHEIN_WAREN.MENGE" : pstrFormatByRef = "0.00" : pstrAgregateByRef = "SUM"
            Case 84
                GetColumn = "LIEFERSCHEIN_WAREN_T_ME.KURZ"
            Case 85
                GetColumn = "LIEFERSCHEIN_WAREN.ID"
            Case 86
                GetColumn = "LIEFERSCHEIN_WAREN_ADR.KURZBEZEICHNUNG"

            Case 91
                GetColumn = "SUB_TDN.LIEFERSCHEIN_ORIG"
            Case 92
                GetColumn = "SUB_TDN.LIEFERSCHEIN_SUB"
            Case 93
                GetColumn = "LIEFERSCHEIN.KUNDE_VERTRAG_NR"
            Case 94
                ' The ISO week number is computed by SQL Server and shown as a whole number
                ' through format "0".
                GetColumn = "datepart(iso_week, LIEFERSCHEIN.DATUM_LIEFERSCHEIN)" : pstrFormatByRef = "0"
            Case 95
                GetColumn = "HAB.KUBATUR" : pstrAgregateByRef = "SUM" : pstrFormatByRef = "0.000"
            Case 96
                GetColumn = "XML_HDS.DATUM_HAB"
            Case 101
                ' Shows Addressname when it is not NULL; otherwise first name and surname joined
                ' by a space, each NULL part replaced by an empty string. FirstName 'A' and
                ' Surname 'B' give 'A B'; with only FirstName 'A' the result is 'A ' with a
                ' trailing space, and with all three NULL it is a single space.
                GetColumn = "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))  "
            Case 102
                GetColumn = "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))  "
            Case 103
                GetColumn = "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))"
            Case 104
                GetColumn = "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))"
            Case 105
                GetColumn = "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))"
            Case 106
                GetColumn = "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))"
            Case 107
                GetColumn = "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))"
            Case 108
                GetColumn = "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))"
            Case 109
                GetColumn = "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))"
            Case 110
                GetColumn = "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))"
            Case 111
                GetColumn = "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))"
            Case 112
                GetColumn = "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))"

            Case 200
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_POLTER_ID" : pstrFormatByRef = "0x"
            Case 201
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_POLTER_NR"
            Case 202
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_LOS"
            Case 203
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_LISTE"
            Case 204
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_LKW_NR"
            Case 205
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_FAHRER"
            Case 206
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_WAGGON"
            Case 207
                GetColumn = "LIEFERSCHEIN_DETAIL.NL_MENGE_REST" : pstrFormatByRef = "0.00" : pstrAgregateByRef = "SUM"

            Case 210
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM1" : pstrFormatByRef = "dd.MM.yyyy"
            Case 211
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM2" : pstrFormatByRef = "dd.MM.yyyy"
            Case 212
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM3" : pstrFormatByRef = "dd.MM.yyyy"
            Case 213
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM4" : pstrFormatByRef = "dd.MM.yyyy"
            Case 214
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREIDATUM5" : pstrFormatByRef = "dd.MM.yyyy"
            Case 215
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREITEXT1"
            Case 216
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREITEXT2"
            Case 217
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREITEXT3"
            Case 218
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREITEXT4"
            Case 219
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREITEXT5"
            Case 220
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREINUM1" : pstrFormatByRef = "0.00"
            Case 221
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREINUM2" : pstrFormatByRef = "0.00"
            Case 222
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREINUM3" : pstrFormatByRef = "0.00"
            Case 223
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREINUM4" : pstrFormatByRef = "0.00"
            Case 224
                GetColumn = "LIEFERSCHEIN_DETAIL_FREE.FREINUM5" : pstrFormatByRef = "0.00"
            Case 225
                GetColumn = "DETAIL_T_RELTABLE1.KURZ"
            Case 226
                GetColumn = "DETAIL_T_RELTABLE1.LANG"
            Case 227
                GetColumn = "DETAIL_T_RELTABLE1.BESCHREIBUNG"
            Case 228
                GetColumn = "DETAIL_T_RELTABLE2.KURZ"
            Case 229
                GetColumn = "DETAIL_T_RELTABLE2.LANG"
            Case 230
                GetColumn = "DETAIL_T_RELTABLE2.BESCHREIBUNG"
            Case 231
                GetColumn = "DETAIL_T_RELTABLE3.KURZ"
            Case 232
                GetColumn = "DETAIL_T_RELTABLE3.LANG"
            Case 233
                GetColumn = "DETAIL_T_RELTABLE3.BESCHREIBUNG"
            Case 234
                GetColumn = "DETAIL_T_RELTABLE4.KURZ"
            Case 235
                GetColumn = "DETAIL_T_RELTABLE4.LANG"
            Case 236
                GetColumn = "DETAIL_T_RELTABLE4.BESCHREIBUNG"
            Case 237
                GetColumn = "DETAIL_T_RELTABLE5.KURZ"
            Case 238
                GetColumn = "DETAIL_T_RELTABLE5.LANG"
            Case 239
                GetColumn = "DETAIL_T_RELTABLE5.BESCHREIBUNG"
            Case 240
                GetColumn = "LIEFERSCHEIN.DATUM_FREIGABE_ABGLEICH" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 241
                GetColumn = "USERS_FREIGABE_ABGLEICH.KURZ"

            Case 243
                GetColumn = "ADR_EINKAUFER.NUMMER"
            Case 244
                GetColumn = "ADR_SUBLIEFERANT.KURZBEZEICHNUNG"
            Case 245
                GetColumn = "ADR_SUBLIEFERANT.NUMMER"
            Case 246
                GetColumn = "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG"
            Case 247
                GetColumn = "ADR_LOGISTIKKOORDINATOR.NUMMER"
            Case 248
                GetColumn = "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG"
            Case 249
                GetColumn = "ADR_LOGISTIKANSPRECHPARTNER.NUMMER"
            Case 250
                GetColumn = "LIEFERSCHEIN.LIEFERANT_VERTRAG_NR"
            Case 251
                GetColumn = "LIEFERSCHEIN.TRANSPORT_VERTRAG_NR"
            Case 252
                GetColumn = "LIEFERSCHEIN.TRANSPORT_BEDARFS_NR"
            Case 254
                GetColumn = "MODELS_APP_KONFIG.NAME"
            Case 255
                GetColumn = "T_ME_VM.KURZ"
            Case 256
                GetColumn = "T_QUASATOR.WO_KURZ"
            Case 257
                GetColumn = "T_QUASATOR.WO_LANG"
            Case 258
                GetColumn = "T_GEMARKUNG.GEM_KURZ"
            Case 259
                GetColumn = "T_GEMARKUNG.GEM_LANG"
            Case 260
                GetColumn = "T_NA.KURZ"
            Case 261
                GetColumn = "T_KALAMITAET.KURZ"
            Case 262
                GetColumn = "LIEFERSCHEIN.DATUM_FREIGABE" : pstrFormatByRef = "dd.MM.yyyy"
            Case 263
                GetColumn = "LIEFERSCHEIN.DATUM_ABGESCHLOSSEN" : pstrFormatByRef = "dd.MM.yyyy"
            Case 265
                GetColumn = "T_LIEFERART.KURZ"
            Case 266
                GetColumn = "T_LIEFERART.LANG"
            ' These ids exist only as join prerequisites in GetFrom; the empty case keeps them out
            ' of Case Else, so they return an empty expression.
            Case 97, 100, 264, 270, 300

            Case 271
                GetColumn = "RECH_WAREN.MENGE" : pstrFormatByRef = "#,##0.000" : pstrAgregateByRef = "SUM"
            Case 272
                GetColumn = "CAST(ROUND(RECH_WAREN.PREIS_EINH,2) as numeric(14,2))" : pstrFormatByRef = "#,##0.00"
            Case 273
                GetColumn = "RECH_WAREN_T_ME.KURZ"
            Case 274
                ' Embeds the expression that the four-argument GetColumn returns for id 272,
                ' multiplies by the quantity, scales by 0.01 when the unit's PROZENT is 1, rounds
                ' to two places, then applies RABATT as a percentage and rounds again. Price
                ' 10.00, quantity 3, PROZENT 1 and RABATT 10: ROUND(0.30,2) = 0.30, times 0.9
                ' gives 0.27. With PROZENT 0 it is 30.00 times 0.9 = 27.00; a NULL RABATT counts
                ' as 0.
                GetColumn = "ROUND(ROUND(" & GetColumn(pTyp, 272, False, False) & "*RECH_WAREN.MENGE*CASE WHEN RECH_WAREN_T_ME.PROZENT = 1 THEN 0.01 ELSE 1 END,2)*(1-ISNULL(RECH_WAREN.RABATT,0)/100),2)" : pstrFormatByRef = "#,##0.00" : pstrAgregateByRef = "SUM"
            Case 275
                GetColumn = "RECH_KOPF_WAREN.NUMMER"
            Case 276
                GetColumn = "RECH_KOPF_WAREN.DATUM_RECH" : pstrFormatByRef = "dd.MM.yyyy"
            Case 277
                GetColumn = "RECH_KOPF_ADR.KURZBEZEICHNUNG"
            Case 278
                ' Takes BEZEICHNUNG_RECH, falls back to LANG when it is NULL, and to KURZ when
                ' both are NULL.
                GetColumn = "ISNULL(ISNULL(RECH_KOPF_KAT.BEZEICHNUNG_RECH,RECH_KOPF_KAT.LANG),RECH_KOPF_KAT.KURZ)"

            Case 301 : GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM1" : pstrFormatByRef = "dd.MM.yyyy"
            Case 302 : GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM2" : pstrFormatByRef = "dd.MM.yyyy"
            Case 303 : GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM3" : pstrFormatByRef = "dd.MM.yyyy"
            Case 304 : GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM4" : pstrFormatByRef = "dd.MM.yyyy"
            Case 305 : GetColumn = "LIEFERSCHEIN_FREE.FREIDATUM5" : pstrFormatByRef = "dd.MM.yyyy"
            Case 306 : GetColumn = "LIEFERSCHEIN_FREE.FREITEXT1"
            Case 307 : GetColumn = "LIEFERSCHEIN_FREE.FREITEXT2"
            Case 308 : GetColumn = "LIEFERSCHEIN_FREE.FREITEXT3"
            Case 309 : GetColumn = "LIEFERSCHEIN_FREE.FREITEXT4"
            Case 310 : GetColumn = "LIEFERSCHEIN_FREE.FREITEXT5"
            Case 311 : GetColumn = "LIEFERSCHEIN_FREE.FREINUM1" : pstrFormatByRef = "0.00"
            Case 312 : GetColumn = "LIEFERSCHEIN_FREE.FREINUM2" : pstrFormatByRef = "0.00"
            Case 313 : GetColumn = "LIEFERSCHEIN_FREE.FREINUM3" : pstrFormatByRef = "0.00"
            Case 314 : GetColumn = "LIEFERSCHEIN_FREE.FREINUM4" : pstrFormatByRef = "0.00"
            Case 315 : GetColumn = "LIEFERSCHEIN_FREE.FREINUM5" : pstrFormatByRef = "0.00"
            Case 316 : GetColumn = "LIEFERSCHEIN_FREE.FREIBIT1"
            Case 317 : GetColumn = "LIEFERSCHEIN_FREE.FREIBIT2"
            Case 318 : GetColumn = "LIEFERSCHEIN_FREE.FREIBIT3"
            Case 319 : GetColumn = "LIEFERSCHEIN_FREE.FREIBIT4"
            Case 320 : GetColumn = "LIEFERSCHEIN_FREE.FREIBIT5"
            Case 321 : GetColumn = "T_RELTABLE1.KURZ"
            Case 322 : GetColumn = "T_RELTABLE1.LANG"
            Case 323 : GetColumn = "T_RELTABLE1.BESCHREIBUNG"
            Case 324 : GetColumn = "T_RELTABLE2.KURZ"
            Case 325 : GetColumn = "T_RELTABLE2.LANG"
            Case 326 : GetColumn = "T_RELTABLE2.BESCHREIBUNG"
            Case 327 : GetColumn = "T_RELTABLE3.KURZ"
            Case 328 : GetColumn = "T_RELTABLE3.LANG"
            Case 329 : GetColumn = "T_RELTABLE3.BESCHREIBUNG"
            Case 330 : GetColumn = "T_RELTABLE4.KURZ"
            Case 331 : GetColumn = "T_RELTABLE4.LANG"
            Case 332 : GetColumn = "T_RELTABLE4.BESCHREIBUNG"
            Case 333 : GetColumn = "T_RELTABLE5.KURZ"
            Case 334 : GetColumn = "T_RELTABLE5.LANG"
            Case 335 : GetColumn = "T_RELTABLE5.BESCHREIBUNG"

            Case Else
                ' Ids at or above alLieferschein_ColumnID are looked up in the extra column list;
                ' any other unmatched id keeps the empty defaults.
                If pId >= alLieferschein_ColumnID Then
                    If AlLieferschein.Count = 0 Then LoadAlLieferschein()
                    For i As Integer = 0 To AlLieferschein.Count - 1
                        If AlLieferschein(i).ColId = pId Then
                            GetColumn = AlLieferschein(i).ColField
                            ' The loop does not stop at a match, so if two entries share an id the
                            ' last one wins. Extra columns never carry an aggregate hint, and
                            ' their format comes from ColFormat.
                            pstrAgregateByRef = ""
                            pstrFormatByRef = AlLieferschein(i).ColFormat
                        End If
                    Next
                End If
        End Select
    End Function

    ''' <summary>
    ''' Appends the joins that column pId needs to pStrFrom and returns the result. A join that
    ''' depends on another one first calls GetFrom with the id of that prerequisite, such as 15 for
    ''' the detail rows or 100 for the JALVEVIA data. pBasicTableByRef is set before delegation, so it is
    ''' always LIEFERSCHEIN.
    ''' </summary>
    Public Shared Overloads Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim pboolAddFrom As Boolean
        Dim pstrJoinTable As String = ""
        pBasicTableByRef = "LIEFERSCHEIN"
        ' An empty string from Demo_GetFrom means the demo has no join for this id, and the
        ' hard-coded cases answer instead.
        If useNewGenerator Then
            Dim res = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If res <> "" Then
                Return res
            End If
        End If
        ' Each case puts at most one join into pstrJoinTable. Cases that depend on another table
        ' first rebuild pstrFrom from the prerequisite id through the three-argument GetFrom
        ' overload, so prerequisite joins end up before the dependent one in the FROM text.
        Select Case pId
        ' ADR is joined once per role under its own alias (ADR_LIEFERANT, ADR_EINKAUFER and so
        ' on), so several roles can be selected together. Both ids of a pair produce the same join
        ' text, which the check at the end appends only once.
        Case 6, 7
            pstrJoinTable = " LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT "

        Case 8, 243
            pstrJoinTable = " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = LIEFERSCHEIN.ID_ADR_EINKAUFER "
        Case 9, 10
            pstrJoinTable = " LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER "
        Case 11, 12
            pstrJoinTable = " LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG "

        Case 14
            ' Id 14 joins T_ME without an alias; the other unit joins (ids 20, 59, 84, 255, 273)
            ' use their own aliases, so the header unit and the other units can appear in one
            ' query.
            pstrJoinTable = " LEFT JOIN T_ME On T_ME.ID =  LIEFERSCHEIN.ID_T_ME "
        ' Every id that reads a LIEFERSCHEIN_DETAIL column, plus the prerequisite id 15, shares
        ' this one join; it yields one row per detail line, and a header without detail lines
        ' keeps one row with NULL detail columns.
        Case 15, 21, 31, 32, 33, 34, 35, 36, 26, 27, 28, 200, 201, 202, 203, 204, 205, 206, 207
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN_DETAIL On LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN =  LIEFERSCHEIN.ID"
        Case 16
            ' Pulls the detail join first, because T_HOLZSORTE is joined on a LIEFERSCHEIN_DETAIL
            ' column; without it the ON clause would refer to a table not yet in the FROM text.
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID =  LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE "
        Case 17
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_HOLZART On T_HOLZART.ID =  LIEFERSCHEIN_DETAIL.ID_T_HOLZART "

        Case 18, 45
            ' Id 18 has no column of its own in GetColumn; it is the prerequisite that id 19 pulls
            ' before joining VERTRAG_KOPF.
            pstrJoinTable = " LEFT JOIN TRANSPORTAUFTRAG On TRANSPORTAUFTRAG.ID =  LIEFERSCHEIN.ID_TRANSPORTAUFTRAG "
        Case 19
            pstrFrom = GetFrom(pTyp, 18, pstrFrom)
            pstrJoinTable = " LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID =  TRANSPORTAUFTRAG.ID_VERTRAG_KOPF "
        Case 20
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = "  LEFT JOIN T_ME AS DETAIL_ME On DETAIL_ME.ID =  LIEFERSCHEIN_DETAIL.ID_T_ME "
        Case 22, 23
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID =  LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL"
        Case 25, 96
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            ' XML_HDS gives, per detail row, the distinct HAB_KOPF names and the distinct HAB
            ' dates (convert style 104) as comma-separated text. Each value is prefixed with '#!',
            ' FOR XML PATH('') concatenates them, Replace turns each '#!' into ', ' and STUFF
            ' drops the first two characters: names A and B give '#!A#!B', then ', A, B', then 'A,
            ' B'. The outer DISTINCT collapses the duplicates the LEFT JOIN on HAB produces, since
            ' both values depend only on DETAIL_XML.ID.
            pstrJoinTable = "  LEFT JOIN    " &
                  "( " &
                  "  SELECT DISTINCT DETAIL_XML.ID,  " &
                  "( SELECT  STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(HAB_KOPF.NAME)) AS [text()] " &
                  "FROM LIEFERSCHEIN_DETAIL " &
                  "LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " &
                  "LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " &
                  "WHERE LIEFERSCHEIN_DETAIL.ID = DETAIL_XML.ID " &
                  "FOR XML PATH('')),'#!',', '), 1, 2, '') ) HAB_NAME, " &
                  "( SELECT  STUFF(Replace((SELECT DISTINCT '#!' + LTRIM(RTRIM(convert(nvarchar(15), HAB_KOPF.DATUM_HAB,104))) AS [text()] " &
                  "FROM LIEFERSCHEIN_DETAIL " &
                  "LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " &
                  "LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " &
                  "WHERE LIEFERSCHEIN_DETAIL.ID = DETAIL_XML.ID " &
                  "FOR XML PATH('')),'#!',', '), 1, 2, '') ) DATUM_HAB " &
                  "FROM LIEFERSCHEIN_DETAIL DETAIL_XML " &
                  "LEFT JOIN HAB ON DETAIL_XML.ID = HAB.ID_LIEFERSCHEIN_DETAIL " &
                  ") XML_HDS ON XML_HDS.ID = LIEFERSCHEIN_DETAIL.ID"
        Case 29, 30
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID =  LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF"

        Case 37
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN USERS DETAIL_USERS On DETAIL_USERS.ID =  LIEFERSCHEIN_DETAIL.ID_USERS"
        Case 38
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN USERS DETAIL_USERS_AND On DETAIL_USERS_AND.ID =  LIEFERSCHEIN_DETAIL.ID_USERS_ANDERUNG"
        Case 40, 41, 42, 43
            ' Ids 40 to 43 share one GEO_POSITION join; GetColumn applies the coordinate functions
            ' to its GEO column.
            pstrJoinTable = " LEFT JOIN GEO_POSITION  ON GEO_POSITION.ID = LIEFERSCHEIN.ID_GEO_POSITION "
        Case 44
            pstrJoinTable = " LEFT JOIN BEREITSMELDUNG  ON BEREITSMELDUNG.ID = LIEFERSCHEIN.ID_BEREITSMELDUNG "
        Case 47
            ' T_ZERT_ART is joined on a LIEFERSCHEIN_ZERT column, so id 48 is pulled first.
            pstrFrom = GetFrom(pTyp, 48, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_ZERT_ART  ON T_ZERT_ART.ID = LIEFERSCHEIN_ZERT.ID_T_ZERT_ART "
        Case 48
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN_ZERT  ON LIEFERSCHEIN_ZERT.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID "
        Case 50, 51
            pstrJoinTable = " LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = LIEFERSCHEIN.ID_ADR_KUNDE "

        Case 52
            pstrJoinTable = " LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ "

        Case 59
            pstrJoinTable = " LEFT JOIN T_ME T_ME_RM On T_ME_RM.ID = LIEFERSCHEIN.ID_T_ME_RM "

        Case 61, 62
            ' For each note this keeps the JALVEVIA status rows whose Status_Date equals the latest
            ' date, leaving out status id 40. Two rows with that same latest date give two rows
            ' for the note. Notes without any such status are missing from the derived table, so
            ' the outer LEFT JOIN returns NULL for them.
            pstrJoinTable = " LEFT JOIN (  " &
                   "SELECT LIEFERSCHEIN.ID ,LAST_STATUS.DATUM AS STATUS_DATUM, T_JALVEVIA_STATUS.LANG  STATUS_GER " &
                   "FROM LIEFERSCHEIN " &
                   "LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID " &
                   "LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE FTDN_STATUS ON FTDN_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID " &
                   "INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FTDN_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 " &
                   " INNER JOIN( SELECT LIEFERSCHEIN.ID ,MAX( D.Status_Date ) AS DATUM FROM LIEFERSCHEIN LEFT JOIN JALVEVIA_FILE F ON F.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID " &
                   "LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE D ON D.ID_JALVEVIA_FILE = F.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = D.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 " &
                   "GROUP BY LIEFERSCHEIN.ID) LAST_STATUS ON LAST_STATUS.ID = LIEFERSCHEIN.ID " &
                   "AND LAST_STATUS.DATUM = FTDN_STATUS.Status_Date )  LIEFERSCHEIN_STATUS On LIEFERSCHEIN_STATUS.ID = LIEFERSCHEIN.ID"

        Case 63
            pstrJoinTable = " LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = LIEFERSCHEIN.ID_USERS_STORNO"

        Case 65, 66
            pstrJoinTable = " LEFT JOIN ADR ADR_ERSTELLER ON ADR_ERSTELLER.ID= LIEFERSCHEIN.ID_ADR_ERSTELLER "

        Case 67, 68
            pstrJoinTable = " LEFT JOIN ADR ADR_FAHRER ON ADR_FAHRER.ID = LIEFERSCHEIN.ID_ADR_FAHRER "

        Case 69, 70
            pstrJoinTable = " LEFT JOIN ADR ADR_FRACHTZAHLER ON ADR_FRACHTZAHLER.ID = LIEFERSCHEIN.ID_ADR_FRACHTZAHLER "

        Case 73
            pstrJoinTable = " LEFT JOIN USERS On USERS.ID =  LIEFERSCHEIN.ID_USERS"

        Case 74
            pstrJoinTable = " LEFT JOIN USERS USERS_AND On USERS_AND.ID =  LIEFERSCHEIN.ID_USERS_ANDERUNG"

        Case 75, 76
            pstrJoinTable = " LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = LIEFERSCHEIN.ID_ADR_ABHOLADRESSE "

        Case 77
            pstrJoinTable = " LEFT JOIN ACL LIEFERSCHEIN_ACL_ORG ON LIEFERSCHEIN_ACL_ORG.ID = LIEFERSCHEIN.ID_ACL_ORG "

        Case 80, 81, 82, 83, 85
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN_WAREN  On LIEFERSCHEIN_WAREN.ID_LIEFERSCHEIN =  LIEFERSCHEIN.ID"

        Case 84
            pstrFrom = GetFrom(pTyp, 80, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_ME LIEFERSCHEIN_WAREN_T_ME On LIEFERSCHEIN_WAREN_T_ME.ID =  LIEFERSCHEIN_WAREN.ID_T_ME"

        Case 86
            pstrFrom = GetFrom(pTyp, 80, pstrFrom)
            pstrJoinTable = " LEFT JOIN ADR LIEFERSCHEIN_WAREN_ADR On LIEFERSCHEIN_WAREN_ADR.ID =  LIEFERSCHEIN_WAREN.ID_ADR"

        Case 90
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN SUBLIEFERSCHEIN ON SUBLIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT= LIEFERSCHEIN.ID "

        Case 91, 92
            ' SUB_TDN covers the rows that point to an original through
            ' ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT and the originals they point to. With original A
            ' and sub B: for A, O is NULL and S is B, so ORIG comes from O2 (B's original, A) and
            ' SUB is B; for B, O is A and S is NULL, so ORIG is A and SUB comes from S2 (rows
            ' pointing to A, B). Both rows show the pair A and B; an original with several subs
            ' yields several rows.
            pstrJoinTable = " LEFT JOIN " &
                   " (SELECT LIEFERSCHEIN.ID  " &
                   " ,LIEFERSCHEIN_ORIG= " &
                   " CASE WHEN O.ID IS NOT NULL THEN O.NUMMER WHEN S.ID IS NOT NULL THEN O2.NUMMER END " &
                   " ,LIEFERSCHEIN_SUB= " &
                   " CASE WHEN S.ID IS NOT NULL THEN S.NUMMER WHEN O.ID IS NOT NULL THEN S2.NUMMER END   " &
                   "FROM ( SELECT ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT ID from LIEFERSCHEIN  " &
                   "WHERE ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NOT NULL " &
                   " UNION  SELECT ID from LIEFERSCHEIN  WHERE ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT IS NOT NULL  " &
                   "  ) M " &
                   " INNER JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID = M.ID " &
                   " LEFT JOIN LIEFERSCHEIN O ON O.ID =   LIEFERSCHEIN.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT " &
                   " LEFT JOIN LIEFERSCHEIN S ON S.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT =  LIEFERSCHEIN.ID " &
                   " LEFT JOIN LIEFERSCHEIN O2 ON O2.ID =S.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT " &
                   " LEFT JOIN LIEFERSCHEIN S2 ON S2.ID_LIEFERSCHEIN_ORIG_FUER_SUBFRACHT =O.ID  " &
                   ") SUB_TDN ON SUB_TDN.ID= LIEFERSCHEIN.ID "

        Case 95
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            ' HAB is joined per detail row, so several HAB rows for one detail line give several
            ' result rows, which the SUM hint on id 95 adds up.
            pstrJoinTable = " LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID"

        Case 97
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN_EUDR_KOPF  ON LIEFERSCHEIN_EUDR_KOPF.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID"

        Case 100
            ' This takes the JALVEVIA delivery note with the latest Status_Date. Ties are resolved by
            ' whatever order SQL Server returns. A note without JALVEVIA data gets a NULL JALVEVIA_DATA.ID,
            ' so every JALVEVIA address column comes out NULL.
            pstrJoinTable = " OUTER APPLY (SELECT TOP 1 JALVEVIA.ID " &
                    " FROM dbo.JALVEVIA_TRANSPORT_DELIVERY_NOTE JALVEVIA  " &
                    " LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID " &
                    " WHERE FF.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID " &
                    " ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA "

        Case 101
            ' Each of ids 101 to 112 pulls the OUTER APPLY of id 100 first, because the address is
            ' matched on JALVEVIA_DATA.ID. Each alias filters JALVEVIA_ADDRESS on its own
            ' ID_T_JALVEVIA_ADRESS_TYP value, 1 to 12, so several address roles can be joined in
            ' the same query without mixing rows.
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1 "
        Case 102
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2 "
        Case 103
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3 "
        Case 104
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4 "
        Case 105
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5 "
        Case 106
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6 "
        Case 107
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7 "
        Case 108
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8 "
        Case 109
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9 "
        Case 110
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10 "
        Case 111
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11 "
        Case 112
            pstrFrom = GetFrom(pTyp, 100, pstrFrom)
            pstrJoinTable = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG " &
                                "ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12 "

            'FreeFelder
        Case 210, 211, 212, 213, 214, 215, 216, 217, 218, 219, 220, 221, 222, 223, 224
            ' The detail free fields hang off LIEFERSCHEIN_DETAIL, so the detail join (id 15) is
            ' pulled first.
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN_DETAIL_FREE ON LIEFERSCHEIN_DETAIL_FREE.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID "
        Case 225, 226, 227
            ' Pulls id 210, which in turn pulls 15, so the FROM text is built in the order detail,
            ' detail free fields, related table; all five DETAIL_T_RELTABLE aliases share the one
            ' LIEFERSCHEIN_DETAIL_FREE join.
            pstrFrom = GetFrom(pTyp, 210, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE1 ON DETAIL_T_RELTABLE1.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE1 "
        Case 228, 229, 230
            pstrFrom = GetFrom(pTyp, 210, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE2 ON DETAIL_T_RELTABLE2.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE2 "
        Case 231, 232, 233
            pstrFrom = GetFrom(pTyp, 210, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE3 ON DETAIL_T_RELTABLE3.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE3 "
        Case 234, 235, 236
            pstrFrom = GetFrom(pTyp, 210, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE4 ON DETAIL_T_RELTABLE4.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE4 "
        Case 237, 238, 239
            pstrFrom = GetFrom(pTyp, 210, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE DETAIL_T_RELTABLE5 ON DETAIL_T_RELTABLE5.ID = LIEFERSCHEIN_DETAIL_FREE.ID_T_RELTABLE5 "

        Case 241
            pstrJoinTable = " LEFT JOIN USERS USERS_FREIGABE_ABGLEICH ON USERS_FREIGABE_ABGLEICH.ID = LIEFERSCHEIN.ID_USERS_FREIGABE_ABGLEICH "

        Case 244, 245
            pstrJoinTable = " LEFT JOIN ADR ADR_SUBLIEFERANT ON ADR_SUBLIEFERANT.ID= LIEFERSCHEIN.ID_ADR_SUBLIEFERANT "
        Case 246, 247
            pstrJoinTable = " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR ON ADR_LOGISTIKKOORDINATOR.ID= LIEFERSCHEIN.ID_ADR_LOGISTIKKOORDINATOR "
        Case 248, 249
            pstrJoinTable = " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER ON ADR_LOGISTIKANSPRECHPARTNER.ID= LIEFERSCHEIN.ID_ADR_LOGISTIKANSPRECHPARTNER "

        Case 253
            pstrJoinTable = " LEFT JOIN JALVEVIA_APP_KONFIG_KOPF ON JALVEVIA_APP_KONFIG_KOPF.ID = LIEFERSCHEIN.ID_JALVEVIA_APP_KONFIG_KOPF "
        Case 254
            ' Id 254 needs JALVEVIA_APP_KONFIG_KOPF, which only id 253 adds, before MODELS can be
            ' joined on its ID_MODELS.
            pstrFrom = GetFrom(pTyp, 253, pstrFrom)

            pstrJoinTable = " LEFT JOIN MODELS MODELS_APP_KONFIG on MODELS_APP_KONFIG.ID = JALVEVIA_APP_KONFIG_KOPF.ID_MODELS "

        Case 255
            pstrJoinTable = " LEFT JOIN T_ME T_ME_VM On T_ME_VM.ID = LIEFERSCHEIN.ID_T_ME_VM "

        Case 256, 257
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_QUASATOR  On T_QUASATOR.ID = LIEFERSCHEIN_DETAIL.ID_T_QUASATOR "

        Case 258, 259
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_GEMARKUNG  On T_GEMARKUNG.ID = LIEFERSCHEIN_DETAIL.ID_T_GEMARKUNG "

        Case 260
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_NA  On T_NA.ID = LIEFERSCHEIN_DETAIL.ID_T_NA "

        Case 261
            pstrFrom = GetFrom(pTyp, 15, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_KALAMITAET  On T_KALAMITAET.ID = LIEFERSCHEIN_DETAIL.ID_T_KALAMITAET "

        Case 264
            ' Joins on the contract number text rather than an id, so several VERTRAG_KOPF rows
            ' with the same NUMMER repeat the LIEFERSCHEIN row, and a header without
            ' KUNDE_VERTRAG_NR matches nothing.
            pstrJoinTable = " LEFT JOIN VERTRAG_KOPF LVK ON LVK.NUMMER = LIEFERSCHEIN.KUNDE_VERTRAG_NR"
        Case 265, 266
            pstrFrom = GetFrom(pTyp, 264, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = LVK.ID_T_LIEFERART"

        Case 270, 271, 272
            ' RECH_WAREN is reached through LIEFERSCHEIN_WAREN, so id 80 is pulled first; id 270
            ' has no column of its own and serves as the prerequisite for ids 273 to 278.
            pstrFrom = GetFrom(pTyp, 80, pstrFrom)
            pstrJoinTable = " LEFT JOIN RECH_WAREN On RECH_WAREN.ID = LIEFERSCHEIN_WAREN.ID_RECH_WAREN "
        Case 273
            pstrFrom = GetFrom(pTyp, 270, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_ME RECH_WAREN_T_ME On RECH_WAREN_T_ME.ID = RECH_WAREN.ID_T_ME "
        Case 274
            ' Id 274 adds no join of its own; its GetColumn expression reads RECH_WAREN and
            ' RECH_WAREN_T_ME, which the chain 273, 270, 80 supplies.
            pstrFrom = GetFrom(pTyp, 273, pstrFrom)
        Case 275, 276
            pstrFrom = GetFrom(pTyp, 270, pstrFrom)
            pstrJoinTable = " LEFT JOIN RECH_KOPF RECH_KOPF_WAREN On RECH_KOPF_WAREN.ID = RECH_WAREN.ID_RECH_KOPF "
        Case 277
            pstrFrom = GetFrom(pTyp, 275, pstrFrom)
            pstrJoinTable = " LEFT JOIN ADR RECH_KOPF_ADR On RECH_KOPF_ADR.ID = RECH_KOPF_WAREN.ID_ADR_KU "
        Case 278
            pstrFrom = GetFrom(pTyp, 275, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_KAT_ADRESS RECH_KOPF_KAT On RECH_KOPF_KAT.ID = RECH_KOPF_WAREN.ID_T_KAT_ADRESS "

        ' Every header free field id, plus the prerequisite id 300, shares this single
        ' LIEFERSCHEIN_FREE join.
        Case 300 To 320
            pstrJoinTable = " LEFT JOIN LIEFERSCHEIN_FREE  ON LIEFERSCHEIN_FREE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID "
        Case 321, 322, 323
            ' Pulls the LIEFERSCHEIN_FREE join (id 300) because the related table is matched on
            ' one of its columns.
            pstrFrom = GetFrom(pTyp, 300, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE1 "
        Case 324, 325, 326
            pstrFrom = GetFrom(pTyp, 300, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE2 "
        Case 327, 328, 329
            pstrFrom = GetFrom(pTyp, 300, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE3 "
        Case 330, 331, 332
            pstrFrom = GetFrom(pTyp, 300, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE4 "
        Case 333, 334, 335
            pstrFrom = GetFrom(pTyp, 300, pstrFrom)
            pstrJoinTable = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE5 "

        ' Id 24 reads a column of LIEFERSCHEIN itself, so it needs nothing beyond the base table.
        Case 24
            'standard

        Case Else
            ' An extra column first pulls the detail join (id 15), then adds its own SqlAddTable
            ' and SqlJoinTable text; ids below alLieferschein_ColumnID with no case add no join.
            If pId >= alLieferschein_ColumnID Then
                If AlLieferschein.Count = 0 Then LoadAlLieferschein()
                For i As Integer = 0 To AlLieferschein.Count - 1
                    If AlLieferschein(i).ColId = pId Then
                        pStrFrom = GetFrom(pTyp, 15, pStrFrom)
                        ' SqlAddTable is added only when its text is not already in the FROM
                        ' clause, so several extra columns that share one table add it once;
                        ' SqlJoinTable is always appended to pstrJoinTable here.
                        If InStr(pStrFrom, AlLieferschein(i).SqlAddTable) = 0 Then pstrJoinTable = AlLieferschein(i).SqlAddTable
                        pstrJoinTable = pstrJoinTable & AlLieferschein(i).SqlJoinTable
                    End If
                Next
            End If
        End Select

        ' When neither the caller nor a prerequisite supplied anything, the FROM text starts from
        ' the base table name in pBasicTableByRef.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef

        If pboolAddFrom Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, pstrJoinTable) = 0, pstrJoinTable, "")
        Else
            ' The join is appended only when its exact text is not yet in pStrFrom, so asking for
            ' the same or a sibling id twice adds it once. Starting from an empty pStrFrom, id 14
            ' returns "LIEFERSCHEIN LEFT JOIN T_ME On ..."; passing that result back in with id 14
            ' returns it unchanged. The check compares text, so a copy of a join with different
            ' spacing would not be recognised.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, pstrJoinTable) = 0, pstrJoinTable, "")
        End If

    End Function

End Class
End Namespace
