' Builds the SQL pieces of the ADR report node and the list of fields a user can pick, keyed by
' numeric field ids. ComboTypArr lists the ids with their localized labels and headings. GetColumn
' turns one id into a select expression and sets a display format and an optional aggregate.
' GetFrom appends the joins that expression's table aliases need to the join text collected so
' far, asking for a parent join before a child join and dropping join text that is already
' present. A shared flag, read once per process from an option, routes all three methods to the
' Demo_ routines first. GetFrom must receive the text returned by the earlier calls for the same
' query, because that accumulated text is what its duplicate test and its parent requests build
' on.
Imports LanviVo
Imports DorlaVex
Imports JaldeRio
Imports WfpLocCore
Imports CalbeTra
Imports JalviVia

Namespace WfpNGgen
''' <summary>
''' Field catalogue for the ADR report node. Each field id is handled in three places that must
''' agree. ComboTypArr offers it in the field list, GetColumn returns its SQL expression and display
''' format, and GetFrom returns the joins it needs. An id added to only one of them either never
''' appears in the list, selects nothing, or yields a column whose table is not joined.
''' </summary>
Public Class C_Gen_ADR
    Inherits C_GenOld
    ''' <summary>
    ''' Read once, when the class is first used. Only the option value 1 switches to the new
    ''' generator. Changing the option later has no effect until the process restarts.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = (C_Optionen.GetNumber("DEMO_GENERATOR") = 1)
    ''' <summary>
    ''' Runs once per process, before any member of this class is used. It registers the ADR module
    ''' only when the new generator is switched on.
    ''' </summary>
    Shared Sub New()
        ' Shared field initializers run before the shared constructor body, so useNewGenerator
        ' already holds the option result when it is tested here. With the flag off, no module is
        ' looked up at all.
        If useNewGenerator Then
            GenModuleRegistry.GetModule("ADR", Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Fills pArrComboByRef with every selectable ADR field: its id, its label strings and the
    ''' heading group it is shown under. With the new generator switched on, the whole list comes
    ''' from Demo_ComboTypArr and none of the entries below are added, so the two lists never mix.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
        ' The flag cannot change once the type is initialized. Within one process this method
        ' therefore either delegates on every call or builds the legacy list on every call.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "ADR")
            ' Leaving here skips both LoadGeneratorColString calls below, so none of their label
            ' or heading keys are read when the new generator builds the list.
            Exit Sub
        End If
        ' Every key read later through colStringUni1(...) must appear in this list. Reading a
        ' missing key from a Dictionary throws KeyNotFoundException. A field added below with a
        ' new label key therefore breaks the whole list until the key is added here as well.
        Dim colStringUni1 As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, " 6, 19, 27, 33, 34,  46, 47, 48, 49, 50, 51, 52, 53, 54, 55, 56, 57, 58, 59, 60, 61, 62, 63," _
                                           & "66, 67, 68, 70,71," _
                                           & " 86, 87, 88, 89, 90, 91," _
                                           & " 97, 98, 99, 100, 101, 102, 103, 104, 106, 107, 108, 109, 110, 111, 113, 114, 115, 116, 118, 119, 120, 121, 122," _
                                           & " 128, 129, 130, 131, 132, 133," _
                                           & " 165, 166, 167, 168," _
                                           & " 172, 173, 174," _
                                           & " 176, 177," _
                                           & " 196, 197, 198, 199, 200," _
                                           & " 240, 241, 242, 243, 244, 245, 246, 247, 248,294," _
                                           & " 301, 302, 303, 304, 305, 306, 307, 308, 309, 310," _
                                           & " 314, 315, 316, 317, 318, 319, 320, 321, 322, 324, 325," _
                                           & " 328, 329, 330, 339," _
                                           & " 358, 361, 362, 363, 364," _
                                           & " 602, 603, 604, 612," _
                                           & " 616, 617, 618, 619, 620, 623," _
                                           & " 710, 711, 712," _
                                           & " 842," _
                                           & " 869," _
                                           & " 922, 923, 924, 925," _
                                           & "987," _
                                           & " 992, 993, 994, 995," _
                                           & " 1000, 1001, 1002, 1003, 1004, 1005, 1006, 1007, 1008, 1009, 1010, 1011, 1012, 1013," _
                                           & " 1342, 1343, 1344, 1345, 1346, 1347, 1348, 1349, 1350, 1351, 1352, 1353, 1354, 1355, 1356, 1357, 1358, 1359, 1360, 1361, 1362, 1363, 1364, 1365, 1366, 1367, 1368, 1369, 1370, 1371," _
                                           & " 1473, 1474," _
                                           & "1476," _
                                           & "1969," _
                                           & " 1585, 1586, 1587, 1588, 1589, 1590, 1591, 1592, 1593, 1594, 1595, 1596, 1597, 1598, 1599, 1600, 1601, 1602, 1603, 1604, 1605, 1606, 1607, 1608, 1609, 1610, 1611, 1613, 1614, 1615, 1616, 1617, 1618, 1619, 1620, 1621, 1622," _
                                           & " 1671, 1672," _
                                           & " 1763, 1764, 1765," _
                                           & " 1794, 1795, 1796," _
                                           & " 1845, 1846," _
                                           & " 1874, 1875, 1876, 1877," _
                                           & " 2123, 2124, 2125, 2126, 2127, 2128, 2129, 2130, 2131, 2132, 2133, 2134, 2135, 2136, 2137, 2143, 2145, 2144, 2146, 2147, 2148, 2151," _
                                            & " 2271,2283,2278," _
                                            & " 2357, 2358, 2359, 2360, 2361, 2362, 2363," _
                                            & " 2417," _
                                            & " 2762, 2763, 2764, 2765, 2766," _
                                            & "2816,2817," _
                                            & "2875," _
                                            & "2931," _
                                            & "3222,3223," _
                                            & "3312," _
                                            & "1968," _
                                            & " 1070,1071,2768," _
                                            & "2798,2799,2800,2801,2802," _
                                            & "3177," _
                                            & "152," _
                                            & "3983,3984,3985,3986," _
                                            & "3157," _
                                            & "295," _
                                            & "4027," _
                                            & "2679," _
                                            & "4276," _
                                            & "4399,4403,4404," _
                                            & "4689," _
                                            & "4690," _
                                            & "4691," _
                                            & "4692," _
                                            & "4693," _
                                            & "4722,4723,4724," _
                                            & "4795," _
                                            & "4834,4835,4836," _
                                            & "5077," _
                                            & "5137,5138,5139,5140,5141,5142,5143,5144," _
                                            & "4726", "")
        ' Heading strings for the groups. The same rule applies: each key read below must be in
        ' this list.
        Dim colStringUni2 As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2318, 2319, 2320, 2324, 2325, 2326, 2327, 2328, 2329, 2330, 2331, 2332, 2333, 2334, 2335, 2336, 2337, 2338,3988,4721", "")
        ' The label key (the quoted string) and the field id (the number passed to Addlv) are
        ' separate numbers. Key "165", for instance, labels ids 65, 239, 321 and 446, while field
        ' id 165 is a different column labelled with key "620".
        Dim strGroupUni_Anschrift As StringsColumn = colStringUni2.Item("2318")
        ' Kommunikation heads the ADR_FREE fields 270–299 and the relation-table fields 304–318.
        ' The phone and e-mail fields of ADR are passed Anschrift instead.
        Dim strGroupUni_Kommunikation As StringsColumn = colStringUni2.Item("2319")
        ' Individuelles heads ids 3, 40, 43–45, 50–53, 55–58, 61–66, 68, 70–83, 85–88, 300, 301
        ' and 460–465 below.
        Dim strGroupUni_Individuelles As StringsColumn = colStringUni2.Item("2320")
        ' Konto heads the category and group fields 24, 163, 161, 162 and 36–39. The account
        ' fields 66, 68, 70 and 71 are passed Individuelles instead.
        Dim strGroupUni_Konto As StringsColumn = colStringUni2.Item("2324")
        ' Verbaende heads the contact fields 110–118, 121–128 and 179–183.
        Dim strGroupUni_Verbaende As StringsColumn = colStringUni2.Item("2325")
        ' Fachlich heads ids 250–261, the addresses that have this address entered as a contact.
        Dim strGroupUni_Fachlich As StringsColumn = colStringUni2.Item("2326")
        ' Letzte_Anschrift heads the bank fields 130–136, 184–187, 433, 434 and 444–446.
        Dim strGroupUni_Letzte_Anschrift As StringsColumn = colStringUni2.Item("2327")
        ' Bankverbindungen heads the ADR_WB fields and also ids 59 and 60, which read ADR itself.
        Dim strGroupUni_Bankverbindungen As StringsColumn = colStringUni2.Item("2328")
        ' Ansprechpartner heads the certificate fields 138–141, 192–195, 302, 303, 320 and 321.
        Dim strGroupUni_Ansprechpartner As StringsColumn = colStringUni2.Item("2329")
        ' Arbeitsverhaeltnisse heads the contribution fields 143–148, 196–199 and 441.
        Dim strGroupUni_Arbeitsverhaeltnisse As StringsColumn = colStringUni2.Item("2330")
        ' Waldbesitzerdaten heads the fee fields 150–152 and 200–203.
        Dim strGroupUni_Waldbesitzerdaten As StringsColumn = colStringUni2.Item("2331")
        ' Zertifikate heads the journal fields 154–159 and 204–208.
        Dim strGroupUni_Zertifikate As StringsColumn = colStringUni2.Item("2332")
        ' Beitraege is passed once below, for id 248, which reads ADR_DOKUMENTE.DOKUMENT.
        Dim strGroupUni_Beitraege As StringsColumn = colStringUni2.Item("2333")
        ' Gebuehren heads the document fields 166–168 and 210–214 of WFP32_DOKUMENTE.
        Dim strGroupUni_Gebuehren As StringsColumn = colStringUni2.Item("2334")
        ' Journal heads the parcel fields 215–219, 229–237, 239–243 and 443, which come through
        ' ADR_GEMARKUNGEN and T_GEMARKUNG.
        Dim strGroupUni_Journal As StringsColumn = colStringUni2.Item("2335")
        ' Dokumente heads the T_QUASATOR fields 220–228 and 244–247.
        Dim strGroupUni_Dokumente As StringsColumn = colStringUni2.Item("2336")
        ' Freie Angaben heads ids 351–391, 393–410 and 421–431. These are the ADR_ARB_LOHN fields,
        ' their newest-row series and the storage-place fields.
        Dim strGroupUni_Freie_Angaben As StringsColumn = colStringUni2.Item("2337")
        Dim strGroupUni_Web As StringsColumn = colStringUni2.Item("2338")
        ' Key 3988 heads the WEB_USERS fields 451–458 below.
        Dim strGroupUni_Eudr As StringsColumn = colStringUni2.Item("3988")
        ' Key 4721 heads ids 412–414, the fields read from ADR_FHPDATLOG_STATUS_MEDIA.
        Dim strGroupUni_Funktionen As StringsColumn = colStringUni2.Item("4721")
        '---------------------------------------------------------------------------------------
        'Anschrift

        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), strGroupUni_Anschrift, False)
        ' The numeric argument is the field id that GetColumn and GetFrom select on, and it must
        ' match a Case there. The heading is set by the StringsColumn passed last but one, not by
        ' the section comments. The entries under the Kommunikation and Individuelles comments
        ' below therefore also sit under the Anschrift heading until another group is passed.
        Addlv(pArrComboByRef, 2, colStringUni1("1000"), strGroupUni_Anschrift, False)
        ' Ids 2 and 4–12 are bare ADR columns. GetColumn returns them with no format, id 2 as a
        ' converted number, and GetFrom adds no join for them, so the base table ADR is their only
        ' source.
        Addlv(pArrComboByRef, 4, colStringUni1("1002"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 5, colStringUni1("1003"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 6, colStringUni1("1004"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 7, colStringUni1("1005"), strGroupUni_Anschrift, False)
        ' Id 34 reads ADR.AKADEMISCHER_TITEL and id 35 reads ADR.NAMENSZUSATZ. Their place between
        ' ids 7–9 does not matter to GetColumn or GetFrom, which select on the id alone.
        Addlv(pArrComboByRef, 34, colStringUni1("1763"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 8, colStringUni1("1006"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 35, colStringUni1("1764"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 9, colStringUni1("1007"), strGroupUni_Anschrift, False)
        ' Id 33 reads ADR.ORTTEIL, a plain column with no join.
        Addlv(pArrComboByRef, 33, colStringUni1("869"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 10, colStringUni1("1008"), strGroupUni_Anschrift, False)
        ' Id 89 reads ADR.POSTFACH, also plain. Its label key 5077 appears near the end of the key
        ' list above, which is why that list is not in numeric order.
        Addlv(pArrComboByRef, 89, colStringUni1("5077"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 11, colStringUni1("1009"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 12, colStringUni1("1010"), strGroupUni_Anschrift, False)
        ' Ids 13, 14 and 15 each add one LEFT JOIN in GetFrom, to T_NATIONEN, T_BUNDESLAND and
        ' T_LANDKREIS. An address with no reference keeps its row and shows NULL.
        Addlv(pArrComboByRef, 13, colStringUni1("1011"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 14, colStringUni1("1012"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 15, colStringUni1("1013"), strGroupUni_Anschrift, False)
        '----------------------------------------------------------------------------------------
        'Kommunikation
        Addlv(pArrComboByRef, 18, colStringUni1("97"), strGroupUni_Anschrift, False)
        ' Ids 170–173 read ADR.TELEFON_PRIVAT, TELEFON_GESCH, MOBIL_PRIVAT and MOBIL_GESCH
        ' directly. They sit between ids 18, 20 and 21, which read TELEFON, MOBIL and EMAIL.
        Addlv(pArrComboByRef, 170, colStringUni1("992"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 171, colStringUni1("993"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 20, colStringUni1("99"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 172, colStringUni1("994"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 173, colStringUni1("995"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 21, colStringUni1("100"), strGroupUni_Anschrift, False)
        ' Id 432 reads ADR.TECH_EMAIL and id 459 reads ADR.RECHNUNG_EMAIL. Both are plain ADR
        ' columns without a join.
        Addlv(pArrComboByRef, 432, colStringUni1("2271"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 459, colStringUni1("2679"), strGroupUni_Anschrift, False)
        ' Id 22 reads KURZ of ACL, which GetFrom joins under the alias ACL_ORG through
        ' ADR.ID_ACL_ORG. This keeps it apart from the ACL of id 25 that follows.
        Addlv(pArrComboByRef, 22, colStringUni1("91"), strGroupUni_Anschrift, False)
        '--------------------------------------------------------------------------------------------------------
        'Individuelles
        Addlv(pArrComboByRef, 25, colStringUni1("90"), strGroupUni_Anschrift, False)

        ' Labels 60, 62, 61 and 63 return in every sub-table section, and the id decides which
        ' table is read. Ids 27–30 return the user in ID_USERS, DATUM, the user in
        ' ID_USERS_ANDERUNG and DATUM_ANDERUNG of ADR itself. Ids 180–183 return the same four for
        ' ADR_ANSPRECH, ids 184–187 for ADR_BANK, and so on.
        Addlv(pArrComboByRef, 27, colStringUni1("60"), strGroupUni_Anschrift, False)
        ' Ids 28 and 30 read dates of ADR itself and need no join. Ids 27 and 29 need USERS and
        ' USERS_AND, two joins of the same table under different names.
        Addlv(pArrComboByRef, 28, colStringUni1("62"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 29, colStringUni1("61"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 30, colStringUni1("63"), strGroupUni_Anschrift, False)
        ' Id 65 reads ADR.UNZULASSIG. The same label key "165" is reused for the flag of that name
        ' on bank, certificate and parcel rows (ids 446, 321 and 239).
        Addlv(pArrComboByRef, 65, colStringUni1("165"), strGroupUni_Individuelles, False)
        ' Id 19 reads ADR.TELEFAX. It is placed here rather than beside the other phone fields,
        ' which changes nothing in GetColumn or GetFrom.
        Addlv(pArrComboByRef, 19, colStringUni1("98"), strGroupUni_Anschrift, False)
        ' Id 31 reads ADR.BEMERKUNG directly.
        Addlv(pArrComboByRef, 31, colStringUni1("166"), strGroupUni_Anschrift, False)
        ' Ids 41 and 42 turn the flags IST_ANLIEFERBESTAETIGUNG and IST_LOGISTIKKOORDINATOR into
        ' the localized yes/no texts described in GetColumn.
        Addlv(pArrComboByRef, 41, colStringUni1("2283"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 42, colStringUni1("2278"), strGroupUni_Anschrift, False)
        ' Ids 449 and 450 read NUMMER and LANG of T_GEMEINDE, joined on ADR.ID_T_GEMEINDE. Label
        ' keys 924 and 619 are reused below for ids 234 and 215, the parcel's GEMEINDESCHLUESSEL
        ' and GEMEINDE.
        Addlv(pArrComboByRef, 449, colStringUni1("924"), strGroupUni_Anschrift, False)
        Addlv(pArrComboByRef, 450, colStringUni1("619"), strGroupUni_Anschrift, False)
        ' Id 84 reads ADR.DUNS_NUMMER as stored, without a format.
        Addlv(pArrComboByRef, 84, colStringUni1("4276"), strGroupUni_Anschrift, False)
        ' Id 466 shows ADR.XRECH_ERHALTEN through the same 1294/1295 texts as the other flags.
        Addlv(pArrComboByRef, 466, colStringUni1("4795"), strGroupUni_Anschrift, False)
        ' Id 468 reads ADR.LEITWEG_ID. GetFrom lists it among the Cases that add nothing.
        Addlv(pArrComboByRef, 468, colStringUni1("4726"), strGroupUni_Anschrift, False)
        '-----------------------------------------------------------------------------------------------------------
        'Fachliches
        Addlv(pArrComboByRef, 24, colStringUni1("362"), strGroupUni_Konto, False)
        ' Ids 24 and 163 read LANG and KURZ of the same T_KAT_ADRESS row through one shared join.
        ' Selecting both therefore gives no more rows than selecting one of them.
        Addlv(pArrComboByRef, 163, colStringUni1("361"), strGroupUni_Konto, False)
        ' Ids 161 and 162 read LANG and KURZ of T_GR_ADRESS through ADR_GR, one row per group link
        ' of the address.
        Addlv(pArrComboByRef, 161, colStringUni1("364"), strGroupUni_Konto, False)
        Addlv(pArrComboByRef, 162, colStringUni1("363"), strGroupUni_Konto, False)
        ' Ids 36–39 return one comma-separated text per address instead of extra rows. Each comes
        ' from its own derived table in GetFrom.
        Addlv(pArrComboByRef, 36, colStringUni1("1765"), strGroupUni_Konto, False)
        Addlv(pArrComboByRef, 37, colStringUni1("1794"), strGroupUni_Konto, False)
        Addlv(pArrComboByRef, 38, colStringUni1("1796"), strGroupUni_Konto, False)
        Addlv(pArrComboByRef, 39, colStringUni1("1795"), strGroupUni_Konto, False)
        ' Id 40 reads T_WAEHRUNG.KURZ through ADR.ID_T_WAEHRUNG.
        Addlv(pArrComboByRef, 40, colStringUni1("3312"), strGroupUni_Individuelles, False)
        ' Ids 43–45 read the ADR columns KARTE_SYMBOL, KARTE_FARBE_TEXT and
        ' KARTE_FARBE_HINTERGRUND without a join.
        Addlv(pArrComboByRef, 43, colStringUni1("4834"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 44, colStringUni1("4835"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 45, colStringUni1("4836"), strGroupUni_Individuelles, False)

        ' Id 3 is the GUID column. It is listed here, apart from ids 1–15, and shown under the
        ' Individuelles heading.
        Addlv(pArrComboByRef, 3, colStringUni1("1001"), strGroupUni_Individuelles, False)
        ' Ids 50–52 read the ADR columns STRASSE_LI, PLZ_LI and ORT_LI. Id 53 needs T_NATIONEN
        ' joined under the alias T_NATIONEN_LI, so it can appear beside the nation of id 13.
        Addlv(pArrComboByRef, 50, colStringUni1("86"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 51, colStringUni1("87"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 52, colStringUni1("88"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 53, colStringUni1("89"), strGroupUni_Individuelles, False)
        ' Ids 55–57 read INTERNET, SOCIALMEDIA and VOIP of ADR. Id 58 reads GEBURTSDATUM with the
        ' date format.
        Addlv(pArrComboByRef, 55, colStringUni1("101"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 56, colStringUni1("102"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 57, colStringUni1("103"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 58, colStringUni1("104"), strGroupUni_Individuelles, False)

        ' Ids 300 and 301 both read T_ZAHLART.LANG, joined twice under the aliases
        ' T_ZAHLART_AUSGANGSRECH and T_ZAHLART_EINGANGSRECH, so both payment types can be shown
        ' together.
        Addlv(pArrComboByRef, 300, colStringUni1("1473"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 301, colStringUni1("1474"), strGroupUni_Individuelles, False)

        ' Ids 61–63 show the ADR flags IST_BANK_EINZUG, IST_BANK_UEBERW and IST_KLEINMENGEN as
        ' texts. Id 64 returns NL_GUID_WEBFIRMA as stored, with no conversion.
        Addlv(pArrComboByRef, 61, colStringUni1("108"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 62, colStringUni1("109"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 63, colStringUni1("110"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 64, colStringUni1("111"), strGroupUni_Individuelles, False)
        ' Ids 66 and 68 read NUMMER of T_KONTO, joined twice as KONTO_DEBITOR and KONTO_KREDITOR.
        ' Ids 70 and 71 read the FIBU account columns of ADR and need no join.
        Addlv(pArrComboByRef, 66, colStringUni1("113"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 68, colStringUni1("114"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 70, colStringUni1("115"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 71, colStringUni1("116"), strGroupUni_Individuelles, False)
        ' Each entry combines two label strings. Ids 72–76 pair key 4403 with labels 118–122 and
        ' read SKONTOTAGE1 to NETTOTAGE of ADR. Ids 460–464 pair key 4404 with the same five
        ' labels and read the _KREDITOR columns. Keep the two blocks in step when adding a term.
        Addlv(pArrComboByRef, 72, {colStringUni1("4403"), colStringUni1("118")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 73, {colStringUni1("4403"), colStringUni1("119")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 74, {colStringUni1("4403"), colStringUni1("120")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 75, {colStringUni1("4403"), colStringUni1("121")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 76, {colStringUni1("4403"), colStringUni1("122")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 460, {colStringUni1("4404"), colStringUni1("118")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 461, {colStringUni1("4404"), colStringUni1("119")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 462, {colStringUni1("4404"), colStringUni1("120")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 463, {colStringUni1("4404"), colStringUni1("121")}, strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 464, {colStringUni1("4404"), colStringUni1("122")}, strGroupUni_Individuelles, False)
        ' Id 465 reads ADR.LANGUAGE directly.
        Addlv(pArrComboByRef, 465, colStringUni1("294"), strGroupUni_Individuelles, False)


        '------------------------------------------------------------------------------------------------------
        'Konto
        Addlv(pArrComboByRef, 77, colStringUni1("710"), strGroupUni_Individuelles, False)
        ' Ids 77 and 78 read ADR.STEUERNUMMER and ADR.UID_NUMMER without a join. Id 79 needs the
        ' T_MWST join for its KURZ.
        Addlv(pArrComboByRef, 78, colStringUni1("711"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 79, colStringUni1("712"), strGroupUni_Individuelles, False)

        ' Id 80 reads T_KAT_PREISE.KURZ through ADR.ID_T_KAT_PREISE.
        Addlv(pArrComboByRef, 80, colStringUni1("842"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 81, colStringUni1("2417"), strGroupUni_Individuelles, False)
        ' Ids 82 and 83 share a single T_UNZULASSIG_GRUND join and read its KURZ and LANG.
        Addlv(pArrComboByRef, 82, colStringUni1("3222"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 83, colStringUni1("3223"), strGroupUni_Individuelles, False)
        ' Labels 1874, 1875, 1845 and 1846 are used twice. Ids 85–88 read the coordinates of the
        ' address's own GEO_POSITION, and ids 428–431 read the same four values for the storage
        ' place.
        Addlv(pArrComboByRef, 85, colStringUni1("1874"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 86, colStringUni1("1875"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 87, colStringUni1("1845"), strGroupUni_Individuelles, False)
        Addlv(pArrComboByRef, 88, colStringUni1("1846"), strGroupUni_Individuelles, False)
        '--------------------------------------------------------------------------------------------------------
        Addlv(pArrComboByRef, 270, colStringUni1("1342"), strGroupUni_Kommunikation, False)
        ' Ids 270–274 are the five FREIDATUM columns of ADR_FREE, 275–284 the ten FREINUM columns,
        ' 285–289 and 295–299 the ten FREITEXT columns and 290–294 the five FREIBIT flags. All of
        ' them come through one ADR_FREE join.
        Addlv(pArrComboByRef, 271, colStringUni1("1343"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 272, colStringUni1("1344"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 273, colStringUni1("1345"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 274, colStringUni1("1346"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 275, colStringUni1("1347"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 276, colStringUni1("1348"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 277, colStringUni1("1349"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 278, colStringUni1("1350"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 279, colStringUni1("1351"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 280, colStringUni1("1352"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 281, colStringUni1("1353"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 282, colStringUni1("1354"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 283, colStringUni1("1355"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 284, colStringUni1("1356"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 285, colStringUni1("1357"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 286, colStringUni1("1358"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 287, colStringUni1("1359"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 288, colStringUni1("1360"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 289, colStringUni1("1361"), strGroupUni_Kommunikation, False)
        ' From id 290 to 294 the entries are flags, which GetColumn returns as the 1294/1295 texts
        ' rather than as raw bits.
        Addlv(pArrComboByRef, 290, colStringUni1("1362"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 291, colStringUni1("1363"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 292, colStringUni1("1364"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 293, colStringUni1("1365"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 294, colStringUni1("1366"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 295, colStringUni1("1367"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 296, colStringUni1("1368"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 297, colStringUni1("1369"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 298, colStringUni1("1370"), strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 299, colStringUni1("1371"), strGroupUni_Kommunikation, False)
        '------------------------------------------------------------------------------------------------------
        'Freie Angaben
        Addlv(pArrComboByRef, 304, {colStringUni1("2798"), colStringUni1("1070")}, strGroupUni_Kommunikation, False)
        ' The first label picks the relation table and the second picks the column. Keys 2798 to
        ' 2802 stand for ADR_T_RELTABLE1 to 5, and 1070, 1071 and 2768 for KURZ, LANG and
        ' BESCHREIBUNG. So id 305 = {2798, 1071} reads ADR_T_RELTABLE1.LANG, and id 315 = {2801,
        ' 2768} reads ADR_T_RELTABLE4.BESCHREIBUNG.
        Addlv(pArrComboByRef, 305, {colStringUni1("2798"), colStringUni1("1071")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 306, {colStringUni1("2798"), colStringUni1("2768")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 307, {colStringUni1("2799"), colStringUni1("1070")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 308, {colStringUni1("2799"), colStringUni1("1071")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 309, {colStringUni1("2799"), colStringUni1("2768")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 310, {colStringUni1("2800"), colStringUni1("1070")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 311, {colStringUni1("2800"), colStringUni1("1071")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 312, {colStringUni1("2800"), colStringUni1("2768")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 313, {colStringUni1("2801"), colStringUni1("1070")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 314, {colStringUni1("2801"), colStringUni1("1071")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 315, {colStringUni1("2801"), colStringUni1("2768")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 316, {colStringUni1("2802"), colStringUni1("1070")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 317, {colStringUni1("2802"), colStringUni1("1071")}, strGroupUni_Kommunikation, False)
        Addlv(pArrComboByRef, 318, {colStringUni1("2802"), colStringUni1("2768")}, strGroupUni_Kommunikation, False)
        '-----------------------------------------------------------------------------------------------------
        ' Ansprechpartner
        Addlv(pArrComboByRef, 110, colStringUni1("241"), strGroupUni_Verbaende, False)
        ' Ids 111–118 read every contact linked through ADR_ANSPRECH, so an address with three
        ' contacts gives three rows. Ids 121–128 read only the one contact chosen per address and
        ' do not multiply rows.
        Addlv(pArrComboByRef, 111, colStringUni1("240"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 112, colStringUni1("242"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 113, colStringUni1("243"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 114, colStringUni1("244"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 115, colStringUni1("245"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 116, colStringUni1("246"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 117, colStringUni1("247"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 118, colStringUni1("248"), strGroupUni_Verbaende, False)
        ' Ids 180–183 read the creator and change user of the ADR_ANSPRECH row through
        ' USERS_ANSPRECH and USERS_ANSPRECH_AND, and the row's own DATUM and DATUM_ANDERUNG.
        Addlv(pArrComboByRef, 180, colStringUni1("60"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 181, colStringUni1("62"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 182, colStringUni1("61"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 183, colStringUni1("63"), strGroupUni_Verbaende, False)
        ' Id 179 reads ADR_ANSPRECH.FUNKTION. It needs only the ADR_ANSPRECH join, so it gives one
        ' row per contact link even without the contact's own address.
        Addlv(pArrComboByRef, 179, colStringUni1("4399"), strGroupUni_Verbaende, False)
        '-----------------------------------------------------------------------------------------------------
        'Stellvertretender Ansprechpartner
        Addlv(pArrComboByRef, 121, colStringUni1("5137"), strGroupUni_Verbaende, False)
        ' Ids 121–128 mirror ids 111–118 column for column: NUMMER, VORNAME, NAME, TELEFON,
        ' TELEFAX, MOBIL, EMAIL and BEMERKUNG.
        Addlv(pArrComboByRef, 122, colStringUni1("5138"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 123, colStringUni1("5139"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 124, colStringUni1("5140"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 125, colStringUni1("5141"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 126, colStringUni1("5142"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 127, colStringUni1("5143"), strGroupUni_Verbaende, False)
        Addlv(pArrComboByRef, 128, colStringUni1("5144"), strGroupUni_Verbaende, False)
        '-------------------------------------------------------------------------------------
        'Zuordbare Anschriften
        Addlv(pArrComboByRef, 250, colStringUni1("1000"), strGroupUni_Fachlich, False)
        ' Ids 250–257 read the same eight ADR columns as ids 111–118, but from ADR_ZUORD. Id 250
        ' shares label key 1000 with id 2, the address's own number.
        Addlv(pArrComboByRef, 251, colStringUni1("2357"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 252, colStringUni1("2358"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 253, colStringUni1("2359"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 254, colStringUni1("2360"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 255, colStringUni1("2361"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 256, colStringUni1("2362"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 257, colStringUni1("2363"), strGroupUni_Fachlich, False)
        ' Ids 258–261 are the audit fields of ADR_ANSPRECH_ZUORD, the reverse contact link. The
        ' users come through the aliases USERS_ANSPRECH_ZUORD and USERS_ANSPRECH_ZUORD_AND.
        Addlv(pArrComboByRef, 258, colStringUni1("60"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 259, colStringUni1("62"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 260, colStringUni1("61"), strGroupUni_Fachlich, False)
        Addlv(pArrComboByRef, 261, colStringUni1("63"), strGroupUni_Fachlich, False)
        '-----------------------------------------------------------------------------------------------
        ' Bankverbindungen
        Addlv(pArrComboByRef, 130, colStringUni1("177"), strGroupUni_Letzte_Anschrift, False)
        ' Bank fields join ADR_BANK per address. An address with two bank rows appears twice when
        ' any of ids 130–136, 184–187, 433–434 or 444–446 is selected.
        Addlv(pArrComboByRef, 131, colStringUni1("67"), strGroupUni_Letzte_Anschrift, False)
        ' Id 132 reads ADR_BANK.IBAN. GetFrom still joins T_BLZ for it, because ids 130–136 share
        ' one Case.
        Addlv(pArrComboByRef, 132, colStringUni1("68"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 133, colStringUni1("70"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 134, colStringUni1("172"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 135, colStringUni1("173"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 136, colStringUni1("174"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 184, colStringUni1("60"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 185, colStringUni1("62"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 186, colStringUni1("61"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 187, colStringUni1("63"), strGroupUni_Letzte_Anschrift, False)
        ' Ids 433 and 434 read BIC and LANG of T_BLZ, reached through ADR_BANK.ID_T_BLZ.
        Addlv(pArrComboByRef, 433, colStringUni1("66"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 434, colStringUni1("176"), strGroupUni_Letzte_Anschrift, False)
        ' Ids 444 and 445 read MANDAT_NR and GLAUBIGER_ID straight from ADR_BANK, so only the bank
        ' join is added for them.
        Addlv(pArrComboByRef, 444, colStringUni1("987"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 445, colStringUni1("1476"), strGroupUni_Letzte_Anschrift, False)
        Addlv(pArrComboByRef, 446, colStringUni1("165"), strGroupUni_Letzte_Anschrift, False)

        '-----------------------------------------------------------------------------------------------
        'Waldbesitzerdaten
        Addlv(pArrComboByRef, 90, colStringUni1("301"), strGroupUni_Bankverbindungen, False)
        ' Ids 90–109, 165 and 188–191 all go through the ADR_WB join. Ids 100 and 435–438 add a
        ' second join of ADR for the address stored in ADR_WB.ID_ADR_WBFBG.
        Addlv(pArrComboByRef, 91, colStringUni1("302"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 93, colStringUni1("306"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 94, colStringUni1("303"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 95, colStringUni1("304"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 96, colStringUni1("305"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 97, colStringUni1("307"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 98, colStringUni1("308"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 99, colStringUni1("309"), strGroupUni_Bankverbindungen, False)
        ' Id 100 reads ADR_WBFBG.NUMMER. This is the number of the address that
        ' ADR_WB.ID_ADR_WBFBG points to, not the main address number of id 2.
        Addlv(pArrComboByRef, 100, colStringUni1("2762"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 435, colStringUni1("2763"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 436, colStringUni1("2764"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 437, colStringUni1("2765"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 438, colStringUni1("2766"), strGroupUni_Bankverbindungen, False)
        ' Ids 439 and 440 read KURZ and LANG of T_ORTSVERBAND_WBV, joined through
        ' ADR_WB.ID_T_ORTSVERBAND_WBV.
        Addlv(pArrComboByRef, 439, colStringUni1("2816"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 440, colStringUni1("2817"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 101, colStringUni1("310"), strGroupUni_Bankverbindungen, False)
        ' Ids 102 and 103 read ADR_WB.ZUS_FORSTAMT and ADR_WB.ZUS_REVIER as plain text.
        Addlv(pArrComboByRef, 102, colStringUni1("46"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 103, colStringUni1("47"), strGroupUni_Bankverbindungen, False)
        ' Ids 104–109 show the ADR_WB flags OBMANN, OBMANN_STV, VORSTAND and VERTEILER1 to 3 as
        ' the localized yes/no texts.
        Addlv(pArrComboByRef, 104, colStringUni1("48"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 105, colStringUni1("49"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 106, colStringUni1("50"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 107, colStringUni1("51"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 108, colStringUni1("52"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 109, colStringUni1("53"), strGroupUni_Bankverbindungen, False)
        ' Id 165 reads ADR_WB.FOERDERFAEHIG as a yes/no text. Its label key is 620, not 165.
        Addlv(pArrComboByRef, 165, colStringUni1("620"), strGroupUni_Bankverbindungen, False)
        ' Ids 59 and 60 sit among the ADR_WB entries but read the ADR flags IST_BANKEINZUG_BEITRAG
        ' and IST_RECHNUNG_BEITRAG, so they add no join.
        Addlv(pArrComboByRef, 59, colStringUni1("106"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 60, colStringUni1("107"), strGroupUni_Bankverbindungen, False)
        ' Ids 188–191 are the audit fields of the ADR_WB row. The users come through USERS_WB and
        ' USERS_WB_AND.
        Addlv(pArrComboByRef, 188, colStringUni1("60"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 189, colStringUni1("62"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 190, colStringUni1("61"), strGroupUni_Bankverbindungen, False)
        Addlv(pArrComboByRef, 191, colStringUni1("63"), strGroupUni_Bankverbindungen, False)
        '-----------------------------------------------------------------------------------------------------


        'Zertifikate
        Addlv(pArrComboByRef, 138, colStringUni1("33"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 139, colStringUni1("34"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 140, colStringUni1("196"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 141, colStringUni1("197"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 192, colStringUni1("60"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 193, colStringUni1("62"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 194, colStringUni1("61"), strGroupUni_Ansprechpartner, False)
        Addlv(pArrComboByRef, 195, colStringUni1("63"), strGroupUni_Ansprechpartner, False)
        ' Id 302 returns ADR_ZERT.PROZENT with no format set.
        Addlv(pArrComboByRef, 302, colStringUni1("1877"), strGroupUni_Ansprechpartner, False)
        ' Ids 303, 320 and 321 pass True as the last argument, as do ids 234 and 215 further down.
        ' Every other entry in this method passes False.
        Addlv(pArrComboByRef, 303, colStringUni1("1968"), strGroupUni_Ansprechpartner, True)
        Addlv(pArrComboByRef, 320, colStringUni1("1969"), strGroupUni_Ansprechpartner, True)
        Addlv(pArrComboByRef, 321, colStringUni1("165"), strGroupUni_Ansprechpartner, True)
        '-------------------------------------------------------------------------------------------
        'Beitraege
        Addlv(pArrComboByRef, 143, colStringUni1("128"), strGroupUni_Arbeitsverhaeltnisse, False)
        ' Contribution fields join ADR_BEITRAEGE and T_BEITRAGTYP; an address repeats once per
        ' ADR_BEITRAEGE row.
        Addlv(pArrComboByRef, 144, colStringUni1("129"), strGroupUni_Arbeitsverhaeltnisse, False)
        ' Id 144 reads ADR_BEITRAEGE.FLACHE with four decimals. The money fields 143, 145 and 147
        ' use two.
        Addlv(pArrComboByRef, 145, colStringUni1("130"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 146, colStringUni1("131"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 147, colStringUni1("132"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 148, colStringUni1("133"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 196, colStringUni1("60"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 197, colStringUni1("62"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 198, colStringUni1("61"), strGroupUni_Arbeitsverhaeltnisse, False)
        Addlv(pArrComboByRef, 199, colStringUni1("63"), strGroupUni_Arbeitsverhaeltnisse, False)
        ' Id 441 reads ADR_BEITRAEGE.MIN_BEITRAG with two decimals and needs only the
        ' ADR_BEITRAEGE join.
        Addlv(pArrComboByRef, 441, colStringUni1("2875"), strGroupUni_Arbeitsverhaeltnisse, False)
        '--------------------------------------------------------------------------------------------
        'Gebuehrenfbg
        Addlv(pArrComboByRef, 150, colStringUni1("198"), strGroupUni_Waldbesitzerdaten, False)
        ' Id 151 reads ADR_GEBUHREN_FBG.WERT with two decimals. Id 152 reads KENNZEICHEN as
        ' stored.
        Addlv(pArrComboByRef, 151, colStringUni1("199"), strGroupUni_Waldbesitzerdaten, False)
        Addlv(pArrComboByRef, 152, colStringUni1("200"), strGroupUni_Waldbesitzerdaten, False)
        Addlv(pArrComboByRef, 200, colStringUni1("60"), strGroupUni_Waldbesitzerdaten, False)
        Addlv(pArrComboByRef, 201, colStringUni1("62"), strGroupUni_Waldbesitzerdaten, False)
        Addlv(pArrComboByRef, 202, colStringUni1("61"), strGroupUni_Waldbesitzerdaten, False)
        Addlv(pArrComboByRef, 203, colStringUni1("63"), strGroupUni_Waldbesitzerdaten, False)
        '--------------------------------------------------------------------------------------------------------
        'Journal
        Addlv(pArrComboByRef, 154, colStringUni1("54"), strGroupUni_Zertifikate, False)
        ' Journal fields join ADR_JOURNAL per address. Id 158 adds SCH_APPOINTMENTS on top, so an
        ' entry with several appointments repeats.
        Addlv(pArrComboByRef, 155, colStringUni1("55"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 156, colStringUni1("56"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 157, colStringUni1("57"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 158, colStringUni1("623"), strGroupUni_Zertifikate, False)
        ' Id 159 reads T_KAT_JOURNAL.KURZ, the category of the journal entry.
        Addlv(pArrComboByRef, 159, colStringUni1("59"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 204, colStringUni1("60"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 205, colStringUni1("62"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 206, colStringUni1("61"), strGroupUni_Zertifikate, False)
        Addlv(pArrComboByRef, 207, colStringUni1("63"), strGroupUni_Zertifikate, False)
        ' Id 208 shows ADR_JOURNAL.IST_ERINNERUNG as a yes/no text.
        Addlv(pArrComboByRef, 208, colStringUni1("4027"), strGroupUni_Zertifikate, False)
        ' Id 248 reads ADR_DOKUMENTE.DOKUMENT through its own join, one row per ADR_DOKUMENTE row
        ' of the address.
        Addlv(pArrComboByRef, 248, colStringUni1("27"), strGroupUni_Beitraege, False)
        '---------------------------------------------------------------------------------------------------------------
        'Dokumente
        Addlv(pArrComboByRef, 166, colStringUni1("314"), strGroupUni_Gebuehren, False)
        ' Ids 166–168 and 210–214 all read WFP32_DOKUMENTE through one join, so a document count
        ' greater than one repeats the address.
        Addlv(pArrComboByRef, 167, colStringUni1("315"), strGroupUni_Gebuehren, False)
        Addlv(pArrComboByRef, 168, colStringUni1("316"), strGroupUni_Gebuehren, False)
        Addlv(pArrComboByRef, 210, colStringUni1("602"), strGroupUni_Gebuehren, False)
        Addlv(pArrComboByRef, 211, colStringUni1("603"), strGroupUni_Gebuehren, False)
        Addlv(pArrComboByRef, 212, colStringUni1("604"), strGroupUni_Gebuehren, False)
        Addlv(pArrComboByRef, 213, colStringUni1("612"), strGroupUni_Gebuehren, False)
        Addlv(pArrComboByRef, 214, colStringUni1("358"), strGroupUni_Gebuehren, False)
        '-----------------------------------------------------------------------------------------
        Addlv(pArrComboByRef, 230, colStringUni1("6"), strGroupUni_Journal, False)
        ' Ids 230–233 read the parcel's ACL, nation, federal state and district. Each needs the
        ' ADR_GEMARKUNGEN and T_GEMARKUNG chain before its own aliased join.
        Addlv(pArrComboByRef, 231, colStringUni1("618"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 232, colStringUni1("616"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 233, colStringUni1("617"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 234, colStringUni1("924"), strGroupUni_Journal, True)
        Addlv(pArrComboByRef, 215, colStringUni1("619"), strGroupUni_Journal, True)
        Addlv(pArrComboByRef, 235, colStringUni1("925"), strGroupUni_Journal, False)
        ' Ids 216–218 read GEMARKUNG, FLURSTUECK and ORTSNAME of T_GEMARKUNG, one row per parcel
        ' linked to the address.
        Addlv(pArrComboByRef, 216, colStringUni1("328"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 236, colStringUni1("922"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 237, colStringUni1("923"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 217, colStringUni1("329"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 218, colStringUni1("324"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 219, colStringUni1("325"), strGroupUni_Journal, False)
        ' Id 229 reads T_GEMARKUNG.FLUR. Ids 236 and 237 above read ZAEHLER and NENNER of the same
        ' parcel row.
        Addlv(pArrComboByRef, 229, colStringUni1("3177"), strGroupUni_Journal, False)
        ' Id 239 shows T_GEMARKUNG.UNZULASSIG as a yes/no text under the reused label key 165.
        Addlv(pArrComboByRef, 239, colStringUni1("165"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 240, colStringUni1("60"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 241, colStringUni1("62"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 242, colStringUni1("61"), strGroupUni_Journal, False)
        Addlv(pArrComboByRef, 243, colStringUni1("63"), strGroupUni_Journal, False)
        ' Id 443 reads ADR_GEMARKUNGEN.ANTEIL from the link table itself, so it needs no
        ' T_GEMARKUNG join.
        Addlv(pArrComboByRef, 443, colStringUni1("2931"), strGroupUni_Journal, False)
        '--------------------------------------------------------------------------------------------------------
        Addlv(pArrComboByRef, 220, colStringUni1("317"), strGroupUni_Dokumente, False)
        ' Ids 220–225 read WO1 to WO6 of T_QUASATOR. Ids 226 and 227 read its ORTSNAME and LANG.
        Addlv(pArrComboByRef, 221, colStringUni1("318"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 222, colStringUni1("319"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 223, colStringUni1("320"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 224, colStringUni1("321"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 225, colStringUni1("322"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 226, colStringUni1("324"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 227, colStringUni1("339"), strGroupUni_Dokumente, False)
        ' Id 228 reads T_QUASATOR.HEKTAR and, like id 219, sets SUM as its aggregate in GetColumn.
        Addlv(pArrComboByRef, 228, colStringUni1("325"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 244, colStringUni1("60"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 245, colStringUni1("62"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 246, colStringUni1("61"), strGroupUni_Dokumente, False)
        Addlv(pArrComboByRef, 247, colStringUni1("63"), strGroupUni_Dokumente, False)


        '------------------------------------------------------------------------------------------------------------------------------

        Addlv(pArrComboByRef, 351, colStringUni1("1610"), strGroupUni_Freie_Angaben, False)
        ' Ids 351–377 read the ADR_ARB_LOHN row joined on ID_ADR: two dates, then five free dates,
        ' ten free numbers, five free texts and five free bits.
        Addlv(pArrComboByRef, 352, colStringUni1("1611"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 353, colStringUni1("1585"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 354, colStringUni1("1586"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 355, colStringUni1("1587"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 356, colStringUni1("1588"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 357, colStringUni1("1589"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 358, colStringUni1("1590"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 359, colStringUni1("1591"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 360, colStringUni1("1592"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 361, colStringUni1("1593"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 362, colStringUni1("1594"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 363, colStringUni1("1595"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 364, colStringUni1("1596"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 365, colStringUni1("1597"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 366, colStringUni1("1598"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 367, colStringUni1("1599"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 368, colStringUni1("1600"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 369, colStringUni1("1601"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 370, colStringUni1("1602"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 371, colStringUni1("1603"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 372, colStringUni1("1604"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 373, colStringUni1("1605"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 374, colStringUni1("1606"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 375, colStringUni1("1607"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 376, colStringUni1("1608"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 377, colStringUni1("1609"), strGroupUni_Freie_Angaben, False)

        '------------------------------------------------------------------------------------------
        'Feriengut
        Addlv(pArrComboByRef, 378, colStringUni1("1613"), strGroupUni_Freie_Angaben, False)
        ' Ids 378 and 379 read GUTHABEN and DATUM_FERIEN of the newest ADR_ARB_LOHN_FERIENGUT row,
        ' not a total.
        Addlv(pArrComboByRef, 379, colStringUni1("2123"), strGroupUni_Freie_Angaben, False)
        '------------------------------------------------------------------------------------------------
        'Ueberzeitgutschrift
        Addlv(pArrComboByRef, 380, colStringUni1("1614"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 381, colStringUni1("2124"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        'Gesamtdienstalterschenk
        Addlv(pArrComboByRef, 382, colStringUni1("1615"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 383, colStringUni1("2125"), strGroupUni_Freie_Angaben, False)
        '-------------------------------------------------------------------------------------------------------
        'Freigut1
        Addlv(pArrComboByRef, 384, colStringUni1("1616"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 385, colStringUni1("2126"), strGroupUni_Freie_Angaben, False)
        '---------------------------------------------------------------------------------------------------------
        'Freigut2
        Addlv(pArrComboByRef, 386, colStringUni1("1617"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 387, colStringUni1("2127"), strGroupUni_Freie_Angaben, False)
        '------------------------------------------------------------------------------------------------------
        'Sollstundenfaktor
        Addlv(pArrComboByRef, 388, colStringUni1("1618"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 389, colStringUni1("2128"), strGroupUni_Freie_Angaben, False)
        ' Id 390 reads DATUM_BIS of the newest SOLLSTUNDENFAKTOR row, even when that date lies
        ' before DATUM_VON of an older row.
        Addlv(pArrComboByRef, 390, colStringUni1("2129"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        'Arbeitsverhaeltnis
        Addlv(pArrComboByRef, 391, colStringUni1("1619"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        'Lohngruppe
        Addlv(pArrComboByRef, 392, colStringUni1("1671"), GrUni_Warenkatalog, False)
        ' Ids 393–395 read KOSTENSATZ, DATUM_VON and DATUM_BIS of the newest
        ' ADR_ARB_LOHN_LOHNGRUPPE row.
        Addlv(pArrComboByRef, 393, colStringUni1("1672"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 394, colStringUni1("2130"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 395, colStringUni1("2131"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        'FreiWert1
        Addlv(pArrComboByRef, 396, colStringUni1("1620"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 397, colStringUni1("2132"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 398, colStringUni1("2133"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        'FreiWert2
        Addlv(pArrComboByRef, 399, colStringUni1("1621"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 400, colStringUni1("2134"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 401, colStringUni1("2135"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        'FreiWert3

        Addlv(pArrComboByRef, 402, colStringUni1("1622"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 403, colStringUni1("2136"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 404, colStringUni1("2137"), strGroupUni_Freie_Angaben, False)
        ' Id 405 reads ACL_ZEIT.KURZ, the ACL referenced by ADR_ARB_LOHN.ID_ACL_ZEIT.
        Addlv(pArrComboByRef, 405, colStringUni1("1876"), strGroupUni_Freie_Angaben, False)
        '-----------------------------------------------------------------------------------------------------------
        Addlv(pArrComboByRef, 406, colStringUni1("4689"), strGroupUni_Freie_Angaben, False)
        ' Ids 406–410 read KURZ of T_RELTABLE through ADR_ARB_LOHN. Their aliases T_RELTABLE1 to 5
        ' differ from the ADR_T_RELTABLE1 to 5 aliases of ids 304–318, so both sets can be joined
        ' together.
        Addlv(pArrComboByRef, 407, colStringUni1("4690"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 408, colStringUni1("4691"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 409, colStringUni1("4692"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 410, colStringUni1("4693"), strGroupUni_Freie_Angaben, False)

        ' Ids 412–414 share the ADR_FHPDATLOG_STATUS_MEDIA join, and id 412 adds T_JALVEVIA_DATLOG_TYP
        ' on top.
        Addlv(pArrComboByRef, 412, colStringUni1("4722"), strGroupUni_Funktionen, False)
        ' Ids 413 and 414 read STATUS_ID and MEDIENTYP of ADR_FHPDATLOG_STATUS_MEDIA as stored.
        Addlv(pArrComboByRef, 413, colStringUni1("4723"), strGroupUni_Funktionen, False)
        Addlv(pArrComboByRef, 414, colStringUni1("4724"), strGroupUni_Funktionen, False)

        'Lagerplatz
        Addlv(pArrComboByRef, 421, colStringUni1("2143"), strGroupUni_Freie_Angaben, False)
        ' Storage-place fields join ADR_LAGERPLATZ per address, so an address with several storage
        ' places repeats once per place.
        Addlv(pArrComboByRef, 422, colStringUni1("2151"), strGroupUni_Freie_Angaben, False)
        ' Ids 421–425 read LAGERNAME, ORT, PLZ, STRASSE and TECH_EMAIL of the storage place
        ' directly from ADR_LAGERPLATZ.
        Addlv(pArrComboByRef, 423, colStringUni1("2145"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 424, colStringUni1("2144"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 425, colStringUni1("2146"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 426, colStringUni1("2147"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 427, colStringUni1("2148"), strGroupUni_Freie_Angaben, False)
        ' Ids 428–431 give the storage place's coordinates through GEO_POS_LAGER, a second join of
        ' GEO_POSITION apart from the GEO_POS_ADR of ids 85–88.
        Addlv(pArrComboByRef, 428, colStringUni1("1874"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 429, colStringUni1("1875"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 430, colStringUni1("1845"), strGroupUni_Freie_Angaben, False)
        Addlv(pArrComboByRef, 431, colStringUni1("1846"), strGroupUni_Freie_Angaben, False)

        'Web-User
        Addlv(pArrComboByRef, 451, colStringUni1("152"), strGroupUni_Eudr, False)
        ' Label 62, used for the DATUM columns elsewhere, heads WEB_USERS.CREATION_DATE (id 452)
        ' here.
        Addlv(pArrComboByRef, 452, colStringUni1("62"), strGroupUni_Eudr, False)
        ' Ids 453 and 454 read IS_APPROVED and IS_LOCKED of WEB_USERS as stored, not as the
        ' 1294/1295 texts.
        Addlv(pArrComboByRef, 453, colStringUni1("3983"), strGroupUni_Eudr, False)
        Addlv(pArrComboByRef, 454, colStringUni1("3984"), strGroupUni_Eudr, False)
        Addlv(pArrComboByRef, 455, colStringUni1("3985"), strGroupUni_Eudr, False)
        Addlv(pArrComboByRef, 456, colStringUni1("3986"), strGroupUni_Eudr, False)
        ' Id 457 reads the web user's ACL under the alias WEB_USERS_ACL. Id 458 reads its USERS
        ' row under WEB_USERS_BENUTZER.
        Addlv(pArrComboByRef, 457, colStringUni1("3157"), strGroupUni_Eudr, False)
        Addlv(pArrComboByRef, 458, colStringUni1("295"), strGroupUni_Eudr, False)

    End Sub

    ''' <summary>
    ''' Returns the SQL expression for field pId. It also sets the display format and, for a few
    ''' fields, the aggregate to use when grouping. An id with no Case returns an empty string, with
    ''' format and aggregate left empty.
    ''' </summary>
    Public Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        Dim strColumnRet As String = ""
        ' Both ByRef outputs are cleared first, so a format or aggregate left from the caller's
        ' previous field never sticks to this one.
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        ' The new generator answers first. An empty result falls through to the Select below, so
        ' ids it does not know still get their legacy expression.
        If useNewGenerator Then
            ' Declared As Object and compared with "" below, so the comparison is resolved at run
            ' time. A non-empty result is returned as it came back.
            Dim strRes As Object
            strRes = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If strRes <> "" Then
                strColumnRet = strRes
                Return strColumnRet
            End If
        End If

        ' The alias before each dot must be one that GetFrom adds for the same id, or for a parent
        ' id it requests. Case 97, for example, reads T_MITGLIEDSART.KURZ, and GetFrom Case 97
        ' adds ADR_WB through id 90 and then T_MITGLIEDSART. An alias with no join makes SQL
        ' Server reject the whole query.
        Select Case pId
            Case 1
                strColumnRet = "ADR.ID"
                ' Format "0" shows a whole number without group separators, so 12345 shows as
                ' "12345".
                pstrFormatByRef = "0"
            Case 2
                ' Converted so the number sorts and groups as a number: "10" comes after "9", not
                ' between "1" and "2". A NUMMER that is not numeric makes SQL Server fail the
                ' whole query with a conversion error.
                strColumnRet = "CONVERT(NUMERIC,ADR.NUMMER)"
            Case 3
                ' A uniqueidentifier is 36 characters as text, so NVARCHAR(50) holds it whole.
                strColumnRet = "CONVERT(NVARCHAR(50),ADR.GUID)"
            Case 4
                ' Ids 4–12 return bare ADR columns and set no format, so pstrFormatByRef stays
                ' empty from the reset above.
                strColumnRet = "ADR.MATCHCODE"
            Case 5
                strColumnRet = "ADR.KURZBEZEICHNUNG"
            Case 6
                strColumnRet = "ADR.FIRMA"
            Case 7
                strColumnRet = "ADR.ANREDE"
            Case 8
                strColumnRet = "ADR.VORNAME"
            Case 9
                strColumnRet = "ADR.NAME"
            Case 10
                strColumnRet = "ADR.STRASSE"
            Case 11
                strColumnRet = "ADR.PLZ"
            Case 12
                strColumnRet = "ADR.ORT"
            Case 13
                ' T_NATIONEN under its plain name belongs to id 13's join. Ids 53, 231 and 426
                ' read the same table through their own aliases.
                strColumnRet = "T_NATIONEN.LANG"
            Case 14
                strColumnRet = "T_BUNDESLAND.LANG"
            Case 15
                strColumnRet = "T_LANDKREIS.LANG"
            Case 18
                strColumnRet = "ADR.TELEFON"
            Case 19
                strColumnRet = "ADR.TELEFAX"
            Case 20
                strColumnRet = "ADR.MOBIL"
            Case 21
                strColumnRet = "ADR.EMAIL"
            Case 22
                ' ACL_ORG is the ACL joined through ADR.ID_ACL_ORG. Id 32 reads LANG of the same
                ' row.
                strColumnRet = "ACL_ORG.KURZ"
            Case 24
                ' Id 24 reads the category's LANG and id 163 its KURZ. Both depend on the ADR_KAT
                ' and T_KAT_ADRESS joins of GetFrom Case 24, 163, so each category link gives one
                ' row.
                strColumnRet = "T_KAT_ADRESS.LANG"
            Case 25
                ' Ids 25 and 26 read KURZ and LANG of ACL, joined under its plain name through
                ' ADR.ID_ACL.
                strColumnRet = "ACL.KURZ"
            Case 26
                strColumnRet = "ACL.LANG"
            Case 27
                ' USERS without an alias is the user in ADR.ID_USERS. The change user of id 29
                ' needs the separate alias USERS_AND, because one table name can be joined only
                ' once per alias.
                strColumnRet = "USERS.KURZ"
            Case 28
                strColumnRet = "ADR.DATUM"
                ' The date format gives a two-digit day and month and a four-digit year, separated
                ' by dots. No time part is shown.
                pstrFormatByRef = "dd.MM.yyyy"
            Case 29
                strColumnRet = "USERS_AND.KURZ"
            Case 30
                strColumnRet = "ADR.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 31
                strColumnRet = "ADR.BEMERKUNG"
            Case 32
                strColumnRet = "ACL_ORG.LANG"
            Case 33
                strColumnRet = "ADR.ORTTEIL"
            Case 34
                strColumnRet = "ADR.AKADEMISCHER_TITEL"
            Case 35
                strColumnRet = "ADR.NAMENSZUSATZ"
            Case 36
                ' KAT is the column name that the derived table ADR_KAT_XML in GetFrom Case 36
                ' gives its STUFF result. A rename must change both places.
                strColumnRet = "ADR_KAT_XML.KAT"
            Case 37
                ' GR is the column name of the derived table ADR_GR_XML in GetFrom Case 37. Ids 38
                ' and 39 use UNTERBEREICH and BEREICH the same way.
                strColumnRet = "ADR_GR_XML.GR"
            Case 38
                strColumnRet = "ADR_UNTERBEREICH_XML.UNTERBEREICH"
            Case 39
                strColumnRet = "ADR_BEREICH_XML.BEREICH"
            Case 40
                ' T_WAEHRUNG comes from the join of GetFrom Case 40 on ADR.ID_T_WAEHRUNG.
                strColumnRet = "T_WAEHRUNG.KURZ"
            Case 41
                ' Flag columns become localized texts. Only the value 1 gives the text under key
                ' 1294; 0, NULL and any other value give the text under key 1295. A missing child
                ' row (NULL from a LEFT JOIN) therefore shows the 1295 text, not a blank. Both
                ' texts are placed between single quotes in the SQL, so they must not contain a
                ' single quote themselves.
                strColumnRet = "(CASE WHEN ADR.IST_ANLIEFERBESTAETIGUNG=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 42
                ' Same construction as id 41, for IST_LOGISTIKKOORDINATOR, with the same quoting
                ' rule for both texts.
                strColumnRet = "(CASE WHEN ADR.IST_LOGISTIKKOORDINATOR=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 43
                ' Ids 43–45 return the KARTE columns of ADR as stored, with no format.
                strColumnRet = "ADR.KARTE_SYMBOL"
            Case 44
                strColumnRet = "ADR.KARTE_FARBE_TEXT"
            Case 45
                strColumnRet = "ADR.KARTE_FARBE_HINTERGRUND"
            Case 50
                strColumnRet = "ADR.STRASSE_LI"
            Case 51
                strColumnRet = "ADR.PLZ_LI"
            Case 52
                strColumnRet = "ADR.ORT_LI"
            Case 53
                ' T_NATIONEN_LI is the nation joined through ADR.ID_T_NATIONEN_LI. Id 53 reads its
                ' KURZ_NATIO and id 54 its LANG.
                strColumnRet = "T_NATIONEN_LI.KURZ_NATIO"
            Case 54
                strColumnRet = "T_NATIONEN_LI.LANG"
            Case 55
                strColumnRet = "ADR.INTERNET"
            Case 56
                strColumnRet = "ADR.SOCIALMEDIA"
            Case 57
                strColumnRet = "ADR.VOIP"
            Case 58
                ' Birth date, formatted like the other date columns.
                strColumnRet = "ADR.GEBURTSDATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 59
                ' The lower-case keywords produce the same SQL as the upper-case flag Cases,
                ' because SQL Server keywords are not case-sensitive.
                strColumnRet = "(Case When ADR.IST_BANKEINZUG_BEITRAG=1 Then '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 60
                strColumnRet = "(CASE WHEN ADR.IST_RECHNUNG_BEITRAG=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 61
                strColumnRet = "(CASE WHEN ADR.IST_BANK_EINZUG=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 62
                strColumnRet = "(CASE WHEN ADR.IST_BANK_UEBERW=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 63
                strColumnRet = "(CASE WHEN ADR.IST_KLEINMENGEN=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 64
                ' Returned as stored. Unlike the GUID of id 3, it is not converted to text.
                strColumnRet = "ADR.NL_GUID_WEBFIRMA"
            Case 65
                strColumnRet = "(CASE WHEN ADR.UNZULASSIG=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 66
                ' T_KONTO is joined twice, as KONTO_DEBITOR and KONTO_KREDITOR, so ids 66–69 can
                ' read both accounts of one address side by side.
                strColumnRet = "KONTO_DEBITOR.NUMMER"
            Case 67
                strColumnRet = "KONTO_DEBITOR.LANG"
            Case 68
                strColumnRet = "KONTO_KREDITOR.NUMMER"
            Case 69
                strColumnRet = "KONTO_KREDITOR.LANG"
            Case 70
                ' Ids 70 and 71 are text columns of ADR itself and need no T_KONTO join.
                strColumnRet = "ADR.FIBU_DEBITORKONTO"
            Case 71
                strColumnRet = "ADR.FIBU_KREDITORKONTO"
            Case 72
                strColumnRet = "ADR.SKONTOTAGE1"
                pstrFormatByRef = "0"
            Case 73
                strColumnRet = "ADR.SKONTO1"
                ' One decimal place: 3 shows as "3.0" and 2.5 as "2.5".
                pstrFormatByRef = "0.0"
            Case 74
                strColumnRet = "ADR.SKONTOTAGE2"
                pstrFormatByRef = "0"
            Case 75
                strColumnRet = "ADR.SKONTO2"
                pstrFormatByRef = "0.0"
            Case 76
                strColumnRet = "ADR.NETTOTAGE"
                pstrFormatByRef = "0"
            Case 77
                strColumnRet = "ADR.STEUERNUMMER"
            Case 78
                strColumnRet = "ADR.UID_NUMMER"
            Case 79
                ' T_MWST comes from GetFrom Case 79 through ADR.ID_T_MWST.
                strColumnRet = "T_MWST.KURZ"
            Case 80
                ' T_KAT_PREISE comes from GetFrom Case 80 through ADR.ID_T_KAT_PREISE.
                strColumnRet = "T_KAT_PREISE.KURZ"
            Case 81
                ' Tests only for NULL, so an empty password string still counts as set and gives
                ' the 1294 text.
                strColumnRet = "(CASE WHEN ADR.JALVEVIA_PASSWORT IS NOT NULL THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 82
                ' Ids 82 and 83 share the T_UNZULASSIG_GRUND join of GetFrom Case 82, 83.
                strColumnRet = "T_UNZULASSIG_GRUND.KURZ"
            Case 83
                strColumnRet = "T_UNZULASSIG_GRUND.LANG"
            Case 84
                ' Ids 84 and 89 are plain ADR columns and have no Case in GetFrom.
                strColumnRet = "ADR.DUNS_NUMMER"
            Case 85
                ' Id 85 reads the Y coordinate and id 86 the X coordinate. Ids 87 and 88 give the
                ' same pair through the DMS functions.
                strColumnRet = "dbo.GetCoordinate_Y(GEO_POS_ADR.GEO)"
                pstrFormatByRef = "0f"
            Case 86
                strColumnRet = "dbo.GetCoordinate_X(GEO_POS_ADR.GEO)"
                pstrFormatByRef = "0f"
            Case 87
                strColumnRet = "dbo.GetCoordinate_Y_DMS(GEO_POS_ADR.GEO)"
            Case 88
                strColumnRet = "dbo.GetCoordinate_X_DMS(GEO_POS_ADR.GEO)"
            Case 89
                strColumnRet = "ADR.POSTFACH"
            Case 90
                ' ADR_WB comes from the shared join of GetFrom. An address without an ADR_WB row
                ' keeps its row and shows NULL here.
                strColumnRet = "ADR_WB.DATUM_EINTRITT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 91
                strColumnRet = "ADR_WB.DATUM_AUSTRITT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 92
                ' ADR_WB.ID is shown as a whole number.
                strColumnRet = "ADR_WB.ID"
                pstrFormatByRef = "0"
            Case 93
                strColumnRet = "ADR_WB.ORTSVERBAND"
            Case 94
                strColumnRet = "ADR_WB.FLAECHE_WALD"
                ' Areas keep four decimals, so 12.5 shows as "12.5000".
                pstrFormatByRef = "0.0000"
            Case 95
                strColumnRet = "ADR_WB.FLAECHE_GESAMT"
                pstrFormatByRef = "0.0000"
            Case 96
                strColumnRet = "ADR_WB.HAUSNAME"
            Case 97
                ' T_MITGLIEDSART is reached through ADR_WB.ID_T_MITGLIEDSART, so GetFrom adds
                ' ADR_WB before it.
                strColumnRet = "T_MITGLIEDSART.KURZ"
            Case 98
                strColumnRet = "ADR_WB.AUSTRITTSGRUND"
            Case 99
                ' T_EIGENTUMSART is reached through ADR_WB.ID_T_EIGENTUMSART, in the same order as
                ' id 97.
                strColumnRet = "T_EIGENTUMSART.KURZ"
            Case 100
                ' ADR_WBFBG is the second join of ADR, reached through ADR_WB.ID_ADR_WBFBG. Ids
                ' 435–438 read other columns of the same row.
                strColumnRet = "ADR_WBFBG.NUMMER"
            Case 101
                strColumnRet = "ADR_WB.BEMERKUNG"
            Case 102
                strColumnRet = "ADR_WB.ZUS_FORSTAMT"
            Case 103
                strColumnRet = "ADR_WB.ZUS_REVIER"
            Case 104
                ' The spaces around "=" change nothing in SQL. The result is the same yes/no text
                ' pattern as for the ADR flags.
                strColumnRet = "(Case When ADR_WB.OBMANN = 1 Then '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 105
                strColumnRet = "(CASE WHEN ADR_WB.OBMANN_STV = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 106
                strColumnRet = "(CASE WHEN ADR_WB.VORSTAND = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 107
                strColumnRet = "(CASE WHEN ADR_WB.VERTEILER1 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 108
                strColumnRet = "(CASE WHEN ADR_WB.VERTEILER2 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 109
                strColumnRet = "(CASE WHEN ADR_WB.VERTEILER3 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 165
                ' Id 165 reads ADR_WB.FOERDERFAEHIG and belongs to the shared ADR_WB join in
                ' GetFrom, even though its number lies outside the range 90–109.
                strColumnRet = "(CASE WHEN ADR_WB.FOERDERFAEHIG = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"


            Case 161
                ' Ids 161 and 162 read LANG and KURZ of T_GR_ADRESS through ADR_GR. An address
                ' with two groups gives two rows, unlike the single text of id 37.
                strColumnRet = "T_GR_ADRESS.LANG"
            Case 162
                strColumnRet = "T_GR_ADRESS.KURZ"
            Case 163
                ' Same T_KAT_ADRESS row as id 24, so selecting both adds no rows.
                strColumnRet = "T_KAT_ADRESS.KURZ"
            Case 110
                ' The STANDART flag of each ADR_ANSPRECH row. With three contact links the address
                ' appears three times.
                strColumnRet = "(CASE WHEN ADR_ANSPRECH.STANDART = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"

            Case 111
                ' One row per linked contact in ADR_ANSPRECH.
                strColumnRet = "ADR_ALL_ANSPRECH.NUMMER"
            Case 112
                strColumnRet = "ADR_ALL_ANSPRECH.VORNAME"
            Case 113
                strColumnRet = "ADR_ALL_ANSPRECH.NAME"
            Case 114
                strColumnRet = "ADR_ALL_ANSPRECH.TELEFON"
            Case 115
                strColumnRet = "ADR_ALL_ANSPRECH.TELEFAX"
            Case 116
                strColumnRet = "ADR_ALL_ANSPRECH.MOBIL"
            Case 117
                strColumnRet = "ADR_ALL_ANSPRECH.EMAIL"
            Case 118
                strColumnRet = "ADR_ALL_ANSPRECH.BEMERKUNG"
            Case 121
                ' From ST_ANSPRECH, so at most one contact per address. Unlike ids 111–118, these
                ' do not add rows.
                strColumnRet = "ADR_ST_ANSPRECH.NUMMER"
            Case 122
                strColumnRet = "ADR_ST_ANSPRECH.VORNAME"
            Case 123
                strColumnRet = "ADR_ST_ANSPRECH.NAME"
            Case 124
                strColumnRet = "ADR_ST_ANSPRECH.TELEFON"
            Case 125
                strColumnRet = "ADR_ST_ANSPRECH.TELEFAX"
            Case 126
                strColumnRet = "ADR_ST_ANSPRECH.MOBIL"
            Case 127
                strColumnRet = "ADR_ST_ANSPRECH.EMAIL"
            Case 128
                strColumnRet = "ADR_ST_ANSPRECH.BEMERKUNG"
            Case 130
                ' T_BLZ is joined after ADR_BANK, one bank-code row per bank row of the address.
                strColumnRet = "T_BLZ.NUMMER"
            Case 131
                ' Ids 131–136 read ADR_BANK directly. Each bank row of the address gives its own
                ' result row.
                strColumnRet = "ADR_BANK.KONTO"
            Case 132
                strColumnRet = "ADR_BANK.IBAN"
            Case 133
                strColumnRet = "ADR_BANK.KONTOINHABER"
            Case 134
                strColumnRet = "ADR_BANK.DAT_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 135
                strColumnRet = "ADR_BANK.DAT_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 136
                strColumnRet = "ADR_BANK.BEMERKUNG"
            Case 138
                ' T_ZERT_ART is read through ADR_ZERT.ID_T_ZERT_ART.
                strColumnRet = "T_ZERT_ART.KURZ"
            Case 139
                ' One result row per ADR_ZERT row, so an address with two certificates appears
                ' twice.
                strColumnRet = "ADR_ZERT.NUMMER"
            Case 140
                strColumnRet = "ADR_ZERT.DAT_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 141
                strColumnRet = "ADR_ZERT.DAT_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 143
                ' Two decimals: 7.5 shows as "7.50".
                strColumnRet = "ADR_BEITRAEGE.FIXBEITRAG"
                pstrFormatByRef = "0.00"
            Case 144
                ' The area keeps four decimals, like the ADR_WB areas of ids 94 and 95.
                strColumnRet = "ADR_BEITRAEGE.FLACHE"
                pstrFormatByRef = "0.0000"
            Case 145
                strColumnRet = "ADR_BEITRAEGE.WEITERE"
                pstrFormatByRef = "0.00"
            Case 146
                ' ANGEFANGENE of the contribution row, shown as a yes/no text.
                strColumnRet = "(CASE WHEN ADR_BEITRAEGE.ANGEFANGENE=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 147
                strColumnRet = "ADR_BEITRAEGE.FLACHENBEIRTRAG"
                pstrFormatByRef = "0.00"
            Case 148
                ' T_BEITRAGTYP is joined through ADR_BEITRAEGE.ID_T_BEITRAGTYP.
                strColumnRet = "T_BEITRAGTYP.NUMMER"
            Case 150
                ' Ids 150–152 read ADR_GEBUHREN_FBG, one result row per fee row of the address.
                strColumnRet = "ADR_GEBUHREN_FBG.NAME"
            Case 151
                strColumnRet = "ADR_GEBUHREN_FBG.WERT"
                pstrFormatByRef = "0.00"
            Case 152
                strColumnRet = "ADR_GEBUHREN_FBG.KENNZEICHEN"
            Case 154
                ' Ids 154 and 155 set no format, so pstrFormatByRef stays empty for TIME_FROM and
                ' TIME_TO.
                strColumnRet = "ADR_JOURNAL.TIME_FROM"
            Case 155
                strColumnRet = "ADR_JOURNAL.TIME_TO"
            Case 156
                strColumnRet = "ADR_JOURNAL.BETREFF"
            Case 157
                strColumnRet = "ADR_JOURNAL.NOTIZ"
            Case 158
                ' STARTDATE of the appointment, with no format set.
                strColumnRet = "SCH_APPOINTMENTS.STARTDATE"
            Case 159
                ' T_KAT_JOURNAL is joined through ADR_JOURNAL.ID_T_KAT_JOURNAL.
                strColumnRet = "T_KAT_JOURNAL.KURZ"
            Case 166
                ' WFP32_DOKUMENTE is joined on its ID_ADR. Ids 166–168 and 210–214 read the same
                ' row.
                strColumnRet = "WFP32_DOKUMENTE.ART"
            Case 167
                strColumnRet = "WFP32_DOKUMENTE.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 168
                strColumnRet = "WFP32_DOKUMENTE.DOC_NUMMER"
            Case 170
                ' Ids 170–173 are plain ADR columns and have no Case in GetFrom.
                strColumnRet = "ADR.TELEFON_PRIVAT"
            Case 171
                strColumnRet = "ADR.TELEFON_GESCH"
            Case 172
                strColumnRet = "ADR.MOBIL_PRIVAT"
            Case 173
                strColumnRet = "ADR.MOBIL_GESCH"
            Case 179
                ' FUNKTION of the ADR_ANSPRECH row, available without joining the contact's
                ' address.
                strColumnRet = "ADR_ANSPRECH.FUNKTION"
            Case 180
                ' The alias USERS_ANSPRECH keeps this user apart from the USERS join of id 27 on
                ' the same query.
                strColumnRet = "USERS_ANSPRECH.KURZ"
            Case 181
                strColumnRet = "ADR_ANSPRECH.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 182
                strColumnRet = "USERS_ANSPRECH_AND.KURZ"
            Case 183
                strColumnRet = "ADR_ANSPRECH.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 184
                ' USERS_BANK is the user in ADR_BANK.ID_USERS, joined after ADR_BANK.
                strColumnRet = "USERS_BANK.KURZ"
            Case 185
                strColumnRet = "ADR_BANK.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 186
                strColumnRet = "USERS_BANK_AND.KURZ"
            Case 187
                strColumnRet = "ADR_BANK.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 188
                ' USERS_WB is the user in ADR_WB.ID_USERS, joined after ADR_WB.
                strColumnRet = "USERS_WB.KURZ"
            Case 189
                strColumnRet = "ADR_WB.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 190
                strColumnRet = "USERS_WB_AND.KURZ"
            Case 191
                strColumnRet = "ADR_WB.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 192
                ' USERS_ZERT is the user in ADR_ZERT.ID_USERS.
                strColumnRet = "USERS_ZERT.KURZ"
            Case 193
                strColumnRet = "ADR_ZERT.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 194
                strColumnRet = "USERS_ZERT_AND.KURZ"
            Case 195
                strColumnRet = "ADR_ZERT.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 196
                ' USERS_BEITRAEGE is the user in ADR_BEITRAEGE.ID_USERS.
                strColumnRet = "USERS_BEITRAEGE.KURZ"
            Case 197
                strColumnRet = "ADR_BEITRAEGE.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 198
                strColumnRet = "USERS_BEITRAEGE_AND.KURZ"
            Case 199
                strColumnRet = "ADR_BEITRAEGE.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 200
                ' USERS_GEBUHREN_FBG is the user in ADR_GEBUHREN_FBG.ID_USERS.
                strColumnRet = "USERS_GEBUHREN_FBG.KURZ"
            Case 201
                strColumnRet = "ADR_GEBUHREN_FBG.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 202
                strColumnRet = "USERS_GEBUHREN_FBG_AND.KURZ"
            Case 203
                strColumnRet = "ADR_GEBUHREN_FBG.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 204
                ' USERS_JOURNAL is the user in ADR_JOURNAL.ID_USERS.
                strColumnRet = "USERS_JOURNAL.KURZ"
            Case 205
                strColumnRet = "ADR_JOURNAL.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 206
                strColumnRet = "USERS_JOURNAL_AND.KURZ"
            Case 207
                strColumnRet = "ADR_JOURNAL.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 208
                ' IST_ERINNERUNG of the journal entry, as a yes/no text.
                strColumnRet = "(Case When ADR_JOURNAL.IST_ERINNERUNG = 1 Then '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 210
                ' VERTRAG and ZAHLBETRAG of the document are returned as stored. Only the payment
                ' date gets a format.
                strColumnRet = "WFP32_DOKUMENTE.VERTRAG"
            Case 211
                strColumnRet = "WFP32_DOKUMENTE.ZAHLBETRAG"
            Case 212
                strColumnRet = "WFP32_DOKUMENTE.ZAHLDATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 213
                strColumnRet = "WFP32_DOKUMENTE.DOC_FILENAME"
            Case 214
                strColumnRet = "WFP32_DOKUMENTE.BEMERKUNG"
            Case 215
                ' T_GEMARKUNG is reached through the link table ADR_GEMARKUNGEN, one row per
                ' linked parcel.
                strColumnRet = "T_GEMARKUNG.GEMEINDE"
            Case 216
                strColumnRet = "T_GEMARKUNG.GEMARKUNG"
            Case 217
                strColumnRet = "T_GEMARKUNG.FLURSTUECK"
            Case 218
                strColumnRet = "T_GEMARKUNG.ORTSNAME"
            Case 219
                strColumnRet = "T_GEMARKUNG.HEKTAR"
                pstrFormatByRef = "0.0000"
                ' With SUM set, a grouped report adds up the hectares in each group: 1.25 and 0.75
                ' give 2.0000 in the format above. Ids 219 and 228 are the only ones here that set
                ' an aggregate.
                pstrAgregateByRef = "SUM"
            Case 220
                ' T_QUASATOR is joined on its ID_ADR_WB against ADR.ID.
                strColumnRet = "T_QUASATOR.WO1"
            Case 221
                strColumnRet = "T_QUASATOR.WO2"
            Case 222
                strColumnRet = "T_QUASATOR.WO3"
            Case 223
                strColumnRet = "T_QUASATOR.WO4"
            Case 224
                strColumnRet = "T_QUASATOR.WO5"
            Case 225
                strColumnRet = "T_QUASATOR.WO6"
            Case 226
                strColumnRet = "T_QUASATOR.ORTSNAME"
            Case 227
                strColumnRet = "T_QUASATOR.LANG"
            Case 228
                strColumnRet = "T_QUASATOR.HEKTAR"
                pstrFormatByRef = "0.0000"
                ' Same SUM rule as id 219, for the hectares of T_QUASATOR.
                pstrAgregateByRef = "SUM"
            Case 229
                strColumnRet = "T_GEMARKUNG.FLUR"
                pstrFormatByRef = "0x"
            Case 230
                ' ACL_GEM is the ACL referenced by T_GEMARKUNG.ID_ACL.
                strColumnRet = "ACL_GEM.KURZ"
            Case 231
                strColumnRet = "T_NATIONEN_GEM.KURZ_NATIO"
            Case 232
                strColumnRet = "T_BUNDESLAND_GEM.KURZ"
            Case 233
                ' NUMMER of the district, not KURZ as for the federal state of id 232.
                strColumnRet = "T_LANDKREIS_GEM.NUMMER"
            Case 234
                ' Ids 234 and 235 return the parcel's codes as stored, with no format.
                strColumnRet = "T_GEMARKUNG.GEMEINDESCHLUESSEL"
            Case 235
                strColumnRet = "T_GEMARKUNG.GEMARKUNGSKENNZAHL"
            Case 236
                strColumnRet = "T_GEMARKUNG.ZAEHLER"
            Case 237
                strColumnRet = "T_GEMARKUNG.NENNER"
            Case 239
                ' UNZULASSIG of the parcel. A missing parcel row gives the 1295 text.
                strColumnRet = "(CASE WHEN T_GEMARKUNG.UNZULASSIG = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 240
                ' USERS_GEM and USERS_GEM_AND are the users of the T_GEMARKUNG row.
                strColumnRet = "USERS_GEM.KURZ"
            Case 241
                strColumnRet = "T_GEMARKUNG.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 242
                strColumnRet = "USERS_GEM_AND.KURZ"
            Case 243
                strColumnRet = "T_GEMARKUNG.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 244
                ' USERS_WALD and USERS_WALD_AND are the users of the T_QUASATOR row, joined after
                ' T_QUASATOR.
                strColumnRet = "USERS_WALD.KURZ"
            Case 245
                strColumnRet = "T_QUASATOR.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 246
                strColumnRet = "USERS_WALD_AND.KURZ"
            Case 247
                strColumnRet = "T_QUASATOR.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 248
                ' ADR_DOKUMENTE is a separate table from WFP32_DOKUMENTE.
                strColumnRet = "ADR_DOKUMENTE.DOKUMENT"
            Case 250
                ' ADR_ZUORD is the address that lists the current address as its contact, the
                ' reverse of ADR_ALL_ANSPRECH.
                strColumnRet = "ADR_ZUORD.NUMMER"
            Case 251
                ' Ids 251–257 read further columns of the same ADR_ZUORD row as id 250.
                strColumnRet = "ADR_ZUORD.VORNAME"
            Case 252
                strColumnRet = "ADR_ZUORD.NAME"
            Case 253
                strColumnRet = "ADR_ZUORD.TELEFON"
            Case 254
                strColumnRet = "ADR_ZUORD.TELEFAX"
            Case 255
                strColumnRet = "ADR_ZUORD.MOBIL"
            Case 256
                strColumnRet = "ADR_ZUORD.EMAIL"
            Case 257
                strColumnRet = "ADR_ZUORD.BEMERKUNG"
            Case 258
                ' The users of the reverse contact link, joined after ADR_ANSPRECH_ZUORD.
                strColumnRet = "USERS_ANSPRECH_ZUORD.KURZ"
            Case 259
                ' DATUM of the reverse link row, not of ADR_ZUORD.
                strColumnRet = "ADR_ANSPRECH_ZUORD.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 260
                strColumnRet = "USERS_ANSPRECH_ZUORD_AND.KURZ"
            Case 261
                strColumnRet = "ADR_ANSPRECH_ZUORD.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 270
                ' Ids 270–274 are the five free dates of ADR_FREE, each with the date format.
                strColumnRet = "ADR_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 271
                strColumnRet = "ADR_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 272
                strColumnRet = "ADR_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 273
                strColumnRet = "ADR_FREE.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 274
                strColumnRet = "ADR_FREE.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 275
                strColumnRet = "ADR_FREE.FREINUM1"
                ' "0" rounds to whole numbers, so a stored 2.6 shows as "3". FREINUM6 to FREINUM10
                ' keep four decimals instead.
                pstrFormatByRef = "0"
            Case 276
                strColumnRet = "ADR_FREE.FREINUM2"
                pstrFormatByRef = "0"
            Case 277
                strColumnRet = "ADR_FREE.FREINUM3"
                pstrFormatByRef = "0"
            Case 278
                strColumnRet = "ADR_FREE.FREINUM4"
                pstrFormatByRef = "0"
            Case 279
                strColumnRet = "ADR_FREE.FREINUM5"
                pstrFormatByRef = "0"
            Case 280
                ' Ids 280–284 set no format, so pstrFormatByRef stays empty for ADR_FREE.FREINUM6
                ' to FREINUM10. The four-decimal format is set for ADR_ARB_LOHN.FREINUM6 to
                ' FREINUM10, ids 363–367.
                strColumnRet = "ADR_FREE.FREINUM6"
            Case 281
                strColumnRet = "ADR_FREE.FREINUM7"
            Case 282
                strColumnRet = "ADR_FREE.FREINUM8"
            Case 283
                strColumnRet = "ADR_FREE.FREINUM9"
            Case 284
                strColumnRet = "ADR_FREE.FREINUM10"
            Case 285
                ' Ids 285–289 return FREITEXT1 to 5. The texts 6 to 10 follow the bits as ids
                ' 295–299.
                strColumnRet = "ADR_FREE.FREITEXT1"
            Case 286
                strColumnRet = "ADR_FREE.FREITEXT2"
            Case 287
                strColumnRet = "ADR_FREE.FREITEXT3"
            Case 288
                strColumnRet = "ADR_FREE.FREITEXT4"
            Case 289
                strColumnRet = "ADR_FREE.FREITEXT5"
            Case 290
                ' Ids 290–294 turn FREIBIT1 to 5 into the yes/no texts. A missing ADR_FREE row
                ' gives the 1295 text.
                strColumnRet = "(CASE WHEN ADR_FREE.FREIBIT1 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 291
                strColumnRet = "(CASE WHEN ADR_FREE.FREIBIT2 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 292
                strColumnRet = "(CASE WHEN ADR_FREE.FREIBIT3 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 293
                strColumnRet = "(CASE WHEN ADR_FREE.FREIBIT4 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 294
                strColumnRet = "(CASE WHEN ADR_FREE.FREIBIT5 = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 295
                ' Ids 295–299 continue the free texts with FREITEXT6 to 10.
                strColumnRet = "ADR_FREE.FREITEXT6"
            Case 296
                strColumnRet = "ADR_FREE.FREITEXT7"
            Case 297
                strColumnRet = "ADR_FREE.FREITEXT8"
            Case 298
                strColumnRet = "ADR_FREE.FREITEXT9"
            Case 299
                strColumnRet = "ADR_FREE.FREITEXT10"
            Case 300
                ' T_ZAHLART is joined twice, as T_ZAHLART_AUSGANGSRECH and T_ZAHLART_EINGANGSRECH,
                ' through two different ADR columns.
                strColumnRet = "T_ZAHLART_AUSGANGSRECH.LANG"
            Case 301
                strColumnRet = "T_ZAHLART_EINGANGSRECH.LANG"
            Case 302
                ' PROZENT of the certificate, with no format set.
                strColumnRet = "ADR_ZERT.PROZENT"
            Case 303
                ' DOKUMENT of the certificate row, returned as stored.
                strColumnRet = "ADR_ZERT.DOKUMENT"
            Case 304
                ' ADR_T_RELTABLE1 to 5 are five aliases of T_RELTABLE, each reached through the
                ' matching ID_T_RELTABLE column of ADR_FREE.
                strColumnRet = "ADR_T_RELTABLE1.KURZ"
            Case 305
                strColumnRet = "ADR_T_RELTABLE1.LANG"
            Case 306
                strColumnRet = "ADR_T_RELTABLE1.BESCHREIBUNG"
            Case 307
                strColumnRet = "ADR_T_RELTABLE2.KURZ"
            Case 308
                strColumnRet = "ADR_T_RELTABLE2.LANG"
            Case 309
                strColumnRet = "ADR_T_RELTABLE2.BESCHREIBUNG"
            Case 310
                strColumnRet = "ADR_T_RELTABLE3.KURZ"
            Case 311
                strColumnRet = "ADR_T_RELTABLE3.LANG"
            Case 312
                strColumnRet = "ADR_T_RELTABLE3.BESCHREIBUNG"
            Case 313
                strColumnRet = "ADR_T_RELTABLE4.KURZ"
            Case 314
                strColumnRet = "ADR_T_RELTABLE4.LANG"
            Case 315
                strColumnRet = "ADR_T_RELTABLE4.BESCHREIBUNG"
            Case 316
                strColumnRet = "ADR_T_RELTABLE5.KURZ"
            Case 317
                strColumnRet = "ADR_T_RELTABLE5.LANG"
            Case 318
                strColumnRet = "ADR_T_RELTABLE5.BESCHREIBUNG"
            Case 320
                ' BEMERKUNG of the certificate row.
                strColumnRet = "ADR_ZERT.BEMERKUNG"
            Case 321
                ' UNZULASSIG of the certificate, shown as a yes/no text.
                strColumnRet = "(CASE WHEN ADR_ZERT.UNZULASSIG = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 351
                ' ADR_ARB_LOHN is joined on ID_ADR. Ids 351–377 read this one row.
                strColumnRet = "ADR_ARB_LOHN.DATUM_EINTRITT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 352
                strColumnRet = "ADR_ARB_LOHN.DATUM_AUSTRITT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 353
                strColumnRet = "ADR_ARB_LOHN.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 354
                strColumnRet = "ADR_ARB_LOHN.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 355
                strColumnRet = "ADR_ARB_LOHN.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 356
                strColumnRet = "ADR_ARB_LOHN.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 357
                strColumnRet = "ADR_ARB_LOHN.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 358
                ' Ids 358–362 show whole numbers. Ids 363–367 keep four decimals.
                strColumnRet = "ADR_ARB_LOHN.FREINUM1"
                pstrFormatByRef = "0"
            Case 359
                strColumnRet = "ADR_ARB_LOHN.FREINUM2"
                pstrFormatByRef = "0"
            Case 360
                strColumnRet = "ADR_ARB_LOHN.FREINUM3"
                pstrFormatByRef = "0"
            Case 361
                strColumnRet = "ADR_ARB_LOHN.FREINUM4"
                pstrFormatByRef = "0"
            Case 362
                strColumnRet = "ADR_ARB_LOHN.FREINUM5"
                pstrFormatByRef = "0"
            Case 363
                strColumnRet = "ADR_ARB_LOHN.FREINUM6"
                ' Four decimals: 1.5 shows as "1.5000".
                pstrFormatByRef = "0.0000"
            Case 364
                strColumnRet = "ADR_ARB_LOHN.FREINUM7"
                pstrFormatByRef = "0.0000"
            Case 365
                strColumnRet = "ADR_ARB_LOHN.FREINUM8"
                pstrFormatByRef = "0.0000"
            Case 366
                strColumnRet = "ADR_ARB_LOHN.FREINUM9"
                pstrFormatByRef = "0.0000"
            Case 367
                strColumnRet = "ADR_ARB_LOHN.FREINUM10"
                pstrFormatByRef = "0.0000"
            Case 368
                ' Ids 368–372 return the free texts of ADR_ARB_LOHN as stored.
                strColumnRet = "ADR_ARB_LOHN.FREITEXT1"
            Case 369
                strColumnRet = "ADR_ARB_LOHN.FREITEXT2"
            Case 370
                strColumnRet = "ADR_ARB_LOHN.FREITEXT3"
            Case 371
                strColumnRet = "ADR_ARB_LOHN.FREITEXT4"
            Case 372
                strColumnRet = "ADR_ARB_LOHN.FREITEXT5"
            Case 373
                ' Returned as raw bit values, not as the 1294/1295 texts used for the ADR_FREE
                ' bits 290–294.
                strColumnRet = "ADR_ARB_LOHN.FREIBIT1"
            Case 374
                strColumnRet = "ADR_ARB_LOHN.FREIBIT2"
            Case 375
                strColumnRet = "ADR_ARB_LOHN.FREIBIT3"
            Case 376
                strColumnRet = "ADR_ARB_LOHN.FREIBIT4"
            Case 377
                strColumnRet = "ADR_ARB_LOHN.FREIBIT5"

            Case 378
                ' The join for ids 378 and 379 keeps only the newest ADR_ARB_LOHN_FERIENGUT row
                ' per address, so these show one value and date, not every booking.
                strColumnRet = "ADR_ARB_LOHN_FERIENGUT.GUTHABEN"
                pstrFormatByRef = "0.00"
            Case 379
                strColumnRet = "ADR_ARB_LOHN_FERIENGUT.DATUM_FERIEN"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 380
                ' GUTHABEN and date of the newest ADR_ARB_LOHN_UEBERZEIT row.
                strColumnRet = "ADR_ARB_LOHN_UEBERZEIT.GUTHABEN"
                pstrFormatByRef = "0.00"
            Case 381
                strColumnRet = "ADR_ARB_LOHN_UEBERZEIT.DATUM_UEBERZEIT"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 382
                ' GUTHABEN and date of the newest ADR_ARB_LOHN_DIENSTALTGESCHENK row.
                strColumnRet = "ADR_ARB_LOHN_DIENSTALTGESCHENK.GUTHABEN"
                pstrFormatByRef = "0.00"
            Case 383
                strColumnRet = "ADR_ARB_LOHN_DIENSTALTGESCHENK.DATUM_DIENSTALTGESCHENK"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 384
                ' The TYP 1 series of ADR_ARB_LOHN_FREI_GUTHABEN, under the alias with suffix _1.
                strColumnRet = "ADR_ARB_LOHN_FREI_GUTHABEN_1.GUTHABEN"
                pstrFormatByRef = "0.00"
            Case 385
                strColumnRet = "ADR_ARB_LOHN_FREI_GUTHABEN_1.DATUM_FREI_GUTHABEN"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 386
                ' The TYP 2 series, under the alias with suffix _2, so ids 384–387 can be selected
                ' together.
                strColumnRet = "ADR_ARB_LOHN_FREI_GUTHABEN_2.GUTHABEN"
                pstrFormatByRef = "0.00"
            Case 387
                strColumnRet = "ADR_ARB_LOHN_FREI_GUTHABEN_2.DATUM_FREI_GUTHABEN"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 388
                strColumnRet = "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.FAKTOR"
                ' Eight decimals: a factor of 0.5 shows as "0.50000000".
                pstrFormatByRef = "0.00000000"
            Case 389
                strColumnRet = "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 390
                strColumnRet = "ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 391
                ' T_KLR_MITARBEIT_FUNKT is read through the newest LOHNGRUPPE row, not through
                ' ADR_ARB_LOHN.
                strColumnRet = "T_KLR_MITARBEIT_FUNKT.LANG"
            Case 392
                ' WARENKATALOG is reached through the newest ADR_ARB_LOHN_LOHNGRUPPE row (GetFrom
                ' ids 392 and 393).
                strColumnRet = "WARENKATALOG.LANG"
            Case 393
                ' KOSTENSATZ of the newest LOHNGRUPPE row, with two decimals.
                strColumnRet = "ADR_ARB_LOHN_LOHNGRUPPE.KOSTENSATZ"
                pstrFormatByRef = "0.00"
            Case 394
                strColumnRet = "ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 395
                strColumnRet = "ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 396
                ' The TYP 1 series of ADR_ARB_LOHN_FREI_WERT. Ids 399 and 402 read the TYP 2 and
                ' TYP 3 series.
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_1.WERT"
                pstrFormatByRef = "0.00"
            Case 397
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_1.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 398
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_1.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 399
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_2.WERT"
                pstrFormatByRef = "0.00"
            Case 400
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_2.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 401
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_2.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 402
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_3.WERT"
                pstrFormatByRef = "0.00"
            Case 403
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_3.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 404
                strColumnRet = "ADR_ARB_LOHN_FREI_WERT_3.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 405
                ' ACL_ZEIT is the ACL referenced by ADR_ARB_LOHN.ID_ACL_ZEIT.
                strColumnRet = "ACL_ZEIT.KURZ"
            Case 406
                ' T_RELTABLE1 to 5 here belong to ADR_ARB_LOHN. The ADR_FREE relations of ids
                ' 304–318 use the ADR_T_RELTABLE aliases.
                strColumnRet = "T_RELTABLE1.KURZ"
            Case 407
                strColumnRet = "T_RELTABLE2.KURZ"
            Case 408
                strColumnRet = "T_RELTABLE3.KURZ"
            Case 409
                strColumnRet = "T_RELTABLE4.KURZ"
            Case 410
                strColumnRet = "T_RELTABLE5.KURZ"

            Case 412
                ' LANG of the type that ADR_FHPDATLOG_STATUS_MEDIA references.
                strColumnRet = "T_JALVEVIA_DATLOG_TYP.LANG"
            Case 413
                ' Ids 413 and 414 return STATUS_ID and MEDIENTYP as stored.
                strColumnRet = "ADR_FHPDATLOG_STATUS_MEDIA.STATUS_ID"
            Case 414
                strColumnRet = "ADR_FHPDATLOG_STATUS_MEDIA.MEDIENTYP"
                'Lagerplatz
            Case 421
                ' ADR_LAGERPLATZ is joined on ID_ADR. Ids 421–425 read this table directly.
                strColumnRet = "ADR_LAGERPLATZ.LAGERNAME"
            Case 422
                strColumnRet = "ADR_LAGERPLATZ.ORT"
            Case 423
                strColumnRet = "ADR_LAGERPLATZ.PLZ"
            Case 424
                strColumnRet = "ADR_LAGERPLATZ.STRASSE"
            Case 425
                strColumnRet = "ADR_LAGERPLATZ.TECH_EMAIL"
            Case 426
                ' T_NATIONEN_LAGER and T_BUNDESLAND_LAGER belong to the storage place, not to the
                ' address.
                strColumnRet = "T_NATIONEN_LAGER.KURZ_NATIO"
            Case 427
                strColumnRet = "T_BUNDESLAND_LAGER.KURZ"
            Case 428
                ' The same coordinate functions as ids 85–88, applied to the storage place's
                ' GEO_POSITION.
                strColumnRet = "dbo.GetCoordinate_Y(GEO_POS_LAGER.GEO)"
                pstrFormatByRef = "0f"
            Case 429
                strColumnRet = "dbo.GetCoordinate_X(GEO_POS_LAGER.GEO)"
                pstrFormatByRef = "0f"
            Case 430
                strColumnRet = "dbo.GetCoordinate_Y_DMS(GEO_POS_LAGER.GEO)"
            Case 431
                strColumnRet = "dbo.GetCoordinate_X_DMS(GEO_POS_LAGER.GEO)"
            Case 432
                ' TECH_EMAIL of ADR, a plain column with no join.
                strColumnRet = "ADR.TECH_EMAIL"
            Case 433
                ' BIC and LANG of T_BLZ, reached through ADR_BANK.
                strColumnRet = "T_BLZ.BIC"
            Case 434
                strColumnRet = "T_BLZ.LANG"
            Case 435
                ' Ids 435–438 read KURZBEZEICHNUNG, FIRMA, VORNAME and NAME of the address in
                ' ADR_WB.ID_ADR_WBFBG.
                strColumnRet = "ADR_WBFBG.KURZBEZEICHNUNG"
            Case 436
                strColumnRet = "ADR_WBFBG.FIRMA"
            Case 437
                strColumnRet = "ADR_WBFBG.VORNAME"
            Case 438
                strColumnRet = "ADR_WBFBG.NAME"
            Case 439
                ' T_ORTSVERBAND_WBV is reached through ADR_WB.ID_T_ORTSVERBAND_WBV.
                strColumnRet = "T_ORTSVERBAND_WBV.KURZ"
            Case 440
                strColumnRet = "T_ORTSVERBAND_WBV.LANG"

            Case 441
                ' MIN_BEITRAG of the contribution row, with two decimals.
                strColumnRet = "ADR_BEITRAEGE.MIN_BEITRAG"
                pstrFormatByRef = "0.00"
            Case 443
                ' ANTEIL of the link row between the address and the parcel, with two decimals.
                strColumnRet = "ADR_GEMARKUNGEN.ANTEIL"
                pstrFormatByRef = "0.00"
            Case 444
                ' MANDAT_NR and GLAUBIGER_ID come straight from ADR_BANK.
                strColumnRet = "ADR_BANK.MANDAT_NR"
            Case 445
                strColumnRet = "ADR_BANK.GLAUBIGER_ID"
            Case 446
                ' UNZULASSIG of the bank row, as a yes/no text.
                strColumnRet = "(CASE WHEN ADR_BANK.UNZULASSIG = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 447
                strColumnRet = "(CASE WHEN ADR_BANK.STANDART = 1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"
            Case 449
                ' NUMMER and LANG of T_GEMEINDE, through ADR.ID_T_GEMEINDE.
                strColumnRet = "T_GEMEINDE.NUMMER"
            Case 450
                strColumnRet = "T_GEMEINDE.LANG"
            Case 451
                ' WEB_USERS is joined on ID_ADR, one row per web user of the address.
                strColumnRet = "WEB_USERS.USERNAME"
            Case 452
                strColumnRet = "WEB_USERS.CREATION_DATE"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 453
                ' IS_APPROVED and IS_LOCKED are returned as stored, without the yes/no texts.
                strColumnRet = "WEB_USERS.IS_APPROVED"
            Case 454
                strColumnRet = "WEB_USERS.IS_LOCKED"
            Case 455
                ' Ids 455 and 456 read the login and activity dates with the date format only.
                strColumnRet = "WEB_USERS.LAST_LOGIN_DATE"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 456
                strColumnRet = "WEB_USERS.LAST_ACTIVITY_DATE"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 457
                ' WEB_USERS_ACL is the ACL in WEB_USERS.ID_ACL.
                strColumnRet = "WEB_USERS_ACL.KURZ"
            Case 458
                ' WEB_USERS_BENUTZER is the user in WEB_USERS.ID_USERS.
                strColumnRet = "WEB_USERS_BENUTZER.KURZ"
            Case 459
                ' RECHNUNG_EMAIL of ADR, a plain column with no join.
                strColumnRet = "ADR.RECHNUNG_EMAIL"

            Case 460
                ' The _KREDITOR counterparts of ids 72–76, with the same formats.
                strColumnRet = "ADR.SKONTOTAGE1_KREDITOR"
                pstrFormatByRef = "0"
            Case 461
                strColumnRet = "ADR.SKONTO1_KREDITOR"
                pstrFormatByRef = "0.0"
            Case 462
                strColumnRet = "ADR.SKONTOTAGE2_KREDITOR"
                pstrFormatByRef = "0"
            Case 463
                strColumnRet = "ADR.SKONTO2_KREDITOR"
                pstrFormatByRef = "0.0"
            Case 464
                strColumnRet = "ADR.NETTOTAGE_KREDITOR"
                pstrFormatByRef = "0"
            Case 465
                ' LANGUAGE of ADR, returned as stored.
                strColumnRet = "ADR.LANGUAGE"

            Case 466
                ' XRECH_ERHALTEN of ADR, as a yes/no text.
                strColumnRet = "(CASE WHEN ADR.XRECH_ERHALTEN=1 THEN '" & colStringUni.Item("1294") & "' ELSE '" & colStringUni.Item("1295") & "' END)"

            Case 468
                ' LEITWEG_ID of ADR. GetFrom lists this id among the Cases that add nothing.
                strColumnRet = "ADR.LEITWEG_ID"

        End Select
        ' Ids not answered by the new generator end here. An id with no Case returns the "" set at
        ' the start.
        Return strColumnRet
    End Function
    ''' <summary>
    ''' Returns pStrFrom, the joins collected so far, with the join that field pId needs appended. A
    ''' field whose table hangs off another table first adds that parent join, so an alias is always
    ''' in the text before a later join refers to it. pBasicTableByRef is set to "ADR" before the
    ''' new generator is asked.
    ''' </summary>
    Public Shared Function GetFrom(pTyp As String,
                           pId As Integer,
                           pStrFrom As String,
                           ByRef pBasicTableByRef As String) As String
        Dim strFromRet As String
        ' Holds the one join this id adds. It stays "" when the id has no Case or no join of its
        ' own.
        Dim strFrom As String = ""
        Dim blnEndPass As Boolean
        ' The same value also starts the join text when pStrFrom comes in empty, so the returned
        ' text begins with the base table.
        pBasicTableByRef = "ADR"
        ' As in GetColumn, an empty answer from the new generator falls through to the Select
        ' below.
        If useNewGenerator Then
            Dim strRes As String
            ' pBasicTableByRef goes in ByRef, so Demo_GetFrom may replace the "ADR" set above. On
            ' fall-through, the value it leaves is the one the empty-text case below uses.
            strRes = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If strRes <> "" Then
                strFromRet = strRes
                Return strFromRet
            End If
        End If

        ' An id with no Case, such as the plain ADR columns 18–21 or 28, needs no join. strFrom
        ' stays empty and only the existing text is returned.
        Select Case pId
            ' Ids 53, 231 and 426 join T_NATIONEN under their own aliases (_LI, _GEM, _LAGER), so
            ' all of them can stand in one FROM text beside this join.
            Case 13
                strFrom = " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID =  ADR.ID_T_NATIONEN"
            Case 14
                ' T_BUNDESLAND under its plain name serves id 14. Ids 232 and 427 use the aliases
                ' _GEM and _LAGER.
                strFrom = " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND"
            Case 15
                ' T_LANDKREIS under its plain name serves id 15. Id 233 uses the alias _GEM.
                strFrom = " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = ADR.ID_T_LANDKREIS"

            ' Ids 23, 120, 129, 137, 142, 153, 160, 411, 420 and 442 have no column of their own
            ' in GetColumn. They only name a parent join that other ids request below.
            Case 23
                ' ADR_KAT is joined on its ID_ADR, one row per category link. Ids 24 and 163
                ' request it before their own join.
                strFrom = " LEFT JOIN ADR_KAT ON ADR_KAT.ID_ADR = ADR.ID"
            ' Ids 24 and 163 give one row per category, so an address with two categories appears
            ' twice. Id 36 returns the LANG names joined into one text per address instead.
            Case 24, 163
                ' The parent join comes first. ADR_KAT (id 23) must already be in the text,
                ' because the join added here reads ADR_KAT.ID_T_KAT_ADRESS. This pattern recurs
                ' throughout: a call with the parent id, then the child join appended after it.
                pStrFrom = C_GenOld.GetFrom(pTyp, 23, pStrFrom)
                strFrom = " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS"
            Case 22, 32
                ' ACL joined as ACL_ORG through ADR.ID_ACL_ORG, for ids 22 and 32. The trailing
                ' space is part of the text that the duplicate test compares.
                strFrom = " LEFT JOIN ACL ACL_ORG ON ADR.ID_ACL_ORG = ACL_ORG.ID "
            Case 25, 26
                ' ACL under its plain name, through ADR.ID_ACL. The aliases ACL_ORG, ACL_GEM,
                ' ACL_ZEIT and WEB_USERS_ACL differ from it, so all of them can be joined
                ' together.
                strFrom = " LEFT JOIN ACL ON ADR.ID_ACL = ACL.ID "
            Case 27
                ' USERS under its plain name, through ADR.ID_USERS, for id 27.
                strFrom = " LEFT JOIN USERS ON USERS.ID = ADR.ID_USERS "
            Case 29
                ' USERS_AND, through ADR.ID_USERS_ANDERUNG, for id 29.
                strFrom = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ADR.ID_USERS_ANDERUNG "


            Case 36
                ' Gives one text per address. The inner SELECT builds ", A, B" from the trimmed
                ' category names of that address, and STUFF(…, 1, 2, '') removes the first two
                ' characters to leave "A, B". DISTINCT lists a name once even if it is linked
                ' twice. An address without categories gets NULL. The derived table has one row
                ' per ADR row and is joined on ID.
                strFrom = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_KAT_ADRESS.LANG))" _
                          & " FROM ADR_KAT INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = ADR_KAT.ID_T_KAT_ADRESS" _
                          & " WHERE ADR_KAT.ID_ADR = ADR.ID" _
                          & " FOR XML PATH('')), 1, 2, '') KAT " _
                          & " FROM ADR) ADR_KAT_XML ON ADR_KAT_XML.ID = ADR.ID"
            Case 37
                ' Same construction for the group codes, but without DISTINCT, so a code linked
                ' twice appears twice in the text.
                strFrom = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT ', ' + LTRIM(RTRIM(T_GR_ADRESS.KURZ))" _
                          & " FROM ADR_GR INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" _
                          & " WHERE ADR_GR.ID_ADR = ADR.ID" _
                          & " FOR XML PATH('')), 1, 2, '') GR " _
                          & " FROM ADR) ADR_GR_XML ON ADR_GR_XML.ID = ADR.ID"
            Case 38
                ' Climbs with INNER JOINs from ADR_GR through T_GR_ADRESS to
                ' T_GR_ADRESS_UNTERBEREICH, and for id 39 on to T_GR_ADRESS_BEREICH. A group
                ' without a parent row drops out of the list. DISTINCT matters here: three groups
                ' under the same UNTERBEREICH give its KURZ once.
                strFrom = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_UNTERBEREICH.KURZ))" _
                          & " FROM ADR_GR" _
                          & " INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" _
                          & " INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH" _
                          & " WHERE ADR_GR.ID_ADR = ADR.ID" _
                          & " FOR XML PATH('')), 1, 2, '') UNTERBEREICH " _
                          & " FROM ADR) ADR_UNTERBEREICH_XML ON ADR_UNTERBEREICH_XML.ID = ADR.ID"
            Case 39
                ' One INNER JOIN level more than id 38, from UNTERBEREICH up to
                ' T_GR_ADRESS_BEREICH. A group whose UNTERBEREICH has no BEREICH drops out here
                ' but can still count in id 38.
                strFrom = "  LEFT JOIN (SELECT ADR.ID, STUFF((SELECT distinct ', ' + LTRIM(RTRIM(T_GR_ADRESS_BEREICH.KURZ))" _
                          & " FROM ADR_GR" _
                          & " INNER JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS" _
                          & " INNER JOIN T_GR_ADRESS_UNTERBEREICH ON T_GR_ADRESS_UNTERBEREICH.ID = T_GR_ADRESS.ID_T_GR_ADRESS_UNTERBEREICH" _
                          & " INNER JOIN T_GR_ADRESS_BEREICH ON T_GR_ADRESS_BEREICH.ID = T_GR_ADRESS_UNTERBEREICH.ID_T_GR_ADRESS_BEREICH" _
                          & " WHERE ADR_GR.ID_ADR = ADR.ID" _
                          & " FOR XML PATH('')), 1, 2, '') BEREICH " _
                          & " FROM ADR) ADR_BEREICH_XML ON ADR_BEREICH_XML.ID = ADR.ID"
            Case 40
                ' Joined through a foreign key column of ADR itself, like the joins of ids 13–15,
                ' 79, 80 and 82.
                strFrom = " LEFT JOIN T_WAEHRUNG ON T_WAEHRUNG.ID =  ADR.ID_T_WAEHRUNG "


            Case 53, 54
                ' The alias T_NATIONEN_LI keeps this nation apart from the T_NATIONEN join of id
                ' 13.
                strFrom = " LEFT JOIN T_NATIONEN T_NATIONEN_LI ON T_NATIONEN_LI.ID =  ADR.ID_T_NATIONEN_LI "
            Case 66, 67
                ' The alias KONTO_DEBITOR joins T_KONTO through ADR.ID_KONTO_DEBITOR.
                strFrom = " LEFT JOIN T_KONTO KONTO_DEBITOR ON KONTO_DEBITOR.ID = ADR.ID_KONTO_DEBITOR "
            Case 68, 69
                ' The alias KONTO_KREDITOR joins T_KONTO a second time, through
                ' ADR.ID_KONTO_KREDITOR.
                strFrom = " LEFT JOIN T_KONTO KONTO_KREDITOR ON KONTO_KREDITOR.ID = ADR.ID_KONTO_KREDITOR"
            Case 79
                strFrom = " LEFT JOIN T_MWST ON T_MWST.ID =  ADR.ID_T_MWST"
            Case 80
                strFrom = " LEFT JOIN T_KAT_PREISE ON T_KAT_PREISE.ID =  ADR.ID_T_KAT_PREISE"
            Case 82, 83
                strFrom = " LEFT JOIN T_UNZULASSIG_GRUND ON T_UNZULASSIG_GRUND.ID =  ADR.ID_T_UNZULASSIG_GRUND"
            Case 85, 86, 87, 88
                ' GEO_POS_ADR is the address's own GEO_POSITION. Ids 85–88 share this one join.
                strFrom = " LEFT JOIN GEO_POSITION GEO_POS_ADR ON GEO_POS_ADR.ID = ADR.ID_GEO_POSITION "
            ' Every field read from ADR_WB shares this exact join text, so any number of them adds
            ' it once. Ids 97, 99, 100, 188, 190, 435–440 request it through id 90 before their
            ' own join.
            Case 90, 91, 92, 93, 94, 95, 96, 98, 101, 102, 103, 104, 105, 106, 107, 108, 109, 165, 189, 191
                strFrom = " LEFT JOIN ADR_WB ON ADR_WB.ID_ADR = ADR.ID"
            Case 97
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                ' T_MITGLIEDSART hangs off ADR_WB, so the ADR_WB join of id 90 is requested first.
                strFrom = " LEFT JOIN T_MITGLIEDSART ON T_MITGLIEDSART.ID = ADR_WB.ID_T_MITGLIEDSART"
            Case 99
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                ' T_EIGENTUMSART hangs off ADR_WB in the same way.
                strFrom = " LEFT JOIN T_EIGENTUMSART ON T_EIGENTUMSART.ID = ADR_WB.ID_T_EIGENTUMSART"
            Case 100, 435, 436, 437, 438
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                ' ADR is joined a second time, as ADR_WBFBG, for the address in
                ' ADR_WB.ID_ADR_WBFBG. The alias keeps its columns apart from the main ADR row.
                strFrom = " LEFT JOIN ADR ADR_WBFBG ON ADR_WBFBG.ID = ADR_WB.ID_ADR_WBFBG"
            Case 110, 179, 181, 183
                ' ADR_ANSPRECH is joined on its ID_ADR, one row per contact link. Ids 111–118, 180
                ' and 182 request it through id 110.
                strFrom = " LEFT JOIN  ADR_ANSPRECH ON ADR_ANSPRECH.ID_ADR = ADR.ID"
            Case 111, 112, 113, 114, 115, 116, 117, 118
                ' The contact's own address is joined after ADR_ANSPRECH, because its ON clause
                ' reads ADR_ANSPRECH.ID_ADR_ANSPP.
                pStrFrom = C_GenOld.GetFrom(pTyp, 110, pStrFrom)
                ' A second join of ADR, as ADR_ALL_ANSPRECH, for every contact address linked to
                ' the main address. It gives one row per ADR_ANSPRECH row.
                strFrom = " LEFT JOIN  ADR ADR_ALL_ANSPRECH ON ADR_ALL_ANSPRECH.ID = ADR_ANSPRECH.ID_ADR_ANSPP"
            Case 120
                ' Picks one contact per address. The id of a standard contact stays positive and
                ' every other id is negated, so MAX prefers a standard contact. Example: ids 12
                ' (standard) and 7 give 12 and −7, so MAX is 12. With no standard contact, MAX of
                ' the negatives is the one nearest zero and ABS turns it back, so the smallest id
                ' wins: 12 and 7 give −12 and −7, MAX is −7, result 7. With several standard
                ' contacts the largest of their ids is kept. MAX ignores rows whose ID_ADR_ANSPP
                ' is NULL.
                strFrom = " LEFT JOIN  (Select ID_ADR,ABS(MAX(Case When ADR_ANSPRECH.STANDART=1 Then ID_ADR_ANSPP Else -1*ID_ADR_ANSPP End )) As ID_ADR_ANSPP" _
                        & " FROM ADR_ANSPRECH GROUP BY ID_ADR) ST_ANSPRECH ON ST_ANSPRECH.ID_ADR = ADR.ID"
            Case 121, 122, 123, 124, 125, 126, 127, 128
                ' The ST_ANSPRECH derived table of id 120 must be in the text first, because the
                ' join below reads ST_ANSPRECH.ID_ADR_ANSPP.
                pStrFrom = C_GenOld.GetFrom(pTyp, 120, pStrFrom)
                ' Joins the chosen contact's own address row. ST_ANSPRECH is grouped by ID_ADR, so
                ' this adds no rows.
                strFrom = " LEFT JOIN  ADR ADR_ST_ANSPRECH ON ADR_ST_ANSPRECH.ID = ST_ANSPRECH.ID_ADR_ANSPP"
            Case 129, 185, 187, 444, 445, 446, 447, 448
                ' One row per ADR_BANK row of the address. Ids 130–136, 184, 186, 433 and 434
                ' build on this join.
                strFrom = " LEFT JOIN ADR_BANK ON ADR_BANK.ID_ADR = ADR.ID "
            Case 130, 131, 132, 133, 134, 135, 136, 433, 434
                ' T_BLZ hangs off ADR_BANK, so the bank join (id 129) comes first.
                pStrFrom = C_GenOld.GetFrom(pTyp, 129, pStrFrom)
                strFrom = " LEFT JOIN T_BLZ ON T_BLZ.ID = ADR_BANK.ID_T_BLZ "
            Case 137, 193, 195, 302, 303, 320, 321
                ' ADR_ZERT is joined on its ID_ADR, one row per certificate. Id 137 has no column
                ' and serves as the parent for ids 138–141, 192 and 194.
                strFrom = " LEFT JOIN ADR_ZERT ON ADR_ZERT.ID_ADR = ADR.ID "
            Case 138, 139, 140, 141
                pStrFrom = C_GenOld.GetFrom(pTyp, 137, pStrFrom)
                ' Ids 138–141 all get T_ZERT_ART, though only id 138 reads it. A LEFT JOIN keeps
                ' every certificate row.
                strFrom = " LEFT JOIN T_ZERT_ART ON T_ZERT_ART.ID = ADR_ZERT.ID_T_ZERT_ART "
            Case 142, 197, 199, 441
                ' ADR_BEITRAEGE is joined on its ID_ADR. Id 142 has no column and serves as the
                ' parent.
                strFrom = " LEFT JOIN ADR_BEITRAEGE ON ADR_BEITRAEGE.ID_ADR = ADR.ID "
            Case 143, 144, 145, 146, 147, 148
                pStrFrom = C_GenOld.GetFrom(pTyp, 142, pStrFrom)
                ' Ids 143–148 all get T_BEITRAGTYP, though only id 148 reads it.
                strFrom = " LEFT JOIN T_BEITRAGTYP ON T_BEITRAGTYP.ID = ADR_BEITRAEGE.ID_T_BEITRAGTYP "
            Case 150, 151, 152, 201, 203
                ' ADR_GEBUHREN_FBG is joined on its ID_ADR. Ids 200 and 202 request it through id
                ' 150, a field id that also carries this join.
                strFrom = " LEFT JOIN  ADR_GEBUHREN_FBG ON ADR_GEBUHREN_FBG.ID_ADR = ADR.ID"
            Case 153, 205, 207, 208
                ' ADR_JOURNAL is joined on its ID_ADR. Id 153 has no column and serves as the
                ' parent for the journal lookups.
                strFrom = " LEFT JOIN  ADR_JOURNAL ON ADR_JOURNAL.ID_ADR = ADR.ID"
            Case 154, 155, 156, 157, 159
                pStrFrom = C_GenOld.GetFrom(pTyp, 153, pStrFrom)
                ' Ids 154–157 also get T_KAT_JOURNAL, though only id 159 reads it. A LEFT JOIN
                ' keeps every journal row.
                strFrom = " LEFT JOIN T_KAT_JOURNAL ON T_KAT_JOURNAL.ID = ADR_JOURNAL.ID_T_KAT_JOURNAL "
            Case 158
                pStrFrom = C_GenOld.GetFrom(pTyp, 153, pStrFrom)
                ' Appointments hang off the journal entry, so the journal join (id 153) comes
                ' first. An entry with several appointments repeats.
                strFrom = " LEFT JOIN SCH_APPOINTMENTS ON SCH_APPOINTMENTS.ID_ADR_JOURNAL = ADR_JOURNAL.ID"


            Case 160
                ' ADR_GR is joined on its ID_ADR. Id 160 has no column and serves as the parent
                ' for ids 161 and 162.
                strFrom = " LEFT JOIN  ADR_GR ON ADR_GR.ID_ADR = ADR.ID"
            Case 161, 162
                pStrFrom = C_GenOld.GetFrom(pTyp, 160, pStrFrom)
                ' T_GR_ADRESS is read through ADR_GR.ID_T_GR_ADRESS. With two group links the
                ' address appears twice.
                strFrom = " LEFT JOIN T_GR_ADRESS ON T_GR_ADRESS.ID = ADR_GR.ID_T_GR_ADRESS "
            Case 166, 167, 168, 210, 211, 212, 213, 214 'Dokumente
                ' WFP32_DOKUMENTE is joined on its ID_ADR, one row per document of the address.
                strFrom = " LEFT JOIN WFP32_DOKUMENTE ON WFP32_DOKUMENTE.ID_ADR = ADR.ID "
            Case 180
                pStrFrom = C_GenOld.GetFrom(pTyp, 110, pStrFrom)
                ' USERS is joined under a separate alias per source table (USERS_ANSPRECH,
                ' USERS_BANK, …). The user of each sub-row can then sit beside the address's own
                ' USERS join of id 27.
                strFrom = " LEFT JOIN USERS USERS_ANSPRECH ON USERS_ANSPRECH.ID = ADR_ANSPRECH.ID_USERS "
            Case 182
                pStrFrom = C_GenOld.GetFrom(pTyp, 110, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_ANSPRECH_AND ON USERS_ANSPRECH_AND.ID = ADR_ANSPRECH.ID_USERS_ANDERUNG "
            Case 184
                pStrFrom = C_GenOld.GetFrom(pTyp, 129, pStrFrom)
                ' USERS_BANK needs ADR_BANK, so the join of id 129 comes first.
                strFrom = " LEFT JOIN USERS USERS_BANK ON USERS_BANK.ID = ADR_BANK.ID_USERS "

            Case 186
                pStrFrom = C_GenOld.GetFrom(pTyp, 129, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_BANK_AND ON USERS_BANK_AND.ID = ADR_BANK.ID_USERS_ANDERUNG "

            Case 188
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                ' USERS_WB needs ADR_WB, so the join of id 90 comes first.
                strFrom = " LEFT JOIN USERS USERS_WB  ON USERS_WB.ID = ADR_WB.ID_USERS "
            Case 190
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_WB_AND ON USERS_WB_AND.ID = ADR_WB.ID_USERS_ANDERUNG "

            Case 192
                pStrFrom = C_GenOld.GetFrom(pTyp, 137, pStrFrom)
                ' USERS_ZERT needs ADR_ZERT, so the join of id 137 comes first.
                strFrom = " LEFT JOIN USERS USERS_ZERT ON USERS_ZERT.ID = ADR_ZERT.ID_USERS "
            Case 194
                pStrFrom = C_GenOld.GetFrom(pTyp, 137, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_ZERT_AND ON USERS_ZERT_AND.ID = ADR_ZERT.ID_USERS_ANDERUNG "
            Case 196
                pStrFrom = C_GenOld.GetFrom(pTyp, 142, pStrFrom)
                ' USERS_BEITRAEGE needs ADR_BEITRAEGE, so the join of id 142 comes first.
                strFrom = " LEFT JOIN USERS USERS_BEITRAEGE ON USERS_BEITRAEGE.ID = ADR_BEITRAEGE.ID_USERS "

            Case 198
                pStrFrom = C_GenOld.GetFrom(pTyp, 142, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_BEITRAEGE_AND ON USERS_BEITRAEGE_AND.ID = ADR_BEITRAEGE.ID_USERS_ANDERUNG "

            Case 200
                pStrFrom = C_GenOld.GetFrom(pTyp, 150, pStrFrom)
                ' USERS_GEBUHREN_FBG needs ADR_GEBUHREN_FBG, so the join of id 150 comes first.
                strFrom = " LEFT JOIN USERS USERS_GEBUHREN_FBG ON USERS_GEBUHREN_FBG.ID = ADR_GEBUHREN_FBG.ID_USERS "
            Case 202
                pStrFrom = C_GenOld.GetFrom(pTyp, 150, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_GEBUHREN_FBG_AND ON USERS_GEBUHREN_FBG_AND.ID = ADR_GEBUHREN_FBG.ID_USERS_ANDERUNG "
            Case 204
                pStrFrom = C_GenOld.GetFrom(pTyp, 153, pStrFrom)
                ' USERS_JOURNAL needs ADR_JOURNAL, so the join of id 153 comes first.
                strFrom = " LEFT JOIN USERS USERS_JOURNAL ON USERS_JOURNAL.ID = ADR_JOURNAL.ID_USERS "
            Case 206
                pStrFrom = C_GenOld.GetFrom(pTyp, 153, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_JOURNAL_AND ON USERS_JOURNAL_AND.ID = ADR_JOURNAL.ID_USERS_ANDERUNG "
            Case 215, 216, 217, 218, 219, 229, 234, 235, 236, 237, 239, 241, 243
                ' T_GEMARKUNG is reached only through the link table ADR_GEMARKUNGEN (id 442), so
                ' that join is added before this one.
                pStrFrom = C_GenOld.GetFrom(pTyp, 442, pStrFrom)
                strFrom = " LEFT JOIN T_GEMARKUNG ON ADR_GEMARKUNGEN.ID_T_GEMARKUNG = T_GEMARKUNG.ID"
            Case 220, 221, 222, 223, 224, 225, 226, 227, 228, 245, 247
                ' T_QUASATOR is joined directly on the address id, with no link table in between.
                strFrom = " LEFT JOIN T_QUASATOR ON ADR.ID = T_QUASATOR.ID_ADR_WB"
            Case 230
                ' Two levels deep. Id 215's own Case requests id 442 first, so ADR_GEMARKUNGEN and
                ' T_GEMARKUNG come in that order before this join reads T_GEMARKUNG.ID_ACL. Ids
                ' 231–242 follow the same chain.
                pStrFrom = C_GenOld.GetFrom(pTyp, 215, pStrFrom)
                strFrom = " LEFT JOIN ACL ACL_GEM ON ACL_GEM.ID = T_GEMARKUNG.ID_ACL "
            Case 231
                pStrFrom = C_GenOld.GetFrom(pTyp, 215, pStrFrom)
                strFrom = " LEFT JOIN T_NATIONEN T_NATIONEN_GEM ON T_NATIONEN_GEM.ID = T_GEMARKUNG.ID_T_NATIONEN "
            Case 232
                pStrFrom = C_GenOld.GetFrom(pTyp, 215, pStrFrom)
                strFrom = " LEFT JOIN T_BUNDESLAND T_BUNDESLAND_GEM  ON T_BUNDESLAND_GEM.ID = T_GEMARKUNG.ID_T_BUNDESLAND "
            Case 233
                pStrFrom = C_GenOld.GetFrom(pTyp, 215, pStrFrom)
                strFrom = " LEFT JOIN T_LANDKREIS T_LANDKREIS_GEM ON T_LANDKREIS_GEM.ID = T_GEMARKUNG.ID_T_LANDKREIS "
            Case 240
                pStrFrom = C_GenOld.GetFrom(pTyp, 215, pStrFrom)
                ' USERS_GEM hangs off T_GEMARKUNG, so the chain of id 215 comes first.
                strFrom = " LEFT JOIN USERS USERS_GEM ON USERS_GEM.ID = T_GEMARKUNG.ID_USERS "
            Case 242
                pStrFrom = C_GenOld.GetFrom(pTyp, 215, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_GEM_AND ON USERS_GEM_AND.ID = T_GEMARKUNG.ID_USERS_ANDERUNG "
            Case 244
                pStrFrom = C_GenOld.GetFrom(pTyp, 220, pStrFrom)
                ' USERS_WALD hangs off T_QUASATOR, so the join of id 220 comes first.
                strFrom = " LEFT JOIN USERS USERS_WALD ON USERS_WALD.ID = T_QUASATOR.ID_USERS "
            Case 246
                pStrFrom = C_GenOld.GetFrom(pTyp, 220, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_WALD_AND ON USERS_WALD_AND.ID = T_QUASATOR.ID_USERS_ANDERUNG "

            Case 248
                ' ADR_DOKUMENTE is joined on its ID_ADR, one row per stored document of the
                ' address.
                strFrom = " LEFT JOIN ADR_DOKUMENTE ON ADR.ID = ADR_DOKUMENTE.ID_ADR"
            Case 250, 251, 252, 253, 254, 255, 256, 257

                ' Needs ADR_ANSPRECH_ZUORD from id 259 first. ADR_ZUORD is then the address that
                ' owns that contact entry.
                pStrFrom = C_GenOld.GetFrom(pTyp, 259, pStrFrom)
                strFrom = " LEFT JOIN ADR ADR_ZUORD ON ADR_ZUORD.ID = ADR_ANSPRECH_ZUORD.ID_ADR"
            Case 259, 261
                ' This is the reverse use of ADR_ANSPRECH. It matches on ID_ADR_ANSPP, so it finds
                ' the rows in which the main address is itself entered as a contact. The alias
                ' ADR_ANSPRECH_ZUORD keeps it apart from the forward join of id 110, which may be
                ' in the same query.
                strFrom = " LEFT JOIN  ADR_ANSPRECH ADR_ANSPRECH_ZUORD ON ADR_ANSPRECH_ZUORD.ID_ADR_ANSPP = ADR.ID"

            Case 258
                pStrFrom = C_GenOld.GetFrom(pTyp, 259, pStrFrom)
                ' USERS_ANSPRECH_ZUORD needs ADR_ANSPRECH_ZUORD, so the join of id 259 comes
                ' first.
                strFrom = " LEFT JOIN USERS USERS_ANSPRECH_ZUORD ON USERS_ANSPRECH_ZUORD.ID = ADR_ANSPRECH_ZUORD.ID_USERS "
            Case 260
                pStrFrom = C_GenOld.GetFrom(pTyp, 259, pStrFrom)
                strFrom = " LEFT JOIN USERS USERS_ANSPRECH_ZUORD_AND ON USERS_ANSPRECH_ZUORD_AND.ID = ADR_ANSPRECH_ZUORD.ID_USERS_ANDERUNG "

            Case 270, 271, 272, 273, 274, 275, 276, 277, 278, 279, 280, 281, 282, 283, 284, 285, 286, 287, 288, 289, 290, 291 _
                 , 292, 293, 294, 295, 296, 297, 298, 299  'Freie Angaben
                ' ADR_FREE is joined on its ID_ADR. Ids 304–318 request it through id 270 before
                ' their relation-table join.
                strFrom = " LEFT JOIN ADR_FREE ON ADR_FREE.ID_ADR = ADR.ID"
            Case 300
                ' T_ZAHLART is joined as T_ZAHLART_AUSGANGSRECH here and as T_ZAHLART_EINGANGSRECH
                ' for id 301, through two ADR columns.
                strFrom = " LEFT JOIN T_ZAHLART T_ZAHLART_AUSGANGSRECH ON ADR.ID_T_ZAHLART_AUSGANGSRECH = T_ZAHLART_AUSGANGSRECH.ID"
            Case 301
                strFrom = " LEFT JOIN T_ZAHLART T_ZAHLART_EINGANGSRECH ON ADR.ID_T_ZAHLART_EINGANGSRECH = T_ZAHLART_EINGANGSRECH.ID"

            Case 304, 305, 306
                ' The five relation tables of ADR_FREE are all T_RELTABLE under different aliases,
                ' so any combination can be joined at once. Each first needs ADR_FREE (id 270).
                pStrFrom = C_GenOld.GetFrom(pTyp, 270, pStrFrom)
                ' Example with ids 304 and 307 selected. The first call adds ADR_FREE and then
                ' ADR_T_RELTABLE1. In the second, the request for id 270 finds ADR_FREE already
                ' present and adds nothing, so only ADR_T_RELTABLE2 is appended.
                strFrom = " LEFT JOIN T_RELTABLE ADR_T_RELTABLE1 ON ADR_T_RELTABLE1.ID = ADR_FREE.ID_T_RELTABLE1"
            Case 307, 308, 309
                pStrFrom = C_GenOld.GetFrom(pTyp, 270, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE ADR_T_RELTABLE2 ON ADR_T_RELTABLE2.ID = ADR_FREE.ID_T_RELTABLE2"
            Case 310, 311, 312
                pStrFrom = C_GenOld.GetFrom(pTyp, 270, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE ADR_T_RELTABLE3 ON ADR_T_RELTABLE3.ID = ADR_FREE.ID_T_RELTABLE3"
            Case 313, 314, 315
                pStrFrom = C_GenOld.GetFrom(pTyp, 270, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE ADR_T_RELTABLE4 ON ADR_T_RELTABLE4.ID = ADR_FREE.ID_T_RELTABLE4"
            Case 316, 317, 318
                pStrFrom = C_GenOld.GetFrom(pTyp, 270, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE ADR_T_RELTABLE5 ON ADR_T_RELTABLE5.ID = ADR_FREE.ID_T_RELTABLE5"


            Case 351, 352, 353, 354, 355, 356, 357, 358, 359, 360, 361, 362, 363, 364, 365,
                366, 367, 368, 369, 370, 371, 372, 373, 374, 375, 376, 377
                ' ADR_ARB_LOHN is joined on its ID_ADR. Ids 405–410 request it through id 351
                ' before their own join.
                strFrom = " LEFT JOIN ADR_ARB_LOHN ON ADR_ARB_LOHN.ID_ADR = ADR.ID"

            Case 378, 379
                ' Keeps only the newest ADR_ARB_LOHN_FERIENGUT row per address. Rows are ranked
                ' per ID_ADR by DATUM_FERIEN descending, and on the same date the lower
                ' MANUELLE_BUCHUNG comes first. The second LEFT JOIN then fetches that whole row
                ' by ID. RANK gives tied rows the same number: two rows with equal DATUM_FERIEN
                ' and MANUELLE_BUCHUNG both rank 1, and the address then appears twice. An address
                ' with no rows stays in the result with NULLs.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FERIEN DESC, MANUELLE_BUCHUNG ASC" _
                          & ") AS ITEM FROM ADR_ARB_LOHN_FERIENGUT) FERIENGUT ON FERIENGUT.ITEM = 1 And FERIENGUT.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_FERIENGUT ON ADR_ARB_LOHN_FERIENGUT.ID = FERIENGUT.ID"

            Case 380, 381
                ' Same newest-row rule for ADR_ARB_LOHN_UEBERZEIT, ranked by DATUM_UEBERZEIT and
                ' then MANUELLE_BUCHUNG.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_UEBERZEIT DESC, MANUELLE_BUCHUNG ASC" _
                        & ") AS ITEM FROM ADR_ARB_LOHN_UEBERZEIT) UEBERZEIT ON UEBERZEIT.ITEM = 1 AND UEBERZEIT.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_UEBERZEIT ON ADR_ARB_LOHN_UEBERZEIT.ID = UEBERZEIT.ID"

            Case 382, 383
                ' Same newest-row rule for ADR_ARB_LOHN_DIENSTALTGESCHENK, ranked by
                ' DATUM_DIENSTALTGESCHENK and then MANUELLE_BUCHUNG.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_DIENSTALTGESCHENK DESC, MANUELLE_BUCHUNG ASC" _
                       & ") AS ITEM FROM ADR_ARB_LOHN_DIENSTALTGESCHENK) DIENSTALTGESCHENK ON DIENSTALTGESCHENK.ITEM = 1 AND DIENSTALTGESCHENK.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_DIENSTALTGESCHENK ON ADR_ARB_LOHN_DIENSTALTGESCHENK.ID = DIENSTALTGESCHENK.ID"


            Case 384, 385
                ' Same newest-row rule, restricted to TYP = 1; ids 386 and 387 do the same for TYP
                ' = 2. The _1 and _2 aliases let both series be joined in one query. Ordering here
                ' is by date alone, so two TYP 1 rows on the same date both rank 1.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FREI_GUTHABEN DESC" _
                            & ") AS ITEM FROM ADR_ARB_LOHN_FREI_GUTHABEN WHERE TYP =1) FREI_GUTHABEN_1 ON FREI_GUTHABEN_1.ITEM = 1 And FREI_GUTHABEN_1.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_FREI_GUTHABEN ADR_ARB_LOHN_FREI_GUTHABEN_1 ON ADR_ARB_LOHN_FREI_GUTHABEN_1.ID = FREI_GUTHABEN_1.ID"

            Case 386, 387
                ' Same shape as ids 384 and 385 but for TYP = 2, with the aliases FREI_GUTHABEN_2
                ' and ADR_ARB_LOHN_FREI_GUTHABEN_2. Ranking is again by date alone.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_FREI_GUTHABEN DESC) AS ITEM FROM ADR_ARB_LOHN_FREI_GUTHABEN WHERE TYP =2) FREI_GUTHABEN_2 ON FREI_GUTHABEN_2.ITEM = 1 AND FREI_GUTHABEN_2.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_FREI_GUTHABEN ADR_ARB_LOHN_FREI_GUTHABEN_2 ON ADR_ARB_LOHN_FREI_GUTHABEN_2.ID = FREI_GUTHABEN_2.ID"

            Case 388, 389, 390
                ' Takes the newest row by DATUM_VON. DATUM_BIS plays no part in the choice, so the
                ' row that started last is shown whatever its end date.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC" _
                          & ") AS ITEM FROM ADR_ARB_LOHN_SOLLSTUNDENFAKTOR) SOLLSTUNDENFAKTOR ON SOLLSTUNDENFAKTOR.ITEM = 1 AND SOLLSTUNDENFAKTOR.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_SOLLSTUNDENFAKTOR ON ADR_ARB_LOHN_SOLLSTUNDENFAKTOR.ID = SOLLSTUNDENFAKTOR.ID"
            Case 391
                ' T_KLR_MITARBEIT_FUNKT is read from the newest LOHNGRUPPE row, so id 393's join
                ' comes first.
                pStrFrom = C_GenOld.GetFrom(pTyp, 393, pStrFrom)
                ' T_KLR_MITARBEIT_FUNKT is read through
                ' ADR_ARB_LOHN_LOHNGRUPPE.ID_T_KLR_MITARBEIT_FUNKT of the newest row.
                strFrom = " LEFT JOIN T_KLR_MITARBEIT_FUNKT ON T_KLR_MITARBEIT_FUNKT.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_T_KLR_MITARBEIT_FUNKT"
            Case 392
                pStrFrom = C_GenOld.GetFrom(pTyp, 393, pStrFrom)
                ' WARENKATALOG is read through ADR_ARB_LOHN_LOHNGRUPPE.ID_WARENKATALOG of the
                ' newest row.
                strFrom = " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = ADR_ARB_LOHN_LOHNGRUPPE.ID_WARENKATALOG"
            Case 393, 394, 395
                ' Newest ADR_ARB_LOHN_LOHNGRUPPE row per address by DATUM_VON. Ids 391 and 392
                ' build on it.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC" _
                    & ") AS ITEM FROM ADR_ARB_LOHN_LOHNGRUPPE) LOHNGRUPPE ON LOHNGRUPPE.ITEM = 1 And LOHNGRUPPE.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_LOHNGRUPPE ON ADR_ARB_LOHN_LOHNGRUPPE.ID = LOHNGRUPPE.ID"

            Case 396, 397, 398
                ' Three typed series of ADR_ARB_LOHN_FREI_WERT serve ids 396–398 (TYP 1), 399–401
                ' (TYP 2) and 402–404 (TYP 3). Each series is reduced to its newest row by
                ' DATUM_VON and joined under its own alias, so all three can be selected together.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC" _
                    & ") AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 1) FREI_WERT_1 ON FREI_WERT_1.ITEM = 1 AND FREI_WERT_1.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_1 ON ADR_ARB_LOHN_FREI_WERT_1.ID = FREI_WERT_1.ID"

            Case 399, 400, 401
                ' The TYP 2 series, with the aliases FREI_WERT_2 and ADR_ARB_LOHN_FREI_WERT_2.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC" _
                    & ") AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 2) FREI_WERT_2 ON FREI_WERT_2.ITEM = 1 And FREI_WERT_2.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_2 ON ADR_ARB_LOHN_FREI_WERT_2.ID = FREI_WERT_2.ID"

            Case 402, 403, 404
                ' The TYP 3 series, with the aliases FREI_WERT_3 and ADR_ARB_LOHN_FREI_WERT_3.
                strFrom = " LEFT JOIN (SELECT ID,ID_ADR,RANK() OVER (PARTITION BY ID_ADR ORDER BY DATUM_VON DESC" _
                    & ") AS ITEM FROM ADR_ARB_LOHN_FREI_WERT WHERE TYP = 3) FREI_WERT_3 ON FREI_WERT_3.ITEM = 1 AND FREI_WERT_3.ID_ADR = ADR.ID LEFT JOIN ADR_ARB_LOHN_FREI_WERT ADR_ARB_LOHN_FREI_WERT_3 ON ADR_ARB_LOHN_FREI_WERT_3.ID = FREI_WERT_3.ID"
            Case 405
                ' ACL_ZEIT and the five T_RELTABLE joins below read foreign keys of ADR_ARB_LOHN,
                ' so id 351's join is added first.
                pStrFrom = C_GenOld.GetFrom(pTyp, 351, pStrFrom)
                ' ACL_ZEIT is joined through ADR_ARB_LOHN.ID_ACL_ZEIT.
                strFrom = " LEFT JOIN ACL ACL_ZEIT ON ADR_ARB_LOHN.ID_ACL_ZEIT = ACL_ZEIT.ID"
            Case 406
                pStrFrom = C_GenOld.GetFrom(pTyp, 351, pStrFrom)
                ' T_RELTABLE joined as T_RELTABLE1 for ADR_ARB_LOHN. The ADR_FREE join of id 304
                ' uses the alias ADR_T_RELTABLE1, so both can coexist.
                strFrom = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ADR_ARB_LOHN.ID_T_RELTABLE1"
            Case 407
                pStrFrom = C_GenOld.GetFrom(pTyp, 351, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ADR_ARB_LOHN.ID_T_RELTABLE2"
            Case 408
                pStrFrom = C_GenOld.GetFrom(pTyp, 351, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ADR_ARB_LOHN.ID_T_RELTABLE3"
            Case 409
                pStrFrom = C_GenOld.GetFrom(pTyp, 351, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ADR_ARB_LOHN.ID_T_RELTABLE4"
            Case 410
                pStrFrom = C_GenOld.GetFrom(pTyp, 351, pStrFrom)
                strFrom = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ADR_ARB_LOHN.ID_T_RELTABLE5"

            Case 411, 413, 414
                ' ADR_FHPDATLOG_STATUS_MEDIA is joined on its ID_ADR. Ids 413 and 414 read it
                ' directly.
                strFrom = " LEFT JOIN ADR_FHPDATLOG_STATUS_MEDIA  ON ADR_FHPDATLOG_STATUS_MEDIA.ID_ADR = ADR.ID"

            Case 412
                ' Id 411 carries only the ADR_FHPDATLOG_STATUS_MEDIA join that id 412 builds on.
                pStrFrom = C_GenOld.GetFrom(pTyp, 411, pStrFrom)
                ' T_JALVEVIA_DATLOG_TYP is read through
                ' ADR_FHPDATLOG_STATUS_MEDIA.ID_T_JALVEVIA_DATLOG_TYP.
                strFrom = " LEFT JOIN T_JALVEVIA_DATLOG_TYP  ON T_JALVEVIA_DATLOG_TYP.ID = ADR_FHPDATLOG_STATUS_MEDIA.ID_T_JALVEVIA_DATLOG_TYP"

            Case 420, 421, 422, 423, 424, 425
                ' ADR_LAGERPLATZ is joined on its ID_ADR. Id 420 has no column and serves as the
                ' parent for ids 426–431.
                strFrom = " LEFT JOIN ADR_LAGERPLATZ  ON ADR_LAGERPLATZ.ID_ADR = ADR.ID"
            Case 426
                ' Storage-place lookups need ADR_LAGERPLATZ (id 420) first. T_NATIONEN and
                ' T_BUNDESLAND get _LAGER aliases so they can sit beside the address's own joins
                ' of ids 13 and 14.
                pStrFrom = C_GenOld.GetFrom(pTyp, 420, pStrFrom)
                strFrom = " LEFT JOIN T_NATIONEN T_NATIONEN_LAGER ON T_NATIONEN_LAGER.ID = ADR_LAGERPLATZ.ID_T_NATIONEN"
            Case 427
                pStrFrom = C_GenOld.GetFrom(pTyp, 420, pStrFrom)
                strFrom = " LEFT JOIN T_BUNDESLAND T_BUNDESLAND_LAGER ON T_BUNDESLAND_LAGER.ID = ADR_LAGERPLATZ.ID_T_BUNDESLAND"
            Case 428, 429, 430, 431
                pStrFrom = C_GenOld.GetFrom(pTyp, 420, pStrFrom)
                ' GEO_POS_LAGER is the storage place's GEO_POSITION. Ids 428–431 share this one
                ' join.
                strFrom = " LEFT JOIN GEO_POSITION GEO_POS_LAGER ON GEO_POS_LAGER.ID = ADR_LAGERPLATZ.ID_GEO_POSITION "

            Case 439, 440
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                ' T_ORTSVERBAND_WBV hangs off ADR_WB, so the join of id 90 comes first.
                strFrom = " LEFT JOIN T_ORTSVERBAND_WBV  ON T_ORTSVERBAND_WBV.ID = ADR_WB.ID_T_ORTSVERBAND_WBV"
            Case 442, 443
                ' Link table between the address and its T_GEMARKUNG rows. Id 443 reads ANTEIL
                ' from it directly, and the parcel ids join on through it.
                strFrom = " LEFT JOIN ADR_GEMARKUNGEN  ON ADR_GEMARKUNGEN.ID_ADR_WB = ADR.ID"
                'Gemeinde
            Case 449, 450
                ' T_GEMEINDE is joined through ADR.ID_T_GEMEINDE.
                strFrom = " LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = ADR.ID_T_GEMEINDE"
            Case 451, 452, 453, 454, 455, 456
                ' WEB_USERS is joined on its ID_ADR. Ids 457 and 458 request it through id 451.
                strFrom = " LEFT JOIN WEB_USERS ON WEB_USERS.ID_ADR = ADR.ID"
            Case 457
                ' The web user's ACL and USERS get their own aliases, because ACL and USERS may
                ' already be joined for the address itself (ids 25 and 27).
                pStrFrom = C_GenOld.GetFrom(pTyp, 451, pStrFrom)
                strFrom = " LEFT JOIN ACL WEB_USERS_ACL ON WEB_USERS_ACL.ID = WEB_USERS.ID_ACL"
            Case 458
                pStrFrom = C_GenOld.GetFrom(pTyp, 451, pStrFrom)
                strFrom = " LEFT JOIN USERS WEB_USERS_BENUTZER ON WEB_USERS_BENUTZER.ID = WEB_USERS.ID_USERS"
            Case 467
                strFrom = " LEFT JOIN ADR_EUDR_KOPF ON ADR_EUDR_KOPF.ID_ADR = ADR.ID"
            ' These plain ADR columns need no join. Listing them changes nothing, because an id
            ' without a Case leaves strFrom empty just the same.
            Case 1
                'ADR.ID
            Case 2
                'ADR.NUMMER
            Case 3
                'ADR.GUID
            Case 4
                'ADR.MATCHCODE
            Case 5
                'ADR.KURZBEZEICHNUNG
            Case 6
                'ADR.FIRMA
            Case 7
                'ADR.ANREDE
            Case 8
                'ADR.VORNAME
            Case 9
                'ADR.NAME
            Case 10
                'ADR.STRASSE
            Case 11
                'ADR.PLZ
            Case 12
                'ADR.ORT
            Case 468
                'ADR.LEITWEG_ID
        End Select
        ' With nothing collected yet, the text starts from the base table. For id 13 with an empty
        ' pStrFrom the result is "ADR LEFT JOIN T_NATIONEN ON …".
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef

        ' In both branches the join is appended only when its exact text is not already inside
        ' pStrFrom. This keeps a join that several fields request, or that a child requests as its
        ' parent, from appearing twice. The test is a plain substring match, so every join string
        ' for the same alias must stay identical character for character, spaces included. A new
        ' join whose text happens to be contained in an existing one is skipped. With an empty
        ' strFrom nothing is appended.
        If blnEndPass = True Then
            strFromRet = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strFrom) = 0, strFrom, "")
        Else
            ' Example: id 97 after id 93 was selected. pStrFrom already holds "ADR LEFT JOIN
            ' ADR_WB ON ADR_WB.ID_ADR = ADR.ID", so the request for id 90 adds nothing. InStr then
            ' finds no T_MITGLIEDSART join, returns 0, and that join is appended after ADR_WB.
            strFromRet = pStrFrom & IIf(InStr(pStrFrom, strFrom) = 0, strFrom, "")
        End If
        Return strFromRet

    End Function
End Class
End Namespace
