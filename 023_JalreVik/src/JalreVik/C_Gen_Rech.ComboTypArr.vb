' Builds the list of selectable fields for the RECH generator: each addlv call registers a numeric
' field id with one or more caption columns, a group column and a Boolean flag into the
' two-dimensional string array supplied by the caller. Captions come from a dictionary of text
' columns and groups from a dictionary of combo columns, both fetched by string key; a key missing
' from either dictionary makes the Dictionary indexer throw KeyNotFoundException. When
' useNewGenerator is set, the work goes to Demo_ComboTypArr and nothing else runs. Otherwise fixed
' header and detail ids are added first, then a large block runs only for node tags other than
' RECHFADOC. After that come entries from AlRech, then, for VIZ only, from AlHabVertrag, and last
' the result ids 920 to 944.
Namespace WfpNGgen
Partial Public Class C_Gen_Rech
    Inherits C_GenOld

    ''' <summary>
    ''' pArrComboByRef is passed ByRef into every addlv call, so those calls may replace the array
    ''' and the caller still receives the final reference. pNodeTag selects which blocks run.
    ''' RECHFADOC skips everything from the HabKopfDaten entries through the AlHAB loop. VIZ adds
    ''' the AlHabVertrag entries and clears the AlRech filter. A tag starting with RECHFA supplies
    ''' that filter from its eighth character on. pLanguage reaches only the caption load; when it
    ''' is omitted, its empty default is passed on.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String, Optional pLanguage As String = "")
        ' The flag is checked before either dictionary is loaded, so on this path neither
        ' LoadGeneratorColString call runs and none of the hard-coded ids below are added.
        ' pNodeTag is forwarded unchanged, the third argument is always the literal RECH whatever
        ' tag the caller used, and pLanguage is not forwarded at all.
        If useNewGenerator Then
            'Demo-Version: Generatoren werden ueber die WGS_Generator-Tabelle gelesen
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "RECH")
            ' Leaving here stops the hard-coded list from being appended on top of what
            ' Demo_ComboTypArr already wrote into the array; without it, both sets of entries
            ' would be registered in one call.
            Exit Sub
        End If

        'Pro Reihe muss die Id-Nummer definiert sein:
        Dim stcText As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "44,122,115, 116,729, 1070,1071,1072,1073,1082,1085,1265,1373,1272,1472,1525,1527,1528,1546,1550,1556,1557,1562,165,1773,1774,1817,1818,1819,1820,1821,1823,1824,1839,1845,1846,1851,1852,1853,1854,1855,1856,1647,1696,1697,786,367,2106,1547,1694,1857,1858,1859,1860,1861,1862,1874,1875,1885,1886,1887,1888,1889,1890,1891,1892,1893,1894,1895,1896,1897,1898,1899,1900,1901,1902,1903,1904,1905,1906,1907,1908,1909,1910,1911,1912,1913,1914,1915,1916,1917,1918,1919,1920,1921,1922,1923,1932,1977,1978,1979,2033,2034,2093,2142,2191,2192,2194,2196,2197,2198,2199,2200,2201,2202,2203,2204,2205,2209,2210,2211,2212,2213,2214,2215,2216,2217,2218,2219,2220,2221,2222,2223,2224,2225,2244,2249,2250,2254,2255,2257,2261,2427,2454,2473,2492,2494,2536,2540,2542,2543,2544,2545,2546,2547,2548,2630,2631,2642,2643,2644,2682,2683,2684,2695,2696,2703,2768,2806,2807,2808,2809,2810,2818,2819,2820,2821,2822,2823,2824,2825,2826,2827,2828,2829,2830,2831,2832,2877,3020,3098,3099,3209,328,331,339,340,344,430,431,432,433,434,435,436,437,438,439,442,446,447,450,454,458,459,462,463,466,467,470,471,474,475,477,478,485,486,487,489,490,491,495,497,498,501,502,505,506,509,510,511,513,514,517,518,519,520,521,522,523,524,525,526,527,528,529,530,531,532,533,534,535,536,537,538,539,540,541,542,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,563,568,569,570,571,572,573,574,575,576,590,60,602,61,62,63,668,669,680,681,682,683,684,685,686,687,688,689,690,691,692,693,695,696,698,700,701,702,704,705,706,707,720,721,723,724,725,726,728,73,734,735,757,758,759,760,823,824,843,845,846,847,848,849,850,851,852,853,854,855,856,858,859,860,861,862,863,864,865,90,91,947,949,3312,451,455,3693,2256,2752,2966,2957,2958,2959,2960,3718,1530,3592,3604,3605,3606,3607,3608,3609,3610,3611,3612,3613,3614,3615,3616,3617,3618,3619,3620,3621,3622,3623,3624,3625,3626,3627,3628,3629,3630,3631,294,924,619,4553,4478,4479,3646,3647,3648,2194,432,3714,3715,3716,3717,3781,3780,3779,3536, 3801,3843,3197,3973,4160,4216,4217,4218,4219,4244,4547,4548,4549,4751,4752,4753,4754,4784,4785,4786,4787,4788,4789,4790,4791,4792,4793,4794,4658,4659,4824,4825,5120,5121,4900,4901,4902,4903,4904,4905,4906,4907,4908,4909,4910,4911,4912,4913,4914,4915,4916,4917,4918,4919,4920,4921,4922,4923,4924", pLanguage)
        ' The group columns are loaded separately from the captions and with an empty language
        ' argument, so pLanguage changes only caption texts, never groups. The eight keys
        ' requested here match the eight lookups that follow one for one. A lookup added for a key
        ' not in this list throws KeyNotFoundException, and the same rule applies to every stcText
        ' key against the caption list loaded just above.
        Dim stcCombo As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2374, 2378, 2382, 2390,2295,2298,2299,4830", "")

        ' stcCatExp is the group of the header entries: all ids up to 82, plus 133, 136, 330 to
        ' 343, 405 to 408 and 477 to 480. All of them are registered before the node-tag branch,
        ' so they exist for every tag.
        Dim stcCatExp As StringsColumn = stcCombo("2374")   'Kategorie exportieren nur erste Spalte wird verwendet.
        ' stcCatExpField groups most detail ids between 101 and 137, plus 905, 766 and 767, the
        ' control ids 473 to 476, the run 409 to 472 and the triples 906 to 914. Every use of it
        ' lies outside the node-tag branch, so RECHFADOC keeps these entries.
        Dim stcCatExpField As StringsColumn = stcCombo("2378")   'Kategoriefeld exportieren nur erste Spalte wird verwendet.
        ' stcTypExpField is read only for ids 400 to 402, which sit inside the branch that
        ' RECHFADOC skips.
        Dim stcTypExpField As StringsColumn = stcCombo("2382")   'Detailtyp Heft exportieren nur erste Spalte wird verwendet.
        ' stcValExp groups only ids 403 and 404, also inside the branch that RECHFADOC skips.
        Dim stcValExp As StringsColumn = stcCombo("2390")   'Detailinhalt Heft exportieren nur erste Spalte wird verwendet.
        ' stcCatSub is applied to each AlHAB entry in the loop at the end of the node-tag branch,
        ' so it is not read when pNodeTag is RECHFADOC.
        Dim stcCatSub As StringsColumn = stcCombo("2295")   'Kategorie NEU: (label für das Untericon "Vorsorge")
        ' stcTypSub groups id 249 and ids 701 to 730, and every one of those calls passes True as
        ' the flag.
        Dim stcTypSub As StringsColumn = stcCombo("2298")   'Detailtyp NEU: Unterdatensätze
        ' stcTypSubFrei groups ids 731 to 765, again all with True. Most of them reuse the keys
        ' 522 to 541 of the HabKopfFrei totals, with an extra 2768 variant row for 522 to 526.
        Dim stcTypSubFrei As StringsColumn = stcCombo("2299")   'Detailtyp NEU: Unterdatensätze (nur Freigabe)
        ' stcValResult is the only group used by the closing result entries 920 to 944. Those are
        ' added for every node tag after the list loops, including RECHFADOC and VIZ.
        Dim stcValResult As StringsColumn = stcCombo("4830")   'Detailinhalt Resultat

        'Id-1   
        'Rechnungskopfdaten
        '1070 Rechnungsnummer
        '1071 Aktenzeichen
        '1872 (BK-RechnungMahnungSchlussbrief.aspx)
        addlv(pArrComboByRef, 1, New StringsColumn("ID"), stcCatExp, False)

        'Id-2   Bruttobetrag
        '147 Bruttobetrag 
        addlv(pArrComboByRef, 2, stcText("696"), stcCatExp, False)

        'Id-4   Vorsteuer
        'Id-90 -> ID-247 nex. 1900830 
        addlv(pArrComboByRef, 4, stcText("90"), stcCatExp, False)

        'Id-5   Zahlungsvoravisdatum aus Id-947
        'R)121.FAEDIG   
        addlv(pArrComboByRef, 5, stcText("947"), stcCatExp, False)

        'Id-6   Zahlungsart
        'R)98.ZAHLUNGSARTBEZ   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 6, stcText("60"), stcCatExp, False)

        'Id-7   Waehrung
        'R)98.WAEHRUNG    !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 7, stcText("62"), stcCatExp, False)

        'Id-8   BezugswaehrungBetrag
        'R)7.FREMDBETRAG
        addlv(pArrComboByRef, 8, stcText("61"), stcCatExp, False)

        'Id-9   Kurs
        'R)98.ZAHLWKURSTEXT    !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 9, stcText("63"), stcCatExp, False)

        'Id-10   Rechnungsersteller
        'SB)121.FREMDBLZ
        addlv(pArrComboByRef, 10, stcText("858"), stcCatExp, False)

        'Id-11   ZahlungsabweichendeBank
        'SB)121.FREMDBLZOW
        addlv(pArrComboByRef, 11, stcText("859"), stcCatExp, False)

        'Id-12   ZahlungsabweichendeKontonummer
        'SB)121.FREMDZBKNR
        addlv(pArrComboByRef, 12, stcText("860"), stcCatExp, False)

        'Id-13   ZahlungsabweichendeBankId
        'SB)121.FREMDZBKREF
        addlv(pArrComboByRef, 13, stcText("861"), stcCatExp, False)

        'Id-14   Rechnungsart
        'BK-REFunktion4.aspx
        addlv(pArrComboByRef, 14, stcText("698"), stcCatExp, False)

        'Id-15   Verbundzahlung(Master/Slave)
        'R)98.SBDRUCK1 (Umfunktioniert)  !!!PerMonatSchlüssel=N1    
        addlv(pArrComboByRef, 15, stcText("701"), stcCatExp, False)

        'Id-16   Zahlungsartnummer/QR Ref
        'R)98.SBDRUCK2 (Umfunktioniert)  !!!PerMonatSchlüssel=N1 
        addlv(pArrComboByRef, 16, stcText("702"), stcCatExp, False)

        'Id-17   Buchungsart  
        'SB)121.SBTEXT      (umgeängt)
        addlv(pArrComboByRef, 17, stcText("862"), stcCatExp, False)

        'Id-18   manuellerZusammenzug
        'SB)121.SBERFASSER
        addlv(pArrComboByRef, 18, stcText("864"), stcCatExp, False)

        'Id-19   ZusammenzugPEV
        'R)121.SBSCHLUESSEL
        addlv(pArrComboByRef, 19, stcText("705"), stcCatExp, False)

        'Id-20   nurZahlung
        'SB)121.SBBMNR
        addlv(pArrComboByRef, 20, stcText("865"), stcCatExp, False)

        'Id-21   B&Dgedruckt
        'SB)121.SBDRUCK   
        addlv(pArrComboByRef, 21, stcText("700"), stcCatExp, False)

        'Id-22   Bemerkungen
        'R)98.ZBBEM 
        addlv(pArrComboByRef, 22, stcText("728"), stcCatExp, False)

        'Id-79, gleicher export, wie Id-22
        addlv(pArrComboByRef, 79, New StringsColumn() {stcText("728"), stcText("73")}, stcCatExp, False) 'ZBBEM usw.

        'Id-23   Mutationsdatum
        'SB)121.SBMDAT 
        addlv(pArrComboByRef, 23, stcText("707"), stcCatExp, False)

        'Id-24   Erfassungsdatum
        'SB)121.SBEDAT 
        addlv(pArrComboByRef, 24, stcText("706"), stcCatExp, False)

        'Id-25   Erfassungsair
        'SB)121.SBERFASSER
        addlv(pArrComboByRef, 25, stcText("704"), stcCatExp, False)

        'Id-27   Ausgabescode
        'SB)121.SBPRINTYP
        addlv(pArrComboByRef, 27, stcText("863"), stcCatExp, False)

        'Id-28   Schluss-B&D
        'SB)121nat2.SBSCHLUSSBUCH
        addlv(pArrComboByRef, 28, stcText("843"), stcCatExp, False)

        'Id-29   Leistungsmonat+1
        'R)121.SBSCHLUESSEL (bis 16.11.23 2. Zahlbed. in Prozenten)
        addlv(pArrComboByRef, 29, stcText("3209"), stcCatExp, False)

        'Id-30   Zbi1Total
        'SB)121nat2.SBGWI1
        addlv(pArrComboByRef, 30, stcText("845"), stcCatExp, False)

        'Id-31   Zbi1Datum
        'SB)121nat2.SBTAGE1
        addlv(pArrComboByRef, 31, stcText("846"), stcCatExp, False)

        'Id-32   Zbi1%
        'SB)121nat2.SBSKONTO1
        addlv(pArrComboByRef, 32, stcText("847"), stcCatExp, False)

        'Id-33   Zbi2Total
        'SB)121nat2.SBGWI2
        addlv(pArrComboByRef, 33, stcText("848"), stcCatExp, False)

        'Id-34   Zbi2Datum
        'SB)121nat2.SBTAGE2
        addlv(pArrComboByRef, 34, stcText("849"), stcCatExp, False)

        'Id-35   Zbi2%
        'SB)121nat2.SBSKONTO2
        addlv(pArrComboByRef, 35, stcText("850"), stcCatExp, False)

        'Id-36   Zbi3Total
        'SB)121nat2.SBGWI3
        addlv(pArrComboByRef, 36, stcText("851"), stcCatExp, False)

        'Id-37   Zbi3Datum
        'SB)121nat2.SBTAGE3
        addlv(pArrComboByRef, 37, stcText("852"), stcCatExp, False)

        'Id-38   Zbi3%
        'SB)121nat2.SBSKONTO3
        addlv(pArrComboByRef, 38, stcText("853"), stcCatExp, False)

        'Id-39   BarbetragTotal
        'SB)121nat2.SBBTRAG1
        addlv(pArrComboByRef, 39, stcText("854"), stcCatExp, False)

        'Id-40   BarbetragFaellig
        'SB)121nat2.SBBTRAG2
        addlv(pArrComboByRef, 40, stcText("855"), stcCatExp, False)

        'Id-41   Barbetrag%
        'SB)121nat2.SBBTRAG
        addlv(pArrComboByRef, 41, stcText("856"), stcCatExp, False)

        'Id-42   Oel Rechnung Anzahlung/Kontroll Zbi1Total
        'sbgwanz1 = Gesamtwert Anzahlung 1 
        addlv(pArrComboByRef, 42, stcText("1823"), stcCatExp, False)

        'Id-43   Oel Rechnung Anzahlung/Kontroll Zbi2Total
        'sbgwanz2 = Gesamtwert Anzahlung 2
        addlv(pArrComboByRef, 43, stcText("1824"), stcCatExp, False)

        'Id-44   Gesamtbetrag (Oel)
        'sbgwgesamt = Gesamtwert gesamt
        addlv(pArrComboByRef, 44, stcText("2254"), stcCatExp, False)

        'ID -45 ZahlungsartPEV
        'R)98.SBANZAHLUNG   !!!PerMonatSchlüssel=N1 neuer text!!!  
        addlv(pArrComboByRef, 45, stcText("1082"), stcCatExp, False)

        'Id-46   Total_Barbetrag
        'SB)121nat2.SBBTRAG1 Töff
        addlv(pArrComboByRef, 46, New StringsColumn() {stcText("854"), stcText("1071")}, stcCatExp, False)

        'Id-47   Faellig_Barbetrag
        'SB)121nat2.SBBTRAG2 Töff
        addlv(pArrComboByRef, 47, New StringsColumn() {stcText("855"), stcText("1071")}, stcCatExp, False)

        'Id-48   Prozent_Barbetrag
        'SB)121nat2.SBBTRAG Töff
        addlv(pArrComboByRef, 48, New StringsColumn() {stcText("856"), stcText("1071")}, stcCatExp, False)

        'Id-49   Bezugswaehrung_Total_Barbetrag
        'SB)121nat2.SBBTRAG1 Töff (Fremdwährung)
        addlv(pArrComboByRef, 49, New StringsColumn() {stcText("854"), stcText("2768")}, stcCatExp, False)

        'Id-50   Bezugswaehrung_Faellig_Barbetrag
        'SB)121nat2.SBBTRAG2 Töff (Fremdwährung)
        addlv(pArrComboByRef, 50, New StringsColumn() {stcText("855"), stcText("2768")}, stcCatExp, False)

        'Id-51   Bezugswaehrung_Prozent_Barbetrag
        'SB)121nat2.SBBTRAG Töff (Fremdwährung)
        addlv(pArrComboByRef, 51, New StringsColumn() {stcText("856"), stcText("2768")}, stcCatExp, False)

        'Id-52   Bezugswaehrung_Zbi1Total
        'SB)121nat2.SBGWI1 Töff (Fremdwährung)
        addlv(pArrComboByRef, 52, stcText("2808"), stcCatExp, False)

        'Id-53   Bezugswaehrung_Zbi2Total
        'SB)121nat2.SBGWI2 Töff (Fremdwährung)
        addlv(pArrComboByRef, 53, stcText("2809"), stcCatExp, False)

        'Id-54   Bezugswaehrung_Gesamtbetrag
        'SB)121nat2.SBGWGESAMT Töff (Fremdwährung)
        addlv(pArrComboByRef, 54, stcText("2810"), stcCatExp, False)

        'Id-55
        'R)97nat2.sczlkind
        addlv(pArrComboByRef, 55, stcText("1472"), stcCatExp, False)

        'Id-56
        'R)97nat2.sczlkindzahlen
        addlv(pArrComboByRef, 56, stcText("3312"), stcCatExp, False)

        'Id-57
        'R)97nat2.sczldatum 'Datum
        addlv(pArrComboByRef, 57, stcText("3693"), stcCatExp, False)

        'Id-58
        'R)97nat2.sczlname
        addlv(pArrComboByRef, 58, stcText("3718"), stcCatExp, False)

        'Id-59
        'Id-115
        'R)121.RENAME    !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 59, stcText("115"), stcCatExp, False)

        'Id-60
        'Id-116
        'R)121.RENAME2    !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 60, stcText("116"), stcCatExp, False)

        'Id-61
        'R)26.GENAME
        addlv(pArrComboByRef, 61, stcText("3779"), stcCatExp, False)

        'Id-62
        'R)26.GENAME2
        addlv(pArrComboByRef, 62, stcText("3781"), stcCatExp, False)

        'Id-64
        'R)26.GEFAMILIE
        addlv(pArrComboByRef, 63, stcText("3780"), stcCatExp, False)

        'Id-65
        'R)26.KIZMAHNNAME
        addlv(pArrComboByRef, 64, stcText("3843"), stcCatExp, False)

        'Id-66
        'R)26.KIZMAHNFAMILIE
        addlv(pArrComboByRef, 65, stcText("3197"), stcCatExp, False)

        'Id-67
        'R)121.GEBDAT   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 66, New StringsColumn() {stcText("122"), stcText("1071")}, stcCatExp, False)

        'Id-68
        'R)121.GEBDAT    !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 67, stcText("122"), stcCatExp, False)

        'Id-69
        'R)121.KIZSTRASSE 'KinderAngaben Strasse   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 68, stcText("3973"), stcCatExp, False)

        'Id-70
        'R)121.KIZORT      !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 69, stcText("4160"), stcCatExp, False)

        'Id-71
        'KIZBEM1 AdrEigen0 lPra1 Id-1634
        addlv(pArrComboByRef, 70, stcText("4216"), stcCatExp, False)

        'Id-72
        'KIZBEM2  AdrEigen0 lPra1  Id-1635
        addlv(pArrComboByRef, 71, stcText("4217"), stcCatExp, False)

        'Id-73
        'KIZBEM3  AdrEigen0  lPra1  Id-1646
        addlv(pArrComboByRef, 72, stcText("4218"), stcCatExp, False)

        'Id-74
        'KIZBEM4  AdrEigen0  lPra1  Id-1886
        addlv(pArrComboByRef, 73, stcText("4219"), stcCatExp, False)

        'Id-75
        'Id-124
        'Id-125
        'R)121.RENAME 'Rechnungsempf.=Null für Preview   !!!PerMonatSchlüssel=N1
        'R)121.HTITELANZEIGE 'Anrede   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 74, stcText("4244"), stcCatExp, False)

        'Id-77   'Rechnungsempf.m.Anrede
        addlv(pArrComboByRef, 76, New StringsColumn() {stcText("44"), stcText("721")}, stcCatExp, False)

        'Id-78   'Rechnungsempf.unformatiert
        addlv(pArrComboByRef, 77, stcText("44"), stcCatExp, False)

        'Id-78   'Rechnungsempf.unformatiert
        addlv(pArrComboByRef, 78, stcText("294"), stcCatExp, False)

        'Sachbearbeiter-Id
        addlv(pArrComboByRef, 80, stcText("729"), stcCatExp, False)


        'Id-82
        'AufCIM-Favorit-Anzahl
        addlv(pArrComboByRef, 81, stcText("5120"), stcCatExp, False)

        'Id-83
        'AufCIM-Favorit-Referenznummer
        addlv(pArrComboByRef, 82, stcText("5121"), stcCatExp, False)

        'TypId bis Id-704:
        '    Rechnungsdetailangaben
        'Id-101   Leistungsmonat(Ab-Bis)(ERECHNUNG) hier entspricht der Inhalt jenem für Id-201
        addlv(pArrComboByRef, 101, stcText("680"), stcCatExpField, False)

        'Id-102   Leistungsmonat generiert aus ID-201 für Backward-Kompatibilität: Entspricht Nur ID-201 so wie Id-102 bis 2009
        addlv(pArrComboByRef, 102, stcText("695"), stcCatExpField, False)

        'Id-103   Fakturadatum resp. Stichtag
        'R)97.faktdatum
        addlv(pArrComboByRef, 103, stcText("682"), stcCatExpField, False)

        'Id-104   Fakturanummer (Interne Nummer)
        'R)97.fakt_nember
        addlv(pArrComboByRef, 104, stcText("683"), stcCatExpField, False)

        'Id-105   Externe Referenz
        'R)97.refdetail1
        addlv(pArrComboByRef, 105, stcText("684"), stcCatExpField, False)

        'Id-106  Branchenabhängige Referenz
        'R)97.refdetaildbzusatz
        addlv(pArrComboByRef, 905, stcText("3801"), stcCatExpField, False)

        'Id-107   Metrage qm
        'Id_735, Id_1026
        'Id_721  WS)06.LINKS Genbro 'Bro
        addlv(pArrComboByRef, 108, New StringsColumn() {stcText("735"), stcText("721")}, GrUni_Warenkatalog, False)

        'Id-107a   Metrage qm
        'Id_735, Id_1026
        'R)06.ANZB Genbro 'Bro
        addlv(pArrComboByRef, 109, stcText("735"), GrUni_Warenkatalog, False)

        'Id-108   Anz.Zimmer
        'Id_681, Id_1024  
        'Id_721  WS)06.LINKS Genbro 'Bro
        addlv(pArrComboByRef, 110, New StringsColumn() {stcText("681"), stcText("721")}, stcCatExpField, False)

        'Id-108a  Anz.Zimmer
        'Id_681,Id_1024
        'R)06.RENR Genbro 'Bro
        addlv(pArrComboByRef, 111, stcText("681"), stcCatExpField, False)

        'Id-113    Freitext
        'R)06.RETEXT 'Bro
        addlv(pArrComboByRef, 113, stcText("723"), stcCatExpField, False)

        'Id-111      Befund
        'R)06.RETEXT 'Bro
        addlv(pArrComboByRef, 107, stcText("575"), stcCatExpField, False)

        'Id-112    Freitext
        'R)06.RETEXT 'Bro
        addlv(pArrComboByRef, 112, New StringsColumn() {stcText("723"), stcText("720")}, stcCatExpField, False)

        'Id-114   Positionsnummer
        'R)06.VERTRG
        addlv(pArrComboByRef, 106, stcText("685"), stcCatExpField, False)

        'Id-115   'nacht
        addlv(pArrComboByRef, 114, stcText("734"), stcCatExpField, False)

        ' Id 126 is registered here, between 114 and 115 and out of numeric order. Nothing in this
        ' method sorts the calls, so any ordering of ids is left to addlv and to whatever reads
        ' the array afterwards.
        addlv(pArrComboByRef, 126, stcText("1821"), stcCatExpField, False)

        'Id-116   'Nicht einsehen 
        addlv(pArrComboByRef, 115, stcText("1556"), stcCatExpField, True)

        'Id-117   'Mitteilung
        addlv(pArrComboByRef, 116, stcText("1557"), stcCatExpField, True)

        'Id-118   'bei jeder Zahlung erscheinen
        addlv(pArrComboByRef, 117, stcText("1562"), stcCatExpField, True)

        'Id-119   'Menge_gel.Menge+380
        'TBMENGE
        addlv(pArrComboByRef, 118, New StringsColumn() {stcText("1550"), stcText("73")}, stcCatExpField, False)

        'Id-120   'Menge_gel.Anzahl+380
        'TBANZAHL
        addlv(pArrComboByRef, 119, New StringsColumn() {stcText("1550"), stcText("1070")}, stcCatExpField, False)

        'Id-121   'Menge_gel.BezugswaehrungBetrag+380
        'TBFREMDB *Anbaltest (List.BezugswaehrungBetrag -> Anbaltest (List.Menge_gel.BezugswaehrungBetrag 
        addlv(pArrComboByRef, 120, New StringsColumn() {stcText("1550"), stcText("1071")}, stcCatExpField, False)

        'Id-122   'Menge_gew.Menge
        'TBMENGE
        addlv(pArrComboByRef, 121, New StringsColumn() {stcText("1546"), stcText("73")}, stcCatExpField, False)

        'Id-123   'Menge_gew.Anzahl
        'TBANZAHL
        addlv(pArrComboByRef, 122, New StringsColumn() {stcText("1546"), stcText("1070")}, stcCatExpField, False)

        'Id-124   'Menge_gew.BezugswaehrungBetrag
        'TBFREMDB 
        addlv(pArrComboByRef, 123, New StringsColumn() {stcText("1546"), stcText("1071")}, stcCatExpField, False)

        'Id-125   'Handelsklasse
        'R)06.HARTINST     !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 124, stcText("726"), stcCatExpField, False)

        'Id-126     'Id's gem. MIG Protokoll Detailwerte Mitglied/Makler
        'WaehrungG,LeistungsbetragG,HaftungOrtG,HaftungBasisG,RisikoZuschlagG,RisikoBetragG,ServicePauschaleG,ServiceAnteilG,VersandspesenG	
        'R)98.DI_GES_ZAHLBETRAG****, R)98.DI_GES_ZAHLBETRAG, R)99********
        addlv(pArrComboByRef, 125, stcText("757"), stcCatExpField, False)

        'Id-127
        'R)98.DI_GES_VALOEREN, R)99VALOEREN
        addlv(pArrComboByRef, 127, stcText("758"), stcCatExpField, False)

        'Id-128
        'R)98.DI_GES_NETTSAT,R)99NETTSAT
        addlv(pArrComboByRef, 128, stcText("759"), stcCatExpField, False)

        'Id-129
        'R)98.DI_GES_BRUTTOSATZ, R)99BRUTTOSATZ
        addlv(pArrComboByRef, 129, stcText("760"), stcCatExpField, False)

        'Id-130   '2.Zeile
        'Id-328, Id-329
        'R)121-ZZ.KPBEZ1 'Liegenschaft  !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 130, stcText("328"), stcCatExpField, False)

        'Id-131   '2.Zeile
        'Id-339, -341, ´Id-1529
        'Id-997(DATEND)
        'R)big04.UMSTEUER!!!PerMonatSchlüssel=N1 
        addlv(pArrComboByRef, 131, stcText("339"), stcCatExpField, True)

        'Id-132   'Steuerfrei
        'R)big04.SFCODEbez   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 132, stcText("1072"), stcCatExpField, False)

        'Id-133   'MZDFaktor
        addlv(pArrComboByRef, 133, stcText("2473"), stcCatExp, False)


        'Id-134   'Steuerbrutto (Inklusive Steuern)
        addlv(pArrComboByRef, 134, stcText("2806"), stcCatExpField, True)

        'Id-135   'Steuernettobetrag
        addlv(pArrComboByRef, 135, stcText("2807"), stcCatExpField, True)

        'Id-136   'Partner ID
        addlv(pArrComboByRef, 136, stcText("2877"), stcCatExp, False)

        'Id-896 'Kommanditisten
        addlv(pArrComboByRef, 137, stcText("1528"), stcCatExpField, False)
        'Neue Id's nur für Kontrollen
        addlv(pArrComboByRef, 766, stcText("1530"), stcCatExpField, False)
        ' Passing an array of columns gives addlv several caption columns for one id. Ids 766 and
        ' 767 share the first key 1530 and differ only in the second key, the same pairing scheme
        ' that the 1070, 1071 and 2768 rows use throughout.
        addlv(pArrComboByRef, 767, New StringsColumn() {stcText("1530"), stcText("1071")}, stcCatExpField, False)

        ''Neue Id's auf Kontrollen
        'Id-473
        addlv(pArrComboByRef, 473, stcText("2492"), stcCatExpField, True)
        'Id-474
        addlv(pArrComboByRef, 474, stcText("2494"), stcCatExpField, True)

        ' Ids 475 and 476 both rest on key 3536, and 475 adds 721 as a second column. Both pass
        ' True, whereas most header and detail entries pass False.
        addlv(pArrComboByRef, 475, New StringsColumn() {stcText("3536"), stcText("721")}, stcCatExpField, True)
        addlv(pArrComboByRef, 476, stcText("3536"), stcCatExpField, True)

        'Id-138 Bemerkung zur Metrage
        'R)06.ANMSCHB einfach
        addlv(pArrComboByRef, 138, stcText("695"), GrUni_Warenkatalog, False)

        'Id-139   'Zimmer
        'R)06.ANMZIMMER
        addlv(pArrComboByRef, 139, stcText("681"), GrUni_Warenkatalog, False)

        'Id-140   'Bemerkung zu Zimmer
        'R)06.ANMSCHZ
        addlv(pArrComboByRef, 140, stcText("683"), GrUni_Warenkatalog, False)

        'Id-141   'Bemerkung Inserat
        'R)06.ANMSCHW
        addlv(pArrComboByRef, 141, stcText("684"), GrUni_Warenkatalog, False)

        'Id-142   'Warenhandelsklasse
        'R)06.WAREHARTINST     !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 142, stcText("726"), GrUni_Warenkatalog, False)

        'Id-143   'Reservationsgebühr
        'R)06.DI_GES_RESBETRAG**
        addlv(pArrComboByRef, 143, stcText("693"), GrUni_Warenkatalog, False)

        'Id-144 SaisonBuchungTage Id-165 Id-1047
        'R)06.DI_GES_RESBETRAG**
        addlv(pArrComboByRef, 144, stcText("165"), GrUni_Warenkatalog, False)

        ' Ids 145 to 160 form a grid. The first key is 1773 or 1774, the second is 823 or 824, and
        ' the third is a literal column made from one letter. The id is 145 + 4 × letter position
        ' (A=0 to D=3) + 2 when the first key is 1774 + 1 when the second is 824. For C with 1774
        ' and 823 that gives 145 + 8 + 2 + 0 = 155, which is exactly the entry registered for that
        ' triple.
        addlv(pArrComboByRef, 145, New StringsColumn() {stcText("1773"), stcText("823"), New StringsColumn("A")}, GrUni_Warenkatalog, False)
        ' Within each letter row the order is 1773/823, 1773/824, 1774/823, 1774/824, so an
        ' entry's position in the row tells its two keys.
        addlv(pArrComboByRef, 146, New StringsColumn() {stcText("1773"), stcText("824"), New StringsColumn("A")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 147, New StringsColumn() {stcText("1774"), stcText("823"), New StringsColumn("A")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 148, New StringsColumn() {stcText("1774"), stcText("824"), New StringsColumn("A")}, GrUni_Warenkatalog, False)

        ' The B row, ids 149 to 152, repeats the A row's key order with the letter column changed
        ' to B.
        addlv(pArrComboByRef, 149, New StringsColumn() {stcText("1773"), stcText("823"), New StringsColumn("B")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 150, New StringsColumn() {stcText("1773"), stcText("824"), New StringsColumn("B")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 151, New StringsColumn() {stcText("1774"), stcText("823"), New StringsColumn("B")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 152, New StringsColumn() {stcText("1774"), stcText("824"), New StringsColumn("B")}, GrUni_Warenkatalog, False)

        ' The C row covers ids 153 to 156; for example, 154 is 145 + 8 + 0 + 1, which is 1773 with
        ' 824.
        addlv(pArrComboByRef, 153, New StringsColumn() {stcText("1773"), stcText("823"), New StringsColumn("C")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 154, New StringsColumn() {stcText("1773"), stcText("824"), New StringsColumn("C")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 155, New StringsColumn() {stcText("1774"), stcText("823"), New StringsColumn("C")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 156, New StringsColumn() {stcText("1774"), stcText("824"), New StringsColumn("C")}, GrUni_Warenkatalog, False)

        ' The D row ends the grid at 160. A fifth letter would continue at 161, which is already
        ' taken by the AUFTDAT entry below, so the grid cannot grow without renumbering.
        addlv(pArrComboByRef, 157, New StringsColumn() {stcText("1773"), stcText("823"), New StringsColumn("D")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 158, New StringsColumn() {stcText("1773"), stcText("824"), New StringsColumn("D")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 159, New StringsColumn() {stcText("1774"), stcText("823"), New StringsColumn("D")}, GrUni_Warenkatalog, False)
        addlv(pArrComboByRef, 160, New StringsColumn() {stcText("1774"), stcText("824"), New StringsColumn("D")}, GrUni_Warenkatalog, False)

        'Id-161 ID_344
        ' R)06.AUFTDAT (="AuftragsDatum")
        ' WenForGroupSaison 
        ' ANSONSTEN (nicht vorhanden)
        addlv(pArrComboByRef, 161, stcText("344"), GrUni_Warenkatalog, False)

        'Id-162 BruttoGesamtbetrag: Bruttobetrag total (ID-163 +ID-520). Die komponenten werden P &D ausgewiesen)
        'R)06.DI_GES_TOTALBRUTTO******
        addlv(pArrComboByRef, 162, stcText("686"), GrUni_Warenkatalog, False)

        'Id-163   'Z1BruttoWaehrung
        'R)06.DI_GES_BRUTTOBETRAG****
        addlv(pArrComboByRef, 163, stcText("687"), GrUni_Warenkatalog, False)

        'Id-164   'Anzahl Saisonbuchungstage
        'R)06.DI_GES_FREMDBTG
        addlv(pArrComboByRef, 164, stcText("688"), GrUni_Warenkatalog, False)

        'Id-165   'Bezugswaehrung Betrag
        'R)06.DI_GES_FREMDBETRAG***
        addlv(pArrComboByRef, 165, stcText("689"), GrUni_Warenkatalog, False)

        'Id-166   'Bezugswaehrung VersichertesObjekt
        'R)06.DI_GES_REFREMDBRUTTO
        addlv(pArrComboByRef, 166, stcText("690"), GrUni_Warenkatalog, False)

        'Id-167   'Bezugswaehrung MehrwertSteuer
        'R)06.DI_GES_REFREMDMWST
        addlv(pArrComboByRef, 167, stcText("691"), GrUni_Warenkatalog, False)

        'Id-168   'Bezugswaehrung TotalRechnung
        'R)06.DI_GES_REFREMDBRTOTAL
        addlv(pArrComboByRef, 168, stcText("692"), GrUni_Warenkatalog, False)

        'Id-169   'GutHaben Id-158 bis Id-161 Geändert in neu 1817, 1818
        'R)06.DI_GES_VERGPROVISION***
        addlv(pArrComboByRef, 169, stcText("1817"), GrUni_Warenkatalog, False)

        'Id-170   'BezugswaehrungGutHaben
        'R)06.DI_GES_REFREMDVGP
        addlv(pArrComboByRef, 170, stcText("1818"), GrUni_Warenkatalog, False)

        'Id-171   'ZahlBerechnung 1819
        'R)06.DI_GES_ZAHLBETRAG***
        addlv(pArrComboByRef, 171, stcText("1819"), GrUni_Warenkatalog, False)

        'Id-172   'BezugswaehrungZahlungsbetrag 1820
        'R)06.DI_GES_REFREMDBTR
        addlv(pArrComboByRef, 172, stcText("1820"), GrUni_Warenkatalog, False)

        'Id-173      'Bezugswaehrung Netto Total
        'R)06.DI_GES_NETTOTOTAL
        addlv(pArrComboByRef, 173, stcText("759"), GrUni_Warenkatalog, False)

        'Id-174      'Bezugswaehrung Brutto Total
        'R)06.DI_GES_BRUTTOTOTAL
        addlv(pArrComboByRef, 174, stcText("760"), GrUni_Warenkatalog, False)

        'Id-175     'Entfaellt
        'R)06.DI_GES_NETTOMONAT
        addlv(pArrComboByRef, 175, stcText("2682"), GrUni_Warenkatalog, False)

        'Id-176      'Entfaellt Bezugswaehrung
        'R)06.DI_GES_REFREMDNETTOMO
        addlv(pArrComboByRef, 176, stcText("2683"), GrUni_Warenkatalog, False)

        'Id-177      'Risikoaufschlag
        'R)1171.Risikoaufschlag
        addlv(pArrComboByRef, 177, stcText("2684"), GrUni_Warenkatalog, False)

        'Id-178     'Kommanditisten
        addlv(pArrComboByRef, 178, stcText("1528"), GrUni_Warenkatalog, False)

        '2002_12_19     'Id-179   'Einsatzdauer vom angeodnet... bis ...
        'WsStartTag = TYP71
        addlv(pArrComboByRef, 179, New StringsColumn() {stcText("1073"), stcText("721")}, GrUni_Warenkatalog, False)

        '2002_12_19     'Id-180   'Einsatzdauer vom angeodnet... bis ...
        'WsStartTag = TYP71
        addlv(pArrComboByRef, 180, stcText("1073"), GrUni_Warenkatalog, False)

        'Id-181
        'R)1171.RENTE   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 181, stcText("1527"), GrUni_Warenkatalog, False)

        'Id-182
        'R)1171.RENTE   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 182, New StringsColumn() {stcText("1527"), stcText("1071")}, GrUni_Warenkatalog, False)

        'Id-183
        'R)1171.RENTENBETRAG (Nicht monatlich)
        addlv(pArrComboByRef, 183, stcText("1525"), GrUni_Warenkatalog, False)

        'Id-184
        'R)1171.RENTENBETRAG (Nicht monatlich)
        addlv(pArrComboByRef, 184, New StringsColumn() {stcText("1525"), stcText("1071")}, GrUni_Warenkatalog, False)

        'Id-185
        'R)1171.ZAHLBETRAG
        addlv(pArrComboByRef, 185, stcText("2536"), GrUni_Warenkatalog, False)

        'Id-186
        'R)1171.ZAHLBETRAG
        addlv(pArrComboByRef, 186, New StringsColumn() {stcText("2536"), stcText("1071")}, GrUni_Warenkatalog, False)

        'Id-187
        'R)1171.RENTENZINSE
        addlv(pArrComboByRef, 187, stcText("2540"), GrUni_Warenkatalog, False)

        'Id-188
        'R)1171.RENTENZINSE
        addlv(pArrComboByRef, 188, New StringsColumn() {stcText("2540"), stcText("1071")}, GrUni_Warenkatalog, False)

        'Id-189
        'R)1171.Rentenmonat 'Nummer Monat
        addlv(pArrComboByRef, 189, stcText("1977"), GrUni_Warenkatalog, False)

        'Id-190
        'R)1171.HARTINST   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 190, stcText("91"), GrUni_Warenkatalog, False)

        'Id-191
        'R)1171.HARTINST   !!!PerMonatSchlüssel=N1
        addlv(pArrComboByRef, 191, New StringsColumn() {stcText("91"), stcText("1071")}, GrUni_Warenkatalog, False)

        'Id-192  'Leistungsbrutto (Inklusive Steuern)
        addlv(pArrComboByRef, 192, stcText("2806"), GrUni_Warenkatalog, True)

        'Id-193   'Steuernettobetrag
        addlv(pArrComboByRef, 193, stcText("2807"), GrUni_Warenkatalog, True)

        'Id-330 V
        addlv(pArrComboByRef, 330, stcText("4784"), stcCatExp, False)

        'Id-331 KV
        addlv(pArrComboByRef, 331, stcText("4785"), stcCatExp, False)

        'Id-332 UV
        addlv(pArrComboByRef, 332, stcText("4786"), stcCatExp, False)

        'Id-333 LV
        addlv(pArrComboByRef, 333, stcText("4787"), stcCatExp, False)

        'Id-334 ANaHV
        addlv(pArrComboByRef, 334, stcText("4789"), stcCatExp, False)

        'Id-335 ANbHV
        addlv(pArrComboByRef, 335, stcText("4790"), stcCatExp, False)

        'Id-336 ANaKV
        addlv(pArrComboByRef, 336, stcText("4793"), stcCatExp, False)

        'Id-337 ANbKV
        addlv(pArrComboByRef, 337, stcText("4794"), stcCatExp, False)

        'Id-338 Leistungsbetrag
        addlv(pArrComboByRef, 338, stcText("4791"), stcCatExp, False)

        'Id-339 Leistungsbetrag (Währung)
        addlv(pArrComboByRef, 339, New StringsColumn() {stcText("4791"), stcText("1071")}, stcCatExp, False)

        'Id-340 Leistungsbetrag (Fremdwährung)
        addlv(pArrComboByRef, 340, New StringsColumn() {stcText("4791"), stcText("2768")}, stcCatExp, False)

        'Id-341 Zahlbetrag (Währung)
        addlv(pArrComboByRef, 341, stcText("4792"), stcCatExp, False)

        'Id-342 Zahlbetrag (Währung)
        addlv(pArrComboByRef, 342, New StringsColumn() {stcText("4792"), stcText("1071")}, stcCatExp, False)

        'Id-343 Zahlbetrag (Fremdwährung)
        addlv(pArrComboByRef, 343, New StringsColumn() {stcText("4792"), stcText("2768")}, stcCatExp, False)

        '<<<<<<< Wenn kein Detailtyp vorhanden, werden die MainColumns nicht exportiert!
        'Id-405 BetreibungsArt
        addlv(pArrComboByRef, 405, stcText("1839"), stcCatExp, False)

        'Id-406 BetreibungsBemerkung
        addlv(pArrComboByRef, 406, stcText("1978"), stcCatExp, False)

        'Id-407 Rentenmonat = BetreibungsMonat
        addlv(pArrComboByRef, 407, stcText("1977"), stcCatExp, False)

        'Id-408 BetreibungsnummerVerwaltungsstelle = -Liegenschaft
        addlv(pArrComboByRef, 408, stcText("1979"), stcCatExp, False)

        'Id-477 BezugswaehrungLeistungsbetrag V
        addlv(pArrComboByRef, 477, stcText("4751"), stcCatExp, False)

        'Id-478 BezugswaehrungLeistungsbetrag K
        addlv(pArrComboByRef, 478, stcText("4752"), stcCatExp, False)

        'Id-479 BezugswaehrungLeistungsbetrag U
        addlv(pArrComboByRef, 479, stcText("4753"), stcCatExp, False)

        'Id-480 BezugswaehrungLeistungsbetrag L
        addlv(pArrComboByRef, 480, stcText("4754"), stcCatExp, False)

        'Id-409 Metrage (m2)
        addlv(pArrComboByRef, 409, stcText("686"), stcCatExpField, False)

        'Id-410 Anzahl Zimmer
        addlv(pArrComboByRef, 410, stcText("687"), stcCatExpField, False)

        'Id-411 Bemerkung Metrage
        addlv(pArrComboByRef, 411, stcText("688"), stcCatExpField, False)

        'Id-412 Bemerkung Zimmer
        addlv(pArrComboByRef, 412, stcText("689"), stcCatExpField, False)

        'Id-413 Bemerkung Inserat
        addlv(pArrComboByRef, 413, stcText("690"), stcCatExpField, False)

        'Id-414 Warenhandelsklasse
        addlv(pArrComboByRef, 414, stcText("691"), stcCatExpField, False)

        'Id-415 Reservationsgebuehr
        addlv(pArrComboByRef, 415, stcText("692"), stcCatExpField, False)

        'Id-416 Saisonbuchung 1
        addlv(pArrComboByRef, 416, stcText("1817"), stcCatExpField, False)

        'Id-417 Saisonbuchung 2
        addlv(pArrComboByRef, 417, stcText("1818"), stcCatExpField, False)

        'Id-418 Saisonbuchung 3
        addlv(pArrComboByRef, 418, stcText("1819"), stcCatExpField, False)

        'Id-419 Saisonbuchung 4
        addlv(pArrComboByRef, 419, stcText("1820"), stcCatExpField, False)

        'Id-470 Nettomonatsmiete
        addlv(pArrComboByRef, 470, stcText("2682"), stcCatExpField, False)

        'Id-471 Nettomonatsmiete Fremdwährung
        addlv(pArrComboByRef, 471, stcText("2683"), stcCatExpField, False)

        'Id-472 RisikoAufschlag
        addlv(pArrComboByRef, 472, stcText("2684"), stcCatExpField, False)

        '    S Los 1070 Anzahl
        'Id-906 Töff Anzahl Supertax V
        addlv(pArrComboByRef, 906, New StringsColumn() {stcText("4547"), stcText("1070")}, stcCatExpField, False)

        'Id-907 Töff Anzahl Supertax K
        addlv(pArrComboByRef, 907, New StringsColumn() {stcText("4547"), stcText("1071")}, stcCatExpField, False)

        'Id-908 Töff Anzahl Supertax Bezugswaehrung V
        addlv(pArrComboByRef, 908, New StringsColumn() {stcText("4547"), stcText("2768")}, stcCatExpField, False)

        'Id-909 Töff Anzahl HubraumSteuer V
        addlv(pArrComboByRef, 909, New StringsColumn() {stcText("4548"), stcText("1070")}, stcCatExpField, False)

        'Id-910 Töff Anzahl HubraumSteuer K
        addlv(pArrComboByRef, 910, New StringsColumn() {stcText("4548"), stcText("1071")}, stcCatExpField, False)

        'Id-911 Töff Anzahl HubraumSteuer Bezugswaehrung V
        addlv(pArrComboByRef, 911, New StringsColumn() {stcText("4548"), stcText("2768")}, stcCatExpField, False)

        'Id-912 Töff Anzahl GewichtsSteuer V
        addlv(pArrComboByRef, 912, New StringsColumn() {stcText("4549"), stcText("1070")}, stcCatExpField, False)

        'Id-913 Töff Anzahl GewichtsSteuer K
        addlv(pArrComboByRef, 913, New StringsColumn() {stcText("4549"), stcText("1071")}, stcCatExpField, False)

        'Id-914 Töff Anzahl GewichtsSteuer Bezugswaehrung V
        addlv(pArrComboByRef, 914, New StringsColumn() {stcText("4549"), stcText("2768")}, stcCatExpField, False)

        'Id-350 AufgabeArt2  die Kopfdaten-Suche .AnzeigeNur wird an und Bedingung geknüpft.  
        addlv(pArrComboByRef, 350, stcText("4658"), GrUni_Aufgabe, False)

        'Id-351 AufgaBeBemerkung
        addlv(pArrComboByRef, 351, stcText("4659"), GrUni_Aufgabe, False)

        'Id-352   'AufgabeMonat01
        addlv(pArrComboByRef, 352, stcText("62"), GrUni_Aufgabe, False)

        'Id-353   'AufgabeText05
        addlv(pArrComboByRef, 353, stcText("4825"), GrUni_Aufgabe, False)

        'Id-354   'AufgabeJahr
        addlv(pArrComboByRef, 354, stcText("60"), GrUni_Aufgabe, False)

        'Id-355  'AufgabeText
        addlv(pArrComboByRef, 355, stcText("4824"), GrUni_Aufgabe, False)

        ' In FadocApp muss folgendes exportiert werden
        If pNodeTag <> "RECHFADOC" Then 'in der RecherchenGen wird die gesamt Gruppe gesucht..
            ' Everything from here to the end of the AlHAB loop runs only for tags other than
            ' RECHFADOC. This run uses GrUni_HabKopfDaten for ids in the 203 to 238 range plus
            ' 279, 280 and 287 to 289. Several keys (90, 62, 60, 61, 63) are the same ones the
            ' header ids 4 to 9 use, so the same caption text appears under a second group.
            addlv(pArrComboByRef, 203, stcText("90"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 205, stcText("62"), GrUni_HabKopfDaten, False)
            ' Ids 206 and 207 take keys 436 and 438, while 437 and 439 come much later at 232 and
            ' 233. Ids do not follow key order here.
            addlv(pArrComboByRef, 206, stcText("436"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 207, stcText("438"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 209, stcText("442"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 210, stcText("432"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 211, stcText("433"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 212, stcText("434"), GrUni_HabKopfDaten, False)
            ' Id 235 is called between 212 and 213, and 236 between 214 and 215. The ids in this
            ' run are not in ascending call order, but none of them repeats within the run.
            addlv(pArrComboByRef, 235, stcText("331"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 213, stcText("446"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 214, stcText("519"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 236, stcText("447"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 215, stcText("450"), GrUni_HabKopfDaten, False)
            ' Ids 288 and 289 carry keys 451 and 455 and are called in the middle of the 215 to
            ' 217 sequence.
            addlv(pArrComboByRef, 288, stcText("451"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 216, stcText("454"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 289, stcText("455"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 217, stcText("458"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 237, stcText("459"), GrUni_HabKopfDaten, False)
            ' Ids 218 and 219 take keys 462 and 466; key 463 has no HabKopfDaten entry and first
            ' appears at 714 under stcTypSub.
            addlv(pArrComboByRef, 218, stcText("462"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 219, stcText("466"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 238, stcText("467"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 220, stcText("470"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 221, stcText("521"), GrUni_HabKopfDaten, False)
            ' Ids 287, 279 and 280 carry keys 471, 477 and 2261. The same keys are registered
            ' again as 719, 721 and 727 under stcTypSub with the flag True.
            addlv(pArrComboByRef, 287, stcText("471"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 222, stcText("474"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 279, stcText("477"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 223, stcText("478"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 280, stcText("2261"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 226, stcText("590"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 227, stcText("430"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 228, stcText("435"), GrUni_HabKopfDaten, False)
            ' Ids 229 to 231 take keys 60, 61 and 63, while 62 went to 205 at the start of the
            ' run.
            addlv(pArrComboByRef, 229, stcText("60"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 230, stcText("61"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 231, stcText("63"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 232, stcText("437"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 233, stcText("439"), GrUni_HabKopfDaten, False)
            addlv(pArrComboByRef, 234, stcText("2255"), GrUni_HabKopfDaten, False)

            'Los 1070 Anzahl
            'Id-420   Total_Anzahl_MinTotal_Menge
            'SB)123nat1.TBMENGE     
            addlv(pArrComboByRef, 420, New StringsColumn() {stcText("522"), stcText("1070")}, GrUni_HabKopfFrei, False)

            'Los 1071 Betrag
            'Id-421   Total_Betrag_MinTotal_Menge
            'SB)123nat1.TBBETRAG  
            addlv(pArrComboByRef, 421, New StringsColumn() {stcText("522"), stcText("1071")}, GrUni_HabKopfFrei, False)

            'Id-422   Total_Anzahl_MinMin_Menge
            'SB)123nat1.TBMENGE     
            addlv(pArrComboByRef, 422, New StringsColumn() {stcText("523"), stcText("1070")}, GrUni_HabKopfFrei, False)

            'Id-423   Total_Betrag_MinMin_Menge
            'SB)123nat1.TBBETRAG  
            addlv(pArrComboByRef, 423, New StringsColumn() {stcText("523"), stcText("1071")}, GrUni_HabKopfFrei, False)

            'Id-424   Total_Anzahl_AddTotal_Menge
            'SB)123nat1.TBMENGE     
            addlv(pArrComboByRef, 424, New StringsColumn() {stcText("524"), stcText("1070")}, GrUni_HabKopfFrei, False)

            'Id-425   Total_Betrag_AddTotal_Menge
            'SB)123nat1.TBBETRAG  
            addlv(pArrComboByRef, 425, New StringsColumn() {stcText("524"), stcText("1071")}, GrUni_HabKopfFrei, False)

            'Id-426   Total_Anzahl_AddMin_Menge
            'SB)123nat1.TBMENGE     
            addlv(pArrComboByRef, 426, New StringsColumn() {stcText("525"), stcText("1070")}, GrUni_HabKopfFrei, False)

            'Id-427   Total_Betrag_AddMin_Menge
            'SB)123nat1.TBBETRAG  
            addlv(pArrComboByRef, 427, New StringsColumn() {stcText("525"), stcText("1071")}, GrUni_HabKopfFrei, False)

            'Id-428   Total_Anzahl_AddAddTotal_Menge
            'SB)123nat1.TBMENGE     
            addlv(pArrComboByRef, 428, New StringsColumn() {stcText("526"), stcText("1070")}, GrUni_HabKopfFrei, False)

            'Id-429   Total_Betrag_AddAddTotal_Menge
            'SB)123nat1.TBBETRAG  
            addlv(pArrComboByRef, 429, New StringsColumn() {stcText("526"), stcText("1071")}, GrUni_HabKopfFrei, False)

            'Id-430   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_MinTotal_Menge
            addlv(pArrComboByRef, 430, stcText("527"), GrUni_HabKopfFrei, False)

            'Id-431   SB)123nat1.TBNOSTG_TOTAL von_Betrag_MinTotal_Menge
            addlv(pArrComboByRef, 431, stcText("528"), GrUni_HabKopfFrei, False)

            'Id-432   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_MinMin_Menge
            addlv(pArrComboByRef, 432, stcText("529"), GrUni_HabKopfFrei, False)

            'Id-433   SB)123nat1.TBNOSTG_TOTAL von_Betrag_MinMin_Menge
            addlv(pArrComboByRef, 433, stcText("530"), GrUni_HabKopfFrei, False)

            'Id-434   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_AddTotal_Menge
            addlv(pArrComboByRef, 434, stcText("531"), GrUni_HabKopfFrei, False)

            'Id-435   SB)123nat1.TBNOSTG_TOTAL von_Betrag_AddTotal_Menge
            addlv(pArrComboByRef, 435, stcText("532"), GrUni_HabKopfFrei, False)

            'Id-436   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_AddMin_Menge
            addlv(pArrComboByRef, 436, stcText("533"), GrUni_HabKopfFrei, False)

            'Id-437   SB)123nat1.TBNOSTG_TOTAL von_Betrag_AddMin_Menge
            addlv(pArrComboByRef, 437, stcText("534"), GrUni_HabKopfFrei, False)

            'Id-438   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_AddAddTotal_Menge
            addlv(pArrComboByRef, 438, stcText("535"), GrUni_HabKopfFrei, False)

            'Id-439   SB)123nat1.TBNOSTG_TOTAL von_Betrag_AddAddTotal_Menge
            addlv(pArrComboByRef, 439, stcText("536"), GrUni_HabKopfFrei, False)

            'Id-440   SB)123nat1.TBNOSTG_MIN von_Anzahl_MinTotal_Menge
            addlv(pArrComboByRef, 440, stcText("537"), GrUni_HabKopfFrei, False)

            'Id-441   SB)123nat1.TBNOSTG_MIN von_Betrag_MinTotal_Menge
            addlv(pArrComboByRef, 441, stcText("538"), GrUni_HabKopfFrei, False)

            'Id-442   SB)123nat1.TBNOSTG_MIN von_Anzahl_MinMin_Menge
            addlv(pArrComboByRef, 442, stcText("539"), GrUni_HabKopfFrei, False)

            'Id-443   SB)123nat1.TBNOSTG_MIN von_Betrag_MinMin_Menge
            addlv(pArrComboByRef, 443, stcText("540"), GrUni_HabKopfFrei, False)

            'Id-444   SB)123nat1.TBNOSTG_MIN von_Anzahl_AddTotal_Menge
            addlv(pArrComboByRef, 444, stcText("541"), GrUni_HabKopfFrei, False)

            ' The GrUni_HabDaten entries run from 240 to 293 and then 915 to 919. Ids 279, 280 and
            ' 287 to 289 inside that range belong to HabKopfDaten, which is why this run skips
            ' them.
            addlv(pArrComboByRef, 240, stcText("568"), GrUni_HabDaten, False)
            ' Ids 245 to 248 take keys 60 to 63 in ascending order. HabKopfDaten put 62 first at
            ' 205 and 60, 61, 63 at 229 to 231.
            addlv(pArrComboByRef, 245, stcText("60"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 246, stcText("61"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 247, stcText("62"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 248, stcText("63"), GrUni_HabDaten, False)
            ' Ids 250 to 263 mostly take neighbouring key pairs (485/486, 505/506, 509/510,
            ' 497/498, 501/502), with 563 alone at 256 and the three keys 489 to 491 at 257 to
            ' 259.
            addlv(pArrComboByRef, 250, stcText("485"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 251, stcText("486"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 252, stcText("505"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 253, stcText("506"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 254, stcText("509"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 255, stcText("510"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 256, stcText("563"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 257, stcText("489"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 258, stcText("490"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 259, stcText("491"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 260, stcText("497"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 261, stcText("498"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 262, stcText("501"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 263, stcText("502"), GrUni_HabDaten, False)
            ' Ids 264 to 277 mix keys 568 to 576 with 513, 514, 517, 518, 668 and 669. Key 575 at
            ' 267 is also the caption of detail id 107 in another group.
            addlv(pArrComboByRef, 264, stcText("571"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 265, stcText("572"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 266, stcText("573"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 267, stcText("575"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 268, stcText("513"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 269, stcText("514"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 270, stcText("574"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 271, stcText("576"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 272, stcText("517"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 273, stcText("518"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 274, stcText("569"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 275, stcText("570"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 276, stcText("668"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 277, stcText("669"), GrUni_HabDaten, False)
            ' Id 278 uses key 2257. The next HabDaten id is 281, because 279 and 280 are already
            ' taken by the HabKopfDaten run.
            addlv(pArrComboByRef, 278, stcText("2257"), GrUni_HabDaten, False)
            ' Ids 281 to 286 are the only HabDaten entries that pass True. The keys 2806 and 2807
            ' used at 281 and 282 are the same pair as ids 134/135 and 192/193, which also pass
            ' True.
            addlv(pArrComboByRef, 281, stcText("2806"), GrUni_HabDaten, True)
            addlv(pArrComboByRef, 282, stcText("2807"), GrUni_HabDaten, True)
            ' Ids 283 and 284 repeat keys 1556 and 1557 of ids 115 and 116, and like them pass
            ' True.
            addlv(pArrComboByRef, 283, stcText("1556"), GrUni_HabDaten, True)
            addlv(pArrComboByRef, 284, stcText("1557"), GrUni_HabDaten, True)
            ' Ids 285 and 286 pair key 1550 with 721 and 1071. Detail ids 118 to 120 pair the same
            ' key with 73, 1070 and 1071 but pass False.
            addlv(pArrComboByRef, 285, New StringsColumn() {stcText("1550"), stcText("721")}, GrUni_HabDaten, True)
            addlv(pArrComboByRef, 286, New StringsColumn() {stcText("1550"), stcText("1071")}, GrUni_HabDaten, True)
            ' Ids 290 to 293 cover keys 340 and 949, each first alone and then paired with 1071.
            addlv(pArrComboByRef, 290, stcText("340"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 291, New StringsColumn() {stcText("340"), stcText("1071")}, GrUni_HabDaten, False)
            addlv(pArrComboByRef, 292, stcText("949"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 293, New StringsColumn() {stcText("949"), stcText("1071")}, GrUni_HabDaten, False)
            ' Ids 915 to 919 are numbered far outside the 2xx range but still belong to
            ' GrUni_HabDaten. They take keys 924, 619, 4553, 4478 and 4479 in that order.
            addlv(pArrComboByRef, 915, stcText("924"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 916, stcText("619"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 917, stcText("4553"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 918, stcText("4478"), GrUni_HabDaten, False)
            addlv(pArrComboByRef, 919, stcText("4479"), GrUni_HabDaten, False)

            'Id-445   SB)123nat1.TBNOSTG_MIN von_Anzahl_AddMin_Menge
            addlv(pArrComboByRef, 445, New StringsColumn() {stcText("543"), stcText("1070")}, GrUni_HabDatenFrei, False)

            'Id-446   SB)123nat1.TBNOSTG_MIN von_Betrag__AddMin_Menge
            addlv(pArrComboByRef, 446, New StringsColumn() {stcText("543"), stcText("1071")}, GrUni_HabDatenFrei, False)

            'Id-447   TBNOSTG_MIN von_Anzahl_AddAddTotal_Menge
            addlv(pArrComboByRef, 447, New StringsColumn() {stcText("544"), stcText("1070")}, GrUni_HabDatenFrei, False)

            'Id-448   TBNOSTG_MIN von_Betrag_AddAddTotal_Menge
            addlv(pArrComboByRef, 448, New StringsColumn() {stcText("544"), stcText("1071")}, GrUni_HabDatenFrei, False)

            'Id-449   TBNOSTG_TOTAL von_Anzahl_MinTotal_Preis
            addlv(pArrComboByRef, 449, New StringsColumn() {stcText("545"), stcText("1070")}, GrUni_HabDatenFrei, False)

            'Id-450   TBNOSTG_TOTAL von_Betrag_MinTotal_Preis
            addlv(pArrComboByRef, 450, New StringsColumn() {stcText("545"), stcText("1071")}, GrUni_HabDatenFrei, False)

            'Id-451   TBNOSTG_TOTAL von_Anzahl_MinMin_Preis
            addlv(pArrComboByRef, 451, New StringsColumn() {stcText("546"), stcText("1070")}, GrUni_HabDatenFrei, False)

            'Id-452   TBNOSTG_TOTAL von_Betrag_MinMin_Preis
            addlv(pArrComboByRef, 452, New StringsColumn() {stcText("546"), stcText("1071")}, GrUni_HabDatenFrei, False)

            'Id-453   TBNOSTG_TOTAL von_Anzahl_AddTotal_Preis
            addlv(pArrComboByRef, 453, New StringsColumn() {stcText("547"), stcText("1070")}, GrUni_HabDatenFrei, False)

            'Id-454   TBNOSTG_TOTAL von_Betrag_AddTotal_Preis
            addlv(pArrComboByRef, 454, New StringsColumn() {stcText("547"), stcText("1071")}, GrUni_HabDatenFrei, False)

            'Id-455   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_AddMin_Preis
            addlv(pArrComboByRef, 455, stcText("548"), GrUni_HabDatenFrei, False)

            'Id-456   SB)123nat1.TBNOSTG_TOTAL von_Betrag_AddMin_Preis
            addlv(pArrComboByRef, 456, stcText("549"), GrUni_HabDatenFrei, False)

            'Id-457   SB)123nat1.TBNOSTG_TOTAL von_Anzahl_AddAddTotal_Preis
            addlv(pArrComboByRef, 457, stcText("550"), GrUni_HabDatenFrei, False)

            'Id-458   SB)123nat1.TBNOSTG_TOTAL von_Betrag_AddAddTotal_Preis
            addlv(pArrComboByRef, 458, stcText("551"), GrUni_HabDatenFrei, False)

            'Id-459   SB)123nat1.TBNOSTG_MIN von_Anzahl_MinTotal_Preis
            addlv(pArrComboByRef, 459, stcText("552"), GrUni_HabDatenFrei, False)

            'Id-460   SB)123nat1.TBNOSTG_MIN von_Betrag_MinTotal_Preis
            addlv(pArrComboByRef, 460, stcText("553"), GrUni_HabDatenFrei, False)

            'Id-461   SB)123nat1.TBNOSTG_MIN von_Anzahl_MinMin_Preis
            addlv(pArrComboByRef, 461, stcText("554"), GrUni_HabDatenFrei, False)

            'Id-462   SB)123nat1.TBNOSTG_MIN von_Betrag_MinMin_Preis
            addlv(pArrComboByRef, 462, stcText("555"), GrUni_HabDatenFrei, False)

            'Id-463   SB)123nat1.TBNOSTG_MIN von_Anzahl_AddTotal_Preis
            addlv(pArrComboByRef, 463, stcText("556"), GrUni_HabDatenFrei, False)

            'Id-464   SB)123nat1.TBNOSTG_MIN von_Betrag_AddTotal_Preis
            addlv(pArrComboByRef, 464, stcText("557"), GrUni_HabDatenFrei, False)

            'Id-465   SB)123nat1.TBNOSTG_MIN von_Anzahl_AddMin_Preis
            addlv(pArrComboByRef, 465, stcText("558"), GrUni_HabDatenFrei, False)

            'Id-466   SB)123nat1.TBNOSTG_MIN von_Betrag_AddMin_Preis
            addlv(pArrComboByRef, 466, stcText("559"), GrUni_HabDatenFrei, False)

            'Id-467   SB)123nat1.TBNOSTG_MIN von_Anzahl_AddAddTotal_Preis
            addlv(pArrComboByRef, 467, stcText("560"), GrUni_HabDatenFrei, False)

            'Id-468   SB)123nat1.TBNOSTG_MIN von_Betrag_AddAddTotal_Preis
            addlv(pArrComboByRef, 468, stcText("561"), GrUni_HabDatenFrei, False)

            'Id-469
            addlv(pArrComboByRef, 469, stcText("562"), GrUni_HabDatenFrei, False)

            'Objektsuche:
            'Id-402   BestandAus
            'R)15.REFDATAUSVON   !!!PerMonatSchlüssel=N1
            addlv(pArrComboByRef, 402, stcText("1085"), stcTypExpField, False)

            'Id-400   ObjektId_SICOJ
            'R)15.REFOBJID
            addlv(pArrComboByRef, 400, stcText("1265"), stcTypExpField, False)

            'Id-401   ObjektNummer
            'R)15.REFOBJNR
            addlv(pArrComboByRef, 401, stcText("1272"), stcTypExpField, False)

            'Id-403   Wohnung
            'R)15.REFOBJWOHNUNG
            addlv(pArrComboByRef, 403, stcText("725"), stcValExp, False)

            'Id-404   Strasse
            'R)15.REFOBJSTR
            addlv(pArrComboByRef, 404, stcText("726"), stcValExp, False)

            'Neu Id-481 bis 485 nur für Merk funktion
            addlv(pArrComboByRef, 481, stcText("2821"), GrUni_HabPolterFrei, False)
            ' This run maps keys to GrUni_HabPolterFrei ids one to one with id = key − 2340. For
            ' example, 2822 − 2340 = 482; the run starts at 2821 → 481.
            addlv(pArrComboByRef, 482, stcText("2822"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 483, stcText("2823"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 484, stcText("2824"), GrUni_HabPolterFrei, False)

            'Id-486 Leistungsbetrag_Waehrung_Mitglied (V)
            'Id-487 Leistungsbetrag_Waehrung_Makler (K)
            'Id-488 Leistungsbetrag_Waehrung_Hausverwaltung (U)
            'Id-489 Leistungsbetrag_Waehrung_Liegenschaft (L)
            'Id-490 Leistungsbetrag_Waehrung_DomizilBank (DOB)
            'Id-491 Leistungsbetrag_Waehrung_Zahlstelle (VER) (Vermittler)
            'Id-492 Leistungsbetrag_Waehrung_SteuerAmt (E)
            'Id-493 Leistungsbetrag_Waehrung_Bauherr (BH)
            addlv(pArrComboByRef, 485, stcText("2825"), GrUni_HabPolterFrei, False)
            ' The ids passed here are 485 to 492 and follow the same rule, so 2826 lands on 486
            ' and 2832 on 492.
            addlv(pArrComboByRef, 486, stcText("2826"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 487, stcText("2827"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 488, stcText("2828"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 489, stcText("2829"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 490, stcText("2830"), GrUni_HabPolterFrei, False)
            addlv(pArrComboByRef, 491, stcText("2831"), GrUni_HabPolterFrei, False)
            ' Id 492 ends the one-to-one run. From 493 on, each of keys 2818 to 2820 is split into
            ' three rows with 1070, 1071 and 2768, up to id 501.
            addlv(pArrComboByRef, 492, stcText("2832"), GrUni_HabPolterFrei, False)

            'Id-494 Leistungsbetrag_V
            addlv(pArrComboByRef, 493, New StringsColumn() {stcText("2818"), stcText("1070")}, GrUni_HabPolterFrei, False)

            'Id-495 Leistungsbetrag_K
            addlv(pArrComboByRef, 494, New StringsColumn() {stcText("2818"), stcText("1071")}, GrUni_HabPolterFrei, False)

            'Id-496 Leistungsbetrag_BW_V
            addlv(pArrComboByRef, 495, New StringsColumn() {stcText("2818"), stcText("2768")}, GrUni_HabPolterFrei, False)

            'Id-497 Bemerkung_V
            addlv(pArrComboByRef, 496, New StringsColumn() {stcText("2819"), stcText("1070")}, GrUni_HabPolterFrei, False)

            'Id-498 Bemerkung_K
            addlv(pArrComboByRef, 497, New StringsColumn() {stcText("2819"), stcText("1071")}, GrUni_HabPolterFrei, False)

            'Id-499 Bemerkung_BW_V
            addlv(pArrComboByRef, 498, New StringsColumn() {stcText("2819"), stcText("2768")}, GrUni_HabPolterFrei, False)

            'Id-500 Versicherungssumme_V
            addlv(pArrComboByRef, 499, New StringsColumn() {stcText("2820"), stcText("1070")}, GrUni_HabPolterFrei, False)

            'Id-501 Versicherungssumme_K
            addlv(pArrComboByRef, 500, New StringsColumn() {stcText("2820"), stcText("1071")}, GrUni_HabPolterFrei, False)

            'Id-502 Versicherungssumme_BW_V
            addlv(pArrComboByRef, 501, New StringsColumn() {stcText("2820"), stcText("2768")}, GrUni_HabPolterFrei, False)

            'Id-505 Aufteilung Bankauftrag
            addlv(pArrComboByRef, 302, stcText("1851"), GrUni_BmKopf, False)

            'Id-506 Datum
            addlv(pArrComboByRef, 303, stcText("90"), GrUni_BmKopf, False)

            'Id-507 F.nach_Käufer_Text
            addlv(pArrComboByRef, 304, stcText("947"), GrUni_BmKopf, False)

            'Id-508 Waehrung
            addlv(pArrComboByRef, 305, stcText("1852"), GrUni_BmKopf, False)

            'Id-509 Kosten
            addlv(pArrComboByRef, 306, stcText("60"), GrUni_BmKopf, False)

            'Id-510 Kaeufer
            addlv(pArrComboByRef, 307, stcText("63"), GrUni_BmKopf, False)

            'Id-511 Verkaeufer
            addlv(pArrComboByRef, 308, stcText("61"), GrUni_BmKopf, False)

            'Id-512 Bank eigene
            addlv(pArrComboByRef, 309, stcText("1855"), GrUni_BmKopf, False)

            'Id-513 Zweigstelle
            addlv(pArrComboByRef, 310, stcText("1856"), GrUni_BmKopf, False)

            'Id-514 Vergütungen
            addlv(pArrComboByRef, 311, stcText("1862"), GrUni_BmKopf, True)

            'Id-515 Kaufpreis
            addlv(pArrComboByRef, 312, stcText("1853"), GrUni_BmKopf, True)

            'Id-516 MehrwertSteuer_nur_BM_verw.
            addlv(pArrComboByRef, 313, stcText("1859"), GrUni_BmKopf, True)

            'Id-517 MehrwertSteuer
            addlv(pArrComboByRef, 314, stcText("1857"), GrUni_BmKopf, True)

            'Id-518 Kommission
            addlv(pArrComboByRef, 315, stcText("602"), GrUni_BmKopf, False)

            'Id-519 Zahlungsprodukt
            addlv(pArrComboByRef, 316, stcText("1854"), GrUni_BmKopf, False)

            'Id-520 Zahlbar_Fuer
            addlv(pArrComboByRef, 317, stcText("431"), GrUni_BmKopf, False)

            'Id-521 Akottokorrent-Konto
            addlv(pArrComboByRef, 318, stcText("1861"), GrUni_BmKopf, False)

            'Id-522 Dok.ID TMP
            addlv(pArrComboByRef, 319, stcText("1860"), GrUni_BmKopf, False)

            'Id-523 HypothekRefNr
            addlv(pArrComboByRef, 320, stcText("1858"), GrUni_BmKopf, False)

            'Id-524 PartnerIDVerkäufer
            addlv(pArrComboByRef, 321, stcText("2033"), GrUni_BmKopf, False)

            'Id-525 PartnerIDKäufer
            addlv(pArrComboByRef, 322, stcText("2034"), GrUni_BmKopf, False)
            'Id-622 partnerId Steuerzahler => Id_3099 
            addlv(pArrComboByRef, 323, stcText("3099"), GrUni_BmKopf, False)
            'Id-623 partnerId Bieten => Id_3098
            addlv(pArrComboByRef, 324, stcText("3098"), GrUni_BmKopf, False)
            'Id-568 Rechnungsstellung  (Bauuebernahme) => Id_3020
            addlv(pArrComboByRef, 325, stcText("3020"), GrUni_BmKopf, False)

            'Id-527 AufSuchBriefAddresse
            addlv(pArrComboByRef, 326, stcText("2244"), GrUni_BmKopf, False)

            ' Ids 512 to 586 mostly use GrUni_Lieferschei. Those from 526 to 548 switch to
            ' GrUni_LieferscheinDetail, apart from 529, and 525, 528, 535, 549, 557 and 558 are
            ' not registered here.
            addlv(pArrComboByRef, 512, stcText("2215"), GrUni_Lieferschei, False)

            'Id-692 Datum
            addlv(pArrComboByRef, 513, stcText("2217"), GrUni_Lieferschei, False)

            'Id-693 Externe Referenz
            addlv(pArrComboByRef, 514, stcText("2218"), GrUni_Lieferschei, False)

            'Id-695 Brutto_Preis                                               
            addlv(pArrComboByRef, 516, stcText("2201"), GrUni_Lieferschei, False)

            'Id-696 Brutto_Preis_Waehrung
            addlv(pArrComboByRef, 517, New StringsColumn() {stcText("2201"), stcText("721")}, GrUni_Lieferschei, False)

            'Id-697 Anzahl_Anzahl
            addlv(pArrComboByRef, 518, stcText("2200"), GrUni_Lieferschei, False)

            'Id-698 Anzahl_Einheit
            addlv(pArrComboByRef, 519, stcText("2199"), GrUni_Lieferschei, False)

            'Id-699
            addlv(pArrComboByRef, 520, New StringsColumn() {stcText("2199"), stcText("721")}, GrUni_Lieferschei, False)

            'Id-700 LieferdatumBis 
            addlv(pArrComboByRef, 521, stcText("2205"), GrUni_Lieferschei, False)

            'Id-701
            addlv(pArrComboByRef, 522, New StringsColumn() {stcText("2205"), stcText("721")}, GrUni_Lieferschei, False)

            'Id-691  Rechnungsempfaenger*
            addlv(pArrComboByRef, 523, stcText("2213"), GrUni_Lieferschei, True)

            'Id-85   'Leistungsempfaenger*
            'R)121.EMAIL3   !!!PerMonatSchlüssel=N1
            'R)121nat2.SBADR3FREI !!!PerMonatSchlüssel=N1 
            addlv(pArrComboByRef, 524, stcText("511"), GrUni_Lieferschei, True)

            'Id-704 'liest aus ID-109( sam LstDet) und trägt ein in LR2
            addlv(pArrComboByRef, 526, stcText("2211"), GrUni_LieferscheinDetail, True)
            ' Id 527 reuses key 487 and, like 526, passes True. Of the detail rows from 530 to
            ' 548, only 539 and 540 also pass True.
            addlv(pArrComboByRef, 527, stcText("487"), GrUni_LieferscheinDetail, True)

            'Id-529   'Adressen
            'Id-85
            'typDirektEmpf:
            'R)121.EMAIL3 + "," +  SB)121nat2.SBADR3FREI
            '2006_12_07: Nur ID-2194
            addlv(pArrComboByRef, 529, stcText("2194"), GrUni_Lieferschei, False)

            'Id-530   'Anzahl             
            'List.TBMENGE
            addlv(pArrComboByRef, 530, stcText("511"), GrUni_LieferscheinDetail, False)

            'Id-531   'Einheit 
            'List.WAREHANDELSKLASSE
            addlv(pArrComboByRef, 531, stcText("2547"), GrUni_LieferscheinDetail, False)

            'Id-532   'Brutto_Preis
            'List.TBBETRAG
            addlv(pArrComboByRef, 532, stcText("2209"), GrUni_LieferscheinDetail, False)

            'Id-533   'Typ.1171.RENTENBETRAG, 1525, 1572 (Existiert nicht mehr)
            addlv(pArrComboByRef, 534, stcText("2454"), GrUni_LieferscheinDetail, False)

            ' Id 536 takes key 2545, the same key used for 590 under GrUni_LieferscheinWaren.
            ' Likewise, 531 and 593 share key 2547, and 524, 530 and 594 share key 511, each time
            ' under a different group.
            addlv(pArrComboByRef, 536, stcText("2545"), GrUni_LieferscheinDetail, False)

            'Id-536   'MehrwertSteuer
            'R)big08nat2OD.STEUERBRUTTO   
            addlv(pArrComboByRef, 537, stcText("2546"), GrUni_LieferscheinDetail, False)

            'Id-537   'Leistungstext
            'R)big08nat2OD.CILEISTUNGTEXT
            addlv(pArrComboByRef, 538, stcText("2210"), GrUni_LieferscheinDetail, False)

            'Id-538   'Text-Summand-1
            addlv(pArrComboByRef, 539, New StringsColumn() {stcText("2093"), stcText("721")}, GrUni_LieferscheinDetail, True)

            'Id-539   'Text-Summand-2
            addlv(pArrComboByRef, 540, stcText("2093"), GrUni_LieferscheinDetail, True)

            'Id-540  'Leistungsempfaenger*
            addlv(pArrComboByRef, 541, stcText("2542"), GrUni_LieferscheinDetail, False)

            'Id-541  'Waehrung
            addlv(pArrComboByRef, 542, stcText("2544"), GrUni_LieferscheinDetail, False)

            'Id-542  'BezugswaehrungBetrag
            addlv(pArrComboByRef, 543, stcText("2543"), GrUni_LieferscheinDetail, False)

            'Id-543  'Typ-2548
            addlv(pArrComboByRef, 544, stcText("2548"), GrUni_LieferscheinDetail, False)

            'TypPositionsnummer
            addlv(pArrComboByRef, 545, stcText("62"), GrUni_LieferscheinDetail, False)

            'TypPositionszaehler WS)06.LAUFNUMMER (alt: Position)
            addlv(pArrComboByRef, 546, stcText("63"), GrUni_LieferscheinDetail, False)

            'TypPositionsnummer WS)06.LAUFNUMMER
            addlv(pArrComboByRef, 547, stcText("60"), GrUni_LieferscheinDetail, False)

            'TypPositionszaehler WS)06.LAUFNUMMER (alt: Position)
            addlv(pArrComboByRef, 548, stcText("61"), GrUni_LieferscheinDetail, False)


            'Id-551
            addlv(pArrComboByRef, 550, stcText("1874"), GrUni_Lieferschei, False)

            'Id-552  'Laufnummer (mit Referenz der Nummernkreis Liste)
            addlv(pArrComboByRef, 551, stcText("1875"), GrUni_Lieferschei, False)

            'Id-553  'Rechnung-Titel
            addlv(pArrComboByRef, 552, stcText("1845"), GrUni_Lieferschei, False)

            'Id-554  'Schlussbriefmonat
            addlv(pArrComboByRef, 553, stcText("1846"), GrUni_Lieferschei, False)

            'Id-555  'Standard-Belastungsart  
            addlv(pArrComboByRef, 554, stcText("2191"), GrUni_Lieferschei, False)

            'Id-556  'Standard-Steuersatz  
            addlv(pArrComboByRef, 555, stcText("2192"), GrUni_Lieferschei, False)

            'Id-557  'Sachbearbeiter Id-6
            'R)big08nat2.SCSBERFASSER    ???!!!CxField
            addlv(pArrComboByRef, 556, stcText("2216"), GrUni_Lieferschei, False)

            'Id-558
            'Id-98 
            addlv(pArrComboByRef, 559, stcText("2219"), GrUni_Lieferschei, False)

            'Id-559  'Dokumentation  *Gruppe Lieferschein Kopfdaten
            'R)big08nat2.sctext   !!!PerMonatSchlüssel=N1
            'Änderung 2006_06_06 Objekt-Id-2198 
            'Id-560 Vom_Datum 'Leistungsdatum
            'R)big08nat2.SCR_DATUM_VON   !!!PerMonatSchlüssel=N1
            addlv(pArrComboByRef, 560, New StringsColumn() {stcText("2198"), stcText("721")}, GrUni_Lieferschei, False)

            'Id-561
            addlv(pArrComboByRef, 561, stcText("2198"), GrUni_Lieferschei, False)

            '^- Detail Bereich nach Bauuebernahme Id-568
            'Id 5.6.2 Saisonübernahme 'Den Text "Saisonübernahme" einfügen
            addlv(pArrComboByRef, 562, stcText("2142"), GrUni_Lieferschei, False)

            '1 Id 5.6.3
            addlv(pArrComboByRef, 563, stcText("2220"), GrUni_Lieferschei, False)

            '2 Id 5.6.4
            addlv(pArrComboByRef, 564, stcText("2221"), GrUni_Lieferschei, False)

            '3 Id 5.6.5
            addlv(pArrComboByRef, 565, stcText("2222"), GrUni_Lieferschei, False)

            '4 Id 5.6.6
            addlv(pArrComboByRef, 566, stcText("2223"), GrUni_Lieferschei, False)

            '5 Id 5.6.7
            addlv(pArrComboByRef, 567, stcText("2212"), GrUni_Lieferschei, False)

            '6 Id 5.6.8
            addlv(pArrComboByRef, 568, stcText("2224"), GrUni_Lieferschei, False)

            '7 Id 5.6.9
            addlv(pArrComboByRef, 569, stcText("2225"), GrUni_Lieferschei, False)

            '8 Id 5.6.10
            addlv(pArrComboByRef, 570, stcText("2214"), GrUni_Lieferschei, False)

            '9 Id 5.6.11
            addlv(pArrComboByRef, 571, stcText("2249"), GrUni_Lieferschei, False)

            '10 Id 5.6.12
            addlv(pArrComboByRef, 572, stcText("2250"), GrUni_Lieferschei, False)

            '11 Id 5.6.13
            addlv(pArrComboByRef, 573, stcText("2630"), GrUni_Lieferschei, False)

            '12 Id 5.6.14
            addlv(pArrComboByRef, 574, stcText("2631"), GrUni_Lieferschei, False)

            '13 Id 5.6.15
            addlv(pArrComboByRef, 575, stcText("2642"), GrUni_Lieferschei, False)

            '14 Id 5.6.16 (Datum)
            addlv(pArrComboByRef, 576, New StringsColumn() {stcText("2642"), stcText("721")}, GrUni_Lieferschei, False)

            '15 Id 5.6.17
            addlv(pArrComboByRef, 577, stcText("2644"), GrUni_Lieferschei, False)

            '16 Id 5.6.18 (Datum)
            addlv(pArrComboByRef, 578, New StringsColumn() {stcText("2644"), stcText("721")}, GrUni_Lieferschei, False)

            '17 Id 5.6.19
            addlv(pArrComboByRef, 579, stcText("2643"), GrUni_Lieferschei, False)

            '18 Id 5.6.20 (Datum)
            addlv(pArrComboByRef, 580, New StringsColumn() {stcText("2643"), stcText("721")}, GrUni_Lieferschei, False)

            '19 Id 5.6.21
            addlv(pArrComboByRef, 581, stcText("62"), GrUni_Lieferschei, False)
            '20 Id 5.6.22
            addlv(pArrComboByRef, 582, stcText("63"), GrUni_Lieferschei, False)
            '21 Id 5.6.23
            addlv(pArrComboByRef, 583, stcText("60"), GrUni_Lieferschei, False)
            '22 Id 5.6.24
            addlv(pArrComboByRef, 584, stcText("61"), GrUni_Lieferschei, False)

            ' Id 5.6.25
            addlv(pArrComboByRef, 585, New StringsColumn() {stcText("2703"), stcText("721")}, GrUni_Lieferschei, False)
            'Id 5.6.26 
            addlv(pArrComboByRef, 586, stcText("2703"), GrUni_Lieferschei, False)


            'Id-562   'Leistungstext
            'R)big08nat2.TEXTZ 
            addlv(pArrComboByRef, 590, stcText("2545"), GrUni_LieferscheinWaren, False)

            'Id-563   'WarenArtikelnummer
            'R)big08nat2.ARTIKELNUMMER 
            addlv(pArrComboByRef, 591, stcText("2695"), GrUni_LieferscheinWaren, False)

            'Id-564   'WarenTypDuplo
            'R)big08nat2.ARTIKELTYP 
            addlv(pArrComboByRef, 592, stcText("2696"), GrUni_LieferscheinWaren, False)

            'Id-565   'WarenText
            'R)big08nat2.TEXTZ2 
            addlv(pArrComboByRef, 593, stcText("2547"), GrUni_LieferscheinWaren, False)

            'Id-566   'WarenPreis
            addlv(pArrComboByRef, 594, stcText("511"), GrUni_LieferscheinWaren, False)

            'Id 4.4.14 JALVEVIA-Überschrift Neu Abschnitt Tag JALVEVIA
            'Dieser Abschnitt erscheint nur wenn im 4.4.13 "JALVEVIA" erfasst wurde. 
            addlv(pArrComboByRef, 611, stcText("2198"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.15 Wurzel Datenbankfeld R)big08nat2.WS_EMPF
            'Leistungsempfänger
            addlv(pArrComboByRef, 612, stcText("2200"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.16 Wurzel Datenbankfeld R)big08nat2.SCSZUSATZ
            'Liefer-/Transportinformation
            addlv(pArrComboByRef, 613, stcText("2201"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.17 Wurzel Datenbankfeld R)big08nat2.WS-EMPFTEL
            'Telefon für Rückfragen
            addlv(pArrComboByRef, 614, stcText("2202"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.18 Wurzel DataBankillfeld R)big08nat2.WS_LEISTUNGSORT
            'Ort der Leistungserbringung
            addlv(pArrComboByRef, 615, stcText("2642"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.19 DatenbankFeld (BOT- Tabelle: BIG08NAT2): WS_AUFSBR
            ' (InfoAdressFarbe 'KP' + AufsuchBriefadresse kompl.)
            'Info Adresse
            addlv(pArrComboByRef, 616, stcText("2199"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.20 SB-Kunde (SBTEXT 1 und SBTEXT 2 aus der Tabelle ListAuftrag-Nr)
            ' Beschreibung/Code/Bemerkung
            'Zusätzliche Bemerkung
            addlv(pArrComboByRef, 617, stcText("2644"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.21 BK Datenbankfeld: R)big08nat2.SLZIELORT
            'Zielort
            addlv(pArrComboByRef, 618, stcText("2703"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.22 DatenbankFeld (BOT Tabelle: BIG08NAT2): WS_GEHRICHT
            'Gegenstand
            addlv(pArrComboByRef, 619, stcText("2203"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.23 BK Datenbankfeld (BOT Tabelle: BIG08NAT2): WS_EMPFANGEN
            'Empfangen von
            addlv(pArrComboByRef, 620, stcText("2204"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.24, in Id 4.4.14 im Cat-Ref für den Categorie-Reference
            'Grund Vermerk Endkontrolle, DB-Feld (Tabelle-Name: BIG08NAT2): WS_GRUND
            'Grund commandline
            addlv(pArrComboByRef, 621, stcText("2643"), GrUni_LogistikJALVEVIA, True)

            'Id 4.4.25 Subfelder DB-Feld (BOT-Tabelle-Name: BIG08NAT2): WS_ROLLKOFFER
            'Roll Koffer
            addlv(pArrComboByRef, 622, stcText("2205"), GrUni_LogistikJALVEVIA, True)

            'Kategorie- und detailtypen für KFZ
            'Id-631
            addlv(pArrComboByRef, 631, stcText("4900"), GrUni_LieferscheinFrei, True)

            ' Ids 631 to 665 all belong to GrUni_LieferscheinFrei and all pass True. The first
            ' twenty map keys 4900 to 4919 one to one with id = key − 4269; for example, 4901 →
            ' 632.
            addlv(pArrComboByRef, 632, stcText("4901"), GrUni_LieferscheinFrei, True)

            'GenBro
            addlv(pArrComboByRef, 633, stcText("4902"), GrUni_LieferscheinFrei, True)

            ' Ids 634 to 639 continue the same rule, from 4903 − 4269 = 634 up to 4908 → 639.
            addlv(pArrComboByRef, 634, stcText("4903"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 635, stcText("4904"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 636, stcText("4905"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 637, stcText("4906"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 638, stcText("4907"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 639, stcText("4908"), GrUni_LieferscheinFrei, True)

            'Sicherheit für Bau
            addlv(pArrComboByRef, 640, stcText("4909"), GrUni_LieferscheinFrei, True)

            ' Ids 641 to 650 keep the rule, and 4919 − 4269 = 650 is the last single-key entry of
            ' the block.
            addlv(pArrComboByRef, 641, stcText("4910"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 642, stcText("4911"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 643, stcText("4912"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 644, stcText("4913"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 645, stcText("4914"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 646, stcText("4915"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 647, stcText("4916"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 648, stcText("4917"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 649, stcText("4918"), GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 650, stcText("4919"), GrUni_LieferscheinFrei, True)

            ' Ids 651 to 665 cover keys 4920 to 4924, each with 1070, 1071 and 2768 in that order:
            ' id = 651 + 3 × (key − 4920) + position. For 4922 with 2768 that gives 651 + 6 + 2 =
            ' 659, matching the entry registered for that pair.
            addlv(pArrComboByRef, 651, New StringsColumn() {stcText("4920"), stcText("1070")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 652, New StringsColumn() {stcText("4920"), stcText("1071")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 653, New StringsColumn() {stcText("4920"), stcText("2768")}, GrUni_LieferscheinFrei, True)

            ' Ids 654 to 656 belong to key 4921: 651 + 3 plus position 0, 1 or 2.
            addlv(pArrComboByRef, 654, New StringsColumn() {stcText("4921"), stcText("1070")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 655, New StringsColumn() {stcText("4921"), stcText("1071")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 656, New StringsColumn() {stcText("4921"), stcText("2768")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 657, New StringsColumn() {stcText("4922"), stcText("1070")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 658, New StringsColumn() {stcText("4922"), stcText("1071")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 659, New StringsColumn() {stcText("4922"), stcText("2768")}, GrUni_LieferscheinFrei, True)

            ' Ids 660 to 662 belong to key 4923: 651 + 9 plus position.
            addlv(pArrComboByRef, 660, New StringsColumn() {stcText("4923"), stcText("1070")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 661, New StringsColumn() {stcText("4923"), stcText("1071")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 662, New StringsColumn() {stcText("4923"), stcText("2768")}, GrUni_LieferscheinFrei, True)

            ' Ids 663 to 665 close the triples with key 4924. Another key in this layout would
            ' need ids from 666 on.
            addlv(pArrComboByRef, 663, New StringsColumn() {stcText("4924"), stcText("1070")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 664, New StringsColumn() {stcText("4924"), stcText("1071")}, GrUni_LieferscheinFrei, True)

            addlv(pArrComboByRef, 665, New StringsColumn() {stcText("4924"), stcText("2768")}, GrUni_LieferscheinFrei, True)

            'Id-802 Versender
            'Id-803 Leistungsempfaenger*
            'Id-804 Dokumentunternehmen BIG05NAT2.butext6
            'Id-805 Dokumentpartner
            'Id-806 Dokumenttyp
            'Id-807 Dokumentklassen
            'Id-808 Postaddresse
            addlv(pArrComboByRef, 802, stcText("3605"), GrUni_CIM, False)
            ' The CIM ids 803 to 808 take keys 90, 947, 62, 60, 63 and 61. The BmKopf ids 303 to
            ' 308 use 90, 947, 1852, 60, 63 and 61, so only the third slot differs between the two
            ' groups.
            addlv(pArrComboByRef, 803, stcText("90"), GrUni_CIM, False)
            addlv(pArrComboByRef, 804, stcText("947"), GrUni_CIM, False)
            addlv(pArrComboByRef, 805, stcText("62"), GrUni_CIM, False)
            addlv(pArrComboByRef, 806, stcText("60"), GrUni_CIM, False)
            addlv(pArrComboByRef, 807, stcText("63"), GrUni_CIM, False)
            addlv(pArrComboByRef, 808, stcText("61"), GrUni_CIM, False)

            'Id-809 Email Addr.Empfaenger*
            addlv(pArrComboByRef, 809, stcText("91"), GrUni_CIM, False)

            'Id-810 Dokumentangaben
            'Id-811 Id's 1661 bis 1670
            addlv(pArrComboByRef, 810, stcText("3608"), GrUni_CIM, False)
            ' Id 811 uses key 3606, while 810 uses 3608 and 814 uses 3607, so these ids do not
            ' follow key order.
            addlv(pArrComboByRef, 811, stcText("3606"), GrUni_CIM, False)

            'Id-812 Leistungsempfaenger 
            ' -> Id's ab 812 - 814
            addlv(pArrComboByRef, 812, stcText("2209"), GrUni_CIM, False)
            ' Ids 812 and 813 share key 2209, which is also the caption of detail id 532; 813 adds
            ' 1071 as a second column.
            addlv(pArrComboByRef, 813, New StringsColumn() {stcText("2209"), stcText("1071")}, GrUni_CIM, False)

            'Id-814 "LEISTUNGSEMPF"
            addlv(pArrComboByRef, 814, stcText("3607"), GrUni_CIM, False)

            'Id-815 "EMAIL3"
            addlv(pArrComboByRef, 815, stcText("2191"), GrUni_CIM, False)

            'Id-816 Wortlaut: "Bankverrechnung"
            addlv(pArrComboByRef, 816, stcText("2216"), GrUni_CIM, False)

            '- Detail Bereich -> Id-14 Wortlaut: "1. Briefbemerkung"
            '- Detail Bereich -> Id-15 Wortlaut: "2. Briefbemerkung"
            '- Detail Bereich -> Id-16 Wortlaut: "3. Briefbemerkung"
            '- Detail Bereich -> Id-17 Wortlaut: "4. Briefbemerkung"
            '- Detail Bereich -> Id-18 Wortlaut: "5. Briefbemerkung"
            addlv(pArrComboByRef, 817, stcText("3646"), GrUni_CIM, False)
            ' Ids 817 to 819 take keys 3646, 3648 and 3647 in that order, so 818 gets 3648 and 819
            ' gets 3647.
            addlv(pArrComboByRef, 818, stcText("3648"), GrUni_CIM, False)
            addlv(pArrComboByRef, 819, stcText("3647"), GrUni_CIM, False)

            'Id-820 Paket-Departement ID (Wortlaut: "Hausverwaltung")
            addlv(pArrComboByRef, 820, stcText("2194"), GrUni_CIM, False)

            ' The GrUni_CIMFree ids 840 to 870 all pass False. Ids 840 to 844 map keys 3622 to
            ' 3626 (key − 2782). Ids 845 to 854 restart at 3612 and run through 3621 (key − 2767);
            ' for example, 3615 − 2767 = 848.
            addlv(pArrComboByRef, 840, stcText("3622"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 841, stcText("3623"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 842, stcText("3624"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 843, stcText("3625"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 844, stcText("3626"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 845, stcText("3612"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 846, stcText("3613"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 847, stcText("3614"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 848, stcText("3615"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 849, stcText("3616"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 850, stcText("3617"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 851, stcText("3618"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 852, stcText("3619"), GrUni_CIMFree, False)
            addlv(pArrComboByRef, 853, stcText("3620"), GrUni_CIMFree, False)
            ' Id 854 is the last single-key CIMFree entry. Id 855 is not registered in this block,
            ' and the three-row entries begin at 856.
            addlv(pArrComboByRef, 854, stcText("3621"), GrUni_CIMFree, False)
            'Id-855 null
            addlv(pArrComboByRef, 856, New StringsColumn() {stcText("3627"), stcText("1070")}, GrUni_CIMFree, False)
            ' Ids 856 to 870 use the same three-variant layout as 651 to 665: id = 856 + 3 × (key
            ' − 3627) + position of 1070, 1071 or 2768. For key 3630 with 1071 that gives 856 + 9
            ' + 1 = 866.
            addlv(pArrComboByRef, 857, New StringsColumn() {stcText("3627"), stcText("1071")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 858, New StringsColumn() {stcText("3627"), stcText("2768")}, GrUni_CIMFree, False)
            ' Ids 859 to 861 belong to key 3628: 856 + 3 plus position 0, 1 or 2.
            addlv(pArrComboByRef, 859, New StringsColumn() {stcText("3628"), stcText("1070")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 860, New StringsColumn() {stcText("3628"), stcText("1071")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 861, New StringsColumn() {stcText("3628"), stcText("2768")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 862, New StringsColumn() {stcText("3629"), stcText("1070")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 863, New StringsColumn() {stcText("3629"), stcText("1071")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 864, New StringsColumn() {stcText("3629"), stcText("2768")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 865, New StringsColumn() {stcText("3630"), stcText("1070")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 866, New StringsColumn() {stcText("3630"), stcText("1071")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 867, New StringsColumn() {stcText("3630"), stcText("2768")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 868, New StringsColumn() {stcText("3631"), stcText("1070")}, GrUni_CIMFree, False)
            addlv(pArrComboByRef, 869, New StringsColumn() {stcText("3631"), stcText("1071")}, GrUni_CIMFree, False)
            ' Id 870 closes the CIMFree range with key 3631 and 2768, that is 856 + 12 + 2.
            addlv(pArrComboByRef, 870, New StringsColumn() {stcText("3631"), stcText("2768")}, GrUni_CIMFree, False)

            'Id-891
            'Id-721
            addlv(pArrComboByRef, 891, New StringsColumn() {stcText("3592"), stcText("721")}, GrUni_CIM, False)
            ' Ids 892 and 893 use keys 3592 and 3717 alone, while 891 above pairs 3592 with 721.
            ' Key 3717 appears again at 904 under GrUni_CIMFrachtbrief.
            addlv(pArrComboByRef, 892, stcText("3592"), GrUni_CIM, False)
            addlv(pArrComboByRef, 893, stcText("3717"), GrUni_CIM, False)

            '    Containerfelder
            'Id-901 Frachtbrieftext_1
            addlv(pArrComboByRef, 901, stcText("3714"), GrUni_CIMFrachtbrief, False)
            'Id-902 Frachtbrieftext_2
            addlv(pArrComboByRef, 902, stcText("3715"), GrUni_CIMFrachtbrief, False)
            'Id-903 Frachtbrieftext_3
            addlv(pArrComboByRef, 903, stcText("3716"), GrUni_CIMFrachtbrief, False)

            'Id-904 Leistungsort_Ort
            addlv(pArrComboByRef, 904, stcText("3717"), GrUni_CIMFrachtbrief, False)

            ' Containerfelder
            addlv(pArrComboByRef, 249, stcText("542"), stcTypSub, True)

            ' The stcTypSub ids 701 to 730 re-register keys from the HabKopfDaten run (519, 60 to
            ' 63, 447 to 478, 436 to 439, 2261) and add 1373, 2256 and 2752. All of them pass True
            ' where the HabKopfDaten calls pass False.
            addlv(pArrComboByRef, 701, stcText("519"), stcTypSub, True)

            ' Ids 702 to 705 take keys 60 to 63 in ascending order, as HabDaten ids 245 to 248 do.
            addlv(pArrComboByRef, 702, stcText("60"), stcTypSub, True)

            addlv(pArrComboByRef, 703, stcText("61"), stcTypSub, True)

            addlv(pArrComboByRef, 704, stcText("62"), stcTypSub, True)

            addlv(pArrComboByRef, 705, stcText("63"), stcTypSub, True)

            ' Ids 706 to 722 follow the same key sequence as the HabKopfDaten run from 447 to 478.
            ' The one exception is 714, which takes key 463; that key has no HabKopfDaten
            ' counterpart.
            addlv(pArrComboByRef, 706, stcText("447"), stcTypSub, True)

            addlv(pArrComboByRef, 707, stcText("450"), stcTypSub, True)

            addlv(pArrComboByRef, 708, stcText("451"), stcTypSub, True)

            addlv(pArrComboByRef, 709, stcText("454"), stcTypSub, True)

            addlv(pArrComboByRef, 710, stcText("455"), stcTypSub, True)

            addlv(pArrComboByRef, 711, stcText("458"), stcTypSub, True)

            addlv(pArrComboByRef, 712, stcText("459"), stcTypSub, True)

            addlv(pArrComboByRef, 713, stcText("462"), stcTypSub, True)

            addlv(pArrComboByRef, 714, stcText("463"), stcTypSub, True)

            addlv(pArrComboByRef, 715, stcText("466"), stcTypSub, True)

            addlv(pArrComboByRef, 716, stcText("467"), stcTypSub, True)

            addlv(pArrComboByRef, 717, stcText("470"), stcTypSub, True)

            addlv(pArrComboByRef, 718, stcText("521"), stcTypSub, True)

            addlv(pArrComboByRef, 719, stcText("471"), stcTypSub, True)

            addlv(pArrComboByRef, 720, stcText("474"), stcTypSub, True)

            addlv(pArrComboByRef, 721, stcText("477"), stcTypSub, True)

            addlv(pArrComboByRef, 722, stcText("478"), stcTypSub, True)

            ' Ids 723 to 726 take keys 436 to 439 in ascending order, unlike HabKopfDaten, which
            ' spread them over 206, 232, 207 and 233.
            addlv(pArrComboByRef, 723, stcText("436"), stcTypSub, True)

            addlv(pArrComboByRef, 724, stcText("437"), stcTypSub, True)

            addlv(pArrComboByRef, 725, stcText("438"), stcTypSub, True)

            addlv(pArrComboByRef, 726, stcText("439"), stcTypSub, True)

            ' Id 727 carries key 2261, the key of HabKopfDaten id 280.
            addlv(pArrComboByRef, 727, stcText("2261"), stcTypSub, True)

            ' Ids 728 to 730 use keys 1373, 2256 and 2752, none of which is used by any other
            ' hard-coded entry in this method.
            addlv(pArrComboByRef, 728, stcText("1373"), stcTypSub, True)

            addlv(pArrComboByRef, 729, stcText("2256"), stcTypSub, True)

            addlv(pArrComboByRef, 730, stcText("2752"), stcTypSub, True)

            ' Ids 731 to 740 repeat the HabKopfFrei pairs 420 to 429, keys 522 to 526 each with
            ' 1070 then 1071: id = 731 + 2 × (key − 522) + 1 for 1071. For 524 with 1070 that
            ' gives 731 + 4 + 0 = 735.
            addlv(pArrComboByRef, 731, New StringsColumn() {stcText("522"), stcText("1070")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 732, New StringsColumn() {stcText("522"), stcText("1071")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 733, New StringsColumn() {stcText("523"), stcText("1070")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 734, New StringsColumn() {stcText("523"), stcText("1071")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 735, New StringsColumn() {stcText("524"), stcText("1070")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 736, New StringsColumn() {stcText("524"), stcText("1071")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 737, New StringsColumn() {stcText("525"), stcText("1070")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 738, New StringsColumn() {stcText("525"), stcText("1071")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 739, New StringsColumn() {stcText("526"), stcText("1070")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 740, New StringsColumn() {stcText("526"), stcText("1071")}, stcTypSubFrei, True)

            ' Ids 741 to 755 mirror HabKopfFrei ids 430 to 444 one to one on keys 527 to 541, with
            ' id = key + 214; for example, 533 → 747.
            addlv(pArrComboByRef, 741, stcText("527"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 742, stcText("528"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 743, stcText("529"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 744, stcText("530"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 745, stcText("531"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 746, stcText("532"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 747, stcText("533"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 748, stcText("534"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 749, stcText("535"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 750, stcText("536"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 751, stcText("537"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 752, stcText("538"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 753, stcText("539"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 754, stcText("540"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 755, stcText("541"), stcTypSubFrei, True)

            ' Ids 756 to 760 add a 2768 variant for keys 522 to 526, which the HabKopfFrei block
            ' does not register; id = key + 234, so 524 → 758.
            addlv(pArrComboByRef, 756, New StringsColumn() {stcText("522"), stcText("2768")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 757, New StringsColumn() {stcText("523"), stcText("2768")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 758, New StringsColumn() {stcText("524"), stcText("2768")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 759, New StringsColumn() {stcText("525"), stcText("2768")}, stcTypSubFrei, True)

            addlv(pArrComboByRef, 760, New StringsColumn() {stcText("526"), stcText("2768")}, stcTypSubFrei, True)

            ' Ids 761 to 765 close the Frei range with keys 2966, 2957, 2958, 2959 and 2960 in
            ' that order.
            addlv(pArrComboByRef, 761, stcText("2966"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 762, stcText("2957"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 763, stcText("2958"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 764, stcText("2959"), stcTypSubFrei, True)

            addlv(pArrComboByRef, 765, stcText("2960"), stcTypSubFrei, True)

            '^- AlHAB (Habenpositionen)
            If AlHAB.Count = 0 Then LoadAlHab()
            ' AlHAB is filled by LoadAlHab only while it is empty, so once loaded it is reused by
            ' later calls with any node tag. Each entry is added with its own ColId, a caption
            ' column made from ColCaption, the group stcCatSub and the flag False. Unlike the
            ' AlRech loop below, nothing skips entries with an empty caption.
            For i As Integer = 0 To AlHAB.Count - 1
                addlv(pArrComboByRef, AlHAB(i).ColId, New StringsColumn(AlHAB(i).ColCaption), stcCatSub, False)
            Next
        End If 'Bis hier entfällt falls die Funktion aus Fadoc/index.aspx aus aufgerufen wird...

        '^- AlRech (Rechnungspositionen)
        If AlRech.Count = 0 Then LoadalRech(False, IIf(pNodeTag = "VIZ" Or pNodeTag = "RECHFADOC", "", IIf(Left(pNodeTag, 6) = "RECHFA", Mid(pNodeTag, 8), "")))
        ' The AlRech load above runs only while the list is empty, so its filter argument matters
        ' on the first call only. The filter is empty for VIZ and RECHFADOC. For other tags
        ' starting with RECHFA it is the text from the eighth character on, so RECHFA_K12 gives
        ' K12. Any other tag, such as RECH, gives an empty filter. IIf evaluates both branches, so
        ' Left and Mid always run; Mid returns an empty string when the tag is shorter than eight
        ' characters.
        For i As Integer = 0 To AlRech.Count - 1
            ' Entries with an empty caption are skipped. The others keep their own ColId and
            ' ColGroup, so their group comes from the list entry, not from the combo columns
            ' loaded at the top.
            If AlRech(i).ColCaption <> "" Then
                Dim aGrupId As StringsColumn = AlRech(i).ColGroup
                ' The flag starts False for each entry and is switched on only by the prefix test
                ' below, so any group whose caption lacks those prefixes is registered with False.
                Dim bChangAlt As Boolean = False
                'ReadingValue_Kontrollen
                If aGrupId.LVCaption.StartsWith("(READR") Or aGrupId.LVCaption.StartsWith("(REW") Then 'Spezial ReadValue
                    ' The prefixes include the opening parenthesis and are compared
                    ' case-sensitively, so a group caption reading READR or (readr does not switch
                    ' the flag.
                    bChangAlt = True 'Alternative Speicherung verwenden.
                End If
                ' aGrupId refers to the same object as AlRech(i).ColGroup, so the flag decision
                ' and the group handed to addlv are taken from the same entry.
                addlv(pArrComboByRef, AlRech(i).ColId, New StringsColumn(AlRech(i).ColCaption), AlRech(i).ColGroup, bChangAlt)
            End If
        Next
        ' Only VIZ adds the contract list, and it does so after the AlRech entries; every other
        ' tag, RECHFADOC included, skips it. The result ids 920 to 944 that follow are then added
        ' for all tags.
        If pNodeTag = "VIZ" Then
            '^- AlHAB_Vertrag (Idem AlHAB aber ohne RechValues aber mit ausgeblendeten Feldern)
            If AlHabVertrag.Count = 0 Then LoadAlHab_VermVertrag()
            ' AlHabVertrag is filled by LoadAlHab_VermVertrag only while it is empty, so, like
            ' AlHAB and AlRech, it is reused by later calls.
            For i As Integer = 0 To AlHabVertrag.Count - 1
                ' An entry is added only when it has a caption and IsHidenField is False. Each
                ' added entry passes True, whereas the AlHAB loop passes False for every entry.
                If AlHabVertrag(i).ColCaption <> "" AndAlso AlHabVertrag(i).IsHidenField = False Then
                    ' As in the AlRech loop, the group comes from the entry's own ColGroup rather
                    ' than from any column loaded at the start of this method.
                    addlv(pArrComboByRef, AlHabVertrag(i).ColId, New StringsColumn(AlHabVertrag(i).ColCaption), AlHabVertrag(i).ColGroup, True)
                End If
            Next
        End If

        'Id-920
        addlv(pArrComboByRef, 920, stcText("1557"), stcValResult, True)

        'Id-921
        'Id-721
        addlv(pArrComboByRef, 921, New StringsColumn() {stcText("1557"), stcText("721")}, stcValResult, True)

        'Id-922
        addlv(pArrComboByRef, 922, stcText("1647"), stcValResult, True)

        'Id-923
        'Id-721
        addlv(pArrComboByRef, 923, New StringsColumn() {stcText("1647"), stcText("721")}, stcValResult, True)

        'Id-924
        addlv(pArrComboByRef, 924, stcText("1696"), stcValResult, True)

        'Id-925
        addlv(pArrComboByRef, 925, stcText("1697"), stcValResult, True)

        'Id-926
        addlv(pArrComboByRef, 926, stcText("786"), stcValResult, True)

        'Id-927
        addlv(pArrComboByRef, 927, stcText("367"), stcValResult, True)

        'Id-928
        'Id-721
        addlv(pArrComboByRef, 928, New StringsColumn() {stcText("367"), stcText("721")}, stcValResult, True)

        'Id-929
        addlv(pArrComboByRef, 929, stcText("2106"), stcValResult, True)

        'Id-930
        addlv(pArrComboByRef, 930, stcText("1528"), stcValResult, True)

        'Id-931
        'Id-721
        addlv(pArrComboByRef, 931, New StringsColumn() {stcText("1528"), stcText("721")}, stcValResult, True)

        'Id-932
        addlv(pArrComboByRef, 932, stcText("1530"), stcValResult, True)

        'Id-933
        'Id-721
        addlv(pArrComboByRef, 933, New StringsColumn() {stcText("1530"), stcText("721")}, stcValResult, True)

        'Id-934
        addlv(pArrComboByRef, 934, stcText("1527"), stcValResult, True)

        'Id-935
        'Id-721
        addlv(pArrComboByRef, 935, New StringsColumn() {stcText("1527"), stcText("721")}, stcValResult, True)

        'Id-936
        addlv(pArrComboByRef, 936, stcText("1525"), stcValResult, True)

        'Id-937
        'Id-721
        addlv(pArrComboByRef, 937, New StringsColumn() {stcText("1525"), stcText("721")}, stcValResult, True)

        'Id-938
        addlv(pArrComboByRef, 938, stcText("1550"), stcValResult, True)

        'Id-939
        'Id-721
        addlv(pArrComboByRef, 939, New StringsColumn() {stcText("1550"), stcText("721")}, stcValResult, True)

        'Id-940
        addlv(pArrComboByRef, 940, stcText("1547"), stcValResult, True)

        'Id-941
        'Id-721
        addlv(pArrComboByRef, 941, New StringsColumn() {stcText("1547"), stcText("721")}, stcValResult, True)

        'Id-942
        addlv(pArrComboByRef, 942, stcText("1546"), stcValResult, True)

        'Id-943
        'Id-721
        addlv(pArrComboByRef, 943, New StringsColumn() {stcText("1546"), stcText("721")}, stcValResult, True)

        'Id-944
        addlv(pArrComboByRef, 944, stcText("1694"), stcValResult, True)

    End Sub

End Class
End Namespace
