' Builds the SQL pieces for a column-pickable query rooted at table VERTRAG_KOPF. ComboTypArr
' fills the picker array with numeric column ids, captions and group captions. GetColumn turns one
' id into a select expression, a display format and an optional aggregate. GetFrom turns the same
' id into the joins it needs and appends them to a FROM string the caller passes in. The three
' methods share one integer id space, so an id offered by ComboTypArr needs matching cases in
' GetColumn and GetFrom. When option DEMO_GENERATOR is 1, each method first hands off to a Demo_
' routine.
Imports DorlaVex
Imports MidetorLocCore
Imports LanviVo
Imports CalbeTra
Imports JaldeRio

Namespace JalreVik
    ''' <summary>
    ''' Inherits C_GenOld and hides its ComboTypArr, GetColumn and GetFrom with Shadows. Only calls
    ''' made through C_Gen_VERTRAG reach these versions. Calls written as C_GenOld.GetColumn or
    ''' C_GenOld.GetFrom inside this class bind to the base members, not to the ones below.
    ''' </summary>
    Public Class C_Gen_VERTRAG
        Inherits C_GenOld

        ''' <summary>
        ''' Localized strings loaded once for keys 1294 and 1295 and read by key in GetColumn. There
        ''' they are spliced as quoted SQL literals into the CASE expressions of ids 46, 51 and 187.
        ''' </summary>
        Private Shared ReadOnly ColString As Collection

        ''' <summary>
        ''' True when option DEMO_GENERATOR equals 1 at type initialization, and each public method
        ''' checks it first. It is read once per process, so changing the option later does not
        ''' switch between the Demo_ path and the local tables until the type is loaded again.
        ''' </summary>
        Private Shared useNewGenerator As Boolean

        ''' <summary>
        ''' The shared constructor runs once, before the first use of any shared member, so
        ''' ColString and useNewGenerator are set by the time any method runs. If it throws, every
        ''' later access to the class fails with TypeInitializationException.
        ''' </summary>
        Shared Sub New()
            ColString = C_Loc.LoadColString(0, "1294, 1295", "")
            useNewGenerator = C_Optionen.GetNumber("DEMO_GENERATOR") = 1
            ' Requests the module registered under VERTRAG, with Nothing as the second argument,
            ' only when the demo path is on. Nothing from this call is stored in the class.
            If useNewGenerator Then GenModuleRegistry.GetModule("VERTRAG", Nothing)
        End Sub

        ''' <summary>
        ''' Fills pArrComboByRef with the selectable columns for node tag pNodeTag. Each Addlv call
        ''' passes the array, the column id that GetColumn and GetFrom switch on, one caption column
        ''' or an array of them, a group caption column and a flag. Which ids appear depends on
        ''' pNodeTag: VERTRAG_AUSWAHL gets a reduced set, and KVIZ and TA_VERTRAG change which
        ''' VERTRAG_MENGEN, VERTRAG_PREIS and transport ids are offered.
        ''' </summary>
        Public Shared Shadows Sub ComboTypArr(ByRef pArrComboByRef(,) As String, pNodeTag As String)

            ' On the demo path the whole list comes from Demo_ComboTypArr and none of the ids
            ' below are added, even if that call adds nothing. GetColumn and GetFrom behave
            ' differently: they fall back to their own tables when the demo result is empty.
            If useNewGenerator Then

                Demo_ComboTypArr(pArrComboByRef, pNodeTag, "VERTRAG")

                Exit Sub

            End If

            Dim pColumn As Dictionary(Of String, StringsColumn)

            ' Holds the keys of every caption read as pColumn(...) below, because
            ' LoadGeneratorColString returns a Dictionary keyed by these strings. The Dictionary
            ' indexer throws KeyNotFoundException for a key it lacks. A new Addlv caption
            ' therefore needs its key added to this list, or the whole method fails before the
            ' array is complete.
            Const cFilter1 As String = " 24, 33, 34, 60, 61, 62, 63, 73, 90, 91, 118, 120, 122, 165, 196, 197, 367,364,363,1794,1796,1795, 489, 491, 497, 575, 680, 681, 682, 683 ,684, 685, 686, 687, 688, 689, 690, 691, 692, 695, 720, 721, 723, 725, 726, 734, 735, 752, 757, 759, 760, 762, 763, 764, 767, " &
                                      "768, 769, 770, 771, 772, 773, 774, 775, 776, 777, 778, 779, 780, 781, 782, 783, 784, 785, 786, 796, 804, 805, 806, 807, 808, 809, 810, 869, 945," &
                                      "947, 1000, 1002, 1004, 1006, 1007, 1009, 1010, 1011, 1070, 1071, 1546, 1556, 1557, 1562, 1550, 1764,1797,294, 1817, 1818, 1819, 1820, 1821, 1845, 1846, 1874, 1875, 1877, 1969, 1970, 1971, 1972, 1973, 1974, 1975," &
                                      "3538, 2155, 2156, 2157, 2158, 2159, 2160, 2161,2224,2682,2683,2684,2768,3312,2182,3973,4271, 4358,4359,4360,4361,4362,4363,4364,4365,4366,4367,4368,4369,4370,4435,4857,4858,4859,4860,4861,4862,4863,4864,4572, 4573, 2209, 3971, 2093, 4571, 4744"

            ' pNodeTag is forwarded with the filter, so the captions returned belong to the node
            ' being filled. The integer argument here is 2, while the group lookup below passes 1.
            pColumn = LoadGeneratorColString(pNodeTag, 2, cFilter1, "")

            Dim pColumnGroup As Dictionary(Of String, StringsColumn)
            Dim pColumn2384 As StringsColumn
            Dim pColumn2451 As StringsColumn
            Dim pColumn2386 As StringsColumn
            Dim pColumn2392 As StringsColumn
            Dim pColumn2394 As StringsColumn
            Dim pColumn3537 As StringsColumn
            Dim pColumn3827 As StringsColumn
            Dim pColumn4811 As StringsColumn
            ' Group captions: every Addlv call files its entry under one of these. 2384 holds the
            ' VERTRAG_KOPF fields and 2451 the ADR fields (22, 136-145). 2386 holds the ids joined
            ' through VERTRAG_WAREN, and 2394 and 2392 hold the VERTRAG_MENGEN and VERTRAG_PREIS
            ' ids. 3537 covers 171-174 and 195-196, 3827 covers 180-187, and 4811 covers 198-202.
            Dim cFilter2 As String = "2384, 2386, 2392, 2394, 2451,3537,3827,4811"

            pColumnGroup = LoadGeneratorColString(pNodeTag, 1, cFilter2, "")

            ' All eight group keys are read up front. A key missing from pColumnGroup throws here,
            ' before any entry has been added to the array.
            pColumn2384 = pColumnGroup("2384")
            pColumn2451 = pColumnGroup("2451")
            pColumn2386 = pColumnGroup("2386")
            pColumn2392 = pColumnGroup("2392")
            pColumn2394 = pColumnGroup("2394")
            pColumn3537 = pColumnGroup("3537")
            pColumn3827 = pColumnGroup("3827")
            pColumn4811 = pColumnGroup("4811")

            ' Id 1 is the only entry with a literal caption, "ID", rather than a loaded one.
            ' GetColumn maps it to VERTRAG_KOPF.ID with format "0". GetFrom has no case for it, so
            ' it needs only the base table.
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), pColumn2384, False)
            Addlv(pArrComboByRef, 2, pColumn("762"), pColumn2384, False)
            Addlv(pArrComboByRef, 4, pColumn("90"), pColumn2384, False)
            Addlv(pArrComboByRef, 5, pColumn("947"), pColumn2384, False)
            ' VERTRAG_AUSWAHL hides ids 6 and 8-13 here, and 42-43 and 64-67 further down. It also
            ' hides the whole conditional block that starts with id 137. Ids added without a
            ' condition appear for every tag.
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 6, pColumn("60"), pColumn2384, False)
            End If
            Addlv(pArrComboByRef, 7, pColumn("62"), pColumn2384, False)
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 8, pColumn("61"), pColumn2384, False)
            End If
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 9, pColumn("63"), pColumn2384, False)
            End If

            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 10, pColumn("806"), pColumn2384, False)
            End If

            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 11, pColumn("807"), pColumn2384, False)
            End If

            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 12, pColumn("808"), pColumn2384, False)
            End If

            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 13, pColumn("809"), pColumn2384, False)
            End If

            ' Ids 14-21 and 23-24 are plain VERTRAG_KOPF columns or T_RECHNUNGSART lookups. In
            ' GetFrom, only 20-21 need a join.
            Addlv(pArrComboByRef, 14, pColumn("764"), pColumn2384, False)
            Addlv(pArrComboByRef, 15, pColumn("122"), pColumn2384, False)
            Addlv(pArrComboByRef, 16, pColumn("118"), pColumn2384, False)
            Addlv(pArrComboByRef, 17, pColumn("767"), pColumn2384, False)
            Addlv(pArrComboByRef, 18, pColumn("768"), pColumn2384, False)
            Addlv(pArrComboByRef, 19, pColumn("120"), pColumn2384, False)
            Addlv(pArrComboByRef, 20, pColumn("810"), pColumn2384, False)
            Addlv(pArrComboByRef, 21, pColumn("763"), pColumn2384, False)
            ' Id 22 sits in group 2451 with the ADR fields 136-145. All of them read from the
            ' single ADR join on VERTRAG_KOPF.ID_ADR_KU that GetFrom adds for this id range.
            Addlv(pArrComboByRef, 22, pColumn("796"), pColumn2451, False)
            Addlv(pArrComboByRef, 23, pColumn("782"), pColumn2384, False)
            Addlv(pArrComboByRef, 24, pColumn("781"), pColumn2384, False)

            ' Ids 26-29 are the KURZ and LANG pairs of T_HABART and T_LIEFERART. Keys 1974 and
            ' 1970 return later as captions for the T_HABART_MENGEN ids 192-193.
            Addlv(pArrComboByRef, 26, pColumn("1974"), pColumn2384, False)
            Addlv(pArrComboByRef, 27, pColumn("1970"), pColumn2384, False)
            Addlv(pArrComboByRef, 28, pColumn("1975"), pColumn2384, False)
            Addlv(pArrComboByRef, 29, pColumn("1971"), pColumn2384, False)

            ' Ids 30-41 map to the FREIDATUM, FREITEXT and FREINUM fields of VERTRAG_KOPF_FREE and
            ' to T_RELTABLE1-3.KURZ. All of them depend on the VERTRAG_KOPF_FREE join in GetFrom.
            Addlv(pArrComboByRef, 30, pColumn("769"), pColumn2384, False)
            Addlv(pArrComboByRef, 31, pColumn("770"), pColumn2384, False)
            Addlv(pArrComboByRef, 32, pColumn("771"), pColumn2384, False)
            Addlv(pArrComboByRef, 33, pColumn("772"), pColumn2384, False)
            Addlv(pArrComboByRef, 34, pColumn("773"), pColumn2384, False)
            Addlv(pArrComboByRef, 35, pColumn("774"), pColumn2384, False)
            Addlv(pArrComboByRef, 36, pColumn("775"), pColumn2384, False)
            Addlv(pArrComboByRef, 37, pColumn("776"), pColumn2384, False)
            Addlv(pArrComboByRef, 38, pColumn("777"), pColumn2384, False)
            Addlv(pArrComboByRef, 39, pColumn("778"), pColumn2384, False)
            Addlv(pArrComboByRef, 40, pColumn("779"), pColumn2384, False)
            Addlv(pArrComboByRef, 41, pColumn("780"), pColumn2384, False)

            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 42, pColumn("804"), pColumn2384, False)
            End If
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 43, pColumn("805"), pColumn2384, False)
            End If
            ' Ids 54-63 come from separately aliased joins: ANSPP_KU, ADR_ANSPP_WB, T_KAT_ADRESS,
            ' ADR_ES, ADR_LAGERPLATZ, T_ERFUELLUNGSORT_TYP, the PLZ_ES and ORT_ES fields,
            ' T_NATIONEN and T_BUNDESLAND.
            Addlv(pArrComboByRef, 54, pColumn("1972"), pColumn2384, False)
            Addlv(pArrComboByRef, 55, pColumn("1973"), pColumn2384, False)
            Addlv(pArrComboByRef, 56, pColumn("945"), pColumn2384, False)
            Addlv(pArrComboByRef, 57, pColumn("2156"), pColumn2384, False)
            Addlv(pArrComboByRef, 58, pColumn("2157"), pColumn2384, False)
            Addlv(pArrComboByRef, 59, pColumn("2155"), pColumn2384, False)
            Addlv(pArrComboByRef, 60, pColumn("2160"), pColumn2384, False)
            Addlv(pArrComboByRef, 61, pColumn("2161"), pColumn2384, False)
            Addlv(pArrComboByRef, 62, pColumn("2158"), pColumn2384, False)
            Addlv(pArrComboByRef, 63, pColumn("2159"), pColumn2384, False)

            ' Ids 64-67 read coordinates from the GEO_POS alias through database functions.
            ' VERTRAG_AUSWAHL does not get them.
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 64, pColumn("1874"), pColumn2384, False)
            End If
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 65, pColumn("1875"), pColumn2384, False)
            End If
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 66, pColumn("1845"), pColumn2384, False)
            End If
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 67, pColumn("1846"), pColumn2384, False)
            End If

            ' Array captions combine several loaded strings for one entry. Key 778 alone is id 39
            ' (T_RELTABLE1.KURZ), with 1071 it is id 68 (T_RELTABLE1.LANG), and with 2768 it is id
            ' 71 (T_RELTABLE1.BESCHREIBUNG). Keys 779 and 780 do the same for tables 2 and 3.
            Addlv(pArrComboByRef, 68, {pColumn("778"), pColumn("1071")}, pColumn2384, False)
            Addlv(pArrComboByRef, 69, {pColumn("779"), pColumn("1071")}, pColumn2384, False)
            Addlv(pArrComboByRef, 70, {pColumn("780"), pColumn("1071")}, pColumn2384, False)

            Addlv(pArrComboByRef, 71, {pColumn("778"), pColumn("2768")}, pColumn2384, False)
            Addlv(pArrComboByRef, 72, {pColumn("779"), pColumn("2768")}, pColumn2384, False)
            Addlv(pArrComboByRef, 73, {pColumn("780"), pColumn("2768")}, pColumn2384, False)

            Addlv(pArrComboByRef, 74, pColumn("91"), pColumn2384, False)
            Addlv(pArrComboByRef, 75, pColumn("3312"), pColumn2384, False)
            Addlv(pArrComboByRef, 76, pColumn("2182"), pColumn2384, False)

            ' Ids are passed explicitly and are not in call order: 136 is added here, before 78.
            ' Further down, the VERTRAG_WAREN entries 101-126 are interleaved. Id 78 pairs key
            ' 122, the caption of id 15 (NETTOTAGE), with 1071 and reads T_NETTOTAGE.LANG.
            Addlv(pArrComboByRef, 136, pColumn("1000"), pColumn2451, False)
            Addlv(pArrComboByRef, 78, {pColumn("122"), pColumn("1071")}, pColumn2384, False)
            Addlv(pArrComboByRef, 79, pColumn("3973"), pColumn2384, False)

            ' Ids 80-85 are the fourth and fifth FREIDATUM, FREITEXT and FREINUM fields. Ids 92-96
            ' are FREIBIT1-5, all from VERTRAG_KOPF_FREE.
            Addlv(pArrComboByRef, 80, pColumn("4358"), pColumn2384, False)
            Addlv(pArrComboByRef, 81, pColumn("4359"), pColumn2384, False)
            Addlv(pArrComboByRef, 82, pColumn("4360"), pColumn2384, False)
            Addlv(pArrComboByRef, 83, pColumn("4361"), pColumn2384, False)
            Addlv(pArrComboByRef, 84, pColumn("4362"), pColumn2384, False)
            Addlv(pArrComboByRef, 85, pColumn("4363"), pColumn2384, False)
            Addlv(pArrComboByRef, 86, pColumn("4364"), pColumn2384, False)
            ' Ids 86-91 repeat the 39-41/68-73 pattern for T_RELTABLE4 and T_RELTABLE5. Keys 4364
            ' and 4365 alone give KURZ, with 1071 they give LANG, and with 2768 they give
            ' BESCHREIBUNG.
            Addlv(pArrComboByRef, 87, {pColumn("4364"), pColumn("1071")}, pColumn2384, False)
            Addlv(pArrComboByRef, 88, {pColumn("4364"), pColumn("2768")}, pColumn2384, False)
            Addlv(pArrComboByRef, 89, pColumn("4365"), pColumn2384, False)
            Addlv(pArrComboByRef, 90, {pColumn("4365"), pColumn("1071")}, pColumn2384, False)
            Addlv(pArrComboByRef, 91, {pColumn("4365"), pColumn("2768")}, pColumn2384, False)
            Addlv(pArrComboByRef, 92, pColumn("4366"), pColumn2384, False)
            Addlv(pArrComboByRef, 93, pColumn("4367"), pColumn2384, False)
            Addlv(pArrComboByRef, 94, pColumn("4368"), pColumn2384, False)
            Addlv(pArrComboByRef, 95, pColumn("4369"), pColumn2384, False)
            Addlv(pArrComboByRef, 96, pColumn("4370"), pColumn2384, False)

            ' Id 188 reads VERTRAG_KOPF_DOKUMENTE through a join on ID_VERTRAG_KOPF. It is one of
            ' the entries passed True as the last argument. The others are 192-193, 171-174,
            ' 180-187 and 195-196.
            Addlv(pArrComboByRef, 188, pColumn("4271"), pColumn2384, True)

            Addlv(pArrComboByRef, 194, pColumn("294"), pColumn2384, False)

            ' Everything up to the matching End If is skipped for VERTRAG_AUSWAHL. That covers the
            ' ADR detail fields, VERTRAG_WAREN, VERTRAG_MENGEN, VERTRAG_PREIS, ZUGEORDNETE_VERTRAG
            ' and the ADR_ZERT columns.
            If pNodeTag <> "VERTRAG_AUSWAHL" Then
                Addlv(pArrComboByRef, 137, pColumn("1002"), pColumn2451, False)
                Addlv(pArrComboByRef, 138, pColumn("1004"), pColumn2451, False)
                Addlv(pArrComboByRef, 139, pColumn("1006"), pColumn2451, False)
                Addlv(pArrComboByRef, 140, pColumn("1007"), pColumn2451, False)
                Addlv(pArrComboByRef, 141, pColumn("1764"), pColumn2451, False)
                Addlv(pArrComboByRef, 142, pColumn("869"), pColumn2451, False)
                Addlv(pArrComboByRef, 143, pColumn("1009"), pColumn2451, False)
                Addlv(pArrComboByRef, 144, pColumn("1010"), pColumn2451, False)
                Addlv(pArrComboByRef, 145, pColumn("1011"), pColumn2451, False)

                ' Ids 146-162 are the FREI and GEWICHT fields of VERTRAG_WAREN. The GEWICHT ids
                ' 160-162 carry SUM as their suggested aggregate in GetColumn.
                Addlv(pArrComboByRef, 146, pColumn("759"), pColumn2386, False)
                Addlv(pArrComboByRef, 147, pColumn("760"), pColumn2386, False)
                Addlv(pArrComboByRef, 148, pColumn("686"), pColumn2386, False)
                Addlv(pArrComboByRef, 149, pColumn("687"), pColumn2386, False)

                Addlv(pArrComboByRef, 150, pColumn("688"), pColumn2386, False)
                Addlv(pArrComboByRef, 151, pColumn("689"), pColumn2386, False)
                Addlv(pArrComboByRef, 152, pColumn("690"), pColumn2386, False)
                Addlv(pArrComboByRef, 153, pColumn("691"), pColumn2386, False)
                Addlv(pArrComboByRef, 154, pColumn("692"), pColumn2386, False)

                Addlv(pArrComboByRef, 155, pColumn("1817"), pColumn2386, False)
                Addlv(pArrComboByRef, 156, pColumn("1818"), pColumn2386, False)
                Addlv(pArrComboByRef, 157, pColumn("1819"), pColumn2386, False)
                Addlv(pArrComboByRef, 158, pColumn("1820"), pColumn2386, False)
                Addlv(pArrComboByRef, 160, pColumn("2682"), pColumn2386, False)
                Addlv(pArrComboByRef, 161, pColumn("2683"), pColumn2386, False)
                Addlv(pArrComboByRef, 162, pColumn("2684"), pColumn2386, False)
                Addlv(pArrComboByRef, 101, pColumn("680"), pColumn2386, False)
                Addlv(pArrComboByRef, 102, pColumn("695"), pColumn2386, False)
                Addlv(pArrComboByRef, 103, pColumn("682"), pColumn2386, False)
                Addlv(pArrComboByRef, 104, pColumn("683"), pColumn2386, False)
                Addlv(pArrComboByRef, 105, pColumn("684"), pColumn2386, False)
                ' Ids 108-109 use GrUni_Warenkatalog as their group instead of pColumn2386. Both
                ' read WARENKATALOG through VERTRAG_WAREN.ID_WARENKATALOG_NUR_INFO in GetFrom. Id
                ' 108 adds key 721 to caption 735, as 110 does to 681.
                Addlv(pArrComboByRef, 108, {pColumn("735"), pColumn("721")}, GrUni_Warenkatalog, False)
                Addlv(pArrComboByRef, 109, pColumn("735"), GrUni_Warenkatalog, False)
                Addlv(pArrComboByRef, 110, {pColumn("681"), pColumn("721")}, pColumn2386, False)
                Addlv(pArrComboByRef, 111, pColumn("681"), pColumn2386, False)
                Addlv(pArrComboByRef, 113, pColumn("723"), pColumn2386, False)
                Addlv(pArrComboByRef, 107, pColumn("575"), pColumn2386, False)
                ' Id 112 pairs caption 723 (id 113, WAREN_T_ME.LANG) with 720 and reads
                ' WAREN_T_ME.KURZ.
                Addlv(pArrComboByRef, 112, {pColumn("723"), pColumn("720")}, pColumn2386, False)
                Addlv(pArrComboByRef, 106, pColumn("685"), pColumn2386, False)
                Addlv(pArrComboByRef, 114, pColumn("734"), pColumn2386, False)
                Addlv(pArrComboByRef, 126, pColumn("1821"), pColumn2386, False)
                Addlv(pArrComboByRef, 115, pColumn("1556"), pColumn2386, False)
                Addlv(pArrComboByRef, 116, pColumn("1557"), pColumn2386, False)
                Addlv(pArrComboByRef, 117, pColumn("1562"), pColumn2386, False)
                ' Ids 118-123 pair keys 1550 and 1546 with 73, 1070 and 1071. GetColumn maps them
                ' to NUMMER, KURZ and LANG of T_KLR_PROJEKT (118-120) and T_KLR_BETRIEBSNR
                ' (121-123).
                Addlv(pArrComboByRef, 118, {pColumn("1550"), pColumn("73")}, pColumn2386, False)
                Addlv(pArrComboByRef, 119, {pColumn("1550"), pColumn("1070")}, pColumn2386, False)
                Addlv(pArrComboByRef, 120, {pColumn("1550"), pColumn("1071")}, pColumn2386, False)

                Addlv(pArrComboByRef, 121, {pColumn("1546"), pColumn("73")}, pColumn2386, False)
                Addlv(pArrComboByRef, 122, {pColumn("1546"), pColumn("1070")}, pColumn2386, False)
                Addlv(pArrComboByRef, 123, {pColumn("1546"), pColumn("1071")}, pColumn2386, False)

                Addlv(pArrComboByRef, 124, pColumn("726"), pColumn2386, False)
                Addlv(pArrComboByRef, 125, pColumn("757"), pColumn2386, False)

                ' Ids 131 and 159 are offered for every tag that reaches this block. Ids 132-135
                ' are added only when pNodeTag is TA_VERTRAG.
                Addlv(pArrComboByRef, 131, pColumn("785"), pColumn2394, False)
                Addlv(pArrComboByRef, 159, pColumn("1797"), pColumn2394, False)
                If pNodeTag = "TA_VERTRAG" Then
                    Addlv(pArrComboByRef, 132, pColumn("2224"), pColumn2394, False)
                    Addlv(pArrComboByRef, 133, pColumn("489"), pColumn2394, False)
                    Addlv(pArrComboByRef, 134, pColumn("491"), pColumn2394, False)
                    Addlv(pArrComboByRef, 135, pColumn("497"), pColumn2394, False)
                End If

                ' Resulting VERTRAG_MENGEN and VERTRAG_PREIS entries by tag: KVIZ gets none of
                ' 44-53 or 189-193. TA_VERTRAG gets 44-48 and 189-193 but not 49-53. Any other tag
                ' reaching this block gets all of them.
                If pNodeTag <> "KVIZ" Then
                    Addlv(pArrComboByRef, 44, pColumn("752"), pColumn2394, False)
                    Addlv(pArrComboByRef, 45, pColumn("783"), pColumn2394, False)
                    Addlv(pArrComboByRef, 46, pColumn("784"), pColumn2394, False)

                    Addlv(pArrComboByRef, 47, pColumn("786"), pColumn2394, False)
                    Addlv(pArrComboByRef, 48, pColumn("367"), pColumn2394, False)
                    ' Ids 189-191 repeat the KURZ, LANG and BESCHREIBUNG pattern of 39/68/71, read
                    ' from the T_RELTABLE1_MENGEN alias joined to VERTRAG_MENGEN rather than to
                    ' VERTRAG_KOPF_FREE.
                    Addlv(pArrComboByRef, 189, pColumn("4435"), pColumn2394, False)
                    Addlv(pArrComboByRef, 190, {pColumn("4435"), pColumn("1071")}, pColumn2394, False)
                    Addlv(pArrComboByRef, 191, {pColumn("4435"), pColumn("2768")}, pColumn2394, False)

                    ' Keys 1974 and 1970 already label ids 26-27 (T_HABART). Reused here in group
                    ' 2394, they label ids 192-193, which read the T_HABART_MENGEN alias joined to
                    ' VERTRAG_MENGEN.
                    Addlv(pArrComboByRef, 192, pColumn("1974"), pColumn2394, True)
                    Addlv(pArrComboByRef, 193, pColumn("1970"), pColumn2394, True)
                    If pNodeTag <> "TA_VERTRAG" Then
                        ' Ids 49-53 reuse the captions of 44, 45, 46 and 48 under group 2392.
                        ' GetColumn gives them the matching VERTRAG_PREIS columns, and id 53 (key
                        ' 725) is VERTRAG_PREIS.PREIS.
                        Addlv(pArrComboByRef, 49, pColumn("752"), pColumn2392, False)
                        Addlv(pArrComboByRef, 50, pColumn("783"), pColumn2392, False)
                        Addlv(pArrComboByRef, 51, pColumn("784"), pColumn2392, False)
                        Addlv(pArrComboByRef, 52, pColumn("367"), pColumn2392, False)
                        Addlv(pArrComboByRef, 53, pColumn("725"), pColumn2392, False)
                    End If
                End If

                ' Ids 171-174 read the row linked through VERTRAG_KOPF_KV. Each prefixes key 3538
                ' to the caption of the header id it mirrors: 762 of id 2, 796 and 1000 of ids 22
                ' and 136, and 945 of id 56.
                Addlv(pArrComboByRef, 171, {pColumn("3538"), pColumn("762")}, pColumn3537, True)
                Addlv(pArrComboByRef, 172, {pColumn("3538"), pColumn("796"), pColumn("1000")}, pColumn3537, True)
                Addlv(pArrComboByRef, 173, {pColumn("3538"), pColumn("796")}, pColumn3537, True)
                Addlv(pArrComboByRef, 174, {pColumn("3538"), pColumn("945")}, pColumn3537, True)

                ' Ids 180-187 come from VERTRAG_ZERT and the ADR_ZERT, and T_ZERT_ART rows reached
                ' from it, all filed under group 3827.
                Addlv(pArrComboByRef, 180, pColumn("1877"), pColumn3827, True)
                Addlv(pArrComboByRef, 181, pColumn("34"), pColumn3827, True)
                Addlv(pArrComboByRef, 182, pColumn("196"), pColumn3827, True)
                Addlv(pArrComboByRef, 183, pColumn("197"), pColumn3827, True)
                Addlv(pArrComboByRef, 184, pColumn("33"), pColumn3827, True)
                Addlv(pArrComboByRef, 186, pColumn("1969"), pColumn3827, True)
                Addlv(pArrComboByRef, 187, pColumn("165"), pColumn3827, True)

                ' Only KVIZ gets ids 195-196, and it receives none of 44-53. These ids read the
                ' first VERTRAG_PREIS row per header with IST_ZU_ABSCHLAG = 0, chosen by the
                ' subquery in GetFrom 195, and its unit from T_ME.
                If pNodeTag = "KVIZ" Then
                    Addlv(pArrComboByRef, 195, pColumn("725"), pColumn3537, True)
                    Addlv(pArrComboByRef, 196, pColumn("723"), pColumn3537, True)
                End If
            End If
            ' From here on, entries are added for every tag, including VERTRAG_AUSWAHL. Ids
            ' 198-202 read ADR_GR and T_GR_ADRESS data for the ADR that VERTRAG_KOPF.ID_ADR_KU
            ' references.
            Addlv(pArrComboByRef, 198, pColumn("364"), pColumn4811, False)
            Addlv(pArrComboByRef, 199, pColumn("363"), pColumn4811, False)
            Addlv(pArrComboByRef, 200, pColumn("1794"), pColumn4811, False)
            Addlv(pArrComboByRef, 201, pColumn("1796"), pColumn4811, False)
            Addlv(pArrComboByRef, 202, pColumn("1795"), pColumn4811, False)

            ' Ids 210-217 are the UNTERSCHRIFT fields of VERTRAG_KOPF and the USERS rows they
            ' reference. The entries for keys 4859-4860 (ids 216-217) are added after 4864.
            Addlv(pArrComboByRef, 210, pColumn("4857"), pColumn2384, False)
            Addlv(pArrComboByRef, 211, pColumn("4858"), pColumn2384, False)
            Addlv(pArrComboByRef, 212, pColumn("4861"), pColumn2384, False)
            Addlv(pArrComboByRef, 213, pColumn("4862"), pColumn2384, False)
            Addlv(pArrComboByRef, 214, pColumn("4863"), pColumn2384, False)
            Addlv(pArrComboByRef, 215, pColumn("4864"), pColumn2384, False)

            Addlv(pArrComboByRef, 216, pColumn("4859"), pColumn2384, False)
            Addlv(pArrComboByRef, 217, pColumn("4860"), pColumn2384, False)

            ' Ids 220-227 read VERTRAG_KOPF.RAHMENVERTRAG and single lookups. Id 225 reads NAT_VK,
            ' a comma-joined list, and id 227 reads the country of the ADR_FISKALVERTRETUNG row
            ' joined by GetFrom 226.
            Addlv(pArrComboByRef, 220, pColumn("4572"), pColumn2384, False)
            Addlv(pArrComboByRef, 221, pColumn("4573"), pColumn2384, False)

            Addlv(pArrComboByRef, 222, pColumn("2209"), pColumn2384, False)
            Addlv(pArrComboByRef, 223, pColumn("3971"), pColumn2384, False)
            Addlv(pArrComboByRef, 224, pColumn("2093"), pColumn2384, False)
            Addlv(pArrComboByRef, 225, pColumn("4571"), pColumn2384, False)

            Addlv(pArrComboByRef, 227, pColumn("4744"), pColumn2384, False)

        End Sub

        ''' <summary>
        ''' Returns the SQL select expression for column id pId. It sets pstrFormatByRef to a .NET
        ''' format string and pstrAgregateByRef to an aggregate name, and only SUM occurs here. Both
        ''' outputs are cleared first. An id that sets neither returns them empty, and an id with no
        ''' Case returns "" for all three. pAgregate and pInGroupBy are passed only to
        ''' Demo_GetColumn.
        ''' </summary>
        Public Shared Shadows Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String

            Dim pstrColumn As String = ""

            pstrAgregateByRef = ""
            pstrFormatByRef = ""

            If useNewGenerator Then

                ' A non-empty demo result is returned at once. An empty one falls through to the
                ' Select Case. The ByRef outputs then keep whatever that call wrote, unless the
                ' matching Case assigns them.
                Dim result As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
                If result <> "" Then pstrColumn = CStr(result) : Return pstrColumn

            End If

            ' Every table alias named in an expression here must be introduced by GetFrom for the
            ' same id. For example, id 58 reads ADR_LAGERPLATZ.LAGERNAME, and GetFrom 58 joins
            ' ADR_LAGERPLATZ on VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES. Adding an id means adding both
            ' cases.
            Select Case pId

                Case 1
                    pstrColumn = "VERTRAG_KOPF.ID"
                    pstrFormatByRef = "0"
                Case 2
                    pstrColumn = "VERTRAG_KOPF.NUMMER"
                Case 4
                    pstrColumn = "ACL.KURZ"
                Case 5
                    pstrColumn = "ACL.LANG"
                Case 6
                    pstrColumn = "USERS.KURZ"
                Case 7
                    pstrColumn = "VERTRAG_KOPF.DATUM"
                    ' Date columns get the .NET pattern dd.MM.yyyy: two-digit day and month
                    ' separated by dots, then the four-digit year.
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 8
                    pstrColumn = "USERS_AND.KURZ"
                Case 9
                    pstrColumn = "VERTRAG_KOPF.DATUM_ANDERUNG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 10
                    pstrColumn = "VERTRAG_KOPF.DATUM_GESPERRT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 11
                    pstrColumn = "USERS_GESPERRT.KURZ"
                Case 12
                    pstrColumn = "VERTRAG_KOPF.DATUM_FREIGABE"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 13
                    pstrColumn = "USERS_FREIGABE.KURZ"
                Case 14
                    pstrColumn = "VERTRAG_KOPF.DATUM_VERTRAG"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 15
                    pstrColumn = "VERTRAG_KOPF.NETTOTAGE"
                    pstrFormatByRef = "0"
                Case 16
                    pstrColumn = "VERTRAG_KOPF.SKONTOTAGE1"
                    pstrFormatByRef = "0"
                Case 17
                    pstrColumn = "VERTRAG_KOPF.DATUM_LIEFER_VON"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 18
                    pstrColumn = "VERTRAG_KOPF.DATUM_LIEFER_BIS"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 19
                    pstrColumn = "VERTRAG_KOPF.SKONTOTAGE2"
                    pstrFormatByRef = "0"
                Case 20
                    pstrColumn = "T_RECHNUNGSART.NUMMER"
                Case 21
                    pstrColumn = "T_RECHNUNGSART.LANG"
                Case 22
                    ' Id 22 reads ADR unaliased. GetFrom joins ADR for ids 22 and 136-144 with the
                    ' same text, so these ids share one join in the final FROM clause.
                    pstrColumn = "ADR.KURZBEZEICHNUNG"
                Case 23
                    pstrColumn = "VERTRAG_KOPF.BEMERKUNG_INTERN"
                Case 24
                    pstrColumn = "VERTRAG_KOPF.BEMERKUNG_EXTERN"
                Case 25
                    pstrColumn = "T_KAT_ADRESS.LANG"
                Case 26
                    pstrColumn = "T_HABART.KURZ"
                Case 27
                    pstrColumn = "T_HABART.LANG"
                Case 28
                    pstrColumn = "T_LIEFERART.KURZ"
                Case 29
                    pstrColumn = "T_LIEFERART.LANG"
                Case 30
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIDATUM1"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 31
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIDATUM2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 32
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIDATUM3"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 33
                    pstrColumn = "VERTRAG_KOPF_FREE.FREITEXT1"
                Case 34
                    pstrColumn = "VERTRAG_KOPF_FREE.FREITEXT2"
                Case 35
                    pstrColumn = "VERTRAG_KOPF_FREE.FREITEXT3"
                Case 36
                    pstrColumn = "VERTRAG_KOPF_FREE.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 37
                    pstrColumn = "VERTRAG_KOPF_FREE.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 38
                    pstrColumn = "VERTRAG_KOPF_FREE.FREINUM3"
                    pstrFormatByRef = "0.00"
                Case 39
                    pstrColumn = "T_RELTABLE1.KURZ"
                Case 40
                    pstrColumn = "T_RELTABLE2.KURZ"
                Case 41
                    pstrColumn = "T_RELTABLE3.KURZ"
                Case 42
                    pstrColumn = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 43
                    pstrColumn = "USERS_ABGESCHLOSSEN.KURZ"

                Case 44
                    pstrColumn = "VERTRAG_MENGEN.ORDNUNG"
                Case 45
                    pstrColumn = "VERTRAG_MENGEN.BEZEICHNUNG"
                Case 46
                    ' Yields key 1294's text when SELEKTION_NG is not NULL and key 1295's text
                    ' otherwise, as a quoted SQL literal. Ids 51 and 187 use the same pair.
                    pstrColumn = "(Case When VERTRAG_MENGEN.SELEKTION_NG Is Not NULL Then '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"
                Case 47
                    ' The current C_SharedData.ID_ACL value is concatenated into the function
                    ' call. The expression text therefore depends on the ACL id at the moment it
                    ' is built. SUM is returned as the suggested aggregate.
                    pstrColumn = "dbo.f_midetor_VERTRAG_MENGEN_MENGE(VERTRAG_MENGEN.ID," & C_SharedData.ID_ACL & ")"
                    pstrFormatByRef = "0"
                    pstrAgregateByRef = "SUM"
                Case 48
                    pstrColumn = "T_ME_MENGEN.KURZ"
                Case 49
                    pstrColumn = "VERTRAG_PREIS.ORDNUNG"
                Case 50
                    pstrColumn = "VERTRAG_PREIS.BEZEICHNUNG"
                Case 51
                    pstrColumn = "(CASE WHEN VERTRAG_PREIS.SELEKTION_NG IS NOT NULL THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"
                Case 52
                    pstrColumn = "T_ME_PREIS.KURZ"
                Case 53
                    pstrColumn = "VERTRAG_PREIS.PREIS"
                Case 54
                    pstrColumn = "ANSPP_KU.KURZBEZEICHNUNG"
                Case 55
                    pstrColumn = "ADR_ANSPP_WB.KURZBEZEICHNUNG"
                Case 56
                    ' Falls back from BEZEICHNUNG_VERTRAG to LANG to KURZ. With
                    ' BEZEICHNUNG_VERTRAG NULL and LANG 'X', the result is 'X'. With both NULL, it
                    ' is KURZ. Id 174 applies the same chain to the ZUGEORDNETE_VERTRAG_KAT alias.
                    pstrColumn = "ISNULL(ISNULL(T_KAT_ADRESS.BEZEICHNUNG_VERTRAG,T_KAT_ADRESS.LANG),T_KAT_ADRESS.KURZ)"
                Case 57
                    pstrColumn = "ADR_ES.KURZBEZEICHNUNG"
                Case 58
                    pstrColumn = "ADR_LAGERPLATZ.LAGERNAME"
                Case 59
                    pstrColumn = "T_ERFUELLUNGSORT_TYP.KURZ"
                Case 60
                    pstrColumn = "VERTRAG_KOPF.PLZ_ES"
                Case 61
                    pstrColumn = "VERTRAG_KOPF.ORT_ES"
                Case 62
                    pstrColumn = "T_NATIONEN.KURZ_NATIO"
                Case 63
                    pstrColumn = "T_BUNDESLAND.KURZ"
                Case 64
                    ' Ids 64-67 pass GEO_POS.GEO to database coordinate functions. GEO_POS is the
                    ' alias GetFrom gives GEO_POSITION joined on VERTRAG_KOPF.ID_GEO_POSITION_ES.
                    pstrColumn = "dbo.GetCoordinate_Y(GEO_POS.GEO)"
                    pstrFormatByRef = "0f"
                Case 65
                    pstrColumn = "dbo.GetCoordinate_X(GEO_POS.GEO)"
                    pstrFormatByRef = "0f"
                Case 66
                    pstrColumn = "dbo.GetCoordinate_Y_DMS(GEO_POS.GEO)"
                Case 67
                    pstrColumn = "dbo.GetCoordinate_X_DMS(GEO_POS.GEO)"
                Case 68
                    pstrColumn = "T_RELTABLE1.LANG"
                Case 69
                    pstrColumn = "T_RELTABLE2.LANG"
                Case 70
                    pstrColumn = "T_RELTABLE3.LANG"
                Case 71
                    pstrColumn = "T_RELTABLE1.BESCHREIBUNG"
                Case 72
                    pstrColumn = "T_RELTABLE2.BESCHREIBUNG"
                Case 73
                    pstrColumn = "T_RELTABLE3.BESCHREIBUNG"
                Case 74
                    pstrColumn = "ACL_ORG.KURZ"
                Case 75
                    pstrColumn = "T_WAEHRUNG.KURZ"
                Case 76
                    pstrColumn = "VERTRAG_KOPF.VERTRAG_NR_EXTERN"
                Case 78
                    pstrColumn = "T_NETTOTAGE.LANG"

                Case 79
                    pstrColumn = "VERTRAG_KOPF.KURS"
                    pstrFormatByRef = "0.0000"

                Case 80
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIDATUM4"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 81
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIDATUM5"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 82
                    pstrColumn = "VERTRAG_KOPF_FREE.FREITEXT4"
                Case 83
                    pstrColumn = "VERTRAG_KOPF_FREE.FREITEXT5"
                Case 84
                    pstrColumn = "VERTRAG_KOPF_FREE.FREINUM4"
                    pstrFormatByRef = "0.00"
                Case 85
                    pstrColumn = "VERTRAG_KOPF_FREE.FREINUM5"
                    pstrFormatByRef = "0.00"
                Case 86
                    pstrColumn = "T_RELTABLE4.KURZ"
                Case 87
                    pstrColumn = "T_RELTABLE4.LANG"
                Case 88
                    pstrColumn = "T_RELTABLE4.BESCHREIBUNG"
                Case 89
                    pstrColumn = "T_RELTABLE5.KURZ"
                Case 90
                    pstrColumn = "T_RELTABLE5.LANG"
                Case 91
                    pstrColumn = "T_RELTABLE5.BESCHREIBUNG"
                Case 92
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIBIT1"
                Case 93
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIBIT2"
                Case 94
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIBIT3"
                Case 95
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIBIT4"
                Case 96
                    pstrColumn = "VERTRAG_KOPF_FREE.FREIBIT5"


                Case 100
                    pstrColumn = "VERTRAG_WAREN.ID"
                Case 101
                    pstrColumn = "VERTRAG_WAREN.NUMMER"
                Case 102
                    pstrColumn = "VERTRAG_WAREN.KURZ"
                Case 103
                    pstrColumn = "VERTRAG_WAREN.LANG"
                Case 104
                    pstrColumn = "VERTRAG_WAREN.BEZEICHNUNG"
                Case 105
                    pstrColumn = "VERTRAG_WAREN.BEMERKUNG"
                Case 106
                    ' The CASE condition 1=1 always picks 1, so the divisor is 1. The value is
                    ' PREIS_EINH rounded to two places and cast to numeric(14,2). For example,
                    ' 12.345 becomes 12.35, because SQL Server's ROUND on numeric values rounds
                    ' half away from zero.
                    pstrColumn = "CAST(ROUND(VERTRAG_WAREN.PREIS_EINH/(CASE WHEN 1=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))"
                    pstrFormatByRef = "#,##0.00"
                Case 107
                    pstrColumn = "VERTRAG_WAREN.MENGE"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                Case 108
                    pstrColumn = "WARENKATALOG.NUMMER"
                Case 109
                    pstrColumn = "WARENKATALOG.LANG"
                Case 110
                    pstrColumn = "T_WAREN_GR.NUMMER"
                Case 111
                    pstrColumn = "T_WAREN_GR.LANG"
                Case 112
                    pstrColumn = "WAREN_T_ME.KURZ"

                Case 113
                    pstrColumn = "WAREN_T_ME.LANG"
                Case 114
                    ' Splices in the text that C_GenOld.GetColumn returns for id 106, multiplies
                    ' it by MENGE, rounds, then applies RABATT as a percentage, with NULL treated
                    ' as 0. With that text evaluating to 12.35, MENGE 3 and RABATT 10:
                    ' ROUND(37.05,2) is 37.05, and ROUND(37.05*0.9,2) = ROUND(33.345,2) = 33.35.
                    pstrColumn = "ROUND(ROUND(" & C_GenOld.GetColumn(pTyp, 106, False, False) & "*VERTRAG_WAREN.MENGE,2)*(1-ISNULL(VERTRAG_WAREN.RABATT,0)/100),2)"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                Case 115
                    pstrColumn = "AUFTRAG_KOPF.NUMMER"
                Case 116
                    pstrColumn = "AUFTRAG_KOPF.NAME"
                Case 117
                    pstrColumn = "AUFTRAG_KOPF.BESCHREIBUNG"
                Case 118
                    pstrColumn = "T_KLR_PROJEKT.NUMMER"
                Case 119
                    pstrColumn = "T_KLR_PROJEKT.KURZ"
                Case 120
                    pstrColumn = "T_KLR_PROJEKT.LANG"
                Case 121
                    pstrColumn = "T_KLR_BETRIEBSNR.NUMMER"
                Case 122
                    pstrColumn = "T_KLR_BETRIEBSNR.KURZ"
                Case 123
                    pstrColumn = "T_KLR_BETRIEBSNR.LANG"
                Case 124
                    pstrColumn = "T_MWST.KURZ"
                Case 125
                    pstrColumn = "VERTRAG_WAREN.RABATT"
                    pstrFormatByRef = "0.0"
                Case 126
                    ' Uses the same product as id 114 without the RABATT factor. With 12.35 and
                    ' MENGE 3, it gives 37.05, and SUM is the suggested aggregate.
                    pstrColumn = "ROUND(" & C_GenOld.GetColumn(pTyp, 106, False, False) & "*VERTRAG_WAREN.MENGE,2)"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                    'Mengen 
                Case 130
                    pstrColumn = "VERTRAG_MENGEN.ID"
                Case 131
                    ' Ids 131 and 159 pass the VERTRAG_MENGEN row id and the current ACL id to
                    ' database functions. Both are grouped with the VERTRAG_MENGEN joins in
                    ' GetFrom.
                    pstrColumn = "dbo.f_midetor_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(VERTRAG_MENGEN.ID," & C_SharedData.ID_ACL & ")"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                Case 132
                    ' Subtracts TA_MENGE.MENGE, the per-row sum from the GetFrom 132 subquery,
                    ' from the id 131 value. ISNULL makes a row with no TRANSPORTAUFTRAG entries
                    ' subtract 0.
                    pstrColumn = "dbo.f_midetor_VERTRAG_MENGEN_OFFEN_ZUGEORDNET(VERTRAG_MENGEN.ID," & C_SharedData.ID_ACL & ") - ISNULL(TA_MENGE.MENGE,0)"
                    pstrFormatByRef = "0.00"
                Case 133
                    ' Ids 133-135 call the same function on SELEKTION_NG. Each passes a different
                    ' literal code as the second argument.
                    pstrColumn = "dbo.f_midetor_SQL_QuickSelection_Column(VERTRAG_MENGEN.SELEKTION_NG,'HA')"
                Case 134
                    pstrColumn = "dbo.f_midetor_SQL_QuickSelection_Column(VERTRAG_MENGEN.SELEKTION_NG,'HS')"
                Case 135
                    pstrColumn = "dbo.f_midetor_SQL_QuickSelection_Column(VERTRAG_MENGEN.SELEKTION_NG,'GKL')"
                Case 136
                    pstrColumn = "ADR.NUMMER"
                Case 137
                    pstrColumn = "ADR.MATCHCODE"
                Case 138
                    pstrColumn = "ADR.FIRMA"
                Case 139
                    pstrColumn = "ADR.VORNAME"
                Case 140
                    pstrColumn = "ADR.NAME"
                Case 141
                    pstrColumn = "ADR.NAMENSZUSATZ"
                Case 142
                    pstrColumn = "ADR.ORTTEIL"

                Case 143
                    pstrColumn = "ADR.PLZ"
                Case 144
                    pstrColumn = "ADR.ORT"
                Case 145
                    pstrColumn = "ADR_T_NATIONEN.KURZ_INTER"
                Case 146
                    pstrColumn = "VERTRAG_WAREN.FREIDATUM1"
                Case 147
                    pstrColumn = "VERTRAG_WAREN.FREIDATUM2"
                Case 148
                    pstrColumn = "VERTRAG_WAREN.FREITEXT1"
                Case 149
                    pstrColumn = "VERTRAG_WAREN.FREITEXT2"
                Case 150
                    pstrColumn = "VERTRAG_WAREN.FREITEXT3"
                Case 151
                    pstrColumn = "VERTRAG_WAREN.FREITEXT4"
                Case 152
                    pstrColumn = "VERTRAG_WAREN.FREITEXT5"
                Case 153
                    pstrColumn = "VERTRAG_WAREN.FREINUM1"
                    pstrFormatByRef = "0.00"
                Case 154
                    pstrColumn = "VERTRAG_WAREN.FREINUM2"
                    pstrFormatByRef = "0.00"
                Case 155
                    pstrColumn = "VERTRAG_WAREN.FREIBIT1"
                Case 156
                    pstrColumn = "VERTRAG_WAREN.FREIBIT2"
                Case 157
                    pstrColumn = "VERTRAG_WAREN.FREIBIT3"
                Case 158
                    pstrColumn = "VERTRAG_WAREN.FREIBIT4"
                Case 159
                    pstrColumn = "dbo.f_midetor_VERTRAG_MENGEN_OFFEN_VERRECHNET(VERTRAG_MENGEN.ID," & C_SharedData.ID_ACL & ")"
                    pstrFormatByRef = "0.00"
                    pstrAgregateByRef = "SUM"
                Case 160
                    pstrColumn = "VERTRAG_WAREN.GEWICHT_BRUTTO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.0000"
                Case 161
                    pstrColumn = "VERTRAG_WAREN.GEWICHT_TARA"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.0000"
                Case 162
                    pstrColumn = "VERTRAG_WAREN.GEWICHT_NETTO"
                    pstrAgregateByRef = "SUM"
                    pstrFormatByRef = "0.0000"
                    'Zugeordneter Vertrag 26.11.2019
                Case 171
                    ' Ids 171-174 read aliases that GetFrom builds as a chain. ZUGEORDNETE_VERTRAG
                    ' comes through VERTRAG_KOPF_KV, and ZUGEORDNETE_VERTRAG_ADR and
                    ' ZUGEORDNETE_VERTRAG_KAT hang off it.
                    pstrColumn = "ZUGEORDNETE_VERTRAG.NUMMER"
                Case 172
                    pstrColumn = "ZUGEORDNETE_VERTRAG_ADR.NUMMER"
                Case 173
                    pstrColumn = "ZUGEORDNETE_VERTRAG_ADR.KURZBEZEICHNUNG"
                Case 174
                    pstrColumn = "ISNULL(ISNULL(ZUGEORDNETE_VERTRAG_KAT.BEZEICHNUNG_VERTRAG,ZUGEORDNETE_VERTRAG_KAT.LANG),ZUGEORDNETE_VERTRAG_KAT.KURZ)"

                    'Zertifikate 27.08.2020
                Case 180
                    ' Ids 180-187 read VERTRAG_ZERT, ADR_ZERT and T_ZERT_ART, joined in that order
                    ' by GetFrom.
                    pstrColumn = "VERTRAG_ZERT.PROZENT"
                    pstrFormatByRef = "0"
                Case 181
                    pstrColumn = "ADR_ZERT.NUMMER"
                Case 182
                    pstrColumn = "ADR_ZERT.DAT_VON"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 183
                    pstrColumn = "ADR_ZERT.DAT_BIS"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 184
                    pstrColumn = "T_ZERT_ART.KURZ"
                Case 185
                    pstrColumn = "T_ZERT_ART.LANG"
                Case 186
                    pstrColumn = "ADR_ZERT.BEMERKUNG"
                Case 187
                    ' UNZULASSIG = 1 gives key 1294's text. Any other value, including NULL, gives
                    ' key 1295's text, because a NULL comparison is not true and falls to ELSE.
                    pstrColumn = "(CASE WHEN ADR_ZERT.UNZULASSIG = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END)"
                Case 188
                    pstrColumn = "VERTRAG_KOPF_DOKUMENTE.DOKUMENT"

                Case 189
                    pstrColumn = "T_RELTABLE1_MENGEN.KURZ"
                Case 190
                    pstrColumn = "T_RELTABLE1_MENGEN.LANG"
                Case 191
                    pstrColumn = "T_RELTABLE1_MENGEN.BESCHREIBUNG"
                Case 192
                    pstrColumn = "T_HABART_MENGEN.KURZ"
                Case 193
                    pstrColumn = "T_HABART_MENGEN.LANG"
                Case 194
                    pstrColumn = "VERTRAG_KOPF.LANGUAGE"
                Case 195
                    ' ZUVP is the single VERTRAG_PREIS row chosen per header by the GetFrom 195
                    ' subquery. A header with no qualifying row gets NULL here.
                    pstrColumn = "ZUVP.SUMPREIS"
                    pstrFormatByRef = "0.00"
                Case 196
                    pstrColumn = "ZUME.KURZ"
                Case 198
                    pstrColumn = "T_GR_ADRESS.LANG"
                Case 199
                    pstrColumn = "T_GR_ADRESS.KURZ"
                Case 200
                    ' Ids 200-202 read derived tables that GetFrom builds with FOR XML PATH. Each
                    ' yields one comma-separated string per ADR rather than one row per group.
                    pstrColumn = "ADR_GR_XML.GR"
                Case 201
                    pstrColumn = "ADR_UNTERBEREICH_XML.UNTERBEREICH"
                Case 202
                    pstrColumn = "ADR_BEREICH_XML.BEREICH"
                Case 210
                    pstrColumn = "VERTRAG_KOPF.UNTERSCHRIFT_BEZEICHNUNG"
                Case 211
                    pstrColumn = "VERTRAG_KOPF.UNTERSCHRIFT_2_BEZEICHNUNG"
                Case 212
                    pstrColumn = "VERTRAG_KOPF.UNTERSCHRIFT_FREIGABE_MANDATORY"
                Case 213
                    pstrColumn = "VERTRAG_KOPF.UNTERSCHRIFT_2_FREIGABE_MANDATORY"
                Case 214
                    pstrColumn = "VERTRAG_KOPF.DATUM_ANDERUNG_UNTERSCHRIFT"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 215
                    pstrColumn = "VERTRAG_KOPF.DATUM_ANDERUNG_UNTERSCHRIFT_2"
                    pstrFormatByRef = "dd.MM.yyyy"
                Case 216
                    pstrColumn = "USER_UNTERSCHRIFT.KURZ"
                Case 217
                    pstrColumn = "USER_UNTERSCHRIFT_2.KURZ"

                Case 220
                    pstrColumn = "VERTRAG_KOPF.RAHMENVERTRAG"

                Case 221
                    pstrColumn = "T_ME.KURZ"
                Case 222
                    pstrColumn = "T_TRANSPORTMITTEL.LANG"
                Case 223
                    pstrColumn = "HOLZLAGER.NUMMER"
                Case 224
                    pstrColumn = "AK_VK.NAME"

                Case 225
                    pstrColumn = "NAT_VK.KURZ"


                Case 227
                    pstrColumn = "T_NATIONEN_FIS.KURZ_NATIO"

            End Select
            ' For an id with no Case, pstrColumn is still "", so the caller gets an empty
            ' expression rather than an exception.
            Return pstrColumn

        End Function

        ''' <summary>
        ''' Returns pStrFrom with the join needed for column id pId appended, and sets
        ''' pBasicTableByRef to VERTRAG_KOPF. Feeding each result back in as pStrFrom for the next
        ''' id builds one FROM clause, because a join already present is not appended again. Joins
        ''' that depend on another alias first call C_GenOld.GetFrom with the id whose join
        ''' introduces that alias.
        ''' </summary>
        Public Shared Shadows Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String

            Dim strLeftJoin As String = ""
            Dim blnAddType As Boolean

            ' Set before the demo call, so the base table is reported even when the demo result is
            ' returned. The demo call may still overwrite it through its own ByRef argument.
            pBasicTableByRef = "VERTRAG_KOPF"

            If useNewGenerator Then

                ' A non-empty demo result is returned as is. It skips the local joins, the
                ' duplicate check and the empty-pStrFrom default below.
                Dim result As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)

                If result <> "" Then

                    GetFrom = result
                    Exit Function

                End If

            End If

            Select Case pId
                    ' FREIFELDER ********************************************************************************************************************************
                Case 3, 30, 31, 32, 33, 34, 35, 36, 37, 38, 60, 61, 80, 81, 82, 83, 84, 85, 92, 93, 94, 95, 96, 220
                    ' This is an INNER JOIN, unlike the other cases. Once any of these ids is
                    ' requested, VERTRAG_KOPF rows with no VERTRAG_KOPF_FREE row drop out of the
                    ' result. Id 3 has no GetColumn case, and the T_RELTABLE cases below pass id 3
                    ' to C_GenOld.GetFrom before joining on VERTRAG_KOPF_FREE.
                    strLeftJoin = " INNER JOIN VERTRAG_KOPF_FREE ON VERTRAG_KOPF_FREE.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID"
                Case 4, 5
                    strLeftJoin = " LEFT JOIN ACL ON ACL.ID = VERTRAG_KOPF.ID_ACL "
                Case 6
                    strLeftJoin = " LEFT JOIN USERS ON USERS.ID = VERTRAG_KOPF.ID_USERS"
                Case 8
                    strLeftJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = VERTRAG_KOPF.ID_USERS_ANDERUNG"
                Case 11
                    strLeftJoin = " LEFT JOIN USERS USERS_GESPERRT ON USERS_GESPERRT.ID = VERTRAG_KOPF.ID_USERS_GESPERRT"
                Case 13
                    strLeftJoin = " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = VERTRAG_KOPF.ID_USERS_FREIGABE"
                Case 20, 21
                    strLeftJoin = " LEFT JOIN T_RECHNUNGSART ON T_RECHNUNGSART.ID = VERTRAG_KOPF.ID_T_RECHNUNGSART "
                ' ADR is joined without an alias. Ids 145 and 200-202 build on this name by
                ' requesting id 22 first.
                Case 22, 136, 137, 138, 139, 140, 141, 142, 143, 144
                    strLeftJoin = " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU "

                Case 25, 56
                    strLeftJoin = " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS "
                Case 26, 27
                    strLeftJoin = " LEFT JOIN T_HABART ON T_HABART.ID = VERTRAG_KOPF.ID_T_HABART "
                Case 28, 29
                    strLeftJoin = " LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = VERTRAG_KOPF.ID_T_LIEFERART "
                Case 39, 68, 71
                    ' pStrFrom is passed ByVal, so this reassignment changes only the local copy
                    ' that the final concatenation uses. The ON clause below refers to
                    ' VERTRAG_KOPF_FREE, which the id 3 request is meant to bring in.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE1"
                Case 40, 69, 72
                    pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE2"
                Case 41, 70, 73
                    pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE3"
                Case 86, 87, 88
                    pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE4"
                Case 89, 90, 91
                    pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = VERTRAG_KOPF_FREE.ID_T_RELTABLE5"
                Case 43

                    strLeftJoin = " LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = VERTRAG_KOPF.ID_USERS_ABGESCHLOSSEN"

                    'Mengen**********************************************************
                Case 44, 45, 46, 47, 130, 131, 133, 134, 135, 159
                    ' Joining on ID_VERTRAG yields one result row per VERTRAG_MENGEN row, so
                    ' header values repeat when a header has several. A header with none still
                    ' appears, with NULLs in these columns.
                    strLeftJoin = " LEFT JOIN VERTRAG_MENGEN ON VERTRAG_MENGEN.ID_VERTRAG = VERTRAG_KOPF.ID"
                Case 49, 50, 51, 53
                    strLeftJoin = " LEFT JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID_VERTRAG = VERTRAG_KOPF.ID"
                Case 48
                    ' The ON clause needs VERTRAG_MENGEN, so id 44's join is requested first. Ids
                    ' 132 and 189-193 do the same, and id 52 requests 49 for VERTRAG_PREIS.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 44, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_ME T_ME_MENGEN ON T_ME_MENGEN.ID = VERTRAG_MENGEN.ID_T_ME"
                Case 52
                    pStrFrom = C_GenOld.GetFrom(pTyp, 49, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_ME T_ME_PREIS ON T_ME_PREIS.ID = VERTRAG_PREIS.ID_T_ME"

                Case 54
                    strLeftJoin = " LEFT JOIN ADR ANSPP_KU ON ANSPP_KU.ID = VERTRAG_KOPF.ID_ADR_ANSPP_KU "
                Case 55
                    strLeftJoin = " LEFT JOIN ADR ADR_ANSPP_WB ON ADR_ANSPP_WB.ID = VERTRAG_KOPF.ID_ADR_ANSPP_WB "
                Case 57
                    strLeftJoin = " LEFT JOIN ADR ADR_ES ON ADR_ES.ID = VERTRAG_KOPF.ID_ADR_ES "
                Case 58
                    strLeftJoin = " LEFT JOIN ADR_LAGERPLATZ ON ADR_LAGERPLATZ.ID = VERTRAG_KOPF.ID_ADR_LAGERPLATZ_ES "
                Case 59
                    strLeftJoin = " LEFT JOIN T_ERFUELLUNGSORT_TYP on  T_ERFUELLUNGSORT_TYP.ID = VERTRAG_KOPF.ID_T_ERFUELLUNGSORT_TYP "
                Case 62
                    strLeftJoin = " LEFT JOIN T_NATIONEN on T_NATIONEN.ID = VERTRAG_KOPF.ID_T_NATIONEN_ES "
                Case 63
                    strLeftJoin = " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = VERTRAG_KOPF.ID_T_BUNDESLAND_ES "
                Case 64, 65, 66, 67
                    strLeftJoin = " LEFT JOIN GEO_POSITION GEO_POS on GEO_POS.ID = VERTRAG_KOPF.ID_GEO_POSITION_ES "
                Case 74
                    strLeftJoin = " LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = VERTRAG_KOPF.ID_ACL_ORG "
                Case 75
                    strLeftJoin = " LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID = VERTRAG_KOPF.ID_T_WAEHRUNG "
                Case 78
                    strLeftJoin = " LEFT JOIN T_NETTOTAGE ON T_NETTOTAGE.ID = VERTRAG_KOPF.ID_T_NETTOTAGE"

                    'Waren 
                Case 100, 101, 102, 103, 104, 105, 107, 125, 146, 147, 148, 149, 150, 151, 152, 153, 154,
                    155, 156, 157, 158, 160, 161, 162
                    ' One row per VERTRAG_WAREN row, as with VERTRAG_MENGEN. Ids 106-126 request
                    ' id 100 first, so this join precedes their own.
                    strLeftJoin = " LEFT JOIN VERTRAG_WAREN ON VERTRAG_WAREN.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID"
                Case 106, 114, 124, 126
                    ' Ids 106, 114 and 126 get the T_MWST join as well as 124, which is the only
                    ' one of them that names T_MWST in a column expression of its own.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_MWST ON T_MWST.ID = VERTRAG_WAREN.ID_T_MWST"
                Case 108, 109
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN WARENKATALOG ON VERTRAG_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID"
                Case 110, 111
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_WAREN_GR ON VERTRAG_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID"
                Case 112, 113
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_ME WAREN_T_ME ON VERTRAG_WAREN.ID_T_ME = WAREN_T_ME.ID"
                Case 115, 116, 117
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = VERTRAG_WAREN.ID_AUFTRAG_KOPF"
                Case 118, 119, 120
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = VERTRAG_WAREN.ID_T_KLR_PROJEKT"
                Case 121, 122, 123
                    pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = VERTRAG_WAREN.ID_T_KLR_BETRIEBSNR"
                Case 132
                    pStrFrom = C_GenOld.GetFrom(pTyp, 44, pStrFrom)
                    ' Sums MENGE per ID_VERTRAG_MENGE over TRANSPORTAUFTRAG rows whose
                    ' DATUM_STORNO is NULL. For example, rows of 5 and 3 plus a row of 4 with
                    ' DATUM_STORNO set give 8, which GetColumn 132 subtracts.
                    strLeftJoin = " LEFT JOIN (  Select SUM(MENGE) As MENGE ,ID_VERTRAG_MENGE FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL  GROUP BY ID_VERTRAG_MENGE  ) TA_MENGE  ON TA_MENGE.ID_VERTRAG_MENGE = VERTRAG_MENGEN.ID"
                Case 145
                    pStrFrom = C_GenOld.GetFrom(pTyp, 22, pStrFrom)
                    ' ADR's country is joined under the alias ADR_T_NATIONEN. T_NATIONEN itself is
                    ' the alias id 62 uses for the VERTRAG_KOPF country.
                    strLeftJoin = " LEFT JOIN T_NATIONEN  ADR_T_NATIONEN ON ADR_T_NATIONEN.ID = ADR.ID_T_NATIONEN"
                Case 170
                    ' Id 170 has no GetColumn case. It is the first link of the 171-174 chain: 172
                    ' requests 171, which requests 170.
                    strLeftJoin = " LEFT JOIN VERTRAG_KOPF_KV ON VERTRAG_KOPF_KV.ID_VERTRAG_KOPF_KV = VERTRAG_KOPF.ID"
                Case 171
                    pStrFrom = C_GenOld.GetFrom(pTyp, 170, pStrFrom)
                    ' VERTRAG_KOPF is joined again under the alias ZUGEORDNETE_VERTRAG, so its
                    ' columns do not collide with the base table's.
                    strLeftJoin = " LEFT JOIN VERTRAG_KOPF ZUGEORDNETE_VERTRAG on ZUGEORDNETE_VERTRAG.ID = VERTRAG_KOPF_KV.ID_VERTRAG_KOPF"
                Case 172, 173
                    pStrFrom = C_GenOld.GetFrom(pTyp, 171, pStrFrom)
                    strLeftJoin = " LEFT JOIN ADR ZUGEORDNETE_VERTRAG_ADR on ZUGEORDNETE_VERTRAG_ADR.ID = ZUGEORDNETE_VERTRAG.ID_ADR_KU"
                Case 174
                    pStrFrom = C_GenOld.GetFrom(pTyp, 171, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_KAT_ADRESS ZUGEORDNETE_VERTRAG_KAT on ZUGEORDNETE_VERTRAG_KAT.ID = ZUGEORDNETE_VERTRAG.ID_T_KAT_ADRESS"
                Case 180
                    strLeftJoin = " LEFT JOIN VERTRAG_ZERT ON VERTRAG_ZERT.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID"
                Case 181, 182, 183, 186, 187
                    pStrFrom = C_GenOld.GetFrom(pTyp, 180, pStrFrom)
                    ' Ids 181-187 need VERTRAG_ZERT (id 180). Ids 184-185 need ADR_ZERT (id 181)
                    ' in turn, giving the chain 184 to 181 to 180.
                    strLeftJoin = " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID = VERTRAG_ZERT.ID_ADR_ZERT"
                Case 184, 185
                    pStrFrom = C_GenOld.GetFrom(pTyp, 181, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART"
                Case 188
                    strLeftJoin = " LEFT JOIN VERTRAG_KOPF_DOKUMENTE ON VERTRAG_KOPF_DOKUMENTE.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID"
                Case 189, 190, 191
                    pStrFrom = C_GenOld.GetFrom(pTyp, 44, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_MENGEN ON T_RELTABLE1_MENGEN.ID = VERTRAG_MENGEN.ID_T_RELTABLE1"
                Case 192, 193
                    pStrFrom = C_GenOld.GetFrom(pTyp, 44, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_HABART T_HABART_MENGEN ON T_HABART_MENGEN.ID = VERTRAG_MENGEN.ID_T_HABART"
                Case 195
                    ' Picks, per ID_VERTRAG, the lowest ORDNUNG among rows with IST_ZU_ABSCHLAG =
                    ' 0, then the smallest ID at that ORDNUNG. Take rows (ID 7, ORDNUNG 2), (ID 5,
                    ' ORDNUNG 2) and (ID 3, ORDNUNG 1, IST_ZU_ABSCHLAG 1): the result is ORDNUNG
                    ' 2, then ID 5. ZUVP is row 5. The vbTab pieces act as whitespace inside the
                    ' SQL.
                    strLeftJoin = " LEFT JOIN (SELECT MIN(VERTRAG_PREIS.ID) ID_VERTRAG_PREIS,VERTRAG_PREIS.ID_VERTRAG " &
                                  "FROM (SELECT MIN(VERTRAG_PREIS.ORDNUNG) ORDNUNG,VERTRAG_PREIS.ID_VERTRAG" & vbTab & "FROM VERTRAG_PREIS" & vbTab & "WHERE VERTRAG_PREIS.IST_ZU_ABSCHLAG = 0" & vbTab & "GROUP BY VERTRAG_PREIS.ID_VERTRAG) A INNER JOIN VERTRAG_PREIS ON VERTRAG_PREIS.ID_VERTRAG = A.ID_VERTRAG AND VERTRAG_PREIS.ORDNUNG = A.ORDNUNG AND VERTRAG_PREIS.IST_ZU_ABSCHLAG = 0 GROUP BY VERTRAG_PREIS.ID_VERTRAG) ZUPREIS " &
                                  "ON ZUPREIS.ID_VERTRAG = VERTRAG_KOPF.ID " &
                                  "LEFT JOIN VERTRAG_PREIS ZUVP ON ZUVP.ID = ZUPREIS.ID_VERTRAG_PREIS"
                Case 196
                    ' ZUME needs the ZUVP alias, so id 195's subquery join is requested first.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 195, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_ME ZUME on ZUME.ID = ZUVP.ID_T_ME"


                Case 197

                    ' ADR_GR can hold several rows per ADR. Ids 198-199 therefore repeat the
                    ' header row once per group row.
                    strLeftJoin = " LEFT JOIN  ADR_GR ON ADR_GR.ID_ADR = VERTRAG_KOPF.ID_ADR_KU"

                Case 198, 199

                    pStrFrom = C_GenOld.GetFrom(pTyp, 197, pStrFrom)

                    strLeftJoin = " LEFT JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS"

                Case 200

                    pStrFrom = C_GenOld.GetFrom(pTyp, 22, pStrFrom)
                    ' For each ADR, the subquery concatenates ', ' plus the trimmed KURZ of every
                    ' group, and STUFF removes the first two characters. Groups 'A ' and 'B' give
                    ' ', A, B', then 'A, B'. An ADR without groups gets NULL.
                    strLeftJoin = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ)) " &
                                  "FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS " &
                                  "WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') GR " &
                                  " FROM ADR) ADR_GR_XML ON ADR_GR_XML.ID = ADR.ID"
                Case 201

                    pStrFrom = C_GenOld.GetFrom(pTyp, 22, pStrFrom)
                    ' Same pattern one level up through T_GR_ADRESS_UNTERBEREICH. DISTINCT keeps a
                    ' sub-area shared by two groups from appearing twice.
                    strLeftJoin = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_UNTERBEREICH.KURZ)) " &
                                   "FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH " &
                                   "WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') UNTERBEREICH " &
                                   " FROM ADR) ADR_UNTERBEREICH_XML ON ADR_UNTERBEREICH_XML.ID = ADR.ID"


                Case 202
                    pStrFrom = C_GenOld.GetFrom(pTyp, 22, pStrFrom)
                    ' Same pattern two levels up through T_GR_ADRESS_BEREICH, again with DISTINCT.
                    strLeftJoin = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_BEREICH.KURZ)) " &
                                  "FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH INNER JOIN T_GR_ADRESS_BEREICH ON T_GR_ADRESS_BEREICH.ID = T_GR_ADRESS_UNTERBEREICH.ID_T_GR_ADRESS_BEREICH " &
                                  "WHERE ADR_GR.ID_ADR = ADR.ID FOR XML PATH('')), 1, 2, '') BEREICH " &
                                  " FROM ADR) ADR_BEREICH_XML ON ADR_BEREICH_XML.ID = ADR.ID"

                Case 216
                    strLeftJoin = " LEFT JOIN USERS USER_UNTERSCHRIFT  ON USER_UNTERSCHRIFT.ID = VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT"
                Case 217
                    strLeftJoin = " LEFT JOIN USERS USER_UNTERSCHRIFT_2  ON USER_UNTERSCHRIFT_2.ID = VERTRAG_KOPF.ID_USERS_UNTERSCHRIFT_2"

                Case 218
                    ' Id 218 has no GetColumn case, so this join is added only when a caller
                    ' requests id 218 directly.
                    strLeftJoin = " LEFT JOIN VERTRAG_EUDR_KOPF  ON VERTRAG_EUDR_KOPF.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID"

                Case 221
                    strLeftJoin = " LEFT JOIN T_ME ON T_ME.ID = VERTRAG_KOPF.ID_T_ME_TRANSPORT"

                Case 222
                    strLeftJoin = " LEFT JOIN T_TRANSPORTMITTEL ON T_TRANSPORTMITTEL.ID = VERTRAG_KOPF.ID_T_TRANSPORTMITTEL"

                Case 223
                    strLeftJoin = " LEFT JOIN HOLZLAGER ON HOLZLAGER.ID = VERTRAG_KOPF.ID_HOLZLAGER"

                Case 224
                    strLeftJoin = " LEFT JOIN AUFTRAG_KOPF AK_VK ON AK_VK.ID =  VERTRAG_KOPF.ID_AUFTRAG_KOPF"

                Case 225

                    ' Concatenates the KURZ_NATIO values linked through VERTRAG_KOPF_NATIONEN,
                    ' ordered by T_NATIONEN.LDNR, into one string per VERTRAG_KOPF row. STUFF
                    ' strips the leading ', '.
                    strLeftJoin = " LEFT JOIN (SELECT VERTRAG_KOPF.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_NATIONEN.KURZ_NATIO)) FROM VERTRAG_KOPF_NATIONEN INNER JOIN T_NATIONEN ON T_NATIONEN.ID = VERTRAG_KOPF_NATIONEN.ID_T_NATIONEN WHERE VERTRAG_KOPF_NATIONEN.ID_VERTRAG_KOPF = VERTRAG_KOPF.ID ORDER BY T_NATIONEN.LDNR FOR XML PATH('')), 1, 2, '') KURZ FROM VERTRAG_KOPF) NAT_VK ON NAT_VK.ID = VERTRAG_KOPF.ID"

                Case 226
                    strLeftJoin = " LEFT JOIN ADR_FISKALVERTRETUNG ON ADR_FISKALVERTRETUNG.ID = VERTRAG_KOPF.ID_ADR_FISKALVERTRETUNG"

                Case 227
                    ' Id 226 has no GetColumn case. It supplies the ADR_FISKALVERTRETUNG join that
                    ' this ON clause refers to.
                    pStrFrom = C_GenOld.GetFrom(pTyp, 226, pStrFrom)
                    strLeftJoin = " LEFT JOIN T_NATIONEN AS T_NATIONEN_FIS ON T_NATIONEN_FIS.ID = ADR_FISKALVERTRETUNG.ID_T_NATIONEN"

            End Select

            ' With no FROM text passed in and no prerequisite call filling it, the base table is
            ' used. A first call for id 6 yields "VERTRAG_KOPF LEFT JOIN USERS ON USERS.ID =
            ' VERTRAG_KOPF.ID_USERS".
            If pStrFrom = "" Then
                pStrFrom = pBasicTableByRef
            End If

            ' InStr returns 0 only when the join text does not occur in pStrFrom, so a join
            ' already present is not repeated. Ids 4 and 5 share the ACL join, so the second call
            ' returns its input unchanged. An id with no Case leaves strLeftJoin empty, and InStr
            ' with an empty search string returns 1, so nothing is appended. Matching is on exact
            ' text, so shared joins must be written character for character alike. With blnAddType
            ' set, the result is prefixed by " FROM ".
            If blnAddType Then
                GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strLeftJoin) = 0, strLeftJoin, "")
            Else
                GetFrom = pStrFrom & IIf(InStr(pStrFrom, strLeftJoin) = 0, strLeftJoin, "")
            End If

        End Function

    End Class

End Namespace
