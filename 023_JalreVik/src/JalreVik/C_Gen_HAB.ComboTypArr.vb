#If _MYTYPE <> "Web" Then
Imports MidetorNGglobals
Imports MidetorNGprog
Imports JaldeRio
Imports JaldeRio.C_GenOld
Imports LanreTo
Imports LanreTo.CoTab
Imports LanreTo.C_InfoClass
Imports JaldeRio.HABART
Imports JaldeRio.C_GEN_PRD
Imports JaldeRio.C_GENKat
Imports JaldeRio.W_PDFNetCenter
Imports LanreTo.C_Hab
Imports LanreToGlCore
Imports LanreToCore
Imports MidetorNGggenUC


Namespace JalreVik
    Partial Public Class C_Gen_HAB
        Inherits C_GenOld


#Region "Gruppen"
        ''' <summary>
        ''' Fills pArrComboByRef with every selectable entry type for the node named by pNodeTag.
        ''' With useNewGenerator set, the whole job goes to Demo_ComboTypArr with the fixed tag
        ''' "HAB", and pLanguage is not passed there, so the language choice only takes effect on
        ''' the other branch. On that branch the fixed entries are added first and the entries from
        ''' the cached lists after them, in the order of the calls below.
        ''' </summary>
        Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String, Optional pLanguage As String = "")
            '**********************************************************************************
            ' Combo aus Eigenschaften laden
            If useNewGenerator Then             ' anzeigen
                'NEW_Generator
                Demo_ComboTypArr(pArrComboByRef, pNodeTag, "HAB")
            Else
                ' Both dictionaries are read further down with the Dictionary indexer, which
                ' throws KeyNotFoundException for a key that is not present. Every key read from
                ' dicGroup2 below appears in the list passed to its load. An entry that uses a new
                ' caption key is only safe if that load also returns the key.
                Dim dicGroup1, dicGroup2 As System.Collections.Generic.Dictionary(Of String, StringsColumn)
                ' The group captions are loaded without pLanguage; only the dicGroup2 load below
                ' receives it. Every key read from dicGroup1 further down (2288 to 2295, 2834 and
                ' 4580) is in this list.
                dicGroup1 = LoadGeneratorColString(pNodeTag, 1, "2288, 2289, 2290, 2291, 2292, 2293, 2294, 2295,2834,4580", "")
                '   Group2 using standard texte

                dicGroup2 = LoadGeneratorColString(pNodeTag, 2, _
                "  6, 60, 61, 62, 63, 90, 91, 317, 318, 319, 320, 321, 322, 328, 331, 340," & _
                "373, 430, 431, 432, 433, 434, 435, 436, 437, 438, 439, 441, 442, 446, 447, 450, 451, 453, 454, 455, 457, 458, 459, 461, 462," & _
                "463, 465, 466, 467, 469, 470, 471, 473, 474, 475, 477, 478, 481, 482, 485, 486, 489, 490, 491, 493, 494," & _
                "497, 498, 501, 502, 505, 506, 509, 510, 513, 514, 517, 518, 519, 520, 521, " & _
                " 522, 523, 524, 525, 526, 527, 528, 529, 530, 531, 532, 533, 534, 535, 536, 537, 538, 539, 540, 541, 542, 543, 544, 545, 546, 547, 548, " &
                "549, 550, 551, 552, 553, 554, 555, 556, 557, 558, 559, 560, 561, 562, 563, 564, 565, 568, 569, 570, 571, 572, 573, 574, 575, 576, 590, 602, 668, 669, 886, 887," & _
                "867, 909, 910, 911, 912, 913, 914, 915, 916, 917, 918, 919, 947, 949, 950, 1070," & _
                "1019,1020,  1071, 1373, 1374, 1375, 1461, 1467, 1468, 1469, 1470, 1471, 1546, 1558, 1559, 1562, 1563, 1762, 1772, 1825, 1826, 1827," & _
                "1836, 1845, 1846, 1851, 1852, 1853, 1854, 1855, 1856, 1857, 1858, 1859, 1860, 1861, 1862, 1874, 1875, 1976," & _
                "1981, 2052, 2053, 2054, 2055, 2056, 2057, 2058, 2059, 2060, 2061, 2062, 2063, 2064, 2065, 2066, 2067, 2068, 2069, 2070, 2071, 2072, " & _
                "2073, 2074, 2075, 2076, 2079, 2080, 2094, 2095, 2097, 2098, 2100, 2101, 2102, 2140, 2141, 2173, 2174, 2181, 2256, 2258, 2257, 2255, 2259, 2261, 2263, 2272, " & _
                "2114,2115,2116,2117,2277,2563,2564,2567,2568,2576,2577,2580,2581,2584,2585,2588,2589,2757,2758,2759,2760,2761,2767,2768, 2791, 2792," & _
                "2788,2787,2784,2783,2806,2807,2834,2818,2819,2820,2821,2822,2823,2824,2825,2826,2827,2828,2829,2830,2831,2832,947, 487, 495," & _
                "511, 721,2194,2199,2215, 2217, 2218, " & _
                " 2200, 2201, 2211, 2213, 2205,2209,2547,2454,1874,1875,1845,1846,2216,2249,2250, 2545,2546,2210,2548,2093,2542,2544,2543,2191,2192,2219,2196,2197,2198,2142,2220,2221,2222,2223,2212,2224,2225,2214,2630,2631,2642, " & _
                "2643,2644,2427,2202,2203,2204,2703,2695,2696,868,2487,2486,2879,2945,2946,2957,2958,2959,2960,2961,2962,2963,2964,2965,2966,3154,3273,2506,3464,3038,3049,3083,3107,3106,3105,3045,3055,3054,3064,3467,3468,3469,3470,3471,3472,3473,3474,3475,3476,3477,3478,3479,3480,3481,3482,3483,3484,3485,3486,339,3535,1752,1753,3599,3586,3587,3592,3604,3605,3606,3607,3608,3609,3610,3611,3612,3613,3614,3615,3616,3617,3618,3619,3620,3621,3622,3623,3624,3625,3626,3627,3628,3629,3630,3631,3646,3647,3648,432,3714,3715,3716,3717,3775,3776,4071,4111,4112,4113,4114,4115,4116,4117,4118,4119,4120,4121,4122,804,805,4381,4382,4383,4384,4385,4386,4387,4388,4389,4390,4391,4392,4393,4394,4395,924,619,4416,4476,4477,4478,4479,4480,4481,4482,4533,4553,4575,729,1973,4831,4832,4833" & _
                ",4915,4916,4917,4918,4919,4920,4921,4922,4923,4924" & _
                ",4900,4901,4902,4903,4904,4905,4906,4907,4908,4909,4910,4911,4912,4913,4914" & _
                ",5147,5173", pLanguage)
                '   Columns definieren
                'id
                Dim CUHaupt As StringsColumn = dicGroup1("2288")
                'Group
                Dim cu6 As StringsColumn = dicGroup1("2289")
                ' cu6JALVEVIA (key 2293) receives more fixed entries than any other group, and also
                ' every entry from AlHABART.
                Dim cu6JALVEVIA As StringsColumn = dicGroup1("2293")
                ' cuRech (key 2294) gets the three-variant entries for keys 543 to 547, the single
                ' entries 548 to 562 and the keys 2961 to 2965, plus whatever AlRech items carry
                ' it as their own group.
                Dim cuRech As StringsColumn = dicGroup1("2294")
                'Detail
                Dim cu91 As StringsColumn = dicGroup1("2290")
                'CIM
                Dim cu317 As StringsColumn = dicGroup1("2291")
                'Lieferschein
                Dim cuDoppel As StringsColumn = dicGroup1("2292")
                ' cuCIMFree is read from key 2834 and holds ids 461 to 499 and 923 to 933.
                Dim cuCIMFree As StringsColumn = dicGroup1("2834")
                'Auftraege
                Dim cuAuftrag As StringsColumn = dicGroup1("2295")
                ' cu4553 is read from key 4580. The entries filed under it are ids 586 to 595, all
                ' with the flag True.
                Dim cu4553 As StringsColumn = dicGroup1("4580")

                'type=1   header
                ' ID erster Eintrag
                Addlv(pArrComboByRef, CStr(1), New StringsColumn("ID"), CUHaupt, False)
                ' The id, not the position, identifies an entry. Ids are not consecutive: no fixed
                ' entry here takes id 2, and the header group jumps from 5 to 79, 284 and 80. Keep
                ' an existing id when moving a line, and check the numbers already taken before
                ' adding one.
                Addlv(pArrComboByRef, CStr(3), dicGroup2("6"), CUHaupt, False) 'richtig 3/Nr
                Addlv(pArrComboByRef, CStr(4), dicGroup2("4071"), CUHaupt, False) '4071
                Addlv(pArrComboByRef, CStr(5), dicGroup2("62"), CUHaupt, False) '62  ABH. Doku
                Addlv(pArrComboByRef, CStr(79), dicGroup2("886"), CUHaupt, False) '886 Lief.Int-Hab-Auftrag
                Addlv(pArrComboByRef, CStr(284), dicGroup2("2757"), CUHaupt, False) '2757 Überführung ZEP
                Addlv(pArrComboByRef, CStr(80), dicGroup2("887"), CUHaupt, False)  '887 Warenerfassung

                ' Caption keys 436 and 438 take ids 6 and 7, then 432 to 433 take ids 10 and 11.
                ' Ids 8 and 9 are not taken by any fixed entry.
                Addlv(pArrComboByRef, CStr(6), dicGroup2("436"), CUHaupt, False) '436 A Empfangshab. -  an Wohn./Hosp.
                Addlv(pArrComboByRef, CStr(7), dicGroup2("438"), CUHaupt, False) '438 B Empfangshab. an andere Abteilung
                Addlv(pArrComboByRef, CStr(10), dicGroup2("432"), CUHaupt, False) '432 Lief.A Haben Restaurant
                Addlv(pArrComboByRef, CStr(11), dicGroup2("433"), CUHaupt, False) '433 Lief.B Haben Hotel
                Addlv(pArrComboByRef, CStr(261), dicGroup2("2173"), CUHaupt, False) '2173 Pflegetausch
                Addlv(pArrComboByRef, CStr(283), dicGroup2("2758"), CUHaupt, False) '2758 Überführung ZAV

                ' Wochenplan
                Addlv(pArrComboByRef, CStr(262), dicGroup2("2174"), CUHaupt, False) '2174 Inventurliste Pflege
                ' Keys 434 and 446 continue the run at ids 12 and 13, after the detour to 261, 283
                ' and 262 above.
                Addlv(pArrComboByRef, CStr(12), dicGroup2("434"), CUHaupt, False) '434 Lief.C Haben Intern
                Addlv(pArrComboByRef, CStr(13), dicGroup2("446"), CUHaupt, False) '446 Lief.F Lieferbestätigung

                Addlv(pArrComboByRef, CStr(14), dicGroup2("519"), CUHaupt, False)  '519
                Addlv(pArrComboByRef, CStr(244), dicGroup2("459"), CUHaupt, False)  '459 Lief. SollTGRHAB (allgemein), aber nicht intern!)
                Addlv(pArrComboByRef, CStr(18), dicGroup2("462"), CUHaupt, False) '462 Sollstellung Rest  an Wohn./Hosp.
                Addlv(pArrComboByRef, CStr(25), dicGroup2("463"), CUHaupt, False)  '463 Sofortsollstellung Rest   an Wohn./Hosp
                Addlv(pArrComboByRef, CStr(19), dicGroup2("466"), CUHaupt, False) '466 Sollstellung Hotel  andere Abteilung
                Addlv(pArrComboByRef, CStr(245), dicGroup2("467"), CUHaupt, False)  '467  Sofortsollstellung Hotel  andere Abteilung
                Addlv(pArrComboByRef, CStr(20), dicGroup2("470"), CUHaupt, False)  '470  Sollstellung intern
                Addlv(pArrComboByRef, CStr(21), dicGroup2("521"), CUHaupt, False)  '521 Sollstellung Proj    Hauptgruppe
                Addlv(pArrComboByRef, CStr(22), dicGroup2("474"), CUHaupt, False)  ' 474 Sollstellung Allgemein
                Addlv(pArrComboByRef, CStr(246), dicGroup2("471"), CUHaupt, False)  '471 Sofortsollstellung intern
                Addlv(pArrComboByRef, CStr(247), dicGroup2("477"), CUHaupt, False)  '477 Sofortsollstellung Projekt
                Addlv(pArrComboByRef, CStr(23), dicGroup2("478"), CUHaupt, False) ' 478 An:  Seminarablauf
                Addlv(pArrComboByRef, CStr(24), dicGroup2("2261"), CUHaupt, False)  '2261 Workflow
                ' Ids 263 and 389 pass True while the rest of the header group passes False. Keys
                ' 2181 and 729 are filed with True again under cu91 as ids 264 and 390.
                Addlv(pArrComboByRef, CStr(263), dicGroup2("2181"), CUHaupt, True)  '2181 Warengutschrift
                Addlv(pArrComboByRef, CStr(389), dicGroup2("729"), CUHaupt, True)  '729 Warenrücknahme
                Addlv(pArrComboByRef, CStr(26), dicGroup2("590"), CUHaupt, False)  '590 Mitarbeitereinrichtung
                Addlv(pArrComboByRef, CStr(27), dicGroup2("430"), CUHaupt, False)  '430 Auftragserfassung
                Addlv(pArrComboByRef, CStr(28), dicGroup2("435"), CUHaupt, False)  ' '435 :Lief.AuftragErfassg
                Addlv(pArrComboByRef, CStr(29), dicGroup2("60"), CUHaupt, False)  '60 Memo
                Addlv(pArrComboByRef, CStr(30), dicGroup2("61"), CUHaupt, False)  '61 Telefon
                Addlv(pArrComboByRef, CStr(31), dicGroup2("63"), CUHaupt, False)  ' 63
                Addlv(pArrComboByRef, CStr(32), dicGroup2("437"), CUHaupt, False)  ' 437: Veransltg.
                Addlv(pArrComboByRef, CStr(33), dicGroup2("439"), CUHaupt, False)  ' 439: Menüplan
                Addlv(pArrComboByRef, CStr(34), dicGroup2("2255"), CUHaupt, False)  '2255: AR_FAKTURA
                Addlv(pArrComboByRef, CStr(35), dicGroup2("331"), CUHaupt, False)  ' 331:Kreditkarte
                Addlv(pArrComboByRef, CStr(36), dicGroup2("447"), CUHaupt, False)  ' 447:"Lieferbestätigung mit Kntrolldruck"
                Addlv(pArrComboByRef, CStr(15), dicGroup2("450"), CUHaupt, False)  '450 Preiseinheit
                Addlv(pArrComboByRef, CStr(37), dicGroup2("451"), CUHaupt, False)  '451 A Pauschal- lt.Pauschalen
                Addlv(pArrComboByRef, CStr(16), dicGroup2("454"), CUHaupt, False)  '454 ES -  Einzel/Serie 16
                Addlv(pArrComboByRef, CStr(38), dicGroup2("455"), CUHaupt, False)  '455 Vertragsübernahme 38
                Addlv(pArrComboByRef, CStr(17), dicGroup2("458"), CUHaupt, False)  '458  Abschluss 17

                ' Keys 804 and 805 take ids 41 and 42, between the cu6JALVEVIA ids 40 and 43 in the
                ' numbering but under CUHaupt.
                Addlv(pArrComboByRef, CStr(41), dicGroup2("804"), CUHaupt, False) '804: GuTDetail:= Gutschrift
                Addlv(pArrComboByRef, CStr(42), dicGroup2("805"), CUHaupt, False)  '805: GuTDetail:= G 2 T

                'connect SollT  Grp1 und Detail
                Addlv(pArrComboByRef, CStr(130), New StringsColumn() {dicGroup2("522"), dicGroup2("1070")}, cu6, False) '522 G 11
                ' The array form joins several captions into one entry. Each base key from 522 to
                ' 526 appears three times under cu6: with 1070 at ids 130 to 134, with 1071 at ids
                ' 150 to 154 and with 2768 at ids 350 to 354. For example, base key 522 gives ids
                ' 130, 150 and 350.
                Addlv(pArrComboByRef, CStr(150), New StringsColumn() {dicGroup2("522"), dicGroup2("1071")}, cu6, False) '522 G 12
                Addlv(pArrComboByRef, CStr(350), New StringsColumn() {dicGroup2("522"), dicGroup2("2768")}, cu6, False) '2768 G 13
                Addlv(pArrComboByRef, CStr(131), New StringsColumn() {dicGroup2("523"), dicGroup2("1070")}, cu6, False) ' 523 G 21
                Addlv(pArrComboByRef, CStr(151), New StringsColumn() {dicGroup2("523"), dicGroup2("1071")}, cu6, False) '523 G 22
                Addlv(pArrComboByRef, CStr(351), New StringsColumn() {dicGroup2("523"), dicGroup2("2768")}, cu6, False) '2768 G 23
                Addlv(pArrComboByRef, CStr(132), New StringsColumn() {dicGroup2("524"), dicGroup2("1070")}, cu6, False) '524 G 31
                Addlv(pArrComboByRef, CStr(152), New StringsColumn() {dicGroup2("524"), dicGroup2("1071")}, cu6, False) '524 G 32
                Addlv(pArrComboByRef, CStr(352), New StringsColumn() {dicGroup2("524"), dicGroup2("2768")}, cu6, False) '2768 G 33
                Addlv(pArrComboByRef, CStr(133), New StringsColumn() {dicGroup2("525"), dicGroup2("1070")}, cu6, False) '525 G 41
                Addlv(pArrComboByRef, CStr(153), New StringsColumn() {dicGroup2("525"), dicGroup2("1071")}, cu6, False) '525 G 42
                Addlv(pArrComboByRef, CStr(353), New StringsColumn() {dicGroup2("525"), dicGroup2("2768")}, cu6, False) '2768 G 43
                Addlv(pArrComboByRef, CStr(134), New StringsColumn() {dicGroup2("526"), dicGroup2("1070")}, cu6, False) '526 G 51
                Addlv(pArrComboByRef, CStr(154), New StringsColumn() {dicGroup2("526"), dicGroup2("1071")}, cu6, False) '526 G 52
                Addlv(pArrComboByRef, CStr(354), New StringsColumn() {dicGroup2("526"), dicGroup2("2768")}, cu6, False) '2768 G 53
                ' Keys 527 to 541 are single captions filed as ids 135 to 149 in order, id = key −
                ' 392. The same fifteen keys repeat under cu317 as ids 170 to 184.
                Addlv(pArrComboByRef, CStr(135), dicGroup2("527"), cu6, False) '527 D 1
                Addlv(pArrComboByRef, CStr(136), dicGroup2("528"), cu6, False) '528 D 2
                Addlv(pArrComboByRef, CStr(137), dicGroup2("529"), cu6, False) '529 D 3
                Addlv(pArrComboByRef, CStr(138), dicGroup2("530"), cu6, False)  ' 530: D 4
                Addlv(pArrComboByRef, CStr(139), dicGroup2("531"), cu6, False)  ' 531: D 5
                Addlv(pArrComboByRef, CStr(140), dicGroup2("532"), cu6, False)  ' 532: D 6
                Addlv(pArrComboByRef, CStr(141), dicGroup2("533"), cu6, False)  ' 533: D 7
                Addlv(pArrComboByRef, CStr(142), dicGroup2("534"), cu6, False)  ' 534: D 8
                Addlv(pArrComboByRef, CStr(143), dicGroup2("535"), cu6, False)  ' 535: D 9
                Addlv(pArrComboByRef, CStr(144), dicGroup2("536"), cu6, False)  '536: D 10
                Addlv(pArrComboByRef, CStr(145), dicGroup2("537"), cu6, False)  '537: D 11
                Addlv(pArrComboByRef, CStr(146), dicGroup2("538"), cu6, False)  '538: D 12
                Addlv(pArrComboByRef, CStr(147), dicGroup2("539"), cu6, False)  '539: D 13
                Addlv(pArrComboByRef, CStr(148), dicGroup2("540"), cu6, False)  '540: D +I
                Addlv(pArrComboByRef, CStr(149), dicGroup2("541"), cu6, False)  ' 541: D -I

                ' The cu91 group starts with ids 90 and 210. Id 91 is not taken by any fixed
                ' entry.
                Addlv(pArrComboByRef, CStr(90), dicGroup2("542"), cu91, False)  '542: allgemeinDetail für Kopplung G/D
                Addlv(pArrComboByRef, CStr(210), dicGroup2("1373"), cu91, False)  '1373: HabDetail
                'für Kopplung G/D etc
                Addlv(pArrComboByRef, CStr(92), dicGroup2("519"), cu91, False)  '519 Lieferschein SollT
                ' Keys 60 to 63 were already filed under CUHaupt as ids 29, 30, 5 and 31. Here
                ' they appear again under cu91 as ids 93 to 96, and later under cuDoppel, cu6JALVEVIA,
                ' GrUni_BmKopf, GrUni_LieferscheinDetail, GrUni_Lieferschei and GrUni_CIM. A
                ' caption alone therefore does not identify an entry.
                Addlv(pArrComboByRef, CStr(93), dicGroup2("60"), cu91, False)  '60 H: Memo
                Addlv(pArrComboByRef, CStr(94), dicGroup2("61"), cu91, False)  '61 H: Telefon
                Addlv(pArrComboByRef, CStr(95), dicGroup2("62"), cu91, False)  '62 H: Abh. Doku
                Addlv(pArrComboByRef, CStr(96), dicGroup2("63"), cu91, False)  '63 H: 63

                ' From here to id 108 the flag is True throughout. The same caption keys under
                ' CUHaupt (ids 36, 15, 37, 16, 38, 17, 244, 18, 25, 19, 245 and 20) pass False, so
                ' the flag belongs to the entry and not to its caption.
                Addlv(pArrComboByRef, CStr(97), dicGroup2("447"), cu91, True)  '447: GL:"Lieferbestätigung mit Kntrolldruck"
                Addlv(pArrComboByRef, CStr(98), dicGroup2("450"), cu91, True)  '450 GL:Preiseinheit
                Addlv(pArrComboByRef, CStr(99), dicGroup2("451"), cu91, True)  '451 GL:Pauschal/lt.Pauschalen
                Addlv(pArrComboByRef, CStr(100), dicGroup2("454"), cu91, True)  '454 GL:ES -  Einzel/Serie
                Addlv(pArrComboByRef, CStr(101), dicGroup2("455"), cu91, True)  '455 GL:Vertragsübernahme
                Addlv(pArrComboByRef, CStr(102), dicGroup2("458"), cu91, True)  '458 GL: G L- Abschluss
                Addlv(pArrComboByRef, CStr(103), dicGroup2("459"), cu91, True)  '459  GL:SollTGRHAB (allgemein)
                Addlv(pArrComboByRef, CStr(104), dicGroup2("462"), cu91, True)  '462 GL:Sollstellung Rest
                Addlv(pArrComboByRef, CStr(105), dicGroup2("463"), cu91, True)  '463 GL:SofortSollstellung Rest
                Addlv(pArrComboByRef, CStr(106), dicGroup2("466"), cu91, True)  '466 GL:Sollstellung Hotel
                Addlv(pArrComboByRef, CStr(107), dicGroup2("467"), cu91, True)  '467 GL:SofortSollstellung Hotel

                Addlv(pArrComboByRef, CStr(108), dicGroup2("470"), cu91, True)  '470 GL:Sollstellung intern

                ' Ids 109 to 118 pass False again. After id 108, only 264 (key 2181) and 390 (key
                ' 729) in this group pass True.
                Addlv(pArrComboByRef, CStr(109), dicGroup2("521"), cu91, False)  '521 G 2:Sollstellung Projekt
                Addlv(pArrComboByRef, CStr(110), dicGroup2("471"), cu91, False)  '471 GF:SofortSollstellung intern
                Addlv(pArrComboByRef, CStr(111), dicGroup2("474"), cu91, False)  '474 G 1:Sollstellung Allgemein
                Addlv(pArrComboByRef, CStr(112), dicGroup2("477"), cu91, False)  '477 GF:SofortSollstellung Projekt
                Addlv(pArrComboByRef, CStr(113), dicGroup2("478"), cu91, False)  '478 An Seminarablauf
                Addlv(pArrComboByRef, CStr(118), dicGroup2("2261"), cu91, False)  '2261 G 3 Workflowauslösung
                Addlv(pArrComboByRef, CStr(264), dicGroup2("2181"), cu91, True) '2181 Warengutschrift
                Addlv(pArrComboByRef, CStr(114), dicGroup2("436"), cu91, False)  '436 H: Empfangshab. an Wohn./Hosp.
                Addlv(pArrComboByRef, CStr(115), dicGroup2("437"), cu91, False)  ' 437: H: Veransltg.
                Addlv(pArrComboByRef, CStr(116), dicGroup2("438"), cu91, False)  '438 H: Empfangshab. an anderen Abt
                Addlv(pArrComboByRef, CStr(117), dicGroup2("439"), cu91, False)  ' 439: H: Menüplan
                Addlv(pArrComboByRef, CStr(260), dicGroup2("2256"), cu91, False)  '2256:H: Faktura
                Addlv(pArrComboByRef, CStr(390), dicGroup2("729"), cu91, True)  '729 Warenrücknahme

                'connect SollT  Grp1 und Header
                Addlv(pArrComboByRef, CStr(160), New StringsColumn() {dicGroup2("522"), dicGroup2("1070")}, cu317, False) 'H-Haben  522 G 11
                ' Same three-variant pattern as under cu6, but here the 1070 and 1071 ids
                ' alternate and the 2768 ids form their own run. 522 gives 160, 161 and 355, and
                ' 523 gives 162, 163 and 356. The pattern ends with 526 at 168, 169 and 359.
                Addlv(pArrComboByRef, CStr(161), New StringsColumn() {dicGroup2("522"), dicGroup2("1071")}, cu317, False) '522 G 12
                Addlv(pArrComboByRef, CStr(355), New StringsColumn() {dicGroup2("522"), dicGroup2("2768")}, cu317, False) ' 2768 G 13
                Addlv(pArrComboByRef, CStr(162), New StringsColumn() {dicGroup2("523"), dicGroup2("1070")}, cu317, False) ' 523 G 21
                Addlv(pArrComboByRef, CStr(163), New StringsColumn() {dicGroup2("523"), dicGroup2("1071")}, cu317, False) '523 G 22
                Addlv(pArrComboByRef, CStr(356), New StringsColumn() {dicGroup2("523"), dicGroup2("2768")}, cu317, False) '2768 G 23
                Addlv(pArrComboByRef, CStr(164), New StringsColumn() {dicGroup2("524"), dicGroup2("1070")}, cu317, False) '524 G 31
                Addlv(pArrComboByRef, CStr(165), New StringsColumn() {dicGroup2("524"), dicGroup2("1071")}, cu317, False) '524 G 32
                Addlv(pArrComboByRef, CStr(357), New StringsColumn() {dicGroup2("524"), dicGroup2("2768")}, cu317, False) '2768 G 33
                Addlv(pArrComboByRef, CStr(166), New StringsColumn() {dicGroup2("525"), dicGroup2("1070")}, cu317, False) '525 G 41
                Addlv(pArrComboByRef, CStr(167), New StringsColumn() {dicGroup2("525"), dicGroup2("1071")}, cu317, False) '525 G 42
                Addlv(pArrComboByRef, CStr(358), New StringsColumn() {dicGroup2("525"), dicGroup2("2768")}, cu317, False) '2768 G 43
                Addlv(pArrComboByRef, CStr(168), New StringsColumn() {dicGroup2("526"), dicGroup2("1070")}, cu317, False) '526 G 51
                Addlv(pArrComboByRef, CStr(169), New StringsColumn() {dicGroup2("526"), dicGroup2("1071")}, cu317, False) '526 G 52
                Addlv(pArrComboByRef, CStr(359), New StringsColumn() {dicGroup2("526"), dicGroup2("2768")}, cu317, False) '2768 G 53
                ' Single keys 527 to 541 become ids 170 to 184 as id = key − 357. For example, 541
                ' gives 184.
                Addlv(pArrComboByRef, CStr(170), dicGroup2("527"), cu317, False) '527 D 1
                Addlv(pArrComboByRef, CStr(171), dicGroup2("528"), cu317, False) '528 D 2
                Addlv(pArrComboByRef, CStr(172), dicGroup2("529"), cu317, False) '529 D 3
                Addlv(pArrComboByRef, CStr(173), dicGroup2("530"), cu317, False)  ' 530: D 4
                Addlv(pArrComboByRef, CStr(174), dicGroup2("531"), cu317, False)  ' 531: D 5
                Addlv(pArrComboByRef, CStr(175), dicGroup2("532"), cu317, False)  '532: D 6
                Addlv(pArrComboByRef, CStr(176), dicGroup2("533"), cu317, False)  '533: D 7
                Addlv(pArrComboByRef, CStr(177), dicGroup2("534"), cu317, False)  '534: D 8
                Addlv(pArrComboByRef, CStr(178), dicGroup2("535"), cu317, False)  '535: D 9
                Addlv(pArrComboByRef, CStr(179), dicGroup2("536"), cu317, False)  '536: D 10
                Addlv(pArrComboByRef, CStr(180), dicGroup2("537"), cu317, False)  '537: D 11

                Addlv(pArrComboByRef, CStr(181), dicGroup2("538"), cu317, False)   '538: D 12
                Addlv(pArrComboByRef, CStr(182), dicGroup2("539"), cu317, False)   '539: D 13
                Addlv(pArrComboByRef, CStr(183), dicGroup2("540"), cu317, False)   '540: D +I
                Addlv(pArrComboByRef, CStr(184), dicGroup2("541"), cu317, False)   '541: D -I

                ' cuDoppel collects ids 120 to 129, 211, 212, 257, 258, 265, 296, 299 to 302 and
                ' 934 to 943.
                Addlv(pArrComboByRef, CStr(120), dicGroup2("563"), cuDoppel, False)   ' 563 H doppelAdd
                Addlv(pArrComboByRef, CStr(211), dicGroup2("1374"), cuDoppel, False)   '1374 zahlartHab2
                Addlv(pArrComboByRef, CStr(212), dicGroup2("1375"), cuDoppel, False)  ' '1375 zahlartHab3

                ' Keys 1874, 1875, 1845 and 1846 occur here as ids 121, 122, 257 and 258, and
                ' again under GrUni_Lieferschei as ids 540 to 543.
                Addlv(pArrComboByRef, CStr(121), dicGroup2("1874"), cuDoppel, False)     '1874 AbSKürzel
                Addlv(pArrComboByRef, CStr(122), dicGroup2("1875"), cuDoppel, False)   '1875 AbSBooking
                Addlv(pArrComboByRef, CStr(265), dicGroup2("2259"), cuDoppel, False)  '2259 Vertrag
                Addlv(pArrComboByRef, CStr(257), dicGroup2("1845"), cuDoppel, False)   '1845        wiederkehr
                Addlv(pArrComboByRef, CStr(258), dicGroup2("1846"), cuDoppel, False)   '1846  wiederkehr
                Addlv(pArrComboByRef, CStr(123), dicGroup2("481"), cuDoppel, False)   '481 lastschrift
                Addlv(pArrComboByRef, CStr(124), dicGroup2("482"), cuDoppel, False)   '482 KrbFlag
                Addlv(pArrComboByRef, CStr(300), dicGroup2("2079"), cuDoppel, False)   '2079 Freigabe
                Addlv(pArrComboByRef, CStr(301), dicGroup2("2080"), cuDoppel, False)    ' 2080:  freiAB
                Addlv(pArrComboByRef, CStr(302), dicGroup2("2102"), cuDoppel, False)   '2102 absaction

                Addlv(pArrComboByRef, CStr(125), dicGroup2("2258"), cuDoppel, False)     '2258 TsNr

                ' Ids 299 and 296 sit here out of order. The numbering does not follow the call
                ' order.
                Addlv(pArrComboByRef, CStr(299), dicGroup2("4533"), cuDoppel, False)     '4533 NFC
                Addlv(pArrComboByRef, CStr(296), dicGroup2("3273"), cuDoppel, False)     '3273 Heute

                Addlv(pArrComboByRef, CStr(126), dicGroup2("60"), cuDoppel, False)    ' 60  Memo
                Addlv(pArrComboByRef, CStr(127), dicGroup2("61"), cuDoppel, False)   ' 61  Telefon
                Addlv(pArrComboByRef, CStr(128), dicGroup2("62"), cuDoppel, False)   '62  Abh. Doku.
                Addlv(pArrComboByRef, CStr(129), dicGroup2("63"), cuDoppel, False)   '63 63
                ' Ids 934 to 943 are the top of the fixed cuDoppel range. Id 942 (key 4553) lies
                ' between 935 and 936 in call order.
                Addlv(pArrComboByRef, CStr(934), dicGroup2("924"), cuDoppel, False)   '924 Extrastellen
                Addlv(pArrComboByRef, CStr(935), dicGroup2("619"), cuDoppel, False)   ' 619: Folie
                Addlv(pArrComboByRef, CStr(942), dicGroup2("4553"), cuDoppel, False)   '4553: GuTDetail

                ' Keys 4476 to 4481 map to ids 936 to 941 in order, id = key − 3540.
                Addlv(pArrComboByRef, CStr(936), dicGroup2("4476"), cuDoppel, False)   '4476: ISBN
                Addlv(pArrComboByRef, CStr(937), dicGroup2("4477"), cuDoppel, False)   '4477: ISBN_ALT
                Addlv(pArrComboByRef, CStr(938), dicGroup2("4478"), cuDoppel, False)   '4478: ISMN
                Addlv(pArrComboByRef, CStr(939), dicGroup2("4479"), cuDoppel, False)   '4479: ISMN_ALT
                Addlv(pArrComboByRef, CStr(940), dicGroup2("4480"), cuDoppel, False)   '4480: ISSN
                Addlv(pArrComboByRef, CStr(941), dicGroup2("4481"), cuDoppel, False)   '4481: ISSN_ALT

                Addlv(pArrComboByRef, CStr(943), dicGroup2("1973"), cuDoppel, False)    '1973 Scancodes

                ' Lieferscheine
                Addlv(pArrComboByRef, CStr(155), dicGroup2("441"), cu6JALVEVIA, False) '441 E: Lieferscheine
                Addlv(pArrComboByRef, CStr(156), dicGroup2("442"), cu6JALVEVIA, False)   ' 442: E: Rechnungen
                ' Key 4482 gets id 39, filed in the cu6JALVEVIA block next to ids 155 and 156.
                Addlv(pArrComboByRef, CStr(39), dicGroup2("4482"), cu6JALVEVIA, False) ' '4482 Lieferscheine/Rechnungen
                Addlv(pArrComboByRef, CStr(40), dicGroup2("568"), cu6JALVEVIA, False) '568 Lieferscheine korrigieren/richtig stellen
                Addlv(pArrComboByRef, CStr(43), dicGroup2("5147"), cu6JALVEVIA, False) ' '5147 Pakete
                Addlv(pArrComboByRef, CStr(45), dicGroup2("60"), cu6JALVEVIA, False) '60 Memo
                Addlv(pArrComboByRef, CStr(46), dicGroup2("61"), cu6JALVEVIA, False)  '61 Telefon
                Addlv(pArrComboByRef, CStr(47), dicGroup2("4416"), cu6JALVEVIA, False) '4416 Telefonverkaufsdetails
                Addlv(pArrComboByRef, CStr(48), dicGroup2("63"), cu6JALVEVIA, False)   ' 63

                ' Id 49 passes True in this otherwise False run. The same key 542 is filed under
                ' cu91 as id 90 with False.
                Addlv(pArrComboByRef, CStr(49), dicGroup2("542"), cu6JALVEVIA, True)   '542: GuTDetail, ändert MWST (NULL) 18.3.2010
                Addlv(pArrComboByRef, CStr(50), dicGroup2("485"), cu6JALVEVIA, False) ' 485    E: LiefBestätigung an Wohn./Hosp.
                Addlv(pArrComboByRef, CStr(51), dicGroup2("486"), cu6JALVEVIA, False) ' 486:   E: LiefBestätigung andere Abt
                Addlv(pArrComboByRef, CStr(213), dicGroup2("1461"), cu6JALVEVIA, False) '1461 ms an Lieferschein

                Addlv(pArrComboByRef, CStr(52), dicGroup2("505"), cu6JALVEVIA, False)   '505  EH-Verkauf es kommt LS wiederkehrend
                Addlv(pArrComboByRef, CStr(53), dicGroup2("506"), cu6JALVEVIA, False) ' 506 ER-Verkauf
                Addlv(pArrComboByRef, CStr(54), dicGroup2("509"), cu6JALVEVIA, False)  ' 509 EH-Minibar
                Addlv(pArrComboByRef, CStr(55), dicGroup2("510"), cu6JALVEVIA, False)  ' 510 ER-MiniBar
                ' Id 56 passes True. The same key 563 under cuDoppel (id 120) passes False.
                Addlv(pArrComboByRef, CStr(56), dicGroup2("563"), cu6JALVEVIA, True)    ' 563: doppel > doppel
                Addlv(pArrComboByRef, CStr(57), dicGroup2("489"), cu6JALVEVIA, False)   ' 489: EH-Versand
                Addlv(pArrComboByRef, CStr(58), dicGroup2("490"), cu6JALVEVIA, False)   '490: ER-Versand
                Addlv(pArrComboByRef, CStr(59), dicGroup2("493"), cu6JALVEVIA, False)   ' 493: EH-Wiederkehr.
                Addlv(pArrComboByRef, CStr(87), dicGroup2("494"), cu6JALVEVIA, False)   ' 494: ER-Wiederkehr.

                Addlv(pArrComboByRef, CStr(60), dicGroup2("497"), cu6JALVEVIA, False)  '497  E: Lieferschei Hotelverkauf
                Addlv(pArrComboByRef, CStr(61), dicGroup2("498"), cu6JALVEVIA, False)   ' 498: E: RechnungHotelverkauf
                Addlv(pArrComboByRef, CStr(62), dicGroup2("501"), cu6JALVEVIA, False)  '501  EH-Versand ohne Kdnrankopplung
                Addlv(pArrComboByRef, CStr(63), dicGroup2("502"), cu6JALVEVIA, False)   '502  ER-Versand ohne Kdn
                Addlv(pArrComboByRef, CStr(64), dicGroup2("571"), cu6JALVEVIA, False)   ' 571 E: Registrierung WSB
                Addlv(pArrComboByRef, CStr(65), dicGroup2("572"), cu6JALVEVIA, False)   '572 E:  HotelArztRechnerHA
                Addlv(pArrComboByRef, CStr(66), dicGroup2("573"), cu6JALVEVIA, False)   '573  E: RE-WSB
                Addlv(pArrComboByRef, CStr(67), dicGroup2("575"), cu6JALVEVIA, False)   '575  E: GS-Doku
                Addlv(pArrComboByRef, CStr(68), dicGroup2("513"), cu6JALVEVIA, False)  '513 ERH -  Rechnung
                Addlv(pArrComboByRef, CStr(69), dicGroup2("514"), cu6JALVEVIA, False)   '514: ERK -  Kreditkarte
                Addlv(pArrComboByRef, CStr(70), dicGroup2("574"), cu6JALVEVIA, False)   '574 E: RE-Grosskunde(ab#28.7.04)
                Addlv(pArrComboByRef, CStr(71), dicGroup2("576"), cu6JALVEVIA, False)  '576 E: GS-Grosskunde (ab28.7.04)

                ' Ids 214 to 219, 670 and 234 come into the list only when pNodeTag is "HIZ". For
                ' every other node the fixed part never adds them.
                If pNodeTag = "HIZ" Then
                    Addlv(pArrComboByRef, CStr(214), dicGroup2("909"), cu6JALVEVIA, False) '909:    E: LieferscheinEH
                    Addlv(pArrComboByRef, CStr(215), dicGroup2("1467"), cu6JALVEVIA, False) '1467 ms Reduziert auf 7%
                    Addlv(pArrComboByRef, CStr(216), dicGroup2("1468"), cu6JALVEVIA, False) '1468 ms Normal auf 16%
                    Addlv(pArrComboByRef, CStr(217), dicGroup2("1469"), cu6JALVEVIA, False) '1469 ms Input lang sw
                    Addlv(pArrComboByRef, CStr(218), dicGroup2("1470"), cu6JALVEVIA, False) ' '1470 ms Input red sw
                    Addlv(pArrComboByRef, CStr(219), dicGroup2("1471"), cu6JALVEVIA, False) '1471 ms Input norm sw
                    Addlv(pArrComboByRef, CStr(670), dicGroup2("3599"), cu6JALVEVIA, False)   '3599 Vermietungsgutschrift
                    Addlv(pArrComboByRef, CStr(234), dicGroup2("1762"), cu6JALVEVIA, False) '1762 Lieferschein Inventurliste
                End If

                ' in der schleife
                Addlv(pArrComboByRef, CStr(220), dicGroup2("910"), cu6JALVEVIA, False)  '910 Lieferschein renntage mit LI(ab400) 16.7.2005
                Addlv(pArrComboByRef, CStr(221), dicGroup2("911"), cu6JALVEVIA, False)   ' 911: Lieferschein renntage mit LI(ab400) 16.7.2005
                Addlv(pArrComboByRef, CStr(222), dicGroup2("912"), cu6JALVEVIA, False)   ' 912: LS Halb-Tagessätze / Farrierschein

                Addlv(pArrComboByRef, CStr(223), dicGroup2("913"), cu6JALVEVIA, False)   '913: LS Wochenbesitzung (ab 600) 13.4.2005
                Addlv(pArrComboByRef, CStr(224), dicGroup2("914"), cu6JALVEVIA, False)   '914: Lieferschein Wochen-Besitzung (400)

                Addlv(pArrComboByRef, CStr(671), dicGroup2("3586"), cu6JALVEVIA, False)    '3586 Vermietungsgutschrift/Lieferschein (VERA)

                Addlv(pArrComboByRef, CStr(225), dicGroup2("915"), cu6JALVEVIA, False)    '915 Lief/RE Wochenpauschale (ab400) 16/7/2005
                Addlv(pArrComboByRef, CStr(226), dicGroup2("916"), cu6JALVEVIA, False)  '916 Lieferschein Halb-Wochenbesitzung (300)

                Addlv(pArrComboByRef, CStr(227), dicGroup2("917"), cu6JALVEVIA, False)   '917 Lieferschein Monatsbesitzung (200) 13.4.2005
                Addlv(pArrComboByRef, CStr(228), dicGroup2("918"), cu6JALVEVIA, False)   ' 918: Lieferschein  Monatsbesitzung  TÜLARE(201)  13.4.2005
                Addlv(pArrComboByRef, CStr(229), dicGroup2("919"), cu6JALVEVIA, False)   '919: Lieferschein Halb-Wochenbesitzung (TÜL301)
                Addlv(pArrComboByRef, CStr(672), dicGroup2("3587"), cu6JALVEVIA, False)   '3587 Vermietungsrechnung/Lieferschein (VERA)

                ' Keys 517 and 518 take ids 72 and 73, continuing the 64 to 71 run above after the
                ' interlude of 214 to 229 and 670 to 672.
                Addlv(pArrComboByRef, CStr(72), dicGroup2("517"), cu6JALVEVIA, False)   '517: fn djk at sent &  now &  icc
                Addlv(pArrComboByRef, CStr(73), dicGroup2("518"), cu6JALVEVIA, False)   ' 518: fn djk at sent &  now & no icc

                Addlv(pArrComboByRef, CStr(74), dicGroup2("569"), cu6JALVEVIA, False)  '569 E: TeLiefBestätigung an Wohn./Hosp.
                Addlv(pArrComboByRef, CStr(75), dicGroup2("570"), cu6JALVEVIA, False) ' '570 E: TeLiefBestätigung aand.Ab

                Addlv(pArrComboByRef, CStr(76), dicGroup2("668"), cu6JALVEVIA, False)   '668:    E: Lieferschein/FAZ
                Addlv(pArrComboByRef, CStr(77), dicGroup2("669"), cu6JALVEVIA, False) ' 669:    E: Rechnung/FAZ
                Addlv(pArrComboByRef, CStr(78), dicGroup2("2257"), cu6JALVEVIA, False)   '2257  E: Rechnung
                ' weitere
                Addlv(pArrComboByRef, CStr(81), dicGroup2("340"), cu6JALVEVIA, False)   ' 340  : BesRechn Quasator
                ' Key 340 gives two entries in this group: id 81 alone and id 82 joined with 1071.
                ' Key 2277 gives id 88 joined and id 673 alone, and 949 gives id 83 alone and id
                ' 84 joined. No 1070 or 2768 variant is added for these.
                Addlv(pArrComboByRef, CStr(82), New StringsColumn() {dicGroup2("340"), dicGroup2("1071")}, cu6JALVEVIA, False)   '340 Kn-Rechn
                Addlv(pArrComboByRef, CStr(88), New StringsColumn() {dicGroup2("2277"), dicGroup2("1071")}, cu6JALVEVIA, False) '2277 : RG Sammel
                Addlv(pArrComboByRef, CStr(673), dicGroup2("2277"), cu6JALVEVIA, False) '2277 : RG Sammel
                Addlv(pArrComboByRef, CStr(83), dicGroup2("949"), cu6JALVEVIA, False)   '949 IN_rechnungHosp
                Addlv(pArrComboByRef, CStr(84), New StringsColumn() {dicGroup2("949"), dicGroup2("1071")}, cu6JALVEVIA, False)   '949 IN_rechn
                ' Key 950 is also filed with True under GrUni_AuftragQuasator as id 317, and in
                ' the joined entries 650 to 669 below.
                Addlv(pArrComboByRef, CStr(85), dicGroup2("950"), cu6JALVEVIA, True)   ' 950 INRechng
                Addlv(pArrComboByRef, CStr(86), dicGroup2("328"), cu6JALVEVIA, False)  '328 FibuBeleg
                Addlv(pArrComboByRef, CStr(89), dicGroup2("373"), cu6JALVEVIA, False)  '373 Hotel
                Addlv(pArrComboByRef, CStr(292), dicGroup2("868"), cu6JALVEVIA, False)  '868 fax
                Addlv(pArrComboByRef, CStr(295), dicGroup2("3154"), cu6JALVEVIA, False) ' '3154 entscheidung
                ' These are the only fixed cuAuftrag entries before the joined ones at 293 and
                ' 294.
                Addlv(pArrComboByRef, CStr(157), dicGroup2("2263"), cuAuftrag, False)  ' '2263 Angebot
                Addlv(pArrComboByRef, CStr(158), dicGroup2("2272"), cuAuftrag, False)   ' 2272 Auftragserfassung

                'connect ls
                'Lieferscheil als Kopf setzen
                Addlv(pArrComboByRef, CStr(185), New StringsColumn() {dicGroup2("543"), dicGroup2("1070")}, cuRech, False) '543 R Verkauf  1
                ' Same pattern as under cu317: the 1070 and 1071 ids alternate and the 2768 ids
                ' form their own run. 543 gives 185, 186 and 360, and 547 gives 193, 194 and 364.
                Addlv(pArrComboByRef, CStr(186), New StringsColumn() {dicGroup2("543"), dicGroup2("1071")}, cuRech, False) '543 R Verkauf 2
                Addlv(pArrComboByRef, CStr(360), New StringsColumn() {dicGroup2("543"), dicGroup2("2768")}, cuRech, False) '2768 R Verkauf 3
                Addlv(pArrComboByRef, CStr(187), New StringsColumn() {dicGroup2("544"), dicGroup2("1070")}, cuRech, False) '544 R Vertrag 1
                Addlv(pArrComboByRef, CStr(188), New StringsColumn() {dicGroup2("544"), dicGroup2("1071")}, cuRech, False) '544 R Vertrag 2
                Addlv(pArrComboByRef, CStr(361), New StringsColumn() {dicGroup2("544"), dicGroup2("2768")}, cuRech, False) '2768 R Vertrag 3
                Addlv(pArrComboByRef, CStr(189), New StringsColumn() {dicGroup2("545"), dicGroup2("1070")}, cuRech, False) '545 R Hotel 1
                Addlv(pArrComboByRef, CStr(190), New StringsColumn() {dicGroup2("545"), dicGroup2("1071")}, cuRech, False) '545 R Hotel 2
                Addlv(pArrComboByRef, CStr(362), New StringsColumn() {dicGroup2("545"), dicGroup2("2768")}, cuRech, False) '2768 R Hotel 3
                Addlv(pArrComboByRef, CStr(191), New StringsColumn() {dicGroup2("546"), dicGroup2("1070")}, cuRech, False) '546 Reise 1
                Addlv(pArrComboByRef, CStr(192), New StringsColumn() {dicGroup2("546"), dicGroup2("1071")}, cuRech, False) '546 Reise 2
                Addlv(pArrComboByRef, CStr(363), New StringsColumn() {dicGroup2("546"), dicGroup2("2768")}, cuRech, False) '2768 Reise 3
                Addlv(pArrComboByRef, CStr(193), New StringsColumn() {dicGroup2("547"), dicGroup2("1070")}, cuRech, False) '547 Farrier 1
                Addlv(pArrComboByRef, CStr(194), New StringsColumn() {dicGroup2("547"), dicGroup2("1071")}, cuRech, False)   '547 Farrier 2
                Addlv(pArrComboByRef, CStr(364), New StringsColumn() {dicGroup2("547"), dicGroup2("2768")}, cuRech, False) '2768 Farrier 3
                ' Single keys 548 to 562 become ids 195 to 209 as id = key − 353. For example, 555
                ' gives 202.
                Addlv(pArrComboByRef, CStr(195), dicGroup2("548"), cuRech, False) '548 R Diverse
                Addlv(pArrComboByRef, CStr(196), dicGroup2("549"), cuRech, False) '549 Incoming
                Addlv(pArrComboByRef, CStr(197), dicGroup2("550"), cuRech, False) '550 Courtage/Pacht
                Addlv(pArrComboByRef, CStr(198), dicGroup2("551"), cuRech, False) ' 551 Diverse Gutschrift

                Addlv(pArrComboByRef, CStr(199), dicGroup2("552"), cuRech, False)  '552 Inhaber-Hotel
                Addlv(pArrComboByRef, CStr(200), dicGroup2("553"), cuRech, False) '553 Inhaber-Kurz-Urlauber
                Addlv(pArrComboByRef, CStr(201), dicGroup2("554"), cuRech, False) '554 Inhaber-Wochen-Urlauber
                Addlv(pArrComboByRef, CStr(202), dicGroup2("555"), cuRech, False) ' 555 Inhaber-Terminvermittlung
                Addlv(pArrComboByRef, CStr(203), dicGroup2("556"), cuRech, False) '556 Inhaber-VersicherungsService
                Addlv(pArrComboByRef, CStr(204), dicGroup2("557"), cuRech, False) '557 Inhaber-Verkauf-Allgem
                Addlv(pArrComboByRef, CStr(205), dicGroup2("558"), cuRech, False) '558 Inhaber-Verkauf-Kratzer
                Addlv(pArrComboByRef, CStr(206), dicGroup2("559"), cuRech, False) '559 Inhaber-Verkauf-Spüli
                Addlv(pArrComboByRef, CStr(207), dicGroup2("560"), cuRech, False) '560 Inhaber-Gutschrift-Tiertransport
                Addlv(pArrComboByRef, CStr(208), dicGroup2("561"), cuRech, False) '561 Inhaber-Rückzahlung-Mitglieder
                Addlv(pArrComboByRef, CStr(209), dicGroup2("562"), cuRech, False) '562 Inhaber-Lastschrift-Fehlbelastung

                'type Detail
                Addlv(pArrComboByRef, CStr(235), dicGroup2("317"), cu6JALVEVIA, False)     '317: HW
                ' Keys 317 to 322 become ids 235 to 240 and keys 1825 to 1827 become ids 241 to
                ' 243, all under cu6JALVEVIA.
                Addlv(pArrComboByRef, CStr(236), dicGroup2("318"), cu6JALVEVIA, False)     ' 318: Einzelkunden Rechnung
                Addlv(pArrComboByRef, CStr(237), dicGroup2("319"), cu6JALVEVIA, False)    ' 319: Gutschrift
                Addlv(pArrComboByRef, CStr(238), dicGroup2("320"), cu6JALVEVIA, False)     '320: allg. Gutschrift
                Addlv(pArrComboByRef, CStr(239), dicGroup2("321"), cu6JALVEVIA, False)     '321: allg HW
                Addlv(pArrComboByRef, CStr(240), dicGroup2("322"), cu6JALVEVIA, False)     ' 322: Wochen HW
                Addlv(pArrComboByRef, CStr(241), dicGroup2("1825"), cu6JALVEVIA, False)    '1825 Reiseauftrag LS (RE)
                Addlv(pArrComboByRef, CStr(242), dicGroup2("1826"), cu6JALVEVIA, False)   ' 1826: Reiseauftrag RE (GU)
                Addlv(pArrComboByRef, CStr(243), dicGroup2("1827"), cu6JALVEVIA, False)     '1827   Bitte Zahlen


                ' These nine entries, ids 248 to 256, are added only when pNodeTag is "BM_HDS".
                If pNodeTag = "BM_HDS" Then
                    ' "(n)" is a fixed literal and is not taken from dicGroup2, so this suffix is
                    ' the same in every language. The same holds for "ID" at the top of the list.
                    Addlv(pArrComboByRef, CStr(248), New StringsColumn() {dicGroup2("489"), New StringsColumn("(n)")}, cu6JALVEVIA, False)   '489 EH-Versand (n)
                    Addlv(pArrComboByRef, CStr(249), New StringsColumn() {dicGroup2("490"), New StringsColumn("(n)")}, cu6JALVEVIA, False)  '490  ER-Versand (n)
                    Addlv(pArrComboByRef, CStr(250), New StringsColumn() {dicGroup2("491"), New StringsColumn("(n)")}, cu6JALVEVIA, False)   '491 (n)
                    Addlv(pArrComboByRef, CStr(251), New StringsColumn() {dicGroup2("494"), New StringsColumn("(n)")}, cu6JALVEVIA, False)  '494 (n)
                    Addlv(pArrComboByRef, CStr(252), New StringsColumn() {dicGroup2("497"), New StringsColumn("(n)")}, cu6JALVEVIA, False)
                    Addlv(pArrComboByRef, CStr(253), New StringsColumn() {dicGroup2("498"), New StringsColumn("(n)")}, cu6JALVEVIA, False)
                    Addlv(pArrComboByRef, CStr(254), New StringsColumn() {dicGroup2("501"), New StringsColumn("(n)")}, cu6JALVEVIA, False)
                    Addlv(pArrComboByRef, CStr(255), New StringsColumn() {dicGroup2("502"), New StringsColumn("(n)")}, cu6JALVEVIA, False)
                    Addlv(pArrComboByRef, CStr(256), New StringsColumn() {dicGroup2("571"), New StringsColumn("(n)")}, cu6JALVEVIA, False)  ' 571 only neu(n)
                End If

                ' Ids 259, 285 and 266 to 270 continue cu6JALVEVIA out of numeric order.
                Addlv(pArrComboByRef, CStr(259), dicGroup2("1976"), cu6JALVEVIA, False)    ' 1976 GBBBerechnung!
                Addlv(pArrComboByRef, CStr(285), dicGroup2("2767"), cu6JALVEVIA, False)   '2767 summen
                Addlv(pArrComboByRef, CStr(266), dicGroup2("2114"), cu6JALVEVIA, False)   '2114 HostabOK
                Addlv(pArrComboByRef, CStr(267), dicGroup2("2115"), cu6JALVEVIA, False)  '2115 HostabOK in Arbeit
                Addlv(pArrComboByRef, CStr(268), dicGroup2("2116"), cu6JALVEVIA, False)   '2116 HostabOK 2 In Arbeit
                Addlv(pArrComboByRef, CStr(269), dicGroup2("2117"), cu6JALVEVIA, False)   '2117 HostabOK3
                Addlv(pArrComboByRef, CStr(270), dicGroup2("1019"), cu6JALVEVIA, False)  ' 1019 Vorgang

                ' Keys are used in pairs, each pair taking the next two ids: 2563/2564 as 271/272,
                ' 2567/2568 as 273/274, and so on up to 2588/2589 as 281/282.
                Addlv(pArrComboByRef, CStr(271), dicGroup2("2563"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(272), dicGroup2("2564"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(273), dicGroup2("2567"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(274), dicGroup2("2568"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(275), dicGroup2("2576"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(276), dicGroup2("2577"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(277), dicGroup2("2580"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(278), dicGroup2("2581"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(279), dicGroup2("2584"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(280), dicGroup2("2585"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(281), dicGroup2("2588"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(282), dicGroup2("2589"), cu6JALVEVIA, False)
                ' The same pairing goes on with 2783/2784, 2787/2788 and 2791/2792 as ids 286 to
                ' 291.
                Addlv(pArrComboByRef, CStr(286), dicGroup2("2783"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(287), dicGroup2("2784"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(288), dicGroup2("2787"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(289), dicGroup2("2788"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(290), dicGroup2("2791"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(291), dicGroup2("2792"), cu6JALVEVIA, False)

                ' Id 386 lies between 303 and 304 in call order.
                Addlv(pArrComboByRef, CStr(303), dicGroup2("1546"), cu6JALVEVIA, False) '1546 Sc1
                Addlv(pArrComboByRef, CStr(386), dicGroup2("2506"), cu6JALVEVIA, False)
                Addlv(pArrComboByRef, CStr(304), dicGroup2("1772"), cu6JALVEVIA, False) ' '1772 preis_gki

                Addlv(pArrComboByRef, CStr(305), dicGroup2("2140"), cu6JALVEVIA, False)   '2140 hosp
                Addlv(pArrComboByRef, CStr(306), dicGroup2("2141"), cu6JALVEVIA, False)  '2141 ambu


                'Auftragsnummern (Kopfkopplung)
                Addlv(pArrComboByRef, CStr(307), dicGroup2("2094"), GrUni_AuftragAnfrage, False) '2094  Dokuauftrag anfordern (Vortrag, ...)
                ' GrUni_AuftragAnfrage takes ids 307 to 312 here, and 345, 348 and 349 further
                ' down.
                Addlv(pArrComboByRef, CStr(308), dicGroup2("2095"), GrUni_AuftragAnfrage, False) '2095 Rohtext Doku anfordern

                Addlv(pArrComboByRef, CStr(309), dicGroup2("1558"), GrUni_AuftragAnfrage, False) '1558 TB Langtext
                Addlv(pArrComboByRef, CStr(310), dicGroup2("1559"), GrUni_AuftragAnfrage, False) '1559 Rohtext Dokumentation TB
                Addlv(pArrComboByRef, CStr(311), dicGroup2("1562"), GrUni_AuftragAnfrage, False) '1562 Text vervielfältigen (E-Mail, Rundbrief)
                Addlv(pArrComboByRef, CStr(312), dicGroup2("1563"), GrUni_AuftragAnfrage, False) '1563 TB zusammenstellen
                ' GrUni_AuftragQuasator takes ids 313, 315, 317 and 318. No fixed entry takes 314
                ' or 316. Keys 340, 949, 950 and 328 are also filed under cu6JALVEVIA as ids 81, 83, 85
                ' and 86.
                Addlv(pArrComboByRef, CStr(313), dicGroup2("340"), GrUni_AuftragQuasator, False) '340  : BesRechn Quasator
                Addlv(pArrComboByRef, CStr(315), dicGroup2("949"), GrUni_AuftragQuasator, False)   '949 IN_rechnungHosp
                Addlv(pArrComboByRef, CStr(317), dicGroup2("950"), GrUni_AuftragQuasator, True)   ' 950 INRechng
                Addlv(pArrComboByRef, CStr(318), dicGroup2("328"), GrUni_AuftragQuasator, False)  '328 FibuBeleg

                ' GrUni_AuftragFrei repeats the cuRech layout, but only with the 1070 and 1071
                ' variants; no 2768 variant is added. Key 543 gives 320 and 321, and 547 gives 328
                ' and 329.
                Addlv(pArrComboByRef, CStr(320), New StringsColumn() {dicGroup2("543"), dicGroup2("1070")}, GrUni_AuftragFrei, False) '543 R Verkauf  1
                Addlv(pArrComboByRef, CStr(321), New StringsColumn() {dicGroup2("543"), dicGroup2("1071")}, GrUni_AuftragFrei, False) '543 R Verkauf 2
                Addlv(pArrComboByRef, CStr(322), New StringsColumn() {dicGroup2("544"), dicGroup2("1070")}, GrUni_AuftragFrei, False) '544 R Vertrag 1
                Addlv(pArrComboByRef, CStr(323), New StringsColumn() {dicGroup2("544"), dicGroup2("1071")}, GrUni_AuftragFrei, False) '544 R Vertrag 2
                Addlv(pArrComboByRef, CStr(324), New StringsColumn() {dicGroup2("545"), dicGroup2("1070")}, GrUni_AuftragFrei, False) '545 R Hotel 1
                Addlv(pArrComboByRef, CStr(325), New StringsColumn() {dicGroup2("545"), dicGroup2("1071")}, GrUni_AuftragFrei, False) '545 R Hotel 2
                Addlv(pArrComboByRef, CStr(326), New StringsColumn() {dicGroup2("546"), dicGroup2("1070")}, GrUni_AuftragFrei, False) '546 Reise 1
                Addlv(pArrComboByRef, CStr(327), New StringsColumn() {dicGroup2("546"), dicGroup2("1071")}, GrUni_AuftragFrei, False)   '546 Reise 2
                Addlv(pArrComboByRef, CStr(328), New StringsColumn() {dicGroup2("547"), dicGroup2("1070")}, GrUni_AuftragFrei, False) '547 Farrier 1
                Addlv(pArrComboByRef, CStr(329), New StringsColumn() {dicGroup2("547"), dicGroup2("1071")}, GrUni_AuftragFrei, False)   '547 Farrier 2
                ' Single keys 548 to 562 become ids 330 to 344 as id = key − 218. For example, 548
                ' gives 330.
                Addlv(pArrComboByRef, CStr(330), dicGroup2("548"), GrUni_AuftragFrei, False) '548 R Diverse
                Addlv(pArrComboByRef, CStr(331), dicGroup2("549"), GrUni_AuftragFrei, False) '549 Incoming
                Addlv(pArrComboByRef, CStr(332), dicGroup2("550"), GrUni_AuftragFrei, False) '550 Courtage/Pacht
                Addlv(pArrComboByRef, CStr(333), dicGroup2("551"), GrUni_AuftragFrei, False) ' 551 Diverse Gutschrift

                Addlv(pArrComboByRef, CStr(334), dicGroup2("552"), GrUni_AuftragFrei, False)  '552 Inhaber-Hotel
                Addlv(pArrComboByRef, CStr(335), dicGroup2("553"), GrUni_AuftragFrei, False) '553 Inhaber-Kurz-Urlauber
                Addlv(pArrComboByRef, CStr(336), dicGroup2("554"), GrUni_AuftragFrei, False) '554 Inhaber-Wochen-Urlauber
                Addlv(pArrComboByRef, CStr(337), dicGroup2("555"), GrUni_AuftragFrei, False) ' 555 Inhaber-Terminvermittlung
                Addlv(pArrComboByRef, CStr(338), dicGroup2("556"), GrUni_AuftragFrei, False) '556 Inhaber-VersicherungsService
                Addlv(pArrComboByRef, CStr(339), dicGroup2("557"), GrUni_AuftragFrei, False) '557 Inhaber-Verkauf-Allgem
                Addlv(pArrComboByRef, CStr(340), dicGroup2("558"), GrUni_AuftragFrei, False) '558 Inhaber-Verkauf-Kratzer
                Addlv(pArrComboByRef, CStr(341), dicGroup2("559"), GrUni_AuftragFrei, False) '559 Inhaber-Verkauf-Spüli
                Addlv(pArrComboByRef, CStr(342), dicGroup2("560"), GrUni_AuftragFrei, False) '560 Inhaber-Gutschrift-Tiertransport
                Addlv(pArrComboByRef, CStr(343), dicGroup2("561"), GrUni_AuftragFrei, False) '561 Inhaber-Rückzahlung-Mitglieder
                Addlv(pArrComboByRef, CStr(344), dicGroup2("562"), GrUni_AuftragFrei, False) '562 Inhaber-Lastschrift-Fehlbelastung

                'Kopfkopplug Auftragnummer neue
                Addlv(pArrComboByRef, CStr(345), dicGroup2("91"), GrUni_AuftragAnfrage, True)  '91 packages Einmalige Dokumentation und laufende Dokumentation
                ' Keys 2806 and 2807 are filed with True here as ids 346 and 347, and again under
                ' cu6JALVEVIA as ids 365 and 366.
                Addlv(pArrComboByRef, CStr(346), dicGroup2("2806"), GrUni_AuftragQuasator, True) '2806 LBH (Wohnheim)
                Addlv(pArrComboByRef, CStr(347), dicGroup2("2807"), GrUni_AuftragQuasator, True) '2807 HBR (Hotelbetrieb Restaurant)
                Addlv(pArrComboByRef, CStr(348), dicGroup2("1752"), GrUni_AuftragAnfrage, True) '1752 TB Auftrag (allgemein)
                Addlv(pArrComboByRef, CStr(349), dicGroup2("1753"), GrUni_AuftragAnfrage, True) '1753 TB Auftragserfassung (BMC)


                'KopfkopplügAufträge neue: Achtung: Kopfkopplung und nicht Detailkopplung
                Addlv(pArrComboByRef, CStr(365), dicGroup2("2806"), cu6JALVEVIA, True) '2806 LBH (Wohnheim)
                Addlv(pArrComboByRef, CStr(366), dicGroup2("2807"), cu6JALVEVIA, True) '2807 HBR (Hotelbetrieb Restaurant)
                Addlv(pArrComboByRef, CStr(367), dicGroup2("2487"), cu6JALVEVIA, False)  '2487 JALVEVIA rechnung
                Addlv(pArrComboByRef, CStr(368), dicGroup2("2486"), cu6JALVEVIA, False)  '2486 JALVEVIA gutschein
                Addlv(pArrComboByRef, CStr(369), dicGroup2("2945"), cu6JALVEVIA, False)  '2945 ZB rechnung
                Addlv(pArrComboByRef, CStr(370), dicGroup2("2946"), cu6JALVEVIA, False)  '2946 ZB gutschein #23.09.2006

                '20080131
                Addlv(pArrComboByRef, CStr(371), dicGroup2("2966"), cu6, False)  '2966 Saison Kaufhaus
                Addlv(pArrComboByRef, CStr(372), dicGroup2("2957"), cu6, False)  '2957 Saison Tierbedarf
                Addlv(pArrComboByRef, CStr(373), dicGroup2("2958"), cu6, False)  '2958 Saison Tierklang
                Addlv(pArrComboByRef, CStr(374), dicGroup2("2959"), cu6, False)  '2959 Saison Tierwelt
                Addlv(pArrComboByRef, CStr(375), dicGroup2("2960"), cu6, False)  '2960 Saison Tierhandeln

                Addlv(pArrComboByRef, CStr(376), dicGroup2("2966"), cu317, True)  '2966 Saison Kaufhaus
                Addlv(pArrComboByRef, CStr(377), dicGroup2("2957"), cu317, True)  '2957 Saison Tierbedarf
                Addlv(pArrComboByRef, CStr(378), dicGroup2("2958"), cu317, True)  '2958 Saison Tierklang
                Addlv(pArrComboByRef, CStr(379), dicGroup2("2959"), cu317, True)  '2959 Saison Tierwelt
                Addlv(pArrComboByRef, CStr(380), dicGroup2("2960"), cu317, True)  '2960 Saison Tierhandeln

                ' Keys 2961 to 2965 map to ids 381 to 385 as id = key − 2580.
                Addlv(pArrComboByRef, CStr(381), dicGroup2("2961"), cuRech, False)  '2961
                Addlv(pArrComboByRef, CStr(382), dicGroup2("2962"), cuRech, False)  '2962
                Addlv(pArrComboByRef, CStr(383), dicGroup2("2963"), cuRech, False)  '2963
                Addlv(pArrComboByRef, CStr(384), dicGroup2("2964"), cuRech, False)  '2964
                Addlv(pArrComboByRef, CStr(385), dicGroup2("2965"), cuRech, False)  '2965

                ' Id 388 passes True, unlike id 387 next to it.
                Addlv(pArrComboByRef, CStr(387), dicGroup2("1020"), cu6JALVEVIA, False)  '1020 Dvn
                Addlv(pArrComboByRef, CStr(388), dicGroup2("4575"), cu6JALVEVIA, True)   '4575: Ausruf ed mnr

                ' Key 2879 is joined to a different base caption for each of ids 293, 294 and 911
                ' to 916.
                Addlv(pArrComboByRef, CStr(293), New StringsColumn() {dicGroup2("1836"), dicGroup2("2879")}, cuAuftrag, False)  ' 2879 Auftrag HW
                Addlv(pArrComboByRef, CStr(294), New StringsColumn() {dicGroup2("1981"), dicGroup2("2879")}, cuAuftrag, False)  ' 2879 Auftrag frei
                Addlv(pArrComboByRef, CStr(911), New StringsColumn() {dicGroup2("4111"), dicGroup2("2879")}, cuAuftrag, False)  '4111 gebuchte Artikel
                Addlv(pArrComboByRef, CStr(912), New StringsColumn() {dicGroup2("4112"), dicGroup2("2879")}, cuAuftrag, False)  '4112 geliefert GL
                Addlv(pArrComboByRef, CStr(913), New StringsColumn() {dicGroup2("4113"), dicGroup2("2879")}, cuAuftrag, False)  '4113 CIM HW  Schein
                Addlv(pArrComboByRef, CStr(914), New StringsColumn() {dicGroup2("4114"), dicGroup2("2879")}, cuAuftrag, False)  '4114 Eschild
                Addlv(pArrComboByRef, CStr(915), New StringsColumn() {dicGroup2("4115"), dicGroup2("2879")}, cuAuftrag, False)  '4115 als
                Addlv(pArrComboByRef, CStr(916), New StringsColumn() {dicGroup2("4116"), dicGroup2("2879")}, cuAuftrag, False)  '4116 gedruckt

                Addlv(pArrComboByRef, CStr(297), dicGroup2("3464"), cuAuftrag, False)  '3464 Auftrag (allgemein)
                Addlv(pArrComboByRef, CStr(298), dicGroup2("3535"), cuAuftrag, False)  '3535 Auftrag (norm)

                ' Keys 4117 to 4122 map to ids 917 to 922 as id = key − 3200.
                Addlv(pArrComboByRef, CStr(917), dicGroup2("4117"), cuAuftrag, False)  '4117 CIM
                Addlv(pArrComboByRef, CStr(918), dicGroup2("4118"), cuAuftrag, False)  '4118 MFH
                Addlv(pArrComboByRef, CStr(919), dicGroup2("4119"), cuAuftrag, False)  '4119 ES
                Addlv(pArrComboByRef, CStr(920), dicGroup2("4120"), cuAuftrag, False)  '4120 Vertragsdetail
                Addlv(pArrComboByRef, CStr(921), dicGroup2("4121"), cuAuftrag, False)  '4121
                Addlv(pArrComboByRef, CStr(922), dicGroup2("4122"), cuAuftrag, False)  '4122

                ' These extend earlier entries with 5173. 907 adds it to 293 (1836 and 2879), 908
                ' to 294, 909 to 297 and 910 to 298.
                Addlv(pArrComboByRef, CStr(907), New StringsColumn() {dicGroup2("1836"), dicGroup2("2879"), dicGroup2("5173")}, cuAuftrag, False) '5173 Disp. Auftrag

                Addlv(pArrComboByRef, CStr(908), New StringsColumn() {dicGroup2("1981"), dicGroup2("2879"), dicGroup2("5173")}, cuAuftrag, False) ' 5173 Disp. Auftrag
                Addlv(pArrComboByRef, CStr(909), New StringsColumn() {dicGroup2("3464"), dicGroup2("5173")}, cuAuftrag, False)  ' 5173 Disp. Auftrag
                Addlv(pArrComboByRef, CStr(910), New StringsColumn() {dicGroup2("3535"), dicGroup2("5173")}, cuAuftrag, False)  '5173 Disp. Auftrag

                ' GrUni_BmKopf takes ids 402 to 420. Keys 2759 to 2761 below take ids 456 to 458,
                ' which come after the GrUni_BmKopfFrei range 431 to 455, even though they are
                ' listed here.
                Addlv(pArrComboByRef, CStr(402), dicGroup2("1851"), GrUni_BmKopf, False)  '1851 Bilanzmedium-Lesezugang
                Addlv(pArrComboByRef, CStr(403), dicGroup2("90"), GrUni_BmKopf, False)  '90
                Addlv(pArrComboByRef, CStr(404), dicGroup2("947"), GrUni_BmKopf, False)  '947 Bilanzmedium-Ausleihe
                Addlv(pArrComboByRef, CStr(405), dicGroup2("1852"), GrUni_BmKopf, False)  '1852 Bilanzmedium-Pool
                Addlv(pArrComboByRef, CStr(456), dicGroup2("2759"), GrUni_BmKopf, False)  '2759 Bilanzmedium-Pool (AW)
                Addlv(pArrComboByRef, CStr(457), dicGroup2("2760"), GrUni_BmKopf, False)  '2760 Bilanzmedium-Pool (BW)
                Addlv(pArrComboByRef, CStr(458), dicGroup2("2761"), GrUni_BmKopf, False)  '2761 Bilanzmedium-Pool (AZ)

                ' Keys 60, 63 and 61 take ids 406 to 408 in that order, not in key order.
                Addlv(pArrComboByRef, CStr(406), dicGroup2("60"), GrUni_BmKopf, False)  '60 Memo
                Addlv(pArrComboByRef, CStr(407), dicGroup2("63"), GrUni_BmKopf, False)  '63 DL-Datenbank
                Addlv(pArrComboByRef, CStr(408), dicGroup2("61"), GrUni_BmKopf, False)  '61 Telefon
                Addlv(pArrComboByRef, CStr(409), dicGroup2("1855"), GrUni_BmKopf, False)  '1855 Bilanzmedium-Fernleihe (extern)
                Addlv(pArrComboByRef, CStr(410), dicGroup2("1856"), GrUni_BmKopf, False)  '1856 Bilanzmedium-Fernleihe (intern)
                Addlv(pArrComboByRef, CStr(411), dicGroup2("1862"), GrUni_BmKopf, False)  '1862 Bilanzmedium Fernleihe FK Leihstelle
                Addlv(pArrComboByRef, CStr(412), dicGroup2("1853"), GrUni_BmKopf, False)  '1853 Bilanzmedium Fernleihe (extern) Orig.Bestell.
                Addlv(pArrComboByRef, CStr(413), dicGroup2("1859"), GrUni_BmKopf, False)  '1859 Bilanzmedium Fernleihe FK extern
                Addlv(pArrComboByRef, CStr(414), dicGroup2("1857"), GrUni_BmKopf, False)  '1857 Bilanzmedium Fernl.(intern) Orig.Bestell
                Addlv(pArrComboByRef, CStr(415), dicGroup2("602"), GrUni_BmKopf, False)  '602 Bilanzmedium Einzelartikel
                Addlv(pArrComboByRef, CStr(416), dicGroup2("1854"), GrUni_BmKopf, False)  '1854 Bilanzmedium-Fernleihe (Info)
                Addlv(pArrComboByRef, CStr(417), dicGroup2("431"), GrUni_BmKopf, False)  '431 Bilanzmedium Lesesaal
                Addlv(pArrComboByRef, CStr(418), dicGroup2("1861"), GrUni_BmKopf, False)  '1861 Bilanzmedium Fernleihe FK intern
                Addlv(pArrComboByRef, CStr(419), dicGroup2("1860"), GrUni_BmKopf, False)  '1860 Bilanzmedium Fernleihe FK extern
                Addlv(pArrComboByRef, CStr(420), dicGroup2("1858"), GrUni_BmKopf, False)  '1858 Bilanzmedium Fernl.(intern) Orig.Bestell

                ' Bibliothek
                Addlv(pArrComboByRef, CStr(431), dicGroup2("2057"), GrUni_BmKopfFrei, False) '2057 BM abgebucht als (<...>)
                Addlv(pArrComboByRef, CStr(432), dicGroup2("2058"), GrUni_BmKopfFrei, False) '2058 BM Ausleihenummer in Ausleihbarkeit geändert von <...> auf <...>
                Addlv(pArrComboByRef, CStr(433), dicGroup2("2059"), GrUni_BmKopfFrei, False) '2059 BM Ausleihenummer in Ausleihbarkeit verändert (<...
                Addlv(pArrComboByRef, CStr(434), dicGroup2("2060"), GrUni_BmKopfFrei, False) '2060 BM Ausleihenummer ist in Konkurrenz mit Bestelql. (...)
                Addlv(pArrComboByRef, CStr(435), dicGroup2("2061"), GrUni_BmKopfFrei, False) '2061 Leihfrist für BM (<...>) von <..> auf <...> geändert

                Addlv(pArrComboByRef, CStr(436), dicGroup2("2067"), GrUni_BmKopfFrei, False) '2067 Fristbegrenzung: Aktion "<aktion>" für medium(<...>) nicht möglich bis Datum: <...>
                Addlv(pArrComboByRef, CStr(437), dicGroup2("2068"), GrUni_BmKopfFrei, False) '2068 Fristbegrenzung:Mediengruppe "<mediongruppe>" (<...>) ausgeliehen: Aktion nicht möglich bis Datum <...>
                Addlv(pArrComboByRef, CStr(438), dicGroup2("2069"), GrUni_BmKopfFrei, False) '2069 Leihfrist (max) <...> Bestellung wird abgewiesen: Fernleihe-Konkurrenz 
                Addlv(pArrComboByRef, CStr(439), dicGroup2("2070"), GrUni_BmKopfFrei, False) '2070 Bestellfrist (max) <..>  Bestellung wird abgewiesen: Fernleihe-Konkurrenz (andere Bibliothek)
                Addlv(pArrComboByRef, CStr(440), dicGroup2("2071"), GrUni_BmKopfFrei, False) '2071 Bestellfrist (max) <..>  Bestellung wird abgewiesen: Fernleihe-Konkurrenz (Mediengruppe)

                Addlv(pArrComboByRef, CStr(441), dicGroup2("2062"), GrUni_BmKopfFrei, False) '2062 BM Ausleihenummer in Ausleihbarkeit geändert von <...> = <...> 
                Addlv(pArrComboByRef, CStr(442), dicGroup2("2063"), GrUni_BmKopfFrei, False) '2063 BM Benutzergruppe in Ausleihbarkeit geändert von <...> = <...>
                Addlv(pArrComboByRef, CStr(443), dicGroup2("2064"), GrUni_BmKopfFrei, False) '2064 BM Mediengruppe (<..>) in Ausleihbarkeit geändert von <..> = <..>
                Addlv(pArrComboByRef, CStr(444), dicGroup2("2065"), GrUni_BmKopfFrei, False) '2065 BM Mediengruppe (<..>) <..> in Ausleihbarkeit geändert von ... = ...
                Addlv(pArrComboByRef, CStr(445), dicGroup2("2066"), GrUni_BmKopfFrei, False) '2066 BM Ausleihenummer (<..>) gelöscht

                Addlv(pArrComboByRef, CStr(446), dicGroup2("2072"), GrUni_BmKopfFrei, False) '2072 Leihfrist maximal (<..>) gelöscht
                Addlv(pArrComboByRef, CStr(447), dicGroup2("2073"), GrUni_BmKopfFrei, False) '2073 Leifrist maximal (<..>) von Fernleihe-Konkurrenz von <..> auf <...> geändert
                Addlv(pArrComboByRef, CStr(448), dicGroup2("2074"), GrUni_BmKopfFrei, False) '2074 Leifrist maximal (<..>) von Mediengruppe von <..> auf <...> geändert
                Addlv(pArrComboByRef, CStr(449), dicGroup2("2075"), GrUni_BmKopfFrei, False) '2075 Bestellfrist maximal (<..>) von Fernleihe-Konkurrenz von Aktion von alterPfad von neuerPfad geändert
                Addlv(pArrComboByRef, CStr(450), dicGroup2("2076"), GrUni_BmKopfFrei, False) '2076 Bestellfrist maximal (<..>) von Mediengruppe von Aktion von alterPfad von neuerPfad geändert

                Addlv(pArrComboByRef, CStr(451), dicGroup2("2052"), GrUni_BmKopfFrei, False) '2052 BM aufgenommen Systembibliothek
                Addlv(pArrComboByRef, CStr(452), dicGroup2("2053"), GrUni_BmKopfFrei, False) '2053 BM aufgenommen Puk
                Addlv(pArrComboByRef, CStr(453), dicGroup2("2054"), GrUni_BmKopfFrei, False) '2054 BM kreiert Systembibliothek
                Addlv(pArrComboByRef, CStr(454), dicGroup2("2055"), GrUni_BmKopfFrei, False) '2055 BM kreiert Puk
                Addlv(pArrComboByRef, CStr(455), dicGroup2("2056"), GrUni_BmKopfFrei, False) '2056 BM aufgenommen Bibliothek

                'neu Heizkostenverteiler
                Addlv(pArrComboByRef, CStr(461), dicGroup2("2821"), cuCIMFree, False)  '2821 Heizkostenverteiler
                Addlv(pArrComboByRef, CStr(462), dicGroup2("2822"), cuCIMFree, False)  '2822 Energieausweiszählerstand I
                Addlv(pArrComboByRef, CStr(463), dicGroup2("2823"), cuCIMFree, False)  '2823 Energieausweiszählerstand II
                Addlv(pArrComboByRef, CStr(926), dicGroup2("4392"), cuCIMFree, False)  '4392 Heizkessel 13
                Addlv(pArrComboByRef, CStr(927), dicGroup2("4393"), cuCIMFree, False)  '4393 Heizkessel Kessel 14
                Addlv(pArrComboByRef, CStr(464), dicGroup2("2824"), cuCIMFree, False)  '2824 wassserag Flüssiggas-Tank
                Addlv(pArrComboByRef, CStr(465), dicGroup2("2825"), cuCIMFree, False)  '2825 wassserag Flüssiggas-Schnell-Entlüfter
                Addlv(pArrComboByRef, CStr(466), dicGroup2("2826"), cuCIMFree, False)  '2826 wassserag Flüssiggas-Verdampfer
                Addlv(pArrComboByRef, CStr(928), dicGroup2("4388"), cuCIMFree, False)  '4388 wassserag Flüssiggas-Schnell-Entlüfter 7
                Addlv(pArrComboByRef, CStr(929), dicGroup2("4389"), cuCIMFree, False)  '4389 wassserag Flüssiggas-Schnell-Entlüfter 8
                Addlv(pArrComboByRef, CStr(467), dicGroup2("2827"), cuCIMFree, False)  '2827 wassserag Gasflaschen
                Addlv(pArrComboByRef, CStr(468), dicGroup2("2828"), cuCIMFree, False)  '2828 wassserag Gasflaschen und Flüssiggas-Hauptventil
                Addlv(pArrComboByRef, CStr(469), dicGroup2("2829"), cuCIMFree, False)  '2829 wassserag Anbringung des Verdampfers
                Addlv(pArrComboByRef, CStr(930), dicGroup2("4390"), cuCIMFree, False)  '4390 Einstellung Lüfter 9
                Addlv(pArrComboByRef, CStr(931), dicGroup2("4391"), cuCIMFree, False)  '4391 Einstellung Lüfter 10
                Addlv(pArrComboByRef, CStr(470), dicGroup2("2830"), cuCIMFree, False)  '2830 Eichgebühren
                Addlv(pArrComboByRef, CStr(471), dicGroup2("2831"), cuCIMFree, False)  '2831 Wassserag Plakat von Wassserckvorschriften
                Addlv(pArrComboByRef, CStr(472), dicGroup2("2832"), cuCIMFree, False)  '2832 Wassserag Manometer
                Addlv(pArrComboByRef, CStr(932), dicGroup2("4394"), cuCIMFree, False)  '4394 Stromver(brauch) 11
                Addlv(pArrComboByRef, CStr(933), dicGroup2("4395"), cuCIMFree, False)  '4395 Stromversorgung 12

                'schlafplatz in eigener Tabelle row(2818)

                Addlv(pArrComboByRef, CStr(473), New StringsColumn() {dicGroup2("2818"), dicGroup2("1070")}, cuCIMFree, False)  '2818 Schlafplatz
                Addlv(pArrComboByRef, CStr(474), New StringsColumn() {dicGroup2("2818"), dicGroup2("1071")}, cuCIMFree, False)  '2818 Schlafplatz
                Addlv(pArrComboByRef, CStr(475), New StringsColumn() {dicGroup2("2818"), dicGroup2("2768")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(476), New StringsColumn() {dicGroup2("2819"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(477), New StringsColumn() {dicGroup2("2819"), dicGroup2("1071")}, cuCIMFree, False)  '2819 Ferienwohn/bunglw
                Addlv(pArrComboByRef, CStr(478), New StringsColumn() {dicGroup2("2819"), dicGroup2("2768")}, cuCIMFree, False)  '2819 Ferienwohn/bunglw
                Addlv(pArrComboByRef, CStr(479), New StringsColumn() {dicGroup2("2820"), dicGroup2("1070")}, cuCIMFree, False)  '2820 Kurtaxe
                Addlv(pArrComboByRef, CStr(480), New StringsColumn() {dicGroup2("2820"), dicGroup2("1071")}, cuCIMFree, False)  '2820 Kurtaxe
                Addlv(pArrComboByRef, CStr(481), New StringsColumn() {dicGroup2("2820"), dicGroup2("2768")}, cuCIMFree, False)  '2820 Kurtaxe
                Addlv(pArrComboByRef, CStr(482), New StringsColumn() {dicGroup2("4381"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(483), New StringsColumn() {dicGroup2("4381"), dicGroup2("1071")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(484), New StringsColumn() {dicGroup2("4381"), dicGroup2("2768")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(485), New StringsColumn() {dicGroup2("4382"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(486), New StringsColumn() {dicGroup2("4382"), dicGroup2("1071")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(487), New StringsColumn() {dicGroup2("4382"), dicGroup2("2768")}, cuCIMFree, False)
                '8.10.2013
                Addlv(pArrComboByRef, CStr(488), New StringsColumn() {dicGroup2("4383"), dicGroup2("1070")}, cuCIMFree, False)  '4383 Ferienhaus pauschalestrom
                Addlv(pArrComboByRef, CStr(489), New StringsColumn() {dicGroup2("4383"), dicGroup2("1071")}, cuCIMFree, False)  '4383 Ferienhaus pauschalestrom
                Addlv(pArrComboByRef, CStr(490), New StringsColumn() {dicGroup2("4383"), dicGroup2("2768")}, cuCIMFree, False)  '4383 Ferienhaus pauschalestrom
                '8.10.2013
                Addlv(pArrComboByRef, CStr(491), New StringsColumn() {dicGroup2("4384"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(492), New StringsColumn() {dicGroup2("4384"), dicGroup2("1071")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(493), New StringsColumn() {dicGroup2("4384"), dicGroup2("2768")}, cuCIMFree, False)
                '8.10.2013
                Addlv(pArrComboByRef, CStr(494), New StringsColumn() {dicGroup2("4385"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(495), New StringsColumn() {dicGroup2("4385"), dicGroup2("1071")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(496), New StringsColumn() {dicGroup2("4385"), dicGroup2("2768")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(497), New StringsColumn() {dicGroup2("4386"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(498), New StringsColumn() {dicGroup2("4386"), dicGroup2("1071")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(499), New StringsColumn() {dicGroup2("4386"), dicGroup2("2768")}, cuCIMFree, False)


                ' Key 4387 continues the pattern at 923 to 925 rather than 500 to 502.
                Addlv(pArrComboByRef, CStr(923), New StringsColumn() {dicGroup2("4387"), dicGroup2("1070")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(924), New StringsColumn() {dicGroup2("4387"), dicGroup2("1071")}, cuCIMFree, False)
                Addlv(pArrComboByRef, CStr(925), New StringsColumn() {dicGroup2("4387"), dicGroup2("2768")}, cuCIMFree, False)


                ' Kopfkopplung Lieferschein
                Addlv(pArrComboByRef, CStr(502), dicGroup2("2215"), GrUni_Lieferschei, False) ' E: AZV ER-Lieferscheine,
                Addlv(pArrComboByRef, CStr(503), dicGroup2("2217"), GrUni_Lieferschei, False) '2217 E: TAs Sofortsollstellung
                Addlv(pArrComboByRef, CStr(504), dicGroup2("2218"), GrUni_Lieferschei, False) '2218 E: ES Einmalige Kundenrechnung
                Addlv(pArrComboByRef, CStr(506), dicGroup2("2201"), GrUni_Lieferschei, False)  '2201 E: ET erst abgeholt – dann SollT (später Faktura) 
                Addlv(pArrComboByRef, CStr(507), New StringsColumn() {dicGroup2("2201"), dicGroup2("721")}, GrUni_Lieferschei, False)  ' 2201 "E: ET erst abgeholt – dann SollT (später Faktura)",  721
                Addlv(pArrComboByRef, CStr(508), dicGroup2("2200"), GrUni_Lieferschei, False) '2200   "E: ES erst abgeholt – dann SollT (später Faktura)",
                Addlv(pArrComboByRef, CStr(509), dicGroup2("2199"), GrUni_Lieferschei, False) '2199 E: EH erst abgeholt – dann SollT (später Faktura)
                Addlv(pArrComboByRef, CStr(510), New StringsColumn() {dicGroup2("2199"), dicGroup2("721")}, GrUni_Lieferschei, False)  '  2199 "E: EH erst abgeholt – dann SollT (später Faktura)",  721

                Addlv(pArrComboByRef, CStr(511), dicGroup2("2205"), GrUni_Lieferschei, False)   '2205 E: ER-Verkauf Wochenkunde (erst Abholung, dann KasseSofort 
                Addlv(pArrComboByRef, CStr(512), New StringsColumn() {dicGroup2("2205"), dicGroup2("721")}, GrUni_Lieferschei, False)   '2205 E: ER-Verkauf Wochenkunde (erst Abholung, dann KasseSofort 
                ' Ids 513 and 514 pass True; the other GrUni_Lieferschei entries up to here pass
                ' False.
                Addlv(pArrComboByRef, CStr(513), dicGroup2("2213"), GrUni_Lieferschei, True)   '2213 HotKreditkartenabrechnung
                Addlv(pArrComboByRef, CStr(514), dicGroup2("511"), GrUni_Lieferschei, True)   '511 E: EH-Verkauf (Kasse)
                ' Kopfkopplungen LieferscheinDetail  5.05
                Addlv(pArrComboByRef, CStr(516), dicGroup2("2211"), GrUni_LieferscheinDetail, True)   '2211 Vorportokonto (wie Vorkasse) 
                Addlv(pArrComboByRef, CStr(517), dicGroup2("487"), GrUni_LieferscheinDetail, True)   ' 487:  E: EH-Versand mit Kreditkarte

                ' Id 519 goes back to GrUni_Lieferschei between detail entries. No fixed entry
                ' takes 518, 523 or 525.
                Addlv(pArrComboByRef, CStr(519), dicGroup2("2194"), GrUni_Lieferschei, False)  '   2194 ER-Versand mit Kreditkarte
                ' Key 511 is filed under three groups: GrUni_Lieferschei as 514 with True,
                ' GrUni_LieferscheinDetail as 520 with False and GrUni_LieferscheinWaren as 584
                ' with False.
                Addlv(pArrComboByRef, CStr(520), dicGroup2("511"), GrUni_LieferscheinDetail, False)  '511 E: EH-Verkauf (Kasse)
                Addlv(pArrComboByRef, CStr(521), dicGroup2("2547"), GrUni_LieferscheinDetail, False)   ' 2547 E: Abschliesslagerbestandstaxe (alt)
                Addlv(pArrComboByRef, CStr(522), dicGroup2("2209"), GrUni_LieferscheinDetail, False)   '2209 E: Paketschein (erst kassiert, dann weitere Aktion)
                Addlv(pArrComboByRef, CStr(524), dicGroup2("2454"), GrUni_LieferscheinDetail, False)   '2454 E:Mahnantrag im Auftrag (GALBEVIK) 
                Addlv(pArrComboByRef, CStr(526), dicGroup2("2545"), GrUni_LieferscheinDetail, False)   '2545 E: Artikel zur Anlage im Lager
                Addlv(pArrComboByRef, CStr(527), dicGroup2("2546"), GrUni_LieferscheinDetail, False)   '2546 E: Artikel zur Ausbuchung im Lager
                Addlv(pArrComboByRef, CStr(528), dicGroup2("2210"), GrUni_LieferscheinDetail, False)   '2210 E: Paket (erst verkauft dann weitere Aktion)
                Addlv(pArrComboByRef, CStr(529), New StringsColumn() {dicGroup2("2093"), dicGroup2("721")}, GrUni_LieferscheinDetail, False)   '2093 MS-Kasse
                Addlv(pArrComboByRef, CStr(530), dicGroup2("2093"), GrUni_LieferscheinDetail, False)   '2093 MS-Kasse
                Addlv(pArrComboByRef, CStr(531), dicGroup2("2542"), GrUni_LieferscheinDetail, False)   '2542 Mobilfunk Doku" 
                Addlv(pArrComboByRef, CStr(532), dicGroup2("2544"), GrUni_LieferscheinDetail, False)   '2544 E: Redaktionelle Mitteilung im Auftrag  
                Addlv(pArrComboByRef, CStr(533), dicGroup2("2543"), GrUni_LieferscheinDetail, False)   '2543 E: Redaktionelle Mitteilungen ohne Auftrag
                Addlv(pArrComboByRef, CStr(534), dicGroup2("2548"), GrUni_LieferscheinDetail, False)   '2548 E: Sonderanforderungen Rheinland Pfalz
                ' Keys 62, 63, 60 and 61 take ids 535 to 538 here and 571 to 574 under
                ' GrUni_Lieferschei below.
                Addlv(pArrComboByRef, CStr(535), dicGroup2("62"), GrUni_LieferscheinDetail, False)   '62 ABH Doku
                Addlv(pArrComboByRef, CStr(536), dicGroup2("63"), GrUni_LieferscheinDetail, False)   '63 DOCULINE
                Addlv(pArrComboByRef, CStr(537), dicGroup2("60"), GrUni_LieferscheinDetail, False)   '60 Memo
                Addlv(pArrComboByRef, CStr(538), dicGroup2("61"), GrUni_LieferscheinDetail, False)   '61 Telephon
                Addlv(pArrComboByRef, CStr(540), dicGroup2("1874"), GrUni_Lieferschei, False)       '1874  Abonnement
                Addlv(pArrComboByRef, CStr(541), dicGroup2("1875"), GrUni_Lieferschei, False)   '1875 Booking
                Addlv(pArrComboByRef, CStr(542), dicGroup2("1845"), GrUni_Lieferschei, False)   '1845 wieder--- abschliesslagerbestandstaxe
                Addlv(pArrComboByRef, CStr(543), dicGroup2("1846"), GrUni_Lieferschei, False)   '1846 wieder---  RG Sammel
                Addlv(pArrComboByRef, CStr(544), dicGroup2("2191"), GrUni_Lieferschei, False)   '2191  Lastschrift Einzel
                Addlv(pArrComboByRef, CStr(545), dicGroup2("2192"), GrUni_Lieferschei, False)   ' 2192 Lastschrift Sammel
                Addlv(pArrComboByRef, CStr(546), dicGroup2("2216"), GrUni_Lieferschei, False)   '2216 Vorauszahlung
                Addlv(pArrComboByRef, CStr(549), dicGroup2("2219"), GrUni_Lieferschei, False)   '2219 Versand über PA
                Addlv(pArrComboByRef, CStr(550), New StringsColumn() {dicGroup2("2198"), dicGroup2("721")}, GrUni_Lieferschei, False)
                Addlv(pArrComboByRef, CStr(551), dicGroup2("2198"), GrUni_Lieferschei, False)   ' 2198     ER-Lagerartikel-Verkauf
                Addlv(pArrComboByRef, CStr(552), dicGroup2("2142"), GrUni_Lieferschei, False)  ' 2142  ER-Ferrier
                Addlv(pArrComboByRef, CStr(553), dicGroup2("2220"), GrUni_Lieferschei, False)   ' 2220   Portoleistung über Lieferschein
                Addlv(pArrComboByRef, CStr(554), dicGroup2("2221"), GrUni_Lieferschei, False)   '2221 Versandleistung über Lieferschein
                Addlv(pArrComboByRef, CStr(555), dicGroup2("2222"), GrUni_Lieferschei, False)   '2222  Mobilfunk über Lieferschein
                Addlv(pArrComboByRef, CStr(556), dicGroup2("2223"), GrUni_Lieferschei, False)   '2223 Umleitung über Lieferschein
                Addlv(pArrComboByRef, CStr(557), dicGroup2("2212"), GrUni_Lieferschei, False)   '2212 E: Incoming RG mit E: Besitzernr. (?)
                Addlv(pArrComboByRef, CStr(558), dicGroup2("2224"), GrUni_Lieferschei, False)   '2224 Courtage/Pacht Wohnwagenplatz
                Addlv(pArrComboByRef, CStr(559), dicGroup2("2225"), GrUni_Lieferschei, False)  '2225 Courtage/Pacht Wohnwagenplatz
                Addlv(pArrComboByRef, CStr(560), dicGroup2("2214"), GrUni_Lieferschei, False)  '2214 Besitzer
                Addlv(pArrComboByRef, CStr(561), dicGroup2("2249"), GrUni_Lieferschei, False) '2249 Verkauf Schwalbennestversand
                Addlv(pArrComboByRef, CStr(562), dicGroup2("2250"), GrUni_Lieferschei, False)   '2250  Verkauf Schwalbennestversand spontan
                Addlv(pArrComboByRef, CStr(563), dicGroup2("2630"), GrUni_Lieferschei, False)  '2630 Versand Disposition VR
                Addlv(pArrComboByRef, CStr(564), dicGroup2("2631"), GrUni_Lieferschei, False)   ' 2631  SUPPLY LOG
                Addlv(pArrComboByRef, CStr(565), dicGroup2("2642"), GrUni_Lieferschei, False)  '   2642   Pakete gebucht/ VR
                Addlv(pArrComboByRef, CStr(566), New StringsColumn() {dicGroup2("2642"), dicGroup2("721")}, GrUni_Lieferschei, False)  ' 2642 "Pakete gebucht/ VR",   721 }
                Addlv(pArrComboByRef, CStr(567), dicGroup2("2644"), GrUni_Lieferschei, False)  '2644 Pakete gebucht VR spontan kurz
                Addlv(pArrComboByRef, CStr(568), New StringsColumn() {dicGroup2("2644"), dicGroup2("721")}, GrUni_Lieferschei, False)   ' 2644  "Pakete gebucht VR spontan kurz",  721
                Addlv(pArrComboByRef, CStr(569), dicGroup2("2643"), GrUni_Lieferschei, False)   ' 2643 Pakete gebucht VR spontan lang
                Addlv(pArrComboByRef, CStr(570), New StringsColumn() {dicGroup2("2643"), dicGroup2("721")}, GrUni_Lieferschei, False)  ' 2643 "Pakete gebucht VR spontan lang", 721 }
                ' These are the GrUni_Lieferschei copies of 62, 63, 60 and 61.
                Addlv(pArrComboByRef, CStr(571), dicGroup2("62"), GrUni_Lieferschei, False)  '62 ABH_Doku
                Addlv(pArrComboByRef, CStr(572), dicGroup2("63"), GrUni_Lieferschei, False)  '63 DOCULINE
                Addlv(pArrComboByRef, CStr(573), dicGroup2("60"), GrUni_Lieferschei, False)  '60 Memo
                Addlv(pArrComboByRef, CStr(574), dicGroup2("61"), GrUni_Lieferschei, False)  '61 Telefon
                Addlv(pArrComboByRef, CStr(575), New StringsColumn() {dicGroup2("2703"), dicGroup2("721")}, GrUni_Lieferschei, False)   ' 721  E: Mahnstoplieferschein  Waren       2703
                Addlv(pArrComboByRef, CStr(576), dicGroup2("2703"), GrUni_Lieferschei, False)  '2703  E: Mahnstoplieferschein Waren
                ' Kopfkopplungen LieferscheinWaren 5.05
                Addlv(pArrComboByRef, CStr(580), dicGroup2("2545"), GrUni_LieferscheinWaren, False)  '2545 E: Artikel zur Anlage im Lager   11.12.14 Warenverkauf 
                Addlv(pArrComboByRef, CStr(581), dicGroup2("2695"), GrUni_LieferscheinWaren, False)  '2695  Newsletter eprint Vorstellen
                Addlv(pArrComboByRef, CStr(582), dicGroup2("2696"), GrUni_LieferscheinWaren, False)   ' 2696 Newsletter eprint Bestellen
                Addlv(pArrComboByRef, CStr(583), dicGroup2("2547"), GrUni_LieferscheinWaren, False)   '2547  ABSBestandsnutzung"    09.03.15 neue  AbsBestandsnutzung
                Addlv(pArrComboByRef, CStr(584), dicGroup2("511"), GrUni_LieferscheinWaren, False)  '511 E: EH-Verkauf (Kasse)
                ' Key 373 is filed here with True as id 585, and under cu6JALVEVIA as id 89 with False.
                Addlv(pArrComboByRef, CStr(585), dicGroup2("373"), GrUni_LieferscheinDetail, True)   ' '373 Hotel_44 
                ' Keys 4831 to 4833 are filed with True here as ids 631 to 633, and again under
                ' GrUni_CIM as ids 821 to 823.
                Addlv(pArrComboByRef, CStr(631), dicGroup2("4831"), GrUni_LieferscheinDetail, True)   ' 4831 Buch zurückgeben H
                Addlv(pArrComboByRef, CStr(632), dicGroup2("4832"), GrUni_LieferscheinDetail, True)   '4832 Mediathek H
                Addlv(pArrComboByRef, CStr(633), dicGroup2("4833"), GrUni_LieferscheinDetail, True)   '4833 Fernleihe H
                ' Keys 4900 to 4914 map to ids 634 to 648 as id = key − 4266. For example, 4907
                ' gives 641. All pass True.
                Addlv(pArrComboByRef, CStr(634), dicGroup2("4900"), GrUni_LieferscheinDetailFrei, True)   ' 4900 Buch zurückgeben frei
                Addlv(pArrComboByRef, CStr(635), dicGroup2("4901"), GrUni_LieferscheinDetailFrei, True)  '   4901 Mediathek frei
                Addlv(pArrComboByRef, CStr(636), dicGroup2("4902"), GrUni_LieferscheinDetailFrei, True)   ' '4902 Fernleihe frei
                Addlv(pArrComboByRef, CStr(637), dicGroup2("4903"), GrUni_LieferscheinDetailFrei, True)   ' '4903 Kasse frei
                Addlv(pArrComboByRef, CStr(638), dicGroup2("4904"), GrUni_LieferscheinDetailFrei, True)   ' '4904 DoE frei
                Addlv(pArrComboByRef, CStr(639), dicGroup2("4905"), GrUni_LieferscheinDetailFrei, True)  ' ' 4905 Zusatzinformation
                Addlv(pArrComboByRef, CStr(640), dicGroup2("4906"), GrUni_LieferscheinDetailFrei, True)   ' '4906 Sonstiges
                Addlv(pArrComboByRef, CStr(641), dicGroup2("4907"), GrUni_LieferscheinDetailFrei, True)   ' '4907 zurückgebracht
                Addlv(pArrComboByRef, CStr(642), dicGroup2("4908"), GrUni_LieferscheinDetailFrei, True)   ' '4908 zweimal geliehen gescannt
                Addlv(pArrComboByRef, CStr(643), dicGroup2("4909"), GrUni_LieferscheinDetailFrei, True)   ' '4909 Bestandsnutzung
                Addlv(pArrComboByRef, CStr(644), dicGroup2("4910"), GrUni_LieferscheinDetailFrei, True)  '  4910 Mahnstopp
                Addlv(pArrComboByRef, CStr(645), dicGroup2("4911"), GrUni_LieferscheinDetailFrei, True)  '  4911 Fällt
                Addlv(pArrComboByRef, CStr(646), dicGroup2("4912"), GrUni_LieferscheinDetailFrei, True)  '  4912 Exlibris
                Addlv(pArrComboByRef, CStr(647), dicGroup2("4913"), GrUni_LieferscheinDetailFrei, True)   ' '4913 mit Medium nach hause gehen
                Addlv(pArrComboByRef, CStr(648), dicGroup2("4914"), GrUni_LieferscheinDetailFrei, True)   ' '4914 ohne Medium im Haus bleiben
                Addlv(pArrComboByRef, CStr(586), dicGroup2("3038"), cu4553, True)  ' '3038 Sonderzulassungsanl
                Addlv(pArrComboByRef, CStr(587), dicGroup2("3049"), cu4553, True)   '3049 Verwahrung
                Addlv(pArrComboByRef, CStr(588), dicGroup2("3083"), cu4553, True)   '3083 Amtliche Ldg.
                Addlv(pArrComboByRef, CStr(589), dicGroup2("3107"), cu4553, True)   '3107 Ersatzleistung
                Addlv(pArrComboByRef, CStr(590), dicGroup2("3106"), cu4553, True)    ' 3106 Überführun
                Addlv(pArrComboByRef, CStr(591), dicGroup2("3105"), cu4553, True)   '3105 Stilllegung
                Addlv(pArrComboByRef, CStr(592), dicGroup2("3045"), cu4553, True)    ' 3045 Standortänderung
                Addlv(pArrComboByRef, CStr(593), dicGroup2("3055"), cu4553, True)    '3055 Aufschub
                Addlv(pArrComboByRef, CStr(594), dicGroup2("3054"), cu4553, True)   '3054 Kennzeichen Vert
                Addlv(pArrComboByRef, CStr(595), dicGroup2("3064"), cu4553, True)   '3064 Sonstiges
                ' All GrUni_LogistikJALVEVIA entries (ids 601 to 612) pass True. Most of these keys are
                ' also filed under GrUni_Lieferschei with False.
                Addlv(pArrComboByRef, CStr(601), dicGroup2("2198"), GrUni_LogistikJALVEVIA, True)  ' 2198 E: LogistikJALVEVIA
                Addlv(pArrComboByRef, CStr(602), dicGroup2("2200"), GrUni_LogistikJALVEVIA, True)  '2200 E: LogistikEH
                Addlv(pArrComboByRef, CStr(603), dicGroup2("2201"), GrUni_LogistikJALVEVIA, True)  ' 2201   E: LogistikET
                Addlv(pArrComboByRef, CStr(604), dicGroup2("2202"), GrUni_LogistikJALVEVIA, True)  '2202 E: LogistikER
                Addlv(pArrComboByRef, CStr(605), dicGroup2("2642"), GrUni_LogistikJALVEVIA, True)  '2642 SUPPLYLOG
                Addlv(pArrComboByRef, CStr(606), dicGroup2("2199"), GrUni_LogistikJALVEVIA, True)  '  2199  'Schwalbennest Grosshändler
                Addlv(pArrComboByRef, CStr(607), dicGroup2("2644"), GrUni_LogistikJALVEVIA, True)  '2644 VR SPONTAN
                Addlv(pArrComboByRef, CStr(608), dicGroup2("2703"), GrUni_LogistikJALVEVIA, True)  ' 2703 MAHNSTOP
                Addlv(pArrComboByRef, CStr(609), dicGroup2("2203"), GrUni_LogistikJALVEVIA, True)   ' 2203   E: FC Forschungsclub
                Addlv(pArrComboByRef, CStr(610), dicGroup2("2204"), GrUni_LogistikJALVEVIA, True)  '2204 E Forschungsclub Hotel
                Addlv(pArrComboByRef, CStr(611), dicGroup2("2643"), GrUni_LogistikJALVEVIA, True)  '2643 VR SPONTAN LANG


                Addlv(pArrComboByRef, CStr(612), dicGroup2("2205"), GrUni_LogistikJALVEVIA, True)   '2205 Schwalbennest Wochenkunde

                ' weitere Skripte
                Addlv(pArrComboByRef, CStr(650), New StringsColumn() {dicGroup2("950"), dicGroup2("3467")}, cu6JALVEVIA, True)  '950 Noch nicht abgeschickte  INRechn 
                Addlv(pArrComboByRef, CStr(651), New StringsColumn() {dicGroup2("950"), dicGroup2("3468")}, cu6JALVEVIA, True)  '950 Bereits abgeschickte  INRechn (2) 
                Addlv(pArrComboByRef, CStr(652), New StringsColumn() {dicGroup2("950"), dicGroup2("3469")}, cu6JALVEVIA, True)  '950 Noch nicht abgeschickte  INRechn ("2")
                Addlv(pArrComboByRef, CStr(653), New StringsColumn() {dicGroup2("950"), dicGroup2("3470")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (2 Sekt.) 
                Addlv(pArrComboByRef, CStr(654), New StringsColumn() {dicGroup2("950"), dicGroup2("3471")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (3) 
                Addlv(pArrComboByRef, CStr(655), New StringsColumn() {dicGroup2("950"), dicGroup2("3472")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn ("3")
                Addlv(pArrComboByRef, CStr(656), New StringsColumn() {dicGroup2("950"), dicGroup2("3473")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (3 Sekt.) 
                Addlv(pArrComboByRef, CStr(657), New StringsColumn() {dicGroup2("950"), dicGroup2("3474")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (4) 
                Addlv(pArrComboByRef, CStr(658), New StringsColumn() {dicGroup2("950"), dicGroup2("3475")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn ("4")
                Addlv(pArrComboByRef, CStr(659), New StringsColumn() {dicGroup2("950"), dicGroup2("3476")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (4 Sekt.) 
                Addlv(pArrComboByRef, CStr(660), New StringsColumn() {dicGroup2("950"), dicGroup2("3477")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (5) 
                Addlv(pArrComboByRef, CStr(661), New StringsColumn() {dicGroup2("950"), dicGroup2("3478")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn ("5")
                Addlv(pArrComboByRef, CStr(662), New StringsColumn() {dicGroup2("950"), dicGroup2("3479")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (5 Sekt.) 
                Addlv(pArrComboByRef, CStr(663), New StringsColumn() {dicGroup2("950"), dicGroup2("3480")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G)
                Addlv(pArrComboByRef, CStr(664), New StringsColumn() {dicGroup2("950"), dicGroup2("3481")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G) (3) 
                Addlv(pArrComboByRef, CStr(665), New StringsColumn() {dicGroup2("950"), dicGroup2("3482")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G) ("3")
                Addlv(pArrComboByRef, CStr(666), New StringsColumn() {dicGroup2("950"), dicGroup2("3483")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G) (3 Sekt.) 
                Addlv(pArrComboByRef, CStr(667), New StringsColumn() {dicGroup2("950"), dicGroup2("3484")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G) (4) 
                Addlv(pArrComboByRef, CStr(668), New StringsColumn() {dicGroup2("950"), dicGroup2("3485")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G) ("4")
                Addlv(pArrComboByRef, CStr(669), New StringsColumn() {dicGroup2("950"), dicGroup2("3486")}, cu6JALVEVIA, True)   '950 Noch nicht abgeschickte  INRechn (G) (4 Sekt.) 3.12.2008

                ' Keys 4915 to 4919 map singly to ids 675 to 679. Keys 4920 to 4924 follow with
                ' three consecutive ids each, id = 680 + 3n for the n-th key from 0; for example,
                ' 4924 gives 692, 693 and 694.
                Addlv(pArrComboByRef, CStr(675), dicGroup2("4915"), GrUni_LieferscheinFrei, True)   '4915 Mahnstopp (ALT)
                Addlv(pArrComboByRef, CStr(676), dicGroup2("4916"), GrUni_LieferscheinFrei, True)   '4916 Zurückgebracht (ALT) 
                Addlv(pArrComboByRef, CStr(677), dicGroup2("4917"), GrUni_LieferscheinFrei, True)   '4917 Exlibris (ALT)
                Addlv(pArrComboByRef, CStr(678), dicGroup2("4918"), GrUni_LieferscheinFrei, True)   '4918 Verlust (ALT)
                Addlv(pArrComboByRef, CStr(679), dicGroup2("4919"), GrUni_LieferscheinFrei, True)   '4919 Zweimal (ALT)
                Addlv(pArrComboByRef, CStr(680), New StringsColumn() {dicGroup2("4920"), dicGroup2("1070")}, GrUni_LieferscheinFrei, True)   '4920 Buch zurückgeben (ALT/1070)
                Addlv(pArrComboByRef, CStr(681), New StringsColumn() {dicGroup2("4920"), dicGroup2("1071")}, GrUni_LieferscheinFrei, True)    '4920 Buch zurückgeben (ALT/1071)
                Addlv(pArrComboByRef, CStr(682), New StringsColumn() {dicGroup2("4920"), dicGroup2("2768")}, GrUni_LieferscheinFrei, True)   ' 4920 Buch zurückgeben (ALT/2768)
                Addlv(pArrComboByRef, CStr(683), New StringsColumn() {dicGroup2("4921"), dicGroup2("1070")}, GrUni_LieferscheinFrei, True)   ' 4921 Mediathek (ALT/1070)
                Addlv(pArrComboByRef, CStr(684), New StringsColumn() {dicGroup2("4921"), dicGroup2("1071")}, GrUni_LieferscheinFrei, True)   ' 4921 Mediathek (ALT/1071)
                Addlv(pArrComboByRef, CStr(685), New StringsColumn() {dicGroup2("4921"), dicGroup2("2768")}, GrUni_LieferscheinFrei, True)    ' 4921 Mediathek (ALT/2768)
                Addlv(pArrComboByRef, CStr(686), New StringsColumn() {dicGroup2("4922"), dicGroup2("1070")}, GrUni_LieferscheinFrei, True)    ' 4922 Fernleihe (ALT/1070)
                Addlv(pArrComboByRef, CStr(687), New StringsColumn() {dicGroup2("4922"), dicGroup2("1071")}, GrUni_LieferscheinFrei, True)    ' 4922 Fernleihe (ALT/1071)
                Addlv(pArrComboByRef, CStr(688), New StringsColumn() {dicGroup2("4922"), dicGroup2("2768")}, GrUni_LieferscheinFrei, True)    ' 4922 Fernleihe (ALT/2768)
                Addlv(pArrComboByRef, CStr(689), New StringsColumn() {dicGroup2("4923"), dicGroup2("1070")}, GrUni_LieferscheinFrei, True)    '4923 Kasse (ALT/1070)
                Addlv(pArrComboByRef, CStr(690), New StringsColumn() {dicGroup2("4923"), dicGroup2("1071")}, GrUni_LieferscheinFrei, True)   '4923 Kasse (ALT/1071)
                Addlv(pArrComboByRef, CStr(691), New StringsColumn() {dicGroup2("4923"), dicGroup2("2768")}, GrUni_LieferscheinFrei, True)   ' 4923 Kasse (ALT/2768)
                Addlv(pArrComboByRef, CStr(692), New StringsColumn() {dicGroup2("4924"), dicGroup2("1070")}, GrUni_LieferscheinFrei, True)   '4924 DoE (ALT/1070)
                Addlv(pArrComboByRef, CStr(693), New StringsColumn() {dicGroup2("4924"), dicGroup2("1071")}, GrUni_LieferscheinFrei, True)   ' 4924 DoE (ALT/1071)
                Addlv(pArrComboByRef, CStr(694), New StringsColumn() {dicGroup2("4924"), dicGroup2("2768")}, GrUni_LieferscheinFrei, True)   '  4924 DoE (ALT/2768)    

                'CIM
                Addlv(pArrComboByRef, CStr(802), dicGroup2("3605"), GrUni_CIM, False)  ' 3605 MahnsperreCB hinzu
                Addlv(pArrComboByRef, CStr(803), dicGroup2("90"), GrUni_CIM, False)  ' 90 Ausleihe
                Addlv(pArrComboByRef, CStr(804), dicGroup2("947"), GrUni_CIM, False)  ' 947 Fernleihe
                Addlv(pArrComboByRef, CStr(805), dicGroup2("62"), GrUni_CIM, False)  ' 62 Abholung
                Addlv(pArrComboByRef, CStr(806), dicGroup2("60"), GrUni_CIM, False)  '60 Memo
                Addlv(pArrComboByRef, CStr(807), dicGroup2("63"), GrUni_CIM, False)  '63 Doculine
                Addlv(pArrComboByRef, CStr(808), dicGroup2("61"), GrUni_CIM, False)  '61 Telefon
                Addlv(pArrComboByRef, CStr(809), dicGroup2("91"), GrUni_CIM, False)  ' 91 Packages
                Addlv(pArrComboByRef, CStr(810), dicGroup2("3608"), GrUni_CIM, False)  ' 3608 Anmerkung - irrelevant
                Addlv(pArrComboByRef, CStr(811), dicGroup2("3606"), GrUni_CIM, False)  '3606 Anmerkung nicht versenden
                Addlv(pArrComboByRef, CStr(812), dicGroup2("2209"), GrUni_CIM, False)  ' 2209 E: Paketschein (erst kassiert)
                ' Key 2209 gives id 812 alone and id 813 joined with 1071.
                Addlv(pArrComboByRef, CStr(813), New StringsColumn() {dicGroup2("2209"), dicGroup2("1071")}, GrUni_CIM, False)    ' "E: Paketschein (erst kassiert)",  1071 }
                Addlv(pArrComboByRef, CStr(814), dicGroup2("3607"), GrUni_CIM, False)  ' 3607 Anmerkung Veranstaltung abgeschlossen
                Addlv(pArrComboByRef, CStr(815), dicGroup2("2191"), GrUni_CIM, False)  '   "Lastschrift Einzel",  2191 }
                Addlv(pArrComboByRef, CStr(816), dicGroup2("2216"), GrUni_CIM, False)  '2216 Vorauszahlung
                Addlv(pArrComboByRef, CStr(817), dicGroup2("3646"), GrUni_CIM, False)  ' 3646 Kontrollbeleg A Wohnheim
                Addlv(pArrComboByRef, CStr(818), dicGroup2("3648"), GrUni_CIM, False)  '3648 Schulheim
                Addlv(pArrComboByRef, CStr(819), dicGroup2("3647"), GrUni_CIM, False)  '3647 Kontrollbeleg B Hotelbetrieb  
                Addlv(pArrComboByRef, CStr(820), dicGroup2("2194"), GrUni_CIM, False)  ' 2194 ER-Versand, mit Kreditkarte, Papier
                Addlv(pArrComboByRef, CStr(821), dicGroup2("4831"), GrUni_CIM, True)  '4831 Leihmedien zurückgeben
                Addlv(pArrComboByRef, CStr(822), dicGroup2("4832"), GrUni_CIM, True)  '4832 Mediathek
                Addlv(pArrComboByRef, CStr(823), dicGroup2("4833"), GrUni_CIM, True)  '4833 Fernleihe (BM)
                'CIM frei
                Addlv(pArrComboByRef, CStr(840), dicGroup2("3622"), GrUni_CIMFree, False)  ' 3622 Rückgabe
                Addlv(pArrComboByRef, CStr(841), dicGroup2("3623"), GrUni_CIMFree, False)  '3623 FAZ Abholung - Zahlung - fertig (1Rechn.)
                Addlv(pArrComboByRef, CStr(842), dicGroup2("3624"), GrUni_CIMFree, False)  ' 3624 FAZ Abholung - Zahlung - fertig (2Rechn.)
                Addlv(pArrComboByRef, CStr(843), dicGroup2("3625"), GrUni_CIMFree, False)  '3625 FAZ Lieferschein Rechnung (FF)
                Addlv(pArrComboByRef, CStr(844), dicGroup2("3626"), GrUni_CIMFree, False)  '3626 FAZ Teillieferung Rest komplett (Rechnung)
                Addlv(pArrComboByRef, CStr(845), dicGroup2("3612"), GrUni_CIMFree, False)  '3612 FAZ Abholung - Rechnung - Zahlung - fertig (ND) 1Rechn.
                Addlv(pArrComboByRef, CStr(846), dicGroup2("3613"), GrUni_CIMFree, False)  '3613 FAZ Abholung - Rechnung - Zahlung - fertig (ND) 2Rechn.
                Addlv(pArrComboByRef, CStr(847), dicGroup2("3614"), GrUni_CIMFree, False)  '3614 FAZ E: Teillieferung Rest komplett (ND)
                Addlv(pArrComboByRef, CStr(848), dicGroup2("3615"), GrUni_CIMFree, False)  '3615 FAZ Teillieferung - 1. Rechnung (ND)
                Addlv(pArrComboByRef, CStr(849), dicGroup2("3616"), GrUni_CIMFree, False)  '3616 FAZ Lieferschein Rechnung (ND)
                Addlv(pArrComboByRef, CStr(850), dicGroup2("3617"), GrUni_CIMFree, False)  '3617 FAZ Rechnung (ND)
                Addlv(pArrComboByRef, CStr(851), dicGroup2("3618"), GrUni_CIMFree, False)  '3618 Rückgabewerte
                Addlv(pArrComboByRef, CStr(852), dicGroup2("3619"), GrUni_CIMFree, False)  '3619 Fremdwährung Lieferschein Rechnung
                Addlv(pArrComboByRef, CStr(853), dicGroup2("3620"), GrUni_CIMFree, False)  '3620 Fremdwährung Rechnung
                Addlv(pArrComboByRef, CStr(854), dicGroup2("3621"), GrUni_CIMFree, False)  '3621 Fremdwährung Rechnung mit ED
                ' Keys 3627 to 3631 get three consecutive ids each, id = 856 + 3n for the n-th key
                ' from 0; for example, 3631 gives 868, 869 and 870.
                Addlv(pArrComboByRef, CStr(856), New StringsColumn() {dicGroup2("3627"), dicGroup2("1070")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(857), New StringsColumn() {dicGroup2("3627"), dicGroup2("1071")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(858), New StringsColumn() {dicGroup2("3627"), dicGroup2("2768")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(859), New StringsColumn() {dicGroup2("3628"), dicGroup2("1070")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(860), New StringsColumn() {dicGroup2("3628"), dicGroup2("1071")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(861), New StringsColumn() {dicGroup2("3628"), dicGroup2("2768")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(862), New StringsColumn() {dicGroup2("3629"), dicGroup2("1070")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(863), New StringsColumn() {dicGroup2("3629"), dicGroup2("1071")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(864), New StringsColumn() {dicGroup2("3629"), dicGroup2("2768")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(865), New StringsColumn() {dicGroup2("3630"), dicGroup2("1070")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(866), New StringsColumn() {dicGroup2("3630"), dicGroup2("1071")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(867), New StringsColumn() {dicGroup2("3630"), dicGroup2("2768")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(868), New StringsColumn() {dicGroup2("3631"), dicGroup2("1070")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(869), New StringsColumn() {dicGroup2("3631"), dicGroup2("1071")}, GrUni_CIMFree, False)
                Addlv(pArrComboByRef, CStr(870), New StringsColumn() {dicGroup2("3631"), dicGroup2("2768")}, GrUni_CIMFree, False)
                ' Key 3592 gives id 891 joined with 721 and id 892 alone.
                Addlv(pArrComboByRef, CStr(891), New StringsColumn() {dicGroup2("3592"), dicGroup2("721")}, GrUni_CIM, False)  '3592 FAZ Reservierung  
                Addlv(pArrComboByRef, CStr(892), dicGroup2("3592"), GrUni_CIM, False)  '3592 FAZ Reservierung
                Addlv(pArrComboByRef, CStr(893), dicGroup2("3717"), GrUni_CIM, False)  '3717 Textbaustein-Rahmen
                ' Key 3717 is filed under GrUni_CIM as 893 and again here under
                ' GrUni_CIMFrachtbrief as 904.
                Addlv(pArrComboByRef, CStr(901), dicGroup2("3714"), GrUni_CIMFrachtbrief, False)  '3714 FZ-Kopfdaten-Zeile1
                Addlv(pArrComboByRef, CStr(902), dicGroup2("3715"), GrUni_CIMFrachtbrief, False)  '3715 FZ-Absender
                Addlv(pArrComboByRef, CStr(903), dicGroup2("3716"), GrUni_CIMFrachtbrief, False)  '3716 FZ-Empfänger
                Addlv(pArrComboByRef, CStr(904), dicGroup2("3717"), GrUni_CIMFrachtbrief, False)  '3717 Textbaustein Rahmen
                ' Ids 905 and 906 pass True under GrUni_Lieferschei, after the later ranges, so
                ' they come after the CIM entries in call order.
                Addlv(pArrComboByRef, CStr(905), dicGroup2("3776"), GrUni_Lieferschei, True)  '3776 PM000
                Addlv(pArrComboByRef, CStr(906), dicGroup2("3775"), GrUni_Lieferschei, True)  '3775 Disabled MS-KASSE Only
                'Habart
                If AlHABART.Count = 0 Then
                    ' Each cached list is loaded here only while it is empty. A list that already
                    ' has items is reused as it is, so this method does not see changes to its
                    ' source until the list is emptied elsewhere. A load that leaves the list
                    ' empty is tried again on the next call.
                    LoadAlHabart()
                End If
                ' A list with no items makes the loop run zero times. The Count check above is the
                ' only guard; no item is checked for Nothing.
                For i = 0 To AlHABART.Count - 1
                    ' ColId is used directly as the entry id, so ids from this list share one
                    ' numbering with the fixed ids above. The caption is built from ColCaption and
                    ' not looked up in dicGroup2, so pLanguage plays no part for these entries
                    ' here. All of them go under cu6JALVEVIA with the flag False.
                    Addlv(pArrComboByRef, CStr(AlHABART.Item(i).ColId), New StringsColumn(AlHABART.Item(i).ColCaption), cu6JALVEVIA, False)
                Next
                'to see wich %ModeMW% are active ATTENTION HaBZert!!!
                If AlHabZert.Count = 0 Then
                    ' AlHabZert gets the same reload rule as AlHABART above.
                    LoadAlHabZert()
                End If
                For i = 0 To AlHabZert.Count - 1
                    ' Unlike the other loops, each item supplies its own group through ColGroup,
                    ' so these entries can land in any group, including ones the fixed part also
                    ' fills.
                    Addlv(pArrComboByRef, CStr(AlHabZert.Item(i).ColId), New StringsColumn(AlHabZert.Item(i).ColCaption), AlHabZert.Item(i).ColGroup, False)
                Next
                If AlHAB.Count = 0 Then
                    ' AlHAB gets the same reload rule.
                    LoadAlHab()
                End If
                For i = 0 To AlHAB.Count - 1
                    ' Every entry from AlHAB is filed under cuAuftrag with the flag False, after
                    ' the fixed cuAuftrag entries 157, 158, 293, 294, 297, 298 and 907 to 922.
                    Addlv(pArrComboByRef, CStr(AlHAB.Item(i).ColId), New StringsColumn(AlHAB.Item(i).ColCaption), cuAuftrag, False)
                Next
                ' in Cache Group for Rechnnungskopf
                If AlRech.Count = 0 Then
                    ' AlRech gets the same reload rule, with its own load arguments.
                    LoadalRech(True, "")
                End If
                For j As Integer = 0 To AlRech.Count - 1
                    ' Items with an empty caption are skipped here and in the AlHabVertrag loop
                    ' only. The AlHABART, AlHabZert, AlHAB and AlAuftrag loops add every item,
                    ' even one without a caption.
                    If AlRech.Item(j).ColCaption <> "" Then
                        Dim gru As StringsColumn = AlRech.Item(j).ColGroup
                        Dim isdefault As Boolean = False
                        ' StartsWith is called on gru.LVCaption, so ColGroup and its LVCaption
                        ' must not be Nothing for any item that has a caption. Or evaluates both
                        ' tests. A group caption beginning with "(READR" or "(REW" gives True; any
                        ' other caption gives False.
                        If gru.LVCaption.StartsWith("(READR") Or gru.LVCaption.StartsWith("(REW") Then
                            isdefault = True
                        End If
                        ' The computed isdefault goes into the same last argument that the fixed
                        ' entries above set to True or False one by one. Only in this loop does
                        ' that value depend on the data.
                        Addlv(pArrComboByRef, CStr(AlRech.Item(j).ColId), New StringsColumn(AlRech.Item(j).ColCaption), AlRech.Item(j).ColGroup, isdefault)
                    End If
                Next
                'Habvertrag 1.6.2010
                If AlHabVertrag.Count = 0 Then
                    ' AlHabVertrag gets the same reload rule.
                    LoadAlHab_VermVertrag()
                End If
                For j As Integer = 0 To AlHabVertrag.Count - 1
                    If AlHabVertrag.Item(j).ColCaption <> "" Then
                        ' Items flagged IsHidenField are left out. Every item that is shown is
                        ' added with the flag True, whatever its group.
                        If Not AlHabVertrag.Item(j).IsHidenField Then
                            Addlv(pArrComboByRef, CStr(AlHabVertrag.Item(j).ColId), New StringsColumn(AlHabVertrag.Item(j).ColCaption), AlHabVertrag.Item(j).ColGroup, True)
                        End If
                    End If
                Next

                'Auftag
                LoadAlAuftrag(TypGen(pNodeTag))
                ' LoadAlAuftrag on the line above is not guarded by a Count check. It runs on
                ' every call and takes TypGen(pNodeTag), so these entries follow the node tag of
                ' the current call. All of them go under GrUni_AuftragVermarktung with the flag
                ' False.
                For k As Integer = 0 To AlAuftrag.Count - 1
                    Addlv(pArrComboByRef, CStr(AlAuftrag.Item(k).ColId), New StringsColumn(AlAuftrag.Item(k).ColCaption), GrUni_AuftragVermarktung, False)
                Next

            End If    '    if   newgenerator
        End Sub
#End Region

    End Class
End Namespace
#End If
