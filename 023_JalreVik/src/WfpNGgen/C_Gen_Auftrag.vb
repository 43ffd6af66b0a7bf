' Maps report column IDs for AUFTRAG data to the parts of a SQL query, all rooted at AUFTRAG_KOPF.
' ComboTypArr fills the list of columns a user can pick, GetColumn returns the select expression
' with its format and aggregate, and GetFrom returns the FROM text with the LEFT JOINs that
' expression needs. All three use one ID numbering, and the table or alias named by a GetColumn
' case is created by the GetFrom case for the same ID. GetFrom asks for prerequisite joins first
' and appends a join only when its exact text is not yet present, so the growing FROM text can be
' passed back in for each chosen column. The shared flag useNewGenerator is read once from the
' option DEMO_GENERATOR and sends all three methods to Demo_ methods first. IDs at or above
' alAuftrag_ColumnID come from the shared AlAuftrag list, which LoadAlAuftrag fills right before
' each read.
Imports JaldeRio

Namespace WfpNGgen
''' <summary>
''' Klasse C_Gen_Auftrag
''' </summary>
Partial Public Class C_Gen_Auftrag
    Inherits C_GenOld

    ''' <summary>
    ''' Set once when the type initializes, because VB runs shared field initializers ahead of the
    ''' body of Shared Sub New. The option must equal exactly 1 to switch the flag on. None of the
    ''' methods here assign the field again, so a later change to the option takes effect only in a
    ''' new process. The shared constructor, ComboTypArr, GetColumn and GetFrom all branch on it.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' Runs once, before the first use of any shared member of C_Gen_Auftrag and after
    ''' useNewGenerator has its value. The registry call for "AUFTRAG" therefore happens only where
    ''' the option is on, and its return value is not used here.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator Then
            GenModuleRegistry.GetModule("AUFTRAG", Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Combobox für die Vorlagen von Auftrag
    ''' </summary>
    ''' <param name="pArrComboByRef">Array mit Vorlagen</param>
    ''' <param name="pNodeTag">TAG der globalen Variable</param>
    ''' <param name="pLanguage">Sprache für Combobox</param>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), ByVal pNodeTag As String,
         Optional ByVal pLanguage As String = "")

        ' With the flag on, the whole list comes from Demo_ComboTypArr under the key "AUFTRAG" and
        ' the method returns at once. GetColumn and GetFrom behave differently: they fall back to
        ' their own tables when the demo path yields an empty string.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "AUFTRAG")
            Exit Sub
        End If

        ' The two Dictionaries are keyed by number text. StrColumnsNummern supplies the entries
        ' passed as the fourth Addlv argument, and StrColumns supplies the third. The sc variables
        ' below only hold entries looked up once and reused across many rows.
        Dim StrColumnsNummern As Dictionary(Of String, StringsColumn)
        Dim StrColumns As Dictionary(Of String, StringsColumn)
        Dim scKopfBasis As StringsColumn
        Dim scKopfNummern As StringsColumn
        Dim scKopfDaten As StringsColumn
        Dim scKopfFree As StringsColumn
        Dim scFmObjekt As StringsColumn
        Dim scProtokoll As StringsColumn
        Dim scStruktur As StringsColumn
        Dim scQuasator As StringsColumn

        ' The second argument is 1 here and 2 for the next load. The eight keys in this list are
        ' exactly the eight read from StrColumnsNummern below. The Dictionary indexer throws
        ' KeyNotFoundException for any key missing from the returned result.
        StrColumnsNummern = LoadGeneratorColString(pNodeTag, 1, _
                "2304,2305,2306,2307,2396,3244,4580,4748", "")
        ' One long key list joined with line continuations; its order does not affect lookups.
        ' Every key read through StrColumns by the rows below appears in it. A new row that reads
        ' another key should add that key here as well, since a missing key makes the indexer
        ' throw KeyNotFoundException.
        StrColumns = LoadGeneratorColString(pNodeTag, 2, _
        "56,57,59, " & _
        "60, " & _
        "61, " & _
        "62, " & _
        "63, " & _
        "73, " & _
        "90, " & _
        "91, " & _
        "262, " & _
        "339, " & _
        "340, " & _
        "328, " & _
        "427,428, " & _
        "543, " & _
        "544, " & _
        "545, " & _
        "546, " & _
        "547, " & _
        "548, " & _
        "549, " & _
        "550, " & _
        "551, " & _
        "552, " & _
        "553, " & _
        "554, " & _
        "555, " & _
        "556, " & _
        "557, " & _
        "558, " & _
        "559, " & _
        "560, " & _
        "561, " & _
        "562, " & _
        "575," & _
        "623, " & _
        "680, " & _
        "681, " & _
        "682, " & _
        "683, " & _
        "684, " & _
        "685, " & _
        "686, " & _
        "687, " & _
        "688, " & _
        "689, " & _
        "690, " & _
        "691, " & _
        "692, " & _
        "695, " & _
        "720, " & _
        "721, " & _
        "726, " & _
        "735, " & _
        "723, " & _
        "734, " & _
        "757, " & _
        "758, " & _
        "759, " & _
        "760, " & _
        "949, " & _
        "950, " & _
        "1070, " & _
        "1071, " & _
        "1072, " & _
        "1550, " & _
        "1546, " & _
        "1556, " & _
        "1557, " & _
        "1558, " & _
        "1559, " & _
        "1560, " & _
        "1562, " & _
        "1564, " & _
        "1565, " & _
        "1566, " & _
        "1567, " & _
        "1568, " & _
        "1752, " & _
        "1753, " & _
        "1817, " & _
        "1818, " & _
        "1819, " & _
        "1820, " & _
        "1821," & _
        "2999, " & _
        "2091, " & _
        "2092, " & _
        "2277, " & _
        "2280, " & _
        "2281, " & _
        "2282," & _
        "2682," & _
        "2683," & _
        "2684," & _
        "2768," & _
        "2806,2807,3232,3233,3239, " & _
        "1977,2540,2536," & _
        "1525,1527," & _
        "1073,1528," & _
        "344,1774,1773," & _
        "824,823," & _
        "165,693," & _
        "1530," & _
        "3235," & _
        "3238," & _
        "4483," & _
        "3038," & _
        "3049," & _
        "3083," & _
        "3064," & _
        "4755," & _
        "4756," & _
        "4757," & _
        "4758," & _
        "4759," & _
        "4761," & _
        "4762," & _
        "4763," & _
        "4764," & _
        "4765," & _
        "4766," & _
        "4767," & _
        "4768," & _
        "4769," & _
        "4770," & _
        "4771," & _
        "4772," & _
        "4773," & _
        "4774," & _
        "4775", ""
         )


        ' All eight lookups run before the first Addlv call, so a missing key stops the method
        ' before pArrComboByRef is changed. scKopfNummern carries the AUFTRAG_KOPF rows 1 to 21,
        ' 56 to 58, 64 and 66, plus row 151.
        scKopfNummern = StrColumnsNummern("2304")

        ' scKopfBasis carries rows 30 to 63: the AUFTRAG_KOPF_FREE dates, texts and numbers, and
        ' the T_RELTABLE rows. Those rows pass an array that pairs one of the keys 4771 to 4775
        ' with 1070, 1071 or 2768.
        scKopfBasis = StrColumnsNummern("2305")
        ' scKopfDaten carries rows 22, 24, 26, 27, 55, 149 and 150. In GetFrom these are joined
        ' straight from AUFTRAG_KOPF, or, for 55, through the join of row 22.
        scKopfDaten = StrColumnsNummern("2306")
        ' scKopfFree is used only by the rows added from AlAuftrag in the loop at the end of the
        ' method.
        scKopfFree = StrColumnsNummern("2307")
        ' scFmObjekt carries most AUFTRAG_WAREN rows from 101 to 148 and rows 214 and 215. It also
        ' carries rows 115 to 117, which repeat AUFTRAG_KOPF.NUMMER, NAME and BESCHREIBUNG under
        ' new IDs.
        scFmObjekt = StrColumnsNummern("2396")
        ' scQuasator carries rows 152 to 157, 216 to 221 and 224. In GetFrom all of these are
        ' reached through a link table keyed by ID_AUFTRAG_KOPF.
        scQuasator = StrColumnsNummern("3244")

        ' scProtokoll carries rows 226, 227, 228 and 238. Each of those rows passes True as the
        ' last Addlv argument.
        scProtokoll = StrColumnsNummern("4580")
        ' scStruktur carries rows 229 to 237, again with True as the last argument. Each Addlv
        ' call below passes the ID that GetColumn and GetFrom switch on, then a StringsColumn or
        ' an array of them, then one of the entries above, then a flag. The calls are not in ID
        ' order: 8 comes before 7, and 126 before 115.
        scStruktur = StrColumnsNummern("4748")

        'ID=1
        '----
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), scKopfNummern, False)


        'AUFTRAG_KOPF.NUMMER
        '-------------------
        Addlv(pArrComboByRef, 2, StrColumns("1556"), scKopfNummern, False)
        'AUFTRAG_KOPF.NAME
        '----------------
        Addlv(pArrComboByRef, 3, StrColumns("1557"), scKopfNummern, False)

        'ACL_ORG.LANG
        '------------
        Addlv(pArrComboByRef, 5, StrColumns("90"), scKopfNummern, False)

        'USERS.KURZ
        '----------
        Addlv(pArrComboByRef, 6, StrColumns("60"), scKopfNummern, False)
        'USERS_AND.KURZ
        '--------------
        Addlv(pArrComboByRef, 8, StrColumns("62"), scKopfNummern, False)

        'AUFTRAG_KOPF.DATUM
        '------------------
        Addlv(pArrComboByRef, 7, StrColumns("61"), scKopfNummern, False)
        'AUFTRAG_KOPF.DATUM_AENDERUNG
        '----------------------------
        Addlv(pArrComboByRef, 9, StrColumns("63"), scKopfNummern, False)
        'USERS_ABSCHLIESEN.KURZ
        '----------------------
        Addlv(pArrComboByRef, 18, StrColumns("1753"), scKopfNummern, False)
        'AUFTRAG_KOPF.DATUM_ABSCHLIESEN
        '------------------------------
        Addlv(pArrComboByRef, 19, StrColumns("1752"), scKopfNummern, False)


        'ADR_AUFTRAGGEBER.KURZBEZEICHNUNG
        '--------------------------------
        Addlv(pArrComboByRef, 10, StrColumns("1558"), scKopfNummern, False)
        'ADR_ANSPRECH.KURZBEZEICHNUNG
        '----------------------------
        Addlv(pArrComboByRef, 11, StrColumns("1559"), scKopfNummern, False)
        'ADR_RECHNUNG.KURZBEZEICHNUNG
        '----------------------------
        Addlv(pArrComboByRef, 12, StrColumns("1560"), scKopfNummern, False)
        'AUFTRAG_KOPF.DATUM_1_BEARBEITUNG
        '--------------------------------
        Addlv(pArrComboByRef, 13, StrColumns("1564"), scKopfNummern, False)
        'AUFTRAG_KOPF.DATUM_1_KONTAKT
        '----------------------------
        Addlv(pArrComboByRef, 14, StrColumns("1565"), scKopfNummern, False)
        'AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG
        '---------------------------------
        Addlv(pArrComboByRef, 15, StrColumns("1566"), scKopfNummern, False)

        'ADR_INTER_ZUSTAND.KURZBEZEICHNUNG
        '---------------------------------
        Addlv(pArrComboByRef, 16, StrColumns("1567"), scKopfNummern, False)

        'AUFTRAG_KOPF.AUFTRAGSORT
        '------------------------
        Addlv(pArrComboByRef, 17, StrColumns("1568"), scKopfNummern, False)


        'AUFTRAG_KOPF.DATUM_VON
        '----------------------
        Addlv(pArrComboByRef, 20, StrColumns("2091"), scKopfNummern, False)
        'AUFTRAG_KOPF.DATUM_BIS
        '----------------------
        Addlv(pArrComboByRef, 21, StrColumns("2092"), scKopfNummern, False)

        'AUFTRAG_KOPF.ERLEDIGUNG_PROZENT
        '-------------------------------
        Addlv(pArrComboByRef, 56, StrColumns("2280"), scKopfNummern, False)
        'T_AUFTRAG_PRIORITAT.LANG
        '------------------------
        Addlv(pArrComboByRef, 57, StrColumns("2281"), scKopfNummern, False)

        'T_AUFTRAG_STATUS.LANG
        '---------------------
        Addlv(pArrComboByRef, 58, StrColumns("2282"), scKopfNummern, False)


        'T_AUFTRAGSART.LANG
        '------------------
        Addlv(pArrComboByRef, 64, StrColumns("4483"), scKopfNummern, False)

        'AUFTRAG_KOPF.ZEITERFASSUNG
        '--------------------------
        Addlv(pArrComboByRef, 66, StrColumns("2999"), scKopfNummern, False)


        'AUFTRAG_T_NA.LANG
        '-----------------
        Addlv(pArrComboByRef, 22, StrColumns("340"), scKopfDaten, False)
        'AUFTRAG_TSM_NAG.KURZ
        '--------------------
        Addlv(pArrComboByRef, 55, StrColumns("2277"), scKopfDaten, False)

        'AUFTRAG_T_KALAMITAET.KURZ
        '-------------------------
        Addlv(pArrComboByRef, 24, StrColumns("949"), scKopfDaten, False)
        'AUFTRAG_T_KALAMITAET.LANG
        '-------------------------
        Addlv(pArrComboByRef, 26, StrColumns("950"), scKopfDaten, False)

        'ATWO.LANG
        '---------
        Addlv(pArrComboByRef, 27, StrColumns("328"), scKopfDaten, False)


        'AUFTRAG_KOPF_FREE.FREIDATUM1
        '----------------------------
        Addlv(pArrComboByRef, 30, StrColumns("4755"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREIDATUM2
        '----------------------------
        Addlv(pArrComboByRef, 31, StrColumns("4756"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREIDATUM3
        '----------------------------
        Addlv(pArrComboByRef, 32, StrColumns("4757"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREIDATUM4
        '----------------------------
        Addlv(pArrComboByRef, 33, StrColumns("4758"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREIDATUM5
        '----------------------------
        Addlv(pArrComboByRef, 34, StrColumns("4759"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREITEXT1
        '---------------------------
        Addlv(pArrComboByRef, 35, StrColumns("4766"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREITEXT2
        '---------------------------
        Addlv(pArrComboByRef, 36, StrColumns("4767"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREITEXT3
        '---------------------------
        Addlv(pArrComboByRef, 37, StrColumns("4768"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREITEXT4
        '---------------------------
        Addlv(pArrComboByRef, 38, StrColumns("4769"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREITEXT5
        '---------------------------
        Addlv(pArrComboByRef, 39, StrColumns("4770"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREINUM1
        '--------------------------
        Addlv(pArrComboByRef, 40, StrColumns("4761"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREINUM2
        '--------------------------
        Addlv(pArrComboByRef, 41, StrColumns("4762"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREINUM3
        '--------------------------
        Addlv(pArrComboByRef, 42, StrColumns("4763"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREINUM4
        '---------------------------
        Addlv(pArrComboByRef, 43, StrColumns("4764"), scKopfBasis, False)
        'AUFTRAG_KOPF_FREE.FREINUM5
        '---------------------------
        Addlv(pArrComboByRef, 44, StrColumns("4765"), scKopfBasis, False)


        'AUFTRAG_T_RELTABLE1.KURZ
        '------------------------
        Addlv(pArrComboByRef, 45, {StrColumns("4771"), StrColumns("1070")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE1.LANG
        '------------------------
        Addlv(pArrComboByRef, 46, {StrColumns("4771"), StrColumns("1071")}, scKopfBasis, False)

        'AUFTRAG_T_RELTABLE2.KURZ
        '------------------------
        Addlv(pArrComboByRef, 47, {StrColumns("4772"), StrColumns("1070")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE2.LANG
        '------------------------
        Addlv(pArrComboByRef, 48, {StrColumns("4772"), StrColumns("1071")}, scKopfBasis, False)

        'AUFTRAG_T_RELTABLE3.KURZ
        '------------------------
        Addlv(pArrComboByRef, 49, {StrColumns("4773"), StrColumns("1070")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE3.LANG
        '------------------------
        Addlv(pArrComboByRef, 50, {StrColumns("4773"), StrColumns("1071")}, scKopfBasis, False)

        'AUFTRAG_T_RELTABLE4.KURZ
        '------------------------
        Addlv(pArrComboByRef, 51, {StrColumns("4774"), StrColumns("1070")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE4.LANG
        '------------------------
        Addlv(pArrComboByRef, 52, {StrColumns("4774"), StrColumns("1071")}, scKopfBasis, False)

        'AUFTRAG_T_RELTABLE5.KURZ
        '------------------------
        Addlv(pArrComboByRef, 53, {StrColumns("4775"), StrColumns("1070")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE5.LANG
        '------------------------
        Addlv(pArrComboByRef, 54, {StrColumns("4775"), StrColumns("1071")}, scKopfBasis, False)

        'AUFTRAG_T_RELTABLE1.BESCHREIBUNG
        '--------------------------------
        Addlv(pArrComboByRef, 59, {StrColumns("4771"), StrColumns("2768")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE2.BESCHREIBUNG
        '--------------------------------
        Addlv(pArrComboByRef, 60, {StrColumns("4772"), StrColumns("2768")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE3.BESCHREIBUNG
        '--------------------------------
        Addlv(pArrComboByRef, 61, {StrColumns("4773"), StrColumns("2768")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE4.BESCHREIBUNG
        '--------------------------------
        Addlv(pArrComboByRef, 62, {StrColumns("4774"), StrColumns("2768")}, scKopfBasis, False)
        'AUFTRAG_T_RELTABLE5.BESCHREIBUNG
        '--------------------------------
        Addlv(pArrComboByRef, 63, {StrColumns("4775"), StrColumns("2768")}, scKopfBasis, False)

        'ID=100
        '------

        'AUFTRAG_WAREN.NUMMER
        '--------------------
        Addlv(pArrComboByRef, 101, StrColumns("680"), scFmObjekt, False)
        'AUFTRAG_WAREN.KURZ
        '------------------
        Addlv(pArrComboByRef, 102, StrColumns("695"), scFmObjekt, False)

        'AUFTRAG_WAREN.LANG
        '------------------
        Addlv(pArrComboByRef, 103, StrColumns("682"), scFmObjekt, False)


        'AUFTRAG_WAREN.BEZEICHNUNG
        '-------------------------
        Addlv(pArrComboByRef, 104, StrColumns("683"), scFmObjekt, False)
        'AUFTRAG_WAREN.BEMERKUNG
        '-----------------------
        Addlv(pArrComboByRef, 105, StrColumns("684"), scFmObjekt, False)


        'WARENKATALOG.NUMMER
        '-------------------
        Addlv(pArrComboByRef, 108, {StrColumns("735"), StrColumns("721")}, GrUni_Warenkatalog, False)
        ' Rows 108 and 109 both start from key 735; 108 adds key 721. They use GrUni_Warenkatalog,
        ' which is not declared in this method. In GetFrom both join WARENKATALOG through
        ' AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO.
        Addlv(pArrComboByRef, 109, StrColumns("735"), GrUni_Warenkatalog, False)

        'T_WAREN_GR.NUMMER
        '-----------------
        Addlv(pArrComboByRef, 110, {StrColumns("681"), StrColumns("721")}, scFmObjekt, False)
        ' Rows 110 and 111 map to T_WAREN_GR.NUMMER and LANG. Both need the T_WAREN_GR join that
        ' GetFrom adds after the AUFTRAG_WAREN join.
        Addlv(pArrComboByRef, 111, StrColumns("681"), scFmObjekt, False)

        ' Row 113 and row 112 below map to WAREN_T_ME.LANG and KURZ, an alias of T_ME joined on
        ' AUFTRAG_WAREN.ID_T_ME. Row 112 adds key 720 to the same first key, 723.
        Addlv(pArrComboByRef, 113, StrColumns("723"), scFmObjekt, False)


        ' Row 107 is AUFTRAG_WAREN.MENGE, returned with format #,##0.00 and aggregate SUM. Cases
        ' 114 and 126 multiply by the same column.
        Addlv(pArrComboByRef, 107, StrColumns("575"), scFmObjekt, False)


        ' GetFrom handles 112 and 113 in one case, so choosing both still adds the T_ME join once.
        Addlv(pArrComboByRef, 112, {StrColumns("723"), StrColumns("720")}, scFmObjekt, False)


        'AUFTRAG_WAREN.PREIS_EINH
        '------------------------
        Addlv(pArrComboByRef, 106, StrColumns("685"), scFmObjekt, False)


        'AUFTRAG_WAREN Summe
        '-------------------
        Addlv(pArrComboByRef, 114, StrColumns("734"), scFmObjekt, False)

        ' Brutto
        Addlv(pArrComboByRef, 126, StrColumns("1821"), scFmObjekt, False)


        'AUFTRAG_KOPF.NUMMER
        '-------------------
        Addlv(pArrComboByRef, 115, StrColumns("1556"), scFmObjekt, False)
        'AUFTRAG_KOPF.NAME
        '----------------
        Addlv(pArrComboByRef, 116, StrColumns("1557"), scFmObjekt, False)
        'AUFTRAG_KOPF.BESCHREIBUNG
        '-------------------------
        Addlv(pArrComboByRef, 117, StrColumns("1562"), scFmObjekt, False)

        'T_KLR_PROJEKT.KURZ
        '------------------
        Addlv(pArrComboByRef, 118, {StrColumns("1550"), StrColumns("73")}, scFmObjekt, False)
        ' Rows 118 to 120 use key 1550 and rows 121 to 123 use key 1546, each paired with 73, 1070
        ' and 1071 in that order. GetColumn maps them to NUMMER, KURZ and LANG of T_KLR_PROJEKT
        ' and T_KLR_BETRIEBSNR.
        Addlv(pArrComboByRef, 119, {StrColumns("1550"), StrColumns("1070")}, scFmObjekt, False)
        Addlv(pArrComboByRef, 120, {StrColumns("1550"), StrColumns("1071")}, scFmObjekt, False)
        ' Rows 121 to 123 share one GetFrom case, so any mix of them adds the T_KLR_BETRIEBSNR
        ' join once, after AUFTRAG_WAREN.
        Addlv(pArrComboByRef, 121, {StrColumns("1546"), StrColumns("73")}, scFmObjekt, False)
        Addlv(pArrComboByRef, 122, {StrColumns("1546"), StrColumns("1070")}, scFmObjekt, False)
        Addlv(pArrComboByRef, 123, {StrColumns("1546"), StrColumns("1071")}, scFmObjekt, False)
        'T_MWST.KURZ
        '-----------
        Addlv(pArrComboByRef, 124, StrColumns("726"), scFmObjekt, False)

        'AUFTRAG_WAREN.RABATT
        '--------------------
        Addlv(pArrComboByRef, 125, StrColumns("757"), scFmObjekt, False)
        'AUFTRAG_WAREN.DATUM_LEISTBRING
        '------------------------------
        Addlv(pArrComboByRef, 127, StrColumns("758"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREIDATUM1
        '------------------------
        Addlv(pArrComboByRef, 128, StrColumns("759"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREIDATUM2
        '------------------------
        Addlv(pArrComboByRef, 129, StrColumns("760"), scFmObjekt, False)

        'T_GEMARKUNG.GEMARKUNG
        '---------------------
        Addlv(pArrComboByRef, 130, StrColumns("328"), scFmObjekt, False)


        'T_QUASATOR.LANG
        '--------------
        Addlv(pArrComboByRef, 131, StrColumns("339"), scFmObjekt, True)

        'ADR.KURZBEZEICHNUNG
        '-------------------
        Addlv(pArrComboByRef, 132, StrColumns("1072"), scFmObjekt, False)


        'AUFTRAG_WAREN.FREITEXT1
        '-----------------------
        Addlv(pArrComboByRef, 133, StrColumns("686"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREITEXT2
        '-----------------------
        Addlv(pArrComboByRef, 134, StrColumns("687"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREITEXT3
        '-----------------------
        Addlv(pArrComboByRef, 135, StrColumns("688"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREITEXT4
        '-----------------------
        Addlv(pArrComboByRef, 136, StrColumns("689"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREITEXT5
        '-----------------------
        Addlv(pArrComboByRef, 137, StrColumns("690"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREINUM1
        '-----------------------
        Addlv(pArrComboByRef, 138, StrColumns("691"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREINUM2
        '-----------------------
        Addlv(pArrComboByRef, 139, StrColumns("692"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREIBIT1
        '-----------------------
        Addlv(pArrComboByRef, 140, StrColumns("1817"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREIBIT2
        '-----------------------
        Addlv(pArrComboByRef, 141, StrColumns("1818"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREIBIT3
        '-----------------------
        Addlv(pArrComboByRef, 142, StrColumns("1819"), scFmObjekt, False)
        'AUFTRAG_WAREN.FREIBIT4
        '-----------------------
        Addlv(pArrComboByRef, 143, StrColumns("1820"), scFmObjekt, False)
        'AUFTRAG_WAREN.GEWICHT_BRUTTO
        '----------------------------
        Addlv(pArrComboByRef, 144, StrColumns("2682"), scFmObjekt, False)
        'AUFTRAG_WAREN.GEWICHT_TARA
        '---------------------------
        Addlv(pArrComboByRef, 145, StrColumns("2683"), scFmObjekt, False)
        'AUFTRAG_WAREN.GEWICHT_NETTO
        '---------------------------
        Addlv(pArrComboByRef, 146, StrColumns("2684"), scFmObjekt, False)

        'AUFTRAG_WAREN.ID_T_KLR_TAETIGKEIT
        '---------------------------------
        Addlv(pArrComboByRef, 214, StrColumns("1530"), scFmObjekt, False)
        ' Row 214 passes only key 1530, and row 215 pairs it with 1071. GetColumn gives
        ' T_KLR_TAETIGKEIT.NUMMER and LANG. GetFrom joins that table from AUFTRAG_WAREN for both.
        Addlv(pArrComboByRef, 215, {StrColumns("1530"), StrColumns("1071")}, scFmObjekt, False)

        'WAREN_T_QUASATOR.WO_KURZ
        '-----------------------
        Addlv(pArrComboByRef, 147, StrColumns("2806"), scFmObjekt, True)
        'WAREN_T_QUASATOR.WO_LANG
        '-----------------------
        Addlv(pArrComboByRef, 148, StrColumns("2807"), scFmObjekt, True)
        'ATWO.WO_KURZ
        '------------
        Addlv(pArrComboByRef, 149, StrColumns("2806"), scKopfDaten, False)
        'ATWO.WO_LANG
        '------------
        Addlv(pArrComboByRef, 150, StrColumns("2807"), scKopfDaten, False)
        'ACL_ORG.LANG
        '-------------
        Addlv(pArrComboByRef, 151, StrColumns("91"), scKopfNummern, False)


        'ADR_ARB.NUMMER
        '--------------
        Addlv(pArrComboByRef, 152, {StrColumns("3232"), StrColumns("73")}, scQuasator, False)
        'ADR_ARB.KURZBEZEICHNUNG
        '-----------------------
        Addlv(pArrComboByRef, 153, {StrColumns("3232"), StrColumns("1070")}, scQuasator, False)

        'MASCHINENBUCH.NUMMER
        '--------------------
        Addlv(pArrComboByRef, 154, {StrColumns("3233"), StrColumns("73")}, scQuasator, False)
        'MASCHINENBUCH.KURZBEZEICHNUNG
        '-----------------------------
        Addlv(pArrComboByRef, 155, {StrColumns("3233"), StrColumns("428")}, scQuasator, False)

        'T_KLR_PROJEKT_ABW.NUMMER
        '------------------------
        Addlv(pArrComboByRef, 156, {StrColumns("3239"), StrColumns("73")}, scQuasator, False)
        'T_KLR_PROJEKT_ABW.LANG
        '------------------------
        Addlv(pArrComboByRef, 157, {StrColumns("3239"), StrColumns("1071")}, scQuasator, False)

        'WARENKATALOG.NUMMER
        '-------------------
        Addlv(pArrComboByRef, 158, StrColumns("695"), GrUni_Warenkatalog, False)
        'WARENKATALOG.LANG
        '-----------------
        Addlv(pArrComboByRef, 159, StrColumns("681"), GrUni_Warenkatalog, False)

        'WARENKATALOG.BEZEICHNUNG
        '-------------------
        Addlv(pArrComboByRef, 160, StrColumns("683"), GrUni_Warenkatalog, False)

        'WARENKATALOG.BEMERKUNG
        '----------------------
        Addlv(pArrComboByRef, 161, StrColumns("684"), GrUni_Warenkatalog, False)
        'T_MWST.KURZ
        '-----------
        Addlv(pArrComboByRef, 162, StrColumns("726"), GrUni_Warenkatalog, False)


        'WARENKATALOG.FAKTURA
        '--------------------
        Addlv(pArrComboByRef, 163, StrColumns("693"), GrUni_Warenkatalog, False)
        'WARENKATALOG.UNZULASSIG
        '-----------------------
        Addlv(pArrComboByRef, 164, StrColumns("165"), GrUni_Warenkatalog, False)


        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 165, {StrColumns("1773"), StrColumns("823"), New StringsColumn("A")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 166, {StrColumns("1773"), StrColumns("824"), New StringsColumn("A")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 167, {StrColumns("1774"), StrColumns("823"), New StringsColumn("A")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 168, {StrColumns("1774"), StrColumns("824"), New StringsColumn("A")}, GrUni_Warenkatalog, False)


        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 169, {StrColumns("1773"), StrColumns("823"), New StringsColumn("B")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 170, {StrColumns("1773"), StrColumns("824"), New StringsColumn("B")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 171, {StrColumns("1774"), StrColumns("823"), New StringsColumn("B")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 172, {StrColumns("1774"), StrColumns("824"), New StringsColumn("B")}, GrUni_Warenkatalog, False)

        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 173, {StrColumns("1773"), StrColumns("823"), New StringsColumn("C")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 174, {StrColumns("1773"), StrColumns("824"), New StringsColumn("C")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 175, {StrColumns("1774"), StrColumns("823"), New StringsColumn("C")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 176, {StrColumns("1774"), StrColumns("824"), New StringsColumn("C")}, GrUni_Warenkatalog, False)

        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 177, {StrColumns("1773"), StrColumns("823"), New StringsColumn("D")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_EINKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 178, {StrColumns("1773"), StrColumns("824"), New StringsColumn("D")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_BRUTTO 
        '---------------------------------------------
        Addlv(pArrComboByRef, 179, {StrColumns("1774"), StrColumns("823"), New StringsColumn("D")}, GrUni_Warenkatalog, False)
        'WARENKATALOG_PREISE.PREIS_EINH_VERKAUF_NETTO 
        '--------------------------------------------
        Addlv(pArrComboByRef, 180, {StrColumns("1774"), StrColumns("824"), New StringsColumn("D")}, GrUni_Warenkatalog, False)


        'WARENKATALOG_T_ME.KURZ
        '----------------------
        Addlv(pArrComboByRef, 181, StrColumns("344"), GrUni_Warenkatalog, False)

        ' Rows 182 to 188 reuse keys 686 to 692 from the AUFTRAG_WAREN rows 133 to 139, but under
        ' GrUni_Warenkatalog. GetColumn maps them to the WARENKATALOG free fields, so GetFrom
        ' joins WARENKATALOG instead of stopping at AUFTRAG_WAREN.
        Addlv(pArrComboByRef, 182, StrColumns("686"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 183, StrColumns("687"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 184, StrColumns("688"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 185, StrColumns("689"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 186, StrColumns("690"), GrUni_Warenkatalog, False)
        ' Rows 187 and 188 come back from GetColumn with format 0.00; rows 182 to 186 come back
        ' with no format.
        Addlv(pArrComboByRef, 187, StrColumns("691"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 188, StrColumns("692"), GrUni_Warenkatalog, False)

        ' Rows 189 to 192 reuse keys 1817 to 1820 from rows 140 to 143. GetColumn turns these
        ' WARENKATALOG flags into a CASE that yields the colStringUni text for 1294 when the flag
        ' is 1 and the text for 1295 otherwise.
        Addlv(pArrComboByRef, 189, StrColumns("1817"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 190, StrColumns("1818"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 191, StrColumns("1819"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 192, StrColumns("1820"), GrUni_Warenkatalog, False)

        ' Rows 193 and 194 reuse keys 759 and 760 from rows 128 and 129. They are WARENKATALOG
        ' dates, given the format dd.MM.yyyy.
        Addlv(pArrComboByRef, 193, StrColumns("759"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 194, StrColumns("760"), GrUni_Warenkatalog, False)

        ' Rows 195 to 197 reuse keys 2682 to 2684 from rows 144 to 146. The WARENKATALOG weights
        ' get format 0.0000 but, unlike the AUFTRAG_WAREN weights, no SUM aggregate.
        Addlv(pArrComboByRef, 195, StrColumns("2682"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 196, StrColumns("2683"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 197, StrColumns("2684"), GrUni_Warenkatalog, False)


        ' Row 198 maps to the alias WARENKATALOG_T_KLR_KOSTENTRAEGER. That alias keeps it apart
        ' from the plain T_KLR_KOSTENTRAEGER join used by rows 216 to 218.
        Addlv(pArrComboByRef, 198, StrColumns("1528"), GrUni_Warenkatalog, False)

        ' Rows 199 and 200 both start from key 1073. Row 199 adds 721 and maps to
        ' WARENKATALOG_ADR_LIEF.NUMMER; row 200 maps to its KURZBEZEICHNUNG. One GetFrom case
        ' covers both.
        Addlv(pArrComboByRef, 199, {StrColumns("1073"), StrColumns("721")}, GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 200, StrColumns("1073"), GrUni_Warenkatalog, False)

        ' Pairs 201/202, 203/204, 205/206 and 207/208 follow one pattern. The lone key gives
        ' NUMMER, and the key paired with 1071 gives LANG of an aliased lookup table joined from
        ' WARENKATALOG.
        Addlv(pArrComboByRef, 201, StrColumns("1527"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 202, {StrColumns("1527"), StrColumns("1071")}, GrUni_Warenkatalog, False)

        Addlv(pArrComboByRef, 203, StrColumns("1525"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 204, {StrColumns("1525"), StrColumns("1071")}, GrUni_Warenkatalog, False)

        ' Rows 205 to 208 both read T_KONTO but under two aliases, WARENKATALOG_T_KONTO_ERLOS and
        ' WARENKATALOG_T_KONTO_AUFWAND, so both joins can sit in one query.
        Addlv(pArrComboByRef, 205, StrColumns("2536"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 206, {StrColumns("2536"), StrColumns("1071")}, GrUni_Warenkatalog, False)

        Addlv(pArrComboByRef, 207, StrColumns("2540"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 208, {StrColumns("2540"), StrColumns("1071")}, GrUni_Warenkatalog, False)

        ' Row 209 becomes a CASE on WARENKATALOG.IST_ABSCHLAGSZAHLUNG with the same two
        ' colStringUni texts as the other flag columns.
        Addlv(pArrComboByRef, 209, StrColumns("1977"), GrUni_Warenkatalog, False)

        ' Rows 210 and 211 reuse key 91 from row 151, but map to WARENKATALOG_ACL_ORG. Row 151
        ' reads ACL_ORG, joined from AUFTRAG_KOPF.ID_ACL_ORG.
        Addlv(pArrComboByRef, 210, StrColumns("91"), GrUni_Warenkatalog, False)
        Addlv(pArrComboByRef, 211, {StrColumns("91"), StrColumns("1071")}, GrUni_Warenkatalog, False)

        ' Rows 212 and 213 reuse keys 2806 and 2807 and pass True, as rows 147 and 148 do. They
        ' read WARENKATALOG_QUASATOR instead of WAREN_T_QUASATOR.
        Addlv(pArrComboByRef, 212, StrColumns("2806"), GrUni_Warenkatalog, True)
        Addlv(pArrComboByRef, 213, StrColumns("2807"), GrUni_Warenkatalog, True)

        'ADR_Arb.Nummer
        'ADR_Arb.KURZBEZEICHNUNG
        '-----------------------
        Addlv(pArrComboByRef, 216, {StrColumns("3235"), StrColumns("73")}, scQuasator, False)
        ' Rows 216 to 218 all start from key 3235 and differ only in the second key: 73 gives
        ' NUMMER, 1071 LANG and 1070 KURZ of T_KLR_KOSTENTRAEGER. That table is reached through
        ' AUFTRAG_T_KLR_KOSTENTRAEGER, so an AUFTRAG_KOPF row with several links appears once per
        ' link.
        Addlv(pArrComboByRef, 217, {StrColumns("3235"), StrColumns("1071")}, scQuasator, False)
        Addlv(pArrComboByRef, 218, {StrColumns("3235"), StrColumns("1070")}, scQuasator, False)

        ' Rows 219 to 221 repeat the same pattern with key 3238 and the alias
        ' T_KLR_BETRIEBSNR_ABW. The alias keeps this link-table join apart from the
        ' T_KLR_BETRIEBSNR join of rows 121 to 123.
        Addlv(pArrComboByRef, 219, {StrColumns("3238"), StrColumns("73")}, scQuasator, False)
        Addlv(pArrComboByRef, 220, {StrColumns("3238"), StrColumns("1071")}, scQuasator, False)
        Addlv(pArrComboByRef, 221, {StrColumns("3238"), StrColumns("1070")}, scQuasator, False)

        ' Row 224 uses the same link table as rows 156 and 157 and reads T_KLR_PROJEKT_ABW.KURZ.
        ' The _ABW alias keeps it apart from T_KLR_PROJEKT, which is joined from AUFTRAG_WAREN for
        ' rows 118 to 120.
        Addlv(pArrComboByRef, 224, {StrColumns("3239"), StrColumns("1070")}, scQuasator, False)

        ' OBRINO
        Addlv(pArrComboByRef, 226, StrColumns("3038"), scProtokoll, True)
        ' Rows 227 and 228 need OBRINO_KOPF in GetFrom. Picking either one brings in
        ' AUFTRAG_OBRINO_MASSNAHME and OBRINO_KOPF as well.
        Addlv(pArrComboByRef, 227, StrColumns("3049"), scProtokoll, True)
        Addlv(pArrComboByRef, 228, StrColumns("3083"), scProtokoll, True)
        ' Row 238 is added after 228 but reads OBRINO_KOPF.BEMERKUNG, so it shares the joins of
        ' row 226.
        Addlv(pArrComboByRef, 238, StrColumns("3064"), scProtokoll, True)

        ' Auftrag Journal
        Addlv(pArrComboByRef, 229, StrColumns("56"), scStruktur, True)
        ' Rows 229, 230, 234 and 236 read AUFTRAG_JOURNAL directly; rows 231, 232, 233, 235 and
        ' 237 each add one more join after it. The join is on ID_AUFTRAG_KOPF, so each
        ' AUFTRAG_KOPF row appears once per journal row.
        Addlv(pArrComboByRef, 230, StrColumns("57"), scStruktur, True)
        Addlv(pArrComboByRef, 231, StrColumns("59"), scStruktur, True)
        Addlv(pArrComboByRef, 232, StrColumns("623"), scStruktur, True)

        ' Rows 233 to 236 reuse keys 60, 62, 61 and 63 from the AUFTRAG_KOPF user and date rows.
        ' GetColumn maps them to the journal's own users and dates, using the aliases
        ' USERS_JOURNAL and USERS_JOURN_AND.
        Addlv(pArrComboByRef, 233, StrColumns("60"), scStruktur, True)
        Addlv(pArrComboByRef, 234, StrColumns("62"), scStruktur, True)
        Addlv(pArrComboByRef, 235, StrColumns("61"), scStruktur, True)
        Addlv(pArrComboByRef, 236, StrColumns("63"), scStruktur, True)
        ' Row 237 reads AUFTRAG_JOURNAL_DOKUMENTE, joined per journal row. Each document therefore
        ' repeats that journal row once more.
        Addlv(pArrComboByRef, 237, StrColumns("427"), scStruktur, True)

        ' AlAuftrag is a shared list that LoadAlAuftrag fills, so it is loaded right before the
        ' loop reads it. Here the type passed is TypGen(pNodeTag); GetColumn and GetFrom pass
        ' their pTyp to LoadAlAuftrag instead.
        LoadAlAuftrag(TypGen(pNodeTag))
        ' With an empty list the loop body never runs and only the fixed rows remain. Each entry
        ' adds a row under scKopfFree with its ColId and a StringsColumn built from ColCaption.
        ' GetColumn and GetFrom find the same entries again by ColId in their Case Else.
        For i = 0 To AlAuftrag.Count - 1
            Addlv(pArrComboByRef, CStr(AlAuftrag.Item(i).ColId), New StringsColumn(AlAuftrag.Item(i).ColCaption), _
            scKopfFree, False)
        Next
    End Sub

    ''' <summary>
    ''' Liefert die Spaltendefinition für eine Auftrag Tabelle.
    ''' </summary>
    ''' <param name="pTyp">Typ des Reports</param>
    ''' <param name="pId">ID der Spalte</param>
    ''' <param name="pAgregate">Agregate Funktion erlaubt?</param>
    ''' <param name="pInGroupBy">Spalte notwendig in Group By</param>
    ''' <param name="pstrFormatByRef">Formatierungsstring für die Spalte</param>
    ''' <param name="pstrAgregateByRef">Agregate-Funktion</param>
    ''' <returns>SQL-String mit Name des Feldes</returns>
    Public Shared Overloads Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean,
            ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        ' The result and both ByRef outputs are cleared first. A case that sets no format or
        ' aggregate then leaves them empty instead of keeping what the caller passed in. An ID
        ' that no case handles returns an empty string.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        ' The demo path wins only when it returns a non-empty string; otherwise control falls
        ' through to the fixed cases below.
        If useNewGenerator Then
            Dim result = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If result <> "" Then Return CStr(result)
        End If

        ' Each case yields one SQL select expression qualified by a table name or alias. GetFrom
        ' has to create that alias for the same ID. For example, 112 returns WAREN_T_ME.KURZ, and
        ' GetFrom 112 joins T_ME under the alias WAREN_T_ME.
        Select Case pId

            'AUFTRAG_KOPF
            '============
            Case 1
                GetColumn = "AUFTRAG_KOPF.ID"
                ' Read as .NET custom formats, "0" shows a whole number and "0.00" two decimals.
                ' "#,##0.00" adds group separators, and "dd.MM.yyyy" shows day, month and
                ' four-digit year separated by dots. GetColumn only hands the string back through
                ' pstrFormatByRef.
                pstrFormatByRef = "0"
            Case 2
                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 3
                GetColumn = "AUFTRAG_KOPF.NAME"
            Case 5
                ' Case 5 reads ACL without an alias, joined on AUFTRAG_KOPF.ID_ACL. Case 151 reads
                ' the same table under the alias ACL_ORG through ID_ACL_ORG, so both can appear
                ' together.
                GetColumn = "ACL.LANG"
            Case 6
                ' Cases 6, 7 and 18 read USERS three times: with no alias, as USERS_AND and as
                ' USERS_ABSCHLIESEN. In GetFrom each is tied to its own AUFTRAG_KOPF foreign key.
                GetColumn = "USERS.KURZ"
            Case 7
                GetColumn = "USERS_AND.KURZ"
            Case 8
                GetColumn = "AUFTRAG_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 9
                GetColumn = "AUFTRAG_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 10
                ' Cases 10 to 13 each read KURZBEZEICHNUNG from ADR under a different alias, one
                ' per AUFTRAG_KOPF foreign key, so all four can be chosen together.
                GetColumn = "ADR_AUFTRAGGEBER.KURZBEZEICHNUNG"
            Case 11
                GetColumn = "ADR_ANSPRECH.KURZBEZEICHNUNG"
            Case 12
                GetColumn = "ADR_RECHNUNG.KURZBEZEICHNUNG"
            Case 13
                GetColumn = "ADR_INTER_ZUSTAND.KURZBEZEICHNUNG"
            Case 14
                GetColumn = "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 15
                GetColumn = "AUFTRAG_KOPF.DATUM_1_KONTAKT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 16
                GetColumn = "AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 17
                ' Columns of AUFTRAG_KOPF itself, like this one, need no join. GetFrom lists their
                ' IDs as empty cases.
                GetColumn = "AUFTRAG_KOPF.AUFTRAGSORT"
            Case 18
                GetColumn = "USERS_ABSCHLIESEN.KURZ"
            Case 19
                GetColumn = "AUFTRAG_KOPF.DATUM_ABSCHLIESEN"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 20
                GetColumn = "AUFTRAG_KOPF.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 21
                GetColumn = "AUFTRAG_KOPF.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 22
                ' Cases 22 and 23 share the T_NA join under the alias AUFTRAG_T_NA. Case 55 builds
                ' on the same alias.
                GetColumn = "AUFTRAG_T_NA.KURZ"
            Case 23
                GetColumn = "AUFTRAG_T_NA.LANG"
            Case 24
                GetColumn = "AUFTRAG_T_KALAMITAET.KURZ"
            Case 25
                GetColumn = "AUFTRAG_T_KALAMITAET.LANG"
            Case 26
                ' Cases 26, 149 and 150 read three columns of the same ATWO alias, so they share
                ' one join string in GetFrom.
                GetColumn = "ATWO.LANG"
            Case 27
                ' Case 27 reads T_GEMARKUNG under the alias AUFTRAG_T_GEMARKUNG. Case 130 reads
                ' the same table as WAREN_T_GEMARKUNG through AUFTRAG_WAREN.
                GetColumn = "AUFTRAG_T_GEMARKUNG.GEMARKUNG"

            Case 30
                ' Cases 30 to 44 read AUFTRAG_KOPF_FREE, which GetFrom joins on ID_AUFTRAG_KOPF.
                ' The dates get dd.MM.yyyy, the FREINUM columns 0.00 and the FREITEXT columns no
                ' format.
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 31
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 32
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 33
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 34
                GetColumn = "AUFTRAG_KOPF_FREE.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 35
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT1"
            Case 36
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT2"
            Case 37
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT3"
            Case 38
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT4"
            Case 39
                GetColumn = "AUFTRAG_KOPF_FREE.FREITEXT5"

            Case 40
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 41
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 42
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 43
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM4"
                pstrFormatByRef = "0.00"
            Case 44
                GetColumn = "AUFTRAG_KOPF_FREE.FREINUM5"
                pstrFormatByRef = "0.00"

            Case 45
                ' Cases 45 to 54 and 59 to 63 read five aliases of T_RELTABLE, one for each of
                ' ID_T_RELTABLE1 to 5 in AUFTRAG_KOPF_FREE. Their joins therefore come after the
                ' join of column 30.
                GetColumn = "AUFTRAG_T_RELTABLE1.KURZ"
            Case 46
                GetColumn = "AUFTRAG_T_RELTABLE1.LANG"

            Case 47
                GetColumn = "AUFTRAG_T_RELTABLE2.KURZ"
            Case 48
                GetColumn = "AUFTRAG_T_RELTABLE2.LANG"

            Case 49
                GetColumn = "AUFTRAG_T_RELTABLE3.KURZ"
            Case 50
                GetColumn = "AUFTRAG_T_RELTABLE3.LANG"

            Case 51
                GetColumn = "AUFTRAG_T_RELTABLE4.KURZ"
            Case 52
                GetColumn = "AUFTRAG_T_RELTABLE4.LANG"

            Case 53
                GetColumn = "AUFTRAG_T_RELTABLE5.KURZ"
            Case 54
                GetColumn = "AUFTRAG_T_RELTABLE5.LANG"

            Case 55
                GetColumn = "AUFTRAG_TSM_NAG.KURZ"
            Case 56
                GetColumn = "T_AUFTRAG_PRIORITAT.LANG"
            Case 57
                GetColumn = "T_AUFTRAG_STATUS.LANG"

            Case 58
                GetColumn = "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT"
                ' Under .NET custom numeric formatting, "0%" multiplies by 100 before display, so
                ' a value of 0.42 shows as 42%.
                pstrFormatByRef = "0%"

            Case 59
                GetColumn = "AUFTRAG_T_RELTABLE1.BESCHREIBUNG"

            Case 60
                GetColumn = "AUFTRAG_T_RELTABLE2.BESCHREIBUNG"

            Case 61
                GetColumn = "AUFTRAG_T_RELTABLE3.BESCHREIBUNG"

            Case 62
                GetColumn = "AUFTRAG_T_RELTABLE4.BESCHREIBUNG"

            Case 63
                GetColumn = "AUFTRAG_T_RELTABLE5.BESCHREIBUNG"

            Case 64
                ' Cases 64 and 65 share a single T_AUFTRAGSART join in GetFrom.
                GetColumn = "T_AUFTRAGSART.KURZ"

            Case 65
                GetColumn = "T_AUFTRAGSART.LANG"

            Case 66
                ' The flag is turned into text in SQL. The value 1 yields the colStringUni text
                ' for 1294, and any other value, NULL included, falls to ELSE and yields the text
                ' for 1295. colStringUni is called on every request.
                GetColumn = "(CASE WHEN AUFTRAG_KOPF.ZEITERFASSUNG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"

                '-----------------
                'AUFTRAG_WAREN
                '-----------------

            Case 100
                ' Case 100 has no row in ComboTypArr. GetFrom uses it as the anchor that the other
                ' AUFTRAG_WAREN columns request first.
                GetColumn = "AUFTRAG_WAREN.ID"
            Case 101
                GetColumn = "AUFTRAG_WAREN.NUMMER"
            Case 102
                GetColumn = "AUFTRAG_WAREN.KURZ"
            Case 103
                GetColumn = "AUFTRAG_WAREN.LANG"
            Case 104
                GetColumn = "AUFTRAG_WAREN.BEZEICHNUNG"
            Case 105
                GetColumn = "AUFTRAG_WAREN.BEMERKUNG"
            Case 106
                ' Rounds to two places and casts to numeric(14,2). T_MWST.PROZENT appears in the
                ' expression, which is why GetFrom joins T_MWST for cases 106, 114, 124 and 126.
                GetColumn = "CAST(ROUND(AUFTRAG_WAREN.PREIS_EINH/(CASE WHEN 1=1 THEN 1 ELSE ISNULL(T_MWST.PROZENT,0)/100+1 END),2) as numeric(14,2))"
                pstrFormatByRef = "#,##0.00"
            Case 107
                GetColumn = "AUFTRAG_WAREN.MENGE"
                pstrFormatByRef = "#,##0.00"
                pstrAgregateByRef = "SUM"

                'WARTENKATALOG
                '=============
            Case 108
                ' Cases 108 and 109 read WARENKATALOG, joined through
                ' AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO. Every WARENKATALOG column further down
                ' depends on that join.
                GetColumn = "WARENKATALOG.NUMMER"
            Case 109
                GetColumn = "WARENKATALOG.LANG"

            Case 110
                ' T_WAREN_GR here comes from AUFTRAG_WAREN. Case 159 reads the same table as
                ' WARENKATALOG_T_WAREN_GR from WARENKATALOG.
                GetColumn = "T_WAREN_GR.NUMMER"
            Case 111
                GetColumn = "T_WAREN_GR.LANG"

            Case 112
                ' WAREN_T_ME comes from AUFTRAG_WAREN, while case 181 reads WARENKATALOG_T_ME from
                ' WARENKATALOG. The two aliases keep both joins apart.
                GetColumn = "WAREN_T_ME.KURZ"
            Case 113
                GetColumn = "WAREN_T_ME.LANG"

            Case 114
                ' Builds on the expression that the four-argument GetColumn overload returns for
                ' 106. Price times MENGE is rounded to two places, reduced by RABATT percent and
                ' rounded again. A NULL RABATT counts as 0, which makes the factor 1 and the
                ' result equal to case 126. With SUM, the total adds the rounded line values.
                GetColumn = "ROUND(ROUND(" & GetColumn(pTyp, 106, False, False) & "*AUFTRAG_WAREN.MENGE,2)*(1-ISNULL(AUFTRAG_WAREN.RABATT,0)/100),2)"
                pstrFormatByRef = "#,##0.00"
                pstrAgregateByRef = "SUM"

            Case 115
                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 116
                GetColumn = "AUFTRAG_KOPF.NAME"
            Case 117
                GetColumn = "AUFTRAG_KOPF.BESCHREIBUNG"

                'T_KLR_PROJEKT
            Case 118
                GetColumn = "T_KLR_PROJEKT.NUMMER"
            Case 119
                GetColumn = "T_KLR_PROJEKT.KURZ"
            Case 120
                GetColumn = "T_KLR_PROJEKT.LANG"

            Case 121
                GetColumn = "T_KLR_BETRIEBSNR.NUMMER"
            Case 122
                GetColumn = "T_KLR_BETRIEBSNR.KURZ"
            Case 123
                GetColumn = "T_KLR_BETRIEBSNR.LANG"

                'MWST
            Case 124
                ' T_MWST here is the AUFTRAG_WAREN tax row. Case 162 reads WARENKATALOG_T_MWST,
                ' the catalog's own.
                GetColumn = "T_MWST.KURZ"

            Case 125
                GetColumn = "AUFTRAG_WAREN.RABATT"
                pstrFormatByRef = "0.0"

            Case 126
                ' Line value before discount. Example with exact decimals: a price of 3.33 from
                ' case 106 and MENGE 2.5 give ROUND(8.325,2), which comes out as 8.33.
                GetColumn = "ROUND(" & GetColumn(pTyp, 106, False, False) & "*AUFTRAG_WAREN.MENGE,2)"
                pstrFormatByRef = "#,##0.00"
                pstrAgregateByRef = "SUM"

            Case 127
                GetColumn = "AUFTRAG_WAREN.DATUM_LEISTBRING"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 128
                GetColumn = "AUFTRAG_WAREN.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 129
                GetColumn = "AUFTRAG_WAREN.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 130
                ' WAREN_T_GEMARKUNG is joined from AUFTRAG_WAREN.ID_T_GEMARKUNG, apart from the
                ' AUFTRAG_KOPF alias used by case 27.
                GetColumn = "WAREN_T_GEMARKUNG.GEMARKUNG"
            Case 131
                ' Cases 131, 147 and 148 read the WAREN_T_QUASATOR alias, joined on
                ' AUFTRAG_WAREN.ID_T_QUASATOR.
                GetColumn = "WAREN_T_QUASATOR.LANG"

            Case 132
                ' WAREN_ADR_LIEFERANT is ADR joined on AUFTRAG_WAREN.ID_ADR_LIEF. It is separate
                ' from WARENKATALOG_ADR_LIEF, used by cases 199 and 200.
                GetColumn = "WAREN_ADR_LIEFERANT.KURZBEZEICHNUNG"
            Case 133
                GetColumn = "AUFTRAG_WAREN.FREITEXT1"
            Case 134
                GetColumn = "AUFTRAG_WAREN.FREITEXT2"
            Case 135
                GetColumn = "AUFTRAG_WAREN.FREITEXT3"
            Case 136
                GetColumn = "AUFTRAG_WAREN.FREITEXT4"
            Case 137
                GetColumn = "AUFTRAG_WAREN.FREITEXT5"
            Case 138
                GetColumn = "AUFTRAG_WAREN.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 139
                GetColumn = "AUFTRAG_WAREN.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 140
                ' Unlike the WARENKATALOG flags 189 to 192, these AUFTRAG_WAREN flags come back as
                ' raw columns, with no CASE text.
                GetColumn = "AUFTRAG_WAREN.FREIBIT1"
            Case 141
                GetColumn = "AUFTRAG_WAREN.FREIBIT2"
            Case 142
                GetColumn = "AUFTRAG_WAREN.FREIBIT3"
            Case 143
                GetColumn = "AUFTRAG_WAREN.FREIBIT4"
            Case 144
                GetColumn = "AUFTRAG_WAREN.GEWICHT_BRUTTO"
                ' The three AUFTRAG_WAREN weights carry SUM and four decimals. The WARENKATALOG
                ' weights 195 to 197 carry only the format.
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.0000"
            Case 145
                GetColumn = "AUFTRAG_WAREN.GEWICHT_TARA"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.0000"
            Case 146
                GetColumn = "AUFTRAG_WAREN.GEWICHT_NETTO"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.0000"
            Case 147
                GetColumn = "WAREN_T_QUASATOR.WO_KURZ"
            Case 148
                GetColumn = "WAREN_T_QUASATOR.WO_LANG"
            Case 149
                ' Cases 149 and 150 read the ATWO alias through the AUFTRAG_T_QUASATOR link, the
                ' same one case 26 uses. The rows 147 and 148 use the line-level alias instead.
                GetColumn = "ATWO.WO_KURZ"
            Case 150
                GetColumn = "ATWO.WO_LANG"
            Case 151
                ' ACL_ORG is ACL joined on AUFTRAG_KOPF.ID_ACL_ORG. Case 5 reads the same table
                ' with no alias.
                GetColumn = "ACL_ORG.LANG"

                'ADR_Arb
            Case 152
                ' ADR_ARB comes from ADR through the link table AUFTRAG_ADR_ARB, so each linked
                ' address repeats the AUFTRAG_KOPF row.
                GetColumn = "ADR_ARB.NUMMER"
            Case 153
                GetColumn = "ADR_ARB.KURZBEZEICHNUNG"

            Case 154
                ' MASCHINENBUCH is joined through AUFTRAG_MASCHINENBUCH, so each linked entry
                ' likewise repeats the AUFTRAG_KOPF row.
                GetColumn = "MASCHINENBUCH.NUMMER"
            Case 155
                GetColumn = "MASCHINENBUCH.NAME"

            Case 156
                ' T_KLR_PROJEKT_ABW is reached through AUFTRAG_T_KLR_PROJEKT. Case 224 adds its
                ' KURZ.
                GetColumn = "T_KLR_PROJEKT_ABW.NUMMER"
            Case 157
                GetColumn = "T_KLR_PROJEKT_ABW.LANG"


                '-----------------
                'WARENKATALOG
                '-----------------

            Case 158
                ' From 158 onward the columns belong to WARENKATALOG. GetFrom adds the
                ' WARENKATALOG join, with AUFTRAG_WAREN ahead of it, and an aliased lookup where a
                ' column lives in another table.
                GetColumn = "WARENKATALOG.KURZ"
            Case 159
                ' WARENKATALOG_T_WAREN_GR needs the WARENKATALOG join, so GetFrom requests column
                ' 108 first.
                GetColumn = "WARENKATALOG_T_WAREN_GR.LANG"
            Case 160
                GetColumn = "WARENKATALOG.BEZEICHNUNG"
            Case 161
                GetColumn = "WARENKATALOG.BEMERKUNG"
            Case 162
                ' WARENKATALOG_T_MWST is a separate alias of T_MWST joined from WARENKATALOG. The
                ' price cases 165 to 180 read its PROZENT.
                GetColumn = "WARENKATALOG_T_MWST.KURZ"

            Case 163
                ' WARENKATALOG flags become CASE text with the colStringUni entries 1294 and 1295,
                ' in the same way as case 66.
                GetColumn = "(CASE WHEN WARENKATALOG.FAKTURA = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
            Case 164
                GetColumn = "(CASE WHEN WARENKATALOG.UNZULASSIG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"

            Case 165
                ' Case 165 yields the NETTO form of the EINKAUF price from the PA row. When
                ' IST_NETTO is 0 the BRUTTO value is divided by (PROZENT+100)/100; otherwise the
                ' stored NETTO value is used. With PROZENT 19.00 the divisor is 1.19, so 119.00
                ' gives 100.00.
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 166
                ' Case 166 works the other way. When IST_NETTO is 1 the NETTO value is multiplied
                ' by (PROZENT+100)/100, so with 19.00, 100.00 becomes 119.00; otherwise BRUTTO is
                ' used. A NULL PROZENT makes the computed branch NULL.
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 167
                ' Cases 167 and 168 repeat 165 and 166 for the VERKAUF columns of the same PA row.
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PA.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 168
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PA.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PA.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"

            Case 169
                ' Cases 169 to 180 repeat the four expressions for the aliases PB, PC and PD,
                ' which GetFrom joins with KURZ 'B', 'C' and 'D'. The alias in each expression has
                ' to match the join its ID triggers.
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 170
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 171
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PB.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 172
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PB.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PB.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"

            Case 173
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 174
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 175
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PC.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 176
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PC.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PC.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"

            Case 177
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_EINKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 178
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_EINKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_EINKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"
            Case 179
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 0 THEN PD.PREIS_EINH_VERKAUF_BRUTTO/((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_NETTO  END)"
                pstrFormatByRef = "0.00"
            Case 180
                GetColumn = "(CASE WHEN WARENKATALOG.IST_NETTO = 1 THEN PD.PREIS_EINH_VERKAUF_NETTO *((WARENKATALOG_T_MWST.PROZENT+100)/100) ELSE PD.PREIS_EINH_VERKAUF_BRUTTO END)"
                pstrFormatByRef = "0.00"

            Case 181
                ' WARENKATALOG_T_ME is joined on WARENKATALOG.ID_T_ME after the WARENKATALOG join
                ' from column 108.
                GetColumn = "WARENKATALOG_T_ME.KURZ"

            Case 182
                GetColumn = "WARENKATALOG.FREITEXT1"
            Case 183
                GetColumn = "WARENKATALOG.FREITEXT2"
            Case 184
                GetColumn = "WARENKATALOG.FREITEXT3"
            Case 185
                GetColumn = "WARENKATALOG.FREITEXT4"
            Case 186
                GetColumn = "WARENKATALOG.FREITEXT5"
            Case 187
                GetColumn = "WARENKATALOG.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 188
                GetColumn = "WARENKATALOG.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 189
                ' Cases 189 to 192 follow the same CASE pattern, one for each of FREIBIT1 to 4.
                GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT1 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
            Case 190
                GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT2 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
            Case 191
                GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT3 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
            Case 192
                GetColumn = "(CASE WHEN WARENKATALOG.FREIBIT4 = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"
            Case 193
                GetColumn = "WARENKATALOG.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 194
                GetColumn = "WARENKATALOG.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 195
                GetColumn = "WARENKATALOG.GEWICHT_BRUTTO"
                ' Cases 195 to 197 give the WARENKATALOG weights four decimals and no aggregate.
                pstrFormatByRef = "0.0000"
            Case 196
                GetColumn = "WARENKATALOG.GEWICHT_TARA"
                pstrFormatByRef = "0.0000"
            Case 197
                GetColumn = "WARENKATALOG.GEWICHT_NETTO"
                pstrFormatByRef = "0.0000"

            Case 198
                ' Case 198 needs the WARENKATALOG_T_KLR_KOSTENTRAEGER alias that GetFrom 198 joins
                ' after WARENKATALOG.
                GetColumn = "WARENKATALOG_T_KLR_KOSTENTRAEGER.LANG"
            Case 199
                GetColumn = "WARENKATALOG_ADR_LIEF.NUMMER"
            Case 200
                GetColumn = "WARENKATALOG_ADR_LIEF.KURZBEZEICHNUNG"

            Case 201
                ' Cases 201 to 208 each read NUMMER or LANG from a lookup aliased by its
                ' WARENKATALOG foreign key.
                GetColumn = "WARENKATALOG_T_KLR_KOSTENART.NUMMER"
            Case 202
                GetColumn = "WARENKATALOG_T_KLR_KOSTENART.LANG"

            Case 203
                GetColumn = "WARENKATALOG_T_KLR_ERLOSART.NUMMER"
            Case 204
                GetColumn = "WARENKATALOG_T_KLR_ERLOSART.LANG"

            Case 205
                GetColumn = "WARENKATALOG_T_KONTO_ERLOS.NUMMER"
            Case 206
                GetColumn = "WARENKATALOG_T_KONTO_ERLOS.LANG"

            Case 207
                GetColumn = "WARENKATALOG_T_KONTO_AUFWAND.NUMMER"
            Case 208
                GetColumn = "WARENKATALOG_T_KONTO_AUFWAND.LANG"

            Case 209
                ' Case 209 uses the same CASE pattern on IST_ABSCHLAGSZAHLUNG.
                GetColumn = "(CASE WHEN WARENKATALOG.IST_ABSCHLAGSZAHLUNG = 1 THEN '" & colStringUni("1294") & "' ELSE '" & colStringUni("1295") & "' END)"

            Case 210
                ' Cases 210 and 211 read WARENKATALOG_ACL_ORG, an ACL alias distinct from ACL and
                ' ACL_ORG.
                GetColumn = "WARENKATALOG_ACL_ORG.KURZ"
            Case 211
                GetColumn = "WARENKATALOG_ACL_ORG.LANG"


            Case 212
                ' Cases 212 and 213 read WARENKATALOG_QUASATOR, a third alias of T_QUASATOR next
                ' to ATWO and WAREN_T_QUASATOR.
                GetColumn = "WARENKATALOG_QUASATOR.WO_KURZ"
            Case 213
                GetColumn = "WARENKATALOG_QUASATOR.WO_LANG"

            Case 214
                ' T_KLR_TAETIGKEIT is joined from AUFTRAG_WAREN.ID_T_KLR_TAETIGKEIT for both 214
                ' and 215.
                GetColumn = "T_KLR_TAETIGKEIT.NUMMER"
            Case 215
                GetColumn = "T_KLR_TAETIGKEIT.LANG"

            Case 216
                ' Cases 216 to 218 read T_KLR_KOSTENTRAEGER without an alias, joined through
                ' AUFTRAG_T_KLR_KOSTENTRAEGER.
                GetColumn = "T_KLR_KOSTENTRAEGER.NUMMER"
            Case 217
                GetColumn = "T_KLR_KOSTENTRAEGER.LANG"
            Case 218
                GetColumn = "T_KLR_KOSTENTRAEGER.KURZ"

            Case 219
                ' The _ABW alias of T_KLR_BETRIEBSNR belongs to the link-table path of cases 219
                ' to 221.
                GetColumn = "T_KLR_BETRIEBSNR_ABW.NUMMER"
            Case 220
                GetColumn = "T_KLR_BETRIEBSNR_ABW.LANG"
            Case 221
                GetColumn = "T_KLR_BETRIEBSNR_ABW.KURZ"

            Case 224
                ' Case 224 reads the same alias as 156 and 157, so it shares their two-join string
                ' in GetFrom.
                GetColumn = "T_KLR_PROJEKT_ABW.KURZ"

            Case 226
                ' Cases 226 to 228 and 238 read OBRINO_KOPF and T_OBRINO_MASSNAHMEN. GetFrom
                ' reaches both through AUFTRAG_OBRINO_MASSNAHME.
                GetColumn = "OBRINO_KOPF.NAME"
            Case 227
                GetColumn = "T_OBRINO_MASSNAHMEN.KURZ"
            Case 228
                GetColumn = "T_OBRINO_MASSNAHMEN.LANG"

            Case 229
                ' Cases 229 to 237 read the journal tables. Each needs the AUFTRAG_JOURNAL join
                ' that GetFrom 229 adds.
                GetColumn = "AUFTRAG_JOURNAL.BETREFF"
            Case 230
                GetColumn = "AUFTRAG_JOURNAL.NOTIZ"
            Case 231
                GetColumn = "T_KAT_JOURNAL.KURZ"
            Case 232
                ' SCH is the derived table that GetFrom builds for case 232. It holds the earliest
                ' STARTDATE for each AUFTRAG_JOURNAL row.
                GetColumn = "SCH.STARTDATE"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 233
                GetColumn = "USERS_JOURNAL.KURZ"
            Case 234
                GetColumn = "AUFTRAG_JOURNAL.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 235
                GetColumn = "USERS_JOURN_AND.KURZ"
            Case 236
                GetColumn = "AUFTRAG_JOURNAL.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 237
                GetColumn = "AUFTRAG_JOURNAL_DOKUMENTE.DOKUMENTE_NAME"

            Case 238
                GetColumn = "OBRINO_KOPF.BEMERKUNG"

            ' IDs 4, 90 and 225 have empty bodies, so they return an empty expression and never
            ' reach the AlAuftrag lookup, whatever alAuftrag_ColumnID is. GetFrom still has joins
            ' for 90 and 225.
            Case 4
            Case 90
            Case 225

            Case Else
                ' IDs below alAuftrag_ColumnID leave here with the empty result. At or above it,
                ' LoadAlAuftrag(pTyp) fills the shared AlAuftrag list before the loop reads it.
                If pId >= alAuftrag_ColumnID Then
                    LoadAlAuftrag(pTyp)
                    ' The loop does not stop at a match, so if two entries share a ColId the last
                    ' one wins. With no match, the empty result from the start stands.
                    For i = 0 To AlAuftrag.Count - 1
                        If AlAuftrag.Item(i).ColId = pId Then
                            GetColumn = AlAuftrag.Item(i).ColField
                            ' Entries from AlAuftrag never get an aggregate, only the entry's own
                            ' ColFormat.
                            pstrAgregateByRef = ""
                            pstrFormatByRef = AlAuftrag.Item(i).ColFormat
                        End If
                    Next
                End If
        End Select
    End Function

    ''' <summary>
    ''' Liefert die Tabellen  für eine Tabelle.
    ''' </summary>
    ''' <param name="pTyp">Typ des Reports</param>
    ''' <param name="pId">ID der Spalte</param>
    ''' <param name="pStrFrom">Tabelle mit Join</param>
    ''' <param name="pBasicTableByRef">Basistabelle der Spalte</param>
    ''' <returns>SQL-String mit Tabellen</returns>
    Public Shared Overloads Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String

        ' pStrFrom is passed ByVal, so the growing FROM text comes back only through the result.
        ' Each recursive request below assigns that result back to pStrFrom before the case adds
        ' its own join.
        GetFrom = ""
        Dim strJoinTable As String = "", blCommentJoin As Boolean = Nothing

        ' The base table is set before the demo call. Demo_GetFrom therefore receives AUFTRAG_KOPF
        ' and can replace it through the ByRef parameter.
        pBasicTableByRef = "AUFTRAG_KOPF"

        ' As in GetColumn, the demo result is used only when it is non-empty; otherwise the fixed
        ' cases below decide.
        If useNewGenerator Then
            Dim result As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If result <> "" Then Return result
        End If

        ' Where a case's ON clause names a table that another case joins, the case first asks for
        ' that case's joins. Example: 165 requests 162, which requests 108, which requests 100. An
        ' empty pStrFrom then grows to AUFTRAG_KOPF, then AUFTRAG_WAREN, WARENKATALOG,
        ' WARENKATALOG_T_MWST and finally PA.
        Select Case pId

            'AUFTRAG_KOPF
            '============
            Case 5
                ' Case 5 joins ACL on ID_ACL with no alias. Case 151 joins the same table as
                ' ACL_ORG, so the two strings differ and both can be added.
                strJoinTable = " LEFT JOIN ACL ON ACL.ID = AUFTRAG_KOPF.ID_ACL "
            Case 6
                ' Cases 6, 7 and 18 join USERS under different aliases. The alias makes each join
                ' string unique, so the text check at the end keeps all three.
                strJoinTable = " LEFT JOIN USERS ON USERS.ID = AUFTRAG_KOPF.ID_USERS"
            Case 7
                strJoinTable = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = AUFTRAG_KOPF.ID_USERS_ANDERUNG"
            Case 10
                ' One ADR alias for each AUFTRAG_KOPF address key, so cases 10 to 13 add four
                ' separate joins.
                strJoinTable = " LEFT JOIN ADR ADR_AUFTRAGGEBER ON ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER"
            Case 11
                strJoinTable = " LEFT JOIN ADR ADR_ANSPRECH ON ADR_ANSPRECH.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH"
            Case 12
                strJoinTable = " LEFT JOIN ADR ADR_RECHNUNG  ON ADR_RECHNUNG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG"
            Case 13
                strJoinTable = " LEFT JOIN ADR ADR_INTER_ZUSTAND ON ADR_INTER_ZUSTAND.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND"
            Case 18
                strJoinTable = " LEFT JOIN USERS USERS_ABSCHLIESEN ON USERS_ABSCHLIESEN.ID = AUFTRAG_KOPF.ID_USERS_ABSCHLIESEN"
            Case 22, 23
                ' Cases 22 and 23 share one string, so choosing both adds the join once. Case 55
                ' requests 22 to get this alias.
                strJoinTable = " LEFT JOIN T_NA AUFTRAG_T_NA   ON AUFTRAG_T_NA.ID = AUFTRAG_KOPF.ID_T_NA "
            Case 24, 25
                strJoinTable = " LEFT JOIN T_KALAMITAET AUFTRAG_T_KALAMITAET   ON AUFTRAG_T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET "
            Case 26, 149, 150
                ' This string holds two joins: the link table AUFTRAG_T_QUASATOR, then T_QUASATOR as
                ' ATWO. An order with several link rows appears once per row. That also repeats
                ' its order lines and anything summed over them. Columns 26, 149 and 150 share the
                ' exact text, so it is added once.
                strJoinTable = " LEFT JOIN AUFTRAG_T_QUASATOR ON AUFTRAG_T_QUASATOR.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID LEFT JOIN T_QUASATOR ATWO ON ATWO.ID = AUFTRAG_T_QUASATOR.ID_T_QUASATOR "

            Case 27
                ' AUFTRAG_T_GEMARKUNG is joined on AUFTRAG_KOPF.ID_T_GEMARKUNG.
                strJoinTable = " LEFT JOIN T_GEMARKUNG AUFTRAG_T_GEMARKUNG   ON AUFTRAG_T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG "

            ' All fifteen free columns share one join string, so AUFTRAG_KOPF_FREE is joined once
            ' however many are chosen. Cases 45 to 63 request column 30 to reuse it.
            Case 30, 31, 32, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44


                strJoinTable = " LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"

            Case 45, 46, 59
                ' The T_RELTABLE joins read AUFTRAG_KOPF_FREE.ID_T_RELTABLE1 to 5. The
                ' AUFTRAG_KOPF_FREE join from column 30 is therefore requested first and ends up
                ' ahead of them.
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                strJoinTable = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE1 ON AUFTRAG_T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1 "
            Case 47, 48, 60
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                strJoinTable = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE2 ON AUFTRAG_T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2 "
            Case 49, 50, 61
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                strJoinTable = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE3 ON AUFTRAG_T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3 "
            Case 51, 52, 62
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                strJoinTable = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE4 ON AUFTRAG_T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4 "
            Case 53, 54, 63
                pStrFrom = GetFrom(pTyp, 30, pStrFrom)
                strJoinTable = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE5 ON AUFTRAG_T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5 "

            Case 55
                ' AUFTRAG_TSM_NAG is joined from AUFTRAG_T_NA, not from AUFTRAG_KOPF, so column
                ' 22's join has to come first.
                pStrFrom = GetFrom(pTyp, 22, pStrFrom)
                strJoinTable = " LEFT JOIN TSM_NAG AUFTRAG_TSM_NAG ON AUFTRAG_TSM_NAG.ID = AUFTRAG_T_NA.ID_TSM_NAG"

            Case 56
                ' Cases 56 and 57 each join their lookup directly on an AUFTRAG_KOPF foreign key.
                strJoinTable = " LEFT JOIN T_AUFTRAG_PRIORITAT ON T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT"
            Case 57
                strJoinTable = " LEFT JOIN T_AUFTRAG_STATUS ON T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS"

            Case 64, 65
                strJoinTable = " LEFT JOIN T_AUFTRAGSART ON T_AUFTRAGSART.ID = AUFTRAG_KOPF.ID_T_AUFTRAGSART"

            Case 90
                ' AUFTRAG_EUDR_KOPF is joined on ID_AUFTRAG_KOPF, so each of its rows repeats the
                ' AUFTRAG_KOPF row.
                strJoinTable = " LEFT JOIN AUFTRAG_EUDR_KOPF ON AUFTRAG_EUDR_KOPF.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"

                'AUFTRAG_WAREN
                '=============
            Case 100, 101, 102, 103, 104, 105, 107, 125, 127, 128, 129, 133, 134, 135, 136, 137, 138, 139, 140, 141, 142, 143, 144, 145, 146
                ' This group needs only AUFTRAG_WAREN. The join on ID_AUFTRAG_KOPF gives one row
                ' per AUFTRAG_WAREN row, so AUFTRAG_KOPF values repeat on each.
                strJoinTable = " LEFT JOIN AUFTRAG_WAREN ON AUFTRAG_WAREN.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"

            Case 106, 114, 124, 126
                ' Cases 106, 114, 124 and 126 need T_MWST on AUFTRAG_WAREN.ID_T_MWST, so they
                ' first request column 100's AUFTRAG_WAREN join.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN T_MWST ON T_MWST.ID = AUFTRAG_WAREN.ID_T_MWST"

            Case 108, 109, 158, 160, 161, 163, 164, 182, 183, 184, 185, 186, 187, 188, 189, 190, 191, 192, 193, 194, 195, 196, 197, 209
                ' WARENKATALOG is reached only through AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO.
                ' Column 108 is the step that later catalog lookups request.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN WARENKATALOG ON AUFTRAG_WAREN.ID_WARENKATALOG_NUR_INFO = WARENKATALOG.ID"

            Case 110, 111
                ' T_WAREN_GR is joined from AUFTRAG_WAREN, so column 100 comes first.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN T_WAREN_GR ON AUFTRAG_WAREN.ID_T_WAREN_GR = T_WAREN_GR.ID"

            Case 112, 113
                ' The WAREN_T_ME alias keeps this join apart from WARENKATALOG_T_ME of case 181.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN T_ME WAREN_T_ME ON AUFTRAG_WAREN.ID_T_ME = WAREN_T_ME.ID"

            Case 118, 119, 120
                ' Cases 118 to 120 join T_KLR_PROJEKT without an alias, from
                ' AUFTRAG_WAREN.ID_T_KLR_PROJEKT.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = AUFTRAG_WAREN.ID_T_KLR_PROJEKT"
            Case 121, 122, 123
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' Cases 121 to 123 join T_KLR_BETRIEBSNR without an alias, from
                ' AUFTRAG_WAREN.ID_T_KLR_BETRIEBSNR.
                strJoinTable = " LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = AUFTRAG_WAREN.ID_T_KLR_BETRIEBSNR"

            Case 130
                ' Case 130 joins T_GEMARKUNG from AUFTRAG_WAREN under an alias different from case
                ' 27's.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN T_GEMARKUNG WAREN_T_GEMARKUNG ON WAREN_T_GEMARKUNG.ID = AUFTRAG_WAREN.ID_T_GEMARKUNG"

            Case 131, 147, 148
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' T_QUASATOR is also joined as ATWO and WARENKATALOG_QUASATOR. Each gets its own
                ' alias, so order, line and catalog locations can be shown together.
                strJoinTable = " LEFT JOIN T_QUASATOR WAREN_T_QUASATOR ON WAREN_T_QUASATOR.ID = AUFTRAG_WAREN.ID_T_QUASATOR"

            Case 132
                ' Case 132 joins ADR on AUFTRAG_WAREN.ID_ADR_LIEF, under its own alias.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN ADR WAREN_ADR_LIEFERANT ON WAREN_ADR_LIEFERANT.ID = AUFTRAG_WAREN.ID_ADR_LIEF"

            Case 151
                ' Case 151 joins ACL as ACL_ORG on AUFTRAG_KOPF.ID_ACL_ORG.
                strJoinTable = " LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = AUFTRAG_KOPF.ID_ACL_ORG"

            Case 152, 153, 222
                ' Two joins in one string: the link table AUFTRAG_ADR_ARB, then ADR as ADR_ARB.
                ' The whole string is checked at the end, so a later request for 152, 153 or 222
                ' finds it and adds nothing.
                strJoinTable = " LEFT JOIN AUFTRAG_ADR_ARB ON AUFTRAG_ADR_ARB.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"
                strJoinTable += " LEFT JOIN ADR ADR_ARB ON ADR_ARB.ID = AUFTRAG_ADR_ARB.ID_ADR"

            Case 154, 155, 223
                ' Same two-step pattern: AUFTRAG_MASCHINENBUCH, then MASCHINENBUCH.
                strJoinTable = " LEFT JOIN AUFTRAG_MASCHINENBUCH ON AUFTRAG_MASCHINENBUCH.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"
                strJoinTable += " LEFT JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = AUFTRAG_MASCHINENBUCH.ID_MASCHINENBUCH"

            Case 156, 157, 224
                ' Same two-step pattern, with T_KLR_PROJEKT under the alias T_KLR_PROJEKT_ABW.
                strJoinTable = " LEFT JOIN AUFTRAG_T_KLR_PROJEKT ON AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"
                strJoinTable += " LEFT JOIN T_KLR_PROJEKT T_KLR_PROJEKT_ABW ON T_KLR_PROJEKT_ABW.ID = AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT"

            Case 159
                ' Joins whose ON clause uses WARENKATALOG columns request column 108 first.
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strJoinTable = " LEFT JOIN T_WAREN_GR WARENKATALOG_T_WAREN_GR ON WARENKATALOG.ID_T_WAREN_GR = WARENKATALOG_T_WAREN_GR.ID"
            Case 162
                ' Column 162 is also the step that the price joins 165 to 180 request, since their
                ' expressions use WARENKATALOG_T_MWST.PROZENT.
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strJoinTable = " LEFT JOIN T_MWST WARENKATALOG_T_MWST ON WARENKATALOG_T_MWST.ID = WARENKATALOG.ID_T_MWST "

            Case 165, 166, 167, 168
                ' PA holds the price rows whose T_KAT_PREISE.KURZ is 'A'. If one WARENKATALOG row
                ' has more than one such price row, the line appears once per match.
                pStrFrom = GetFrom(pTyp, 162, pStrFrom)
                strJoinTable = " LEFT JOIN WARENKATALOG_PREISE PA ON PA.ID_WARENKATALOG = WARENKATALOG.ID And PA.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'A')"

            Case 169, 170, 171, 172
                ' Same join as PA, using the alias PB and KURZ 'B'.
                pStrFrom = GetFrom(pTyp, 162, pStrFrom)
                strJoinTable = " LEFT JOIN WARENKATALOG_PREISE PB ON PB.ID_WARENKATALOG = WARENKATALOG.ID And PB.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'B')"

            Case 173, 174, 175, 176
                ' Same join, using the alias PC and KURZ 'C'.
                pStrFrom = GetFrom(pTyp, 162, pStrFrom)
                strJoinTable = " LEFT JOIN WARENKATALOG_PREISE PC ON PC.ID_WARENKATALOG = WARENKATALOG.ID And PC.ID_T_KAT_PREISE In (Select ID FROM T_KAT_PREISE WHERE KURZ = 'C')"

            Case 177, 178, 179, 180
                ' Same join, using the alias PD and KURZ 'D'. The four aliases are distinct, so
                ' all sixteen price columns can be combined.
                pStrFrom = GetFrom(pTyp, 162, pStrFrom)
                strJoinTable = " LEFT JOIN WARENKATALOG_PREISE PD ON PD.ID_WARENKATALOG = WARENKATALOG.ID And PD.ID_T_KAT_PREISE IN (SELECT ID FROM T_KAT_PREISE WHERE KURZ = 'D')"

            Case 181
                ' WARENKATALOG_T_ME is joined on WARENKATALOG.ID_T_ME after column 108's join.
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strJoinTable = " LEFT JOIN T_ME WARENKATALOG_T_ME ON WARENKATALOG.ID_T_ME = WARENKATALOG_T_ME.ID "

            Case 198
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' Case 198 uses an alias that keeps this join apart from the link-table join of
                ' cases 216 to 218.
                strJoinTable = " LEFT JOIN T_KLR_KOSTENTRAEGER WARENKATALOG_T_KLR_KOSTENTRAEGER ON " & _
                                " WARENKATALOG_T_KLR_KOSTENTRAEGER.ID = WARENKATALOG.ID_T_KLR_KOSTENTRAEGER "

            Case 199, 200
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' Cases 199 and 200 join ADR on WARENKATALOG.ID_ADR_LIEF under the alias
                ' WARENKATALOG_ADR_LIEF.
                strJoinTable = " LEFT JOIN ADR WARENKATALOG_ADR_LIEF ON " & _
                                " WARENKATALOG_ADR_LIEF.ID = WARENKATALOG.ID_ADR_LIEF "

            Case 201, 202
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' Cases 201 and 202 join T_KLR_KOSTENART from WARENKATALOG under its own alias.
                strJoinTable = " LEFT JOIN T_KLR_KOSTENART WARENKATALOG_T_KLR_KOSTENART ON WARENKATALOG_T_KLR_KOSTENART.ID = WARENKATALOG.ID_T_KLR_KOSTENART "
            Case 203, 204
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' Cases 203 and 204 join T_KLR_ERLOSART from WARENKATALOG under its own alias.
                strJoinTable = " LEFT JOIN T_KLR_ERLOSART WARENKATALOG_T_KLR_ERLOSART ON WARENKATALOG_T_KLR_ERLOSART.ID = WARENKATALOG.ID_T_KLR_ERLOSART "
            Case 205, 206
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' Cases 205 and 206 join T_KONTO on ID_T_KONTO_ERLOS. The alias differs from that
                ' of cases 207 and 208, so both T_KONTO joins can coexist.
                strJoinTable = " LEFT JOIN T_KONTO WARENKATALOG_T_KONTO_ERLOS ON WARENKATALOG_T_KONTO_ERLOS.ID = WARENKATALOG.ID_T_KONTO_ERLOS "
            Case 207, 208
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strJoinTable = " LEFT JOIN T_KONTO WARENKATALOG_T_KONTO_AUFWAND ON WARENKATALOG_T_KONTO_AUFWAND.ID = WARENKATALOG.ID_T_KONTO_AUFWAND "

            Case 210, 211
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                ' Cases 210 and 211 join ACL on WARENKATALOG.ID_ACL_ORG under a third ACL alias.
                strJoinTable = " LEFT JOIN ACL WARENKATALOG_ACL_ORG ON WARENKATALOG_ACL_ORG.ID = WARENKATALOG.ID_ACL_ORG "

            Case 212, 213
                ' Cases 212 and 213 join T_QUASATOR on WARENKATALOG.ID_T_QUASATOR as
                ' WARENKATALOG_QUASATOR.
                pStrFrom = GetFrom(pTyp, 108, pStrFrom)
                strJoinTable = " LEFT JOIN T_QUASATOR WARENKATALOG_QUASATOR ON WARENKATALOG_QUASATOR.ID = WARENKATALOG.ID_T_QUASATOR "

            Case 214, 215
                ' T_KLR_TAETIGKEIT is joined on AUFTRAG_WAREN.ID_T_KLR_TAETIGKEIT, so column 100
                ' comes first.
                pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                strJoinTable = " LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = AUFTRAG_WAREN.ID_T_KLR_TAETIGKEIT"

            Case 216, 217, 218
                ' Link table AUFTRAG_T_KLR_KOSTENTRAEGER, then T_KLR_KOSTENTRAEGER, both in one
                ' string. Each link repeats the AUFTRAG_KOPF row.
                strJoinTable = " LEFT JOIN AUFTRAG_T_KLR_KOSTENTRAEGER ON " & _
                                "AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" & _
                                 " LEFT JOIN T_KLR_KOSTENTRAEGER ON " & _
                                 "T_KLR_KOSTENTRAEGER.ID = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER"
            Case 219, 220, 221
                ' Same pattern for T_KLR_BETRIEBSNR, aliased _ABW to stay apart from the
                ' AUFTRAG_WAREN join of cases 121 to 123.
                strJoinTable = " LEFT JOIN AUFTRAG_T_KLR_BETRIEBSNR ON " & _
                                "AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID" & _
                                 " LEFT JOIN T_KLR_BETRIEBSNR T_KLR_BETRIEBSNR_ABW ON " & _
                                 "T_KLR_BETRIEBSNR_ABW.ID = AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR"

            Case 225
                ' Case 225 only joins the link table AUFTRAG_OBRINO_MASSNAHME. Cases 226 to 228
                ' and 238 build on it.
                strJoinTable = " LEFT JOIN AUFTRAG_OBRINO_MASSNAHME ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"
            Case 226, 238
                ' OBRINO_KOPF is reached through the link table joined by case 225, so that join is
                ' requested first.
                pStrFrom = GetFrom(pTyp, 225, pStrFrom)
                strJoinTable = " LEFT JOIN OBRINO_KOPF On OBRINO_KOPF.ID =  AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF"

            Case 227, 228
                ' T_OBRINO_MASSNAHMEN needs OBRINO_KOPF, which needs the link table. Requesting column
                ' 226 covers both.
                pStrFrom = GetFrom(pTyp, 226, pStrFrom)
                ' Trace for 227 with an empty pStrFrom: AUFTRAG_KOPF, then
                ' AUFTRAG_OBRINO_MASSNAHME, then OBRINO_KOPF, then T_OBRINO_MASSNAHMEN, each ON
                ' clause naming a table joined before it.
                strJoinTable = " LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN"

            Case 229, 230, 234, 236
                ' Cases 229, 230, 234 and 236 need only AUFTRAG_JOURNAL. The other journal cases
                ' request 229 to get it first.
                strJoinTable = " LEFT JOIN AUFTRAG_JOURNAL ON AUFTRAG_JOURNAL.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"

            Case 231
                ' T_KAT_JOURNAL is joined on AUFTRAG_JOURNAL.ID_T_KAT_JOURNAL.
                pStrFrom = GetFrom(pTyp, 229, pStrFrom)
                strJoinTable = " LEFT JOIN T_KAT_JOURNAL ON T_KAT_JOURNAL.ID = AUFTRAG_JOURNAL.ID_T_KAT_JOURNAL"

            Case 232
                pStrFrom = GetFrom(pTyp, 229, pStrFrom)
                ' The derived table keeps only MIN(STARTDATE) for each ID_AUFTRAG_JOURNAL. Each
                ' journal row therefore matches at most one SCH row, and several appointments do
                ' not repeat it.
                strJoinTable = " LEFT JOIN (SELECT MIN( SCH_APPOINTMENTS.STARTDATE) STARTDATE , SCH_APPOINTMENTS.ID_AUFTRAG_JOURNAL" & _
                    " FROM SCH_APPOINTMENTS" & _
                    " GROUP BY SCH_APPOINTMENTS.ID_AUFTRAG_JOURNAL)  SCH ON SCH.ID_AUFTRAG_JOURNAL = AUFTRAG_JOURNAL.ID"
            Case 233
                pStrFrom = GetFrom(pTyp, 229, pStrFrom)
                ' USERS_JOURNAL joins the journal's ID_USERS. The alias keeps it apart from the
                ' USERS join of case 6.
                strJoinTable = " LEFT JOIN USERS USERS_JOURNAL ON USERS_JOURNAL.ID = AUFTRAG_JOURNAL.ID_USERS"
            Case 235
                pStrFrom = GetFrom(pTyp, 229, pStrFrom)
                ' USERS_JOURN_AND joins the journal's ID_USERS_ANDERUNG, apart from USERS_AND of
                ' case 7.
                strJoinTable = " LEFT JOIN USERS USERS_JOURN_AND ON USERS_JOURN_AND.ID = AUFTRAG_JOURNAL.ID_USERS_ANDERUNG"
            Case 237
                pStrFrom = GetFrom(pTyp, 229, pStrFrom)
                ' Documents are joined per journal row, so each document repeats that journal row.
                strJoinTable = " LEFT JOIN AUFTRAG_JOURNAL_DOKUMENTE ON AUFTRAG_JOURNAL_DOKUMENTE.ID_AUFTRAG_JOURNAL = AUFTRAG_JOURNAL.ID"
            ' IDs 1 to 117 listed here read AUFTRAG_KOPF columns directly and need no join.
            ' Listing them keeps them out of the AlAuftrag lookup in Case Else.
            Case 1
            Case 2
            Case 3
            Case 8
            Case 9
            Case 14
            Case 15
            Case 16
            Case 17
            Case 20
            Case 21
            Case 58
            Case 66
            Case 115
            Case 116
            Case 117
            Case Else
                ' At or above alAuftrag_ColumnID, the join comes from the AlAuftrag entry with
                ' this ColId, after LoadAlAuftrag(pTyp) fills the shared list.
                If pId >= alAuftrag_ColumnID Then
                    LoadAlAuftrag(pTyp)
                    For i = 0 To AlAuftrag.Count - 1
                        If AlAuftrag.Item(i).ColId = pId Then
                            ' For each matching entry, column 307's joins are requested through
                            ' the three-argument overload before the entry's own.
                            pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                            ' SqlAddTable is taken only when pStrFrom does not already contain it;
                            ' SqlJoinTable is appended either way. The final check then tests the
                            ' combined text against pStrFrom.
                            If InStr(pStrFrom, AlAuftrag.Item(i).SqlAddTable) = 0 Then
                                strJoinTable = AlAuftrag.Item(i).SqlAddTable
                            End If
                            strJoinTable = strJoinTable + AlAuftrag.Item(i).SqlJoinTable
                        End If
                    Next
                End If
        End Select

        ' Only an empty pStrFrom is replaced with the base table. A first call for column 6
        ' therefore yields "AUFTRAG_KOPF" followed by the USERS join, and later calls keep
        ' extending that text.
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        ' Both branches append strJoinTable only when its exact text is not already in pStrFrom,
        ' and the first branch also prefixes " FROM ". Example: with the AUFTRAG_WAREN join
        ' present, a request for 124 leaves that join alone and adds only the T_MWST join. The
        ' same join spelled differently would not be matched.
        If blCommentJoin Then
            ' Wenn Join IST dann Join einsetzen
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strJoinTable) = 0, strJoinTable, "")
        Else
            ' Wenn Join IST dann Join einsetzen
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, strJoinTable) = 0, strJoinTable, "")
        End If

    End Function


End Class
End Namespace
