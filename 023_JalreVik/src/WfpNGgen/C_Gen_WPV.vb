' Supplies the report generator with selectable columns, SQL column expressions and joins for data
' rooted at table WPV_KOPF. ComboTypArr fills the column list with labels and categories.
' GetColumn turns a chosen column ID into an SQL expression with a display format and an
' aggregate, and GetFrom adds the LEFT JOINs that expression needs. All three share one numbering
' of column IDs, so a column added in one must be added consistently in the others. A shared
' constructor reads the DEMO_GENERATOR option once; when it is 1, each method first asks its Demo_
' counterpart. GetFrom builds nested joins by first requesting a parent ID through
' C_GenOld.GetFrom, then appending its own join only if that exact text is not yet present.
Imports WfpNGgen
Imports WfpLocCore.C_Loc
Imports LanviVo.C_Optionen
Imports LanreTo.C_AppSettings
Imports JaldeRio

Namespace WfpNGgen
''' <summary>
''' Klasse enthält alle Methoden für den Generator im Modul Waldpflegeverträge
''' </summary>
''' <remarks></remarks>
Public Class C_Gen_WPV
    Inherits C_GenOld

    'Initialisieren im Konstruktor (sobald die Klasse benutzt wird)
    Private Shared ReadOnly ColString As Collection
    ' Neuer Generator wird aktiviert wenn Optionen "DEMO_GENERATOR" auf 1 gesetzt ist
    Private Shared useNewGenerator As Boolean
    ''' <summary>
    ''' The shared constructor runs once, before the first use of any shared member, so ColString
    ''' (texts 1294 and 1295) and useNewGenerator stay fixed for the rest of the application domain;
    ''' a later change to the DEMO_GENERATOR option is not seen by this class.
    ''' </summary>
    Shared Sub New()
        'Konstruktor
        ColString = LoadColString(0, "1294, 1295", "") 'Texte laden für Colbezeichnungen
        ' Only the exact value 1 switches to the new generator; any other number keeps the
        ' hard-coded tables below.
        useNewGenerator = (GetNumber("DEMO_GENERATOR") = 1)
        If useNewGenerator Then
            ' GetModule is called with the WPV_KOPF key only when the new generator is on, and its
            ' return value is not kept.
            GenModuleRegistry.GetModule("WPV_KOPF", Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Füllt Combobox aufbauen
    ''' </summary>
    ''' <param name="pArrComboByRef"></param>
    ''' <remarks></remarks>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
        ' With the new generator the demo list replaces the hard-coded list completely and the
        ' method always returns here, unlike GetColumn and GetFrom, which fall back to their own
        ' tables when the demo call yields no SQL.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "WPV_KOPF")
            Exit Sub
        End If

        ' These are keys of label texts, not column IDs. Every key looked up in lcolString below
        ' must be listed here, because the Dictionary indexer throws KeyNotFoundException for a
        ' key the loaded set lacks.
        Const lstrStrings As String = "22, 60, 61, 62, 63, 90, 100,262,317, 318, 319, 320, 321, 322, 324, 325, 328, 329, 331, 332, 339, 340, 341," +
        "342, 343, 344, 345, 347, 348, 349, 350, 351, 352, 353, 354, 355, 357, 374, 375," +
            "607, 608, 619, 621, 709, 713, 714, 715, 716, 720, 721," +
                "991," +
        "1006, 1007, 1008, 1009, 1010, 1011, 1012, 1013," +
            "1257, 1258, 1259, 1260, 1261, 1292, 1293," +
            "1780, 1781, 1782, 1783, 1784, 1785, 1786, 1791, 1792, 1793, 1775, 1776, 1787, 1788, 1789, 1790," +
            "2277"

        ' The eight category headings are fetched by key straight away, so each of 2429 through
        ' 2443 must be in the loaded result or the lookup throws before any entry is added.
        Dim xCollStrings As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2429, 2431, 2433, 2435, 2437, 2439, 2441, 2443", "")
        Dim lcolString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, lstrStrings, "")
        Dim cID = xCollStrings("2429")
        Dim cWPL = xCollStrings("2431")
        Dim cLNW = xCollStrings("2433")
        Dim cWO = xCollStrings("2435")
        Dim cFLU = xCollStrings("2437")
        Dim cSo1 = xCollStrings("2439")
        Dim cSo2 = xCollStrings("2441")
        Dim cADR = xCollStrings("2443")
        ' Each Addlv call passes a column ID, its label and its category. The ID is the number
        ' GetColumn and GetFrom select on, so a new entry here needs a matching Case in GetColumn,
        ' and in GetFrom too unless the field lies on WPV_KOPF. Entries 1 to 13, 110 and 111 are
        ' added for every node tag.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), cID, False)
        Addlv(pArrComboByRef, 4, lcolString("331"), cID, False)
        Addlv(pArrComboByRef, 110, lcolString("991"), cID, False)
        Addlv(pArrComboByRef, 111, lcolString("1261"), cID, False)

        Addlv(pArrComboByRef, 3, lcolString("22"), cID, False)
        Addlv(pArrComboByRef, 2, lcolString("332"), cID, False)
        Addlv(pArrComboByRef, 5, lcolString("90"), cID, False)
        Addlv(pArrComboByRef, 7, lcolString("60"), cID, False)
        Addlv(pArrComboByRef, 8, lcolString("62"), cID, False)
        Addlv(pArrComboByRef, 9, lcolString("61"), cID, False)
        Addlv(pArrComboByRef, 10, lcolString("63"), cID, False)
        Addlv(pArrComboByRef, 11, lcolString("357"), cID, False)
        Addlv(pArrComboByRef, 12, lcolString("715"), cID, False)
        Addlv(pArrComboByRef, 13, lcolString("716"), cID, False)
        'nur für WPV PLAN
        If Left(pNodeTag, 8) = "WPV_PLAN" Then
            ' The plan block is chosen by an 8-character prefix, so any tag starting with WPV_PLAN
            ' gets these entries. IDs 20 and 21 have expressions in GetColumn but are not offered
            ' here.
            Addlv(pArrComboByRef, 26, lcolString("347"), cWPL, False)
            Addlv(pArrComboByRef, 27, lcolString("349"), cWPL, False)
            Addlv(pArrComboByRef, 28, lcolString("345"), cWPL, False)
            Addlv(pArrComboByRef, 29, lcolString("348"), cWPL, False)
            Addlv(pArrComboByRef, 30, lcolString("350"), cWPL, False)
            Addlv(pArrComboByRef, 106, lcolString("1258"), cWPL, False)
            Addlv(pArrComboByRef, 107, lcolString("1257"), cWPL, False)
            Addlv(pArrComboByRef, 31, lcolString("341"), cWPL, False)
            Addlv(pArrComboByRef, 32, lcolString("340"), cWPL, False)
            Addlv(pArrComboByRef, 38, lcolString("2277"), cWPL, False)
            Addlv(pArrComboByRef, 33, lcolString("1775"), cWPL, False)
            Addlv(pArrComboByRef, 34, lcolString("1776"), cWPL, False)
            Addlv(pArrComboByRef, 35, lcolString("344"), cWPL, False)
            Addlv(pArrComboByRef, 36, lcolString("608"), cWPL, False)
            Addlv(pArrComboByRef, 108, lcolString("1260"), cWPL, False)
            Addlv(pArrComboByRef, 109, lcolString("1259"), cWPL, False)
            Addlv(pArrComboByRef, 37, lcolString("709"), cWPL, False)
            Addlv(pArrComboByRef, 39, lcolString("621"), cWPL, False)
            ' Gemarkung entries 91 to 94 and 97 read through WPV_PLAN_T_GEMARKUNG. The LNW block
            ' offers the same labels under 115 to 119, which GetColumn maps to the
            ' T_GEMARKUNG_NACHWEIS alias, so the label key alone does not fix the join path.
            Addlv(pArrComboByRef, 92, lcolString("619"), cFLU, False)
            Addlv(pArrComboByRef, 91, lcolString("328"), cFLU, False)
            Addlv(pArrComboByRef, 93, lcolString("329"), cFLU, False)
            Addlv(pArrComboByRef, 94, lcolString("324"), cFLU, False)
            Addlv(pArrComboByRef, 97, lcolString("325"), cFLU, False)
            ' As with the Gemarkung entries, Quasator IDs 96 and 98 to 105 go through the plan
            ' link table. The LNW block reuses these labels as 120 to 128 on the
            ' T_QUASATOR_NACHWEIS alias.
            Addlv(pArrComboByRef, 98, lcolString("317"), cWO, False)
            Addlv(pArrComboByRef, 99, lcolString("318"), cWO, False)
            Addlv(pArrComboByRef, 100, lcolString("319"), cWO, False)
            Addlv(pArrComboByRef, 101, lcolString("320"), cWO, False)
            Addlv(pArrComboByRef, 102, lcolString("321"), cWO, False)
            Addlv(pArrComboByRef, 103, lcolString("322"), cWO, False)
            Addlv(pArrComboByRef, 104, lcolString("324"), cWO, False)
            Addlv(pArrComboByRef, 96, lcolString("339"), cWO, False)
            Addlv(pArrComboByRef, 105, lcolString("325"), cWO, False)
            'SO 1
            Addlv(pArrComboByRef, 130, lcolString("1791"), cSo1, False)
            Addlv(pArrComboByRef, 131, lcolString("374"), cSo1, False)
            Addlv(pArrComboByRef, 132, lcolString("375"), cSo1, False)
            Addlv(pArrComboByRef, 133, lcolString("1780"), cSo1, False)
            Addlv(pArrComboByRef, 134, lcolString("607"), cSo1, False)
            Addlv(pArrComboByRef, 135, lcolString("1781"), cSo1, False)
            Addlv(pArrComboByRef, 136, lcolString("1782"), cSo1, False)
            Addlv(pArrComboByRef, 137, lcolString("1784"), cSo1, False)
            Addlv(pArrComboByRef, 138, lcolString("1783"), cSo1, False)
            Addlv(pArrComboByRef, 139, lcolString("1785"), cSo1, False)
            Addlv(pArrComboByRef, 140, lcolString("1786"), cSo1, False)
            Addlv(pArrComboByRef, 141, lcolString("357"), cSo1, False)
            'SO 2
            Addlv(pArrComboByRef, 150, lcolString("1791"), cSo2, False)
            ' Entries 151 to 153 are filed under GrUni_Warenkatalog rather than cSo2, though
            ' GetFrom still reaches MA_WARENKATALOG through WPV_PLAN_MATERIAL.
            Addlv(pArrComboByRef, 151, lcolString("721"), GrUni_Warenkatalog, False)
            Addlv(pArrComboByRef, 152, lcolString("1792"), GrUni_Warenkatalog, False)
            Addlv(pArrComboByRef, 153, lcolString("1793"), GrUni_Warenkatalog, False)
            Addlv(pArrComboByRef, 154, lcolString("344"), cSo2, False)
            Addlv(pArrComboByRef, 155, lcolString("607"), cSo2, False)
            Addlv(pArrComboByRef, 156, lcolString("1787"), cSo2, False)
            Addlv(pArrComboByRef, 157, lcolString("1788"), cSo2, False)
            Addlv(pArrComboByRef, 158, lcolString("1789"), cSo2, False)
            Addlv(pArrComboByRef, 159, lcolString("1790"), cSo2, False)
            Addlv(pArrComboByRef, 160, lcolString("1786"), cSo2, False)
            Addlv(pArrComboByRef, 161, lcolString("357"), cSo2, False)
        End If
        'Spezifische Strings für WPV LNW Übrige Spalten
        If Left(pNodeTag, 7) = "WPV_LNW" Then
            ' The LNW block is chosen by a 7-character prefix of the node tag and offers
            ' WPV_NACHWEIS columns. IDs 47 and 53 reuse the labels of plan columns 31 and 35 but
            ' read through WPV_NACHWEIS joins.
            Addlv(pArrComboByRef, 42, lcolString("352"), cLNW, False)
            Addlv(pArrComboByRef, 43, lcolString("351"), cLNW, False)
            Addlv(pArrComboByRef, 47, lcolString("341"), cLNW, False)
            Addlv(pArrComboByRef, 44, lcolString("353"), cLNW, False)
            Addlv(pArrComboByRef, 112, lcolString("1292"), cLNW, False)
            Addlv(pArrComboByRef, 113, lcolString("1293"), cLNW, False)
            Addlv(pArrComboByRef, 48, lcolString("357"), cLNW, False)
            Addlv(pArrComboByRef, 49, lcolString("354"), cLNW, False)
            Addlv(pArrComboByRef, 50, lcolString("355"), cLNW, False)
            Addlv(pArrComboByRef, 51, lcolString("342"), cLNW, False)
            Addlv(pArrComboByRef, 52, lcolString("343"), cLNW, False)
            Addlv(pArrComboByRef, 53, lcolString("344"), cLNW, False)
            Addlv(pArrComboByRef, 54, lcolString("607"), cLNW, False)

            Addlv(pArrComboByRef, 115, lcolString("619"), cFLU, False)
            Addlv(pArrComboByRef, 116, lcolString("328"), cFLU, False)
            Addlv(pArrComboByRef, 117, lcolString("329"), cFLU, False)
            Addlv(pArrComboByRef, 118, lcolString("324"), cFLU, False)
            Addlv(pArrComboByRef, 119, lcolString("325"), cFLU, False)
            Addlv(pArrComboByRef, 120, lcolString("317"), cWO, False)
            Addlv(pArrComboByRef, 121, lcolString("318"), cWO, False)
            Addlv(pArrComboByRef, 122, lcolString("319"), cWO, False)
            Addlv(pArrComboByRef, 123, lcolString("320"), cWO, False)
            Addlv(pArrComboByRef, 124, lcolString("321"), cWO, False)
            Addlv(pArrComboByRef, 125, lcolString("322"), cWO, False)
            Addlv(pArrComboByRef, 126, lcolString("324"), cWO, False)
            Addlv(pArrComboByRef, 127, lcolString("339"), cWO, False)
            Addlv(pArrComboByRef, 128, lcolString("325"), cWO, False)

        End If
        'nicht für WALDPFLEGEVERTRAGE
        If pNodeTag <> "WALDPFLEGEVERTRAGE" Then
            ' Address entries are skipped only for the exact tag WALDPFLEGEVERTRAGE; every other
            ' tag, including the plan and LNW ones, gets them.
            Addlv(pArrComboByRef, 71, lcolString("1006"), cADR, False)
            Addlv(pArrComboByRef, 72, lcolString("1007"), cADR, False)
            Addlv(pArrComboByRef, 73, lcolString("1008"), cADR, False)
            Addlv(pArrComboByRef, 74, lcolString("1009"), cADR, False)
            Addlv(pArrComboByRef, 75, lcolString("1010"), cADR, False)
            Addlv(pArrComboByRef, 76, lcolString("100"), cADR, False)
            Addlv(pArrComboByRef, 77, lcolString("1011"), cADR, False)
            ' Entries 78, 80 and 82 pass two labels, the base text of 77, 79 or 81 plus text 720
            ' or 721. They need a second label because GetColumn returns a different field for
            ' them: KURZ_INTER, KURZ or NUMMER instead of LANG.
            Addlv(pArrComboByRef, 78, {lcolString("1011"), lcolString("720")}, cADR, False)
            Addlv(pArrComboByRef, 79, lcolString("1012"), cADR, False)
            Addlv(pArrComboByRef, 80, {lcolString("1012"), lcolString("720")}, cADR, False)
            Addlv(pArrComboByRef, 81, lcolString("1013"), cADR, False)
            Addlv(pArrComboByRef, 82, {lcolString("1013"), lcolString("721")}, cADR, False)
            ' Area sums 14 and 15 are left out for any tag whose last 14 characters are
            ' LNW_AUSWERTUNG. Every other tag except WALDPFLEGEVERTRAGE gets them under the
            ' address category.
            If Right(pNodeTag, 14) <> "LNW_AUSWERTUNG" Then
                Addlv(pArrComboByRef, 14, lcolString("713"), cADR, False)
                Addlv(pArrComboByRef, 15, lcolString("714"), cADR, False)

            End If

        End If

    End Sub
    ''' <summary>
    ''' GetColumn aufbauen
    ''' </summary>
    ''' <param name="pTyp">Typ vom Dokument</param>
    ''' <param name="pId">Id von pTyp</param>
    ''' <param name="pAgregate">Colunm in Gruppy by (allenfals mit Agregafunktion)</param>
    ''' <param name="pInGroupBy">Column ist in des Group By</param>
    ''' <returns>Spaltenausdruck</returns>
    ''' <remarks></remarks>
    Public Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean,
                                     pInGroupBy As Boolean,
                                     ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String

        ' All three outputs are reset first, so the caller never sees a format or aggregate from
        ' an earlier call. An ID with no Case below, such as the join-only IDs 45, 46, 90 or 95,
        ' gives an empty expression with empty format and aggregate.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        ' A non-empty demo expression wins, together with whatever format and aggregate the demo
        ' call wrote. When the demo result is empty but it did write those outputs, cases below
        ' that do not set them keep the demo values.
        If useNewGenerator Then
            Dim xSql = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If xSql <> "" Then
                Return xSql
            End If
        End If

        ' Each Case maps a column ID to an SQL expression whose table names and aliases must match
        ' the joins GetFrom emits for the same ID. pstrFormatByRef receives a .NET format string
        ' and pstrAgregateByRef an SQL aggregate name where one applies.
        Select Case pId
            'Kopfdaten
            Case 1
                ' The format "0" shows IDs as plain whole numbers without group separators.
                GetColumn = "WPV_KOPF.ID"
                pstrFormatByRef = "0"
            Case 2
                GetColumn = "WPV_KOPF.NUMMER"
            Case 3
                GetColumn = "ADR.KURZBEZEICHNUNG"
            Case 4
                GetColumn = "T_FWJ.KURZ"
            Case 11
                GetColumn = "WPV_KOPF.BEMERKUNG"
            Case 5
                GetColumn = "ACL.KURZ"
            Case 6
                GetColumn = "ACL.LANG"
            Case 7
                GetColumn = "USERS.KURZ"
            Case 8
                GetColumn = "WPV_KOPF.DATUM"
            Case 9
                GetColumn = "USERS_AND.KURZ"
            Case 10
                GetColumn = "WPV_KOPF.DATUM_ANDERUNG"
            Case 12
                GetColumn = "T_KAT_WPV.KURZ"
            Case 13
                GetColumn = "T_KAT_WPV.LANG"
            Case 14
                ' ALL_WO and ALL_GEM are the derived tables GetFrom builds for IDs 14 and 15; they
                ' are already summed per address, so no aggregate is set here.
                GetColumn = "ALL_WO.SUM_FLACHE"
                pstrFormatByRef = "0.0000"
            Case 15
                GetColumn = "ALL_GEM.SUM_FLACHE"
                pstrFormatByRef = "0.0000"

            'WPV_PLAN
            Case 20
                GetColumn = "WPV_PLAN.ID"
                pstrFormatByRef = "0"
            Case 21
                GetColumn = "WPV_PLAN.ID_WPV_KOPF"
            Case 26
                GetColumn = "WPV_PLAN.ORTSNAME"
            Case 27
                GetColumn = "WPV_PLAN.BESCHREIBUNG"
            Case 28
                GetColumn = "WPV_PLAN.MENGE_PLAN"
            Case 29
                GetColumn = "WPV_PLAN.AUSFUEHRUNG"
            Case 30
                GetColumn = "WPV_PLAN.DATUM_ERLEDIGT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 31
                GetColumn = "T_MASSNAHME.KURZ"
            Case 32
                GetColumn = "T_NA.KURZ"
            Case 33
                GetColumn = "TSM_HAG_WPV.KURZ"
            Case 34
                GetColumn = "TSM_HSG_WPV.KURZ"
            Case 35
                GetColumn = "T_ME.KURZ"
            Case 36
                GetColumn = "WPV_PLAN.DATUM_PLAN"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 37
                GetColumn = "WPV_PLAN.HEKTAR"
            Case 38
                GetColumn = "TSM_NAG.KURZ"
            Case 39
                ' Texts 1294 and 1295 go into SQL literals with each apostrophe doubled, so a text
                ' like l'an becomes 'l''an' and does not end the literal early. Rows with
                ' JAHR_WIEDERKEHR 1 show the first text; all others, including NULL, show the
                ' second.
                GetColumn = "(Case When WPV_PLAN.JAHR_WIEDERKEHR = 1 Then '" & Replace(CStr(colStringUni("1294")), "'", "''") & "' ELSE '" & Replace(CStr(colStringUni("1295")), "'", "''") & "' END)"

            'WPV_NACHWEIS
            Case 40
                GetColumn = "WPV_NACHWEIS.ID"
                pstrFormatByRef = "0"
            Case 41
                GetColumn = "WPV_NACHWEIS.ID_WPV_KOPF"
            Case 42
                GetColumn = "WPV_NACHWEIS.NUMMER_RECH"
            Case 43
                GetColumn = "WPV_NACHWEIS.DATUM_RECH"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 44
                GetColumn = "WPV_NACHWEIS.DATUM_LEIST"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 47
                ' This is the same expression as ID 31, but GetFrom joins T_MASSNAHME through
                ' WPV_NACHWEIS for 47 and through WPV_PLAN for 31.
                GetColumn = "T_MASSNAHME.KURZ"
            Case 48
                GetColumn = "WPV_NACHWEIS.BEMERKUNG"
            Case 49
                GetColumn = "WPV_NACHWEIS.EINNAHMEN"
            Case 50
                GetColumn = "WPV_NACHWEIS.AUSGABEN"
            Case 51
                GetColumn = "TSM_HAG_WPV.KURZ"
            Case 52
                GetColumn = "TSM_HSG_WPV.KURZ"
            Case 53
                GetColumn = "T_ME.KURZ"
            Case 54
                GetColumn = "WPV_NACHWEIS.MENGE"

            'WPV_Kunde
            Case 71
                GetColumn = "ADR.VORNAME"
            Case 72
                GetColumn = "ADR.NAME"
            Case 73
                GetColumn = "ADR.STRASSE"
            Case 74
                GetColumn = "ADR.PLZ"
            Case 75
                GetColumn = "ADR.ORT"
            Case 76
                GetColumn = "ADR.EMAIL"
            Case 77
                GetColumn = "T_NATIONEN.LANG"
            Case 78
                GetColumn = "T_NATIONEN.KURZ_INTER"
            Case 79
                GetColumn = "T_BUNDESLAND.LANG"
            Case 80
                GetColumn = "T_BUNDESLAND.KURZ"
            Case 81
                GetColumn = "T_LANDKREIS.LANG"
            Case 82
                GetColumn = "T_LANDKREIS.NUMMER"
                'WPV_Plan_GEMARKUNG
            Case 91
                GetColumn = "T_GEMARKUNG.GEMARKUNG"
            Case 92
                GetColumn = "T_GEMARKUNG.GEMEINDE"
            Case 93
                GetColumn = "T_GEMARKUNG.FLURSTUECK"
            Case 94
                GetColumn = "T_GEMARKUNG.ORTSNAME"
            Case 97
                GetColumn = "T_GEMARKUNG.HEKTAR"
                pstrFormatByRef = "0.0000"
                ' Plan-side hectares carry SUM as aggregate and four decimals, so a value of 1.25
                ' is shown as 1.2500.
                pstrAgregateByRef = "SUM"
                'WPV_Plan_Quasator
            Case 96
                GetColumn = "T_QUASATOR.LANG"
            Case 98
                GetColumn = "T_QUASATOR.WO1"
            Case 99
                GetColumn = "T_QUASATOR.WO2"
            Case 100
                GetColumn = "T_QUASATOR.WO3"
            Case 101
                GetColumn = "T_QUASATOR.WO4"
            Case 102
                GetColumn = "T_QUASATOR.WO5"
            Case 103
                GetColumn = "T_QUASATOR.WO6"
            Case 104
                GetColumn = "T_QUASATOR.ORTSNAME"
            Case 105
                GetColumn = "T_QUASATOR.HEKTAR"
                pstrFormatByRef = "0.0000"
                pstrAgregateByRef = "SUM"
            'KOMPOSITE
            Case 106
                ' YEAR and MONTH split the completion date into grouping values and need only the
                ' WPV_PLAN join that GetFrom lists for 106 to 109; a NULL date gives NULL for
                ' both.
                GetColumn = "YEAR(WPV_PLAN.DATUM_ERLEDIGT)"
                pstrFormatByRef = "0x"
            Case 107
                GetColumn = "MONTH(WPV_PLAN.DATUM_ERLEDIGT)"
                pstrFormatByRef = "0"
            Case 108
                GetColumn = "YEAR(WPV_PLAN.DATUM_PLAN)"
                pstrFormatByRef = "0x"
            Case 109
                GetColumn = "MONTH(WPV_PLAN.DATUM_PLAN)"
                pstrFormatByRef = "0"
            Case 110
                ' The term dates lie on WPV_KOPF itself, so GetFrom has no case for 110 and 111
                ' and adds no join.
                GetColumn = "WPV_KOPF.LAUFZEITBEGINN"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 111
                GetColumn = "WPV_KOPF.LAUFZEITENDE"
                pstrFormatByRef = "dd.MM.yyyy"
            'WPV_Nachweis
            Case 112
                GetColumn = "YEAR(WPV_NACHWEIS.DATUM_LEIST)"
                pstrFormatByRef = "0x"
            Case 113
                GetColumn = "MONTH(WPV_NACHWEIS.DATUM_LEIST)"
                pstrFormatByRef = "0"
            Case 115
                GetColumn = "T_GEMARKUNG_NACHWEIS.GEMEINDE"
            Case 116
                GetColumn = "T_GEMARKUNG_NACHWEIS.GEMARKUNG"
            Case 117
                GetColumn = "T_GEMARKUNG_NACHWEIS.FLURSTUECK"
            Case 118
                GetColumn = "T_GEMARKUNG_NACHWEIS.ORTSNAME"

            Case 119
                ' Unlike 97 and 105, the Nachweis hectare columns set SUM but no format string.
                GetColumn = "T_GEMARKUNG_NACHWEIS.HEKTAR"
                pstrAgregateByRef = "SUM"
            Case 120
                GetColumn = "T_QUASATOR_NACHWEIS.WO1"
            Case 121
                GetColumn = "T_QUASATOR_NACHWEIS.WO2"
            Case 122
                GetColumn = "T_QUASATOR_NACHWEIS.WO3"
            Case 123
                GetColumn = "T_QUASATOR_NACHWEIS.WO4"
            Case 124
                GetColumn = "T_QUASATOR_NACHWEIS.WO5"
            Case 125
                GetColumn = "T_QUASATOR_NACHWEIS.WO6"
            Case 126
                GetColumn = "T_QUASATOR_NACHWEIS.ORTSNAME"
            Case 127
                GetColumn = "T_QUASATOR_NACHWEIS.LANG"
            Case 128
                GetColumn = "T_QUASATOR_NACHWEIS.HEKTAR"
                pstrAgregateByRef = "SUM"

            'So 1
            Case 130
                GetColumn = "WPV_PLAN_SORTIMENT.LDNR"
                pstrFormatByRef = "0"
            Case 131
                GetColumn = "SO_HAG_WPV.KURZ"
            Case 132
                GetColumn = "SO_HSG_WPV.KURZ"
            Case 133
                GetColumn = "SO_GKLG_WPV.KURZ"
            Case 134
                GetColumn = "WPV_PLAN_SORTIMENT.MENGE"
                pstrFormatByRef = "0"
                pstrAgregateByRef = "SUM"
            Case 135
                GetColumn = "WPV_PLAN_SORTIMENT.LAENGE"
                ' The decimal count comes from the LAENGE_DEC application setting. With 2 the
                ' format is "0." plus "00", that is "0.00", so a length of 12.5 is shown as 12.50.
                pstrFormatByRef = "0." & StrDup(GetAppSettings(Of Integer)("LAENGE_DEC"), "0")

            Case 136
                GetColumn = "WPV_PLAN_SORTIMENT.LAENGE_ZUGABE"
                pstrFormatByRef = "0"
            Case 137
                GetColumn = "WPV_PLAN_SORTIMENT.DM"
                pstrFormatByRef = "0"
            Case 138
                GetColumn = "WPV_PLAN_SORTIMENT.DM_ZOPF"
                pstrFormatByRef = "0"
            Case 139
                GetColumn = "WPV_PLAN_SORTIMENT.ERLOS"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 140
                ' Revenue per row is quantity times price and is summed when grouped; for example
                ' MENGE 3 and ERLOS 12.50 give 37.50.
                GetColumn = "WPV_PLAN_SORTIMENT.MENGE * WPV_PLAN_SORTIMENT.ERLOS"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 141
                GetColumn = "WPV_PLAN_SORTIMENT.BEMERKUNG"

            'So 2
            Case 150
                GetColumn = "WPV_PLAN_MATERIAL.LDNR"
                pstrFormatByRef = "0"
            Case 151
                GetColumn = "MA_WARENKATALOG.NUMMER"
            Case 152
                GetColumn = "MA_WARENKATALOG.LANG"
            Case 153
                GetColumn = "MA_WARENKATALOG.BEZEICHNUNG"
            Case 154
                GetColumn = "MA_T_ME.KURZ"
            Case 155
                GetColumn = "WPV_PLAN_MATERIAL.MENGE"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 156
                GetColumn = "WPV_PLAN_MATERIAL.EK_PREIS"
                pstrFormatByRef = "0.00"
            Case 157
                GetColumn = "WPV_PLAN_MATERIAL.VK_PREIS"
                pstrFormatByRef = "0.00"
            Case 158
                GetColumn = "WPV_PLAN_MATERIAL.MENGE*WPV_PLAN_MATERIAL.EK_PREIS"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 159
                GetColumn = "WPV_PLAN_MATERIAL.MENGE* WPV_PLAN_MATERIAL.VK_PREIS"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 160
                ' ISNULL turns a missing product into 0 before subtracting. A row with MENGE 10,
                ' VK_PREIS 5 and no EK_PREIS therefore yields 50 - 0 = 50 instead of NULL, and a
                ' missing MENGE yields 0.
                GetColumn = "ISNULL(WPV_PLAN_MATERIAL.MENGE* WPV_PLAN_MATERIAL.VK_PREIS,0)-ISNULL(WPV_PLAN_MATERIAL.MENGE*WPV_PLAN_MATERIAL.EK_PREIS,0)"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 161
                GetColumn = "WPV_PLAN_MATERIAL.BEMERKUNG"

        End Select
    End Function
    ''' <summary>
    ''' Tablen, Join und Where aufbauen
    ''' </summary>
    ''' <param name="pTyp">Was für ein Typ</param>
    ''' <param name="pId">Id vom Tpy</param>
    ''' <param name="pStrFrom">aktueller Strin für From</param>
    ''' <param name="pBasicTableByRef">BasicTable</param>
    ''' <returns>String for From</returns>
    ''' <remarks></remarks>
    Public Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String,
                                    ByRef pBasicTableByRef As String) As String
        Dim enquote As Boolean
        Dim strFromJoin As String = ""
        ' The base table is set before the demo call, so the demo code receives WPV_KOPF as the
        ' default and may replace it through the ByRef parameter.
        pBasicTableByRef = "WPV_KOPF"

        ' As in GetColumn, only a non-empty demo result is returned; otherwise the joins below are
        ' used.
        If useNewGenerator Then
            Dim xSql = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If xSql <> "" Then
                Return xSql
            End If
        End If

        ' Each Case picks one LEFT JOIN whose ON clause refers to a table that must already be in
        ' the FROM text. When that table is itself a join, the Case first passes the ID producing
        ' it to C_GenOld.GetFrom and keeps the returned text in pStrFrom. That places the
        ' prerequisite join ahead of this one, as SQL requires.
        Select Case pId
            ' ADR is joined directly from WPV_KOPF for the short name and address fields; 77 to 82
            ' reach ADR by first requesting ID 3.
            Case 3, 71 To 76
                strFromJoin = " LEFT JOIN ADR ON ADR.ID = WPV_KOPF.ID_ADR"
            Case 4
                strFromJoin = " LEFT JOIN T_FWJ ON T_FWJ.ID = WPV_KOPF.ID_T_FWJ"
            Case 5, 6
                strFromJoin = " LEFT JOIN ACL ON WPV_KOPF.ID_ACL = ACL.ID "
            Case 7 ' User_Ref
                strFromJoin = " LEFT JOIN USERS ON USERS.ID = WPV_KOPF.ID_USERS "
            Case 9 'User_andert
                ' The alias USERS_AND lets USERS be joined a second time for the last editor,
                ' beside the creator join of ID 7, so both 7 and 9 can appear in one query.
                strFromJoin = "  LEFT JOIN USERS USERS_AND ON USERS_AND.ID = WPV_KOPF.ID_USERS_ANDERUNG "
            Case 12, 13
                strFromJoin = " LEFT JOIN T_KAT_WPV ON T_KAT_WPV.ID = WPV_KOPF.ID_T_KAT_WPV"
            Case 14
                ' Hectares are summed per owner inside the derived table, so each contract row
                ' gets one total. Example: three Quasatore of 1.5, 2.0 and 0.5 ha for the
                ' contract's address give one row with SUM_FLACHE 4.0, not three rows.
                strFromJoin = " LEFT JOIN (Select SUM(T_QUASATOR.HEKTAR) SUM_FLACHE,T_QUASATOR.ID_ADR_WB FROM T_QUASATOR GROUP BY T_QUASATOR.ID_ADR_WB) ALL_WO ON ALL_WO.ID_ADR_WB = WPV_KOPF.ID_ADR "
            Case 15
                ' This sums per address like ALL_WO, but the Gemarkungen reach the address through
                ' the ADR_GEMARKUNGEN link table. An owner's area is therefore the sum over all
                ' Gemarkungen linked to that address.
                strFromJoin = " LEFT JOIN (Select SUM(T_GEMARKUNG.HEKTAR) SUM_FLACHE,ADR_GEMARKUNGEN.ID_ADR_WB FROM T_GEMARKUNG INNER JOIN ADR_GEMARKUNGEN ON ADR_GEMARKUNGEN.ID_T_GEMARKUNG= T_GEMARKUNG.ID GROUP BY ADR_GEMARKUNGEN.ID_ADR_WB ) ALL_GEM ON ALL_GEM.ID_ADR_WB = WPV_KOPF.ID_ADR "
            ' All columns on WPV_PLAN itself, including the YEAR and MONTH composites 106 to 109,
            ' need only this join. A WPV_KOPF row with several plan rows therefore yields one
            ' result row per plan row.
            Case 20, 26 To 30, 36, 37, 39, 106 To 109
                strFromJoin = " LEFT JOIN WPV_PLAN ON WPV_PLAN.ID_WPV_KOPF = WPV_KOPF.ID "
            Case 31
                ' ID 20 is the case above that joins WPV_PLAN, which the ON clause of T_MASSNAHME
                ' refers to.
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_PLAN.ID_T_MASSNAHME "
            Case 32
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN T_NA ON T_NA.ID = WPV_PLAN.ID_T_NA "
            Case 33
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_HAG_WPV ON TSM_HAG_WPV.ID = WPV_PLAN.ID_TSM_HAG_WPV "
            Case 34
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_HSG_WPV ON TSM_HSG_WPV.ID = WPV_PLAN.ID_TSM_HSG_WPV "
            Case 35
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN T_ME ON T_ME.ID = WPV_PLAN.ID_T_ME "
            Case 38
                ' TSM_NAG hangs off T_NA, so the prerequisite is ID 32, which in turn requests 20.
                ' The FROM text then runs WPV_KOPF, WPV_PLAN, T_NA, TSM_NAG.
                pStrFrom = C_GenOld.GetFrom(pTyp, 32, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_NAG ON TSM_NAG.ID = T_NA.ID_TSM_NAG"

            ' IDs 90 and 95 have no column in GetColumn. They only add the link tables that the
            ' Gemarkung cases (91 to 94, 97) and the Quasator cases (96, 98 to 105) request first.
            Case 90 'T_GEMARKUNG
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN WPV_PLAN_T_GEMARKUNG ON WPV_PLAN_T_GEMARKUNG.ID_WPV_PLAN = WPV_PLAN.ID "
            Case 91 To 94, 97 'T_GEMARKUNG
                pStrFrom = C_GenOld.GetFrom(pTyp, 90, pStrFrom)
                strFromJoin = " LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = WPV_PLAN_T_GEMARKUNG.ID_T_GEMARKUNG "
            Case 95 'NWT Quasator
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN WPV_PLAN_T_QUASATOR ON WPV_PLAN_T_QUASATOR.ID_WPV_PLAN = WPV_PLAN.ID "
            Case 96, 98 To 105 'NWT Quasator
                pStrFrom = C_GenOld.GetFrom(pTyp, 95, pStrFrom)
                strFromJoin = " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = WPV_PLAN_T_QUASATOR.ID_T_QUASATOR "

                'WPV_Nachweis
            Case 40 To 44, 48 To 50, 54, 112, 113
                strFromJoin = " LEFT JOIN WPV_NACHWEIS ON WPV_NACHWEIS.ID_WPV_KOPF = WPV_KOPF.ID "
            ' IDs 45 and 46 play the same role for WPV_NACHWEIS, adding the link tables that 115
            ' to 119 and 120 to 128 request.
            Case 45
                pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                strFromJoin = " LEFT JOIN WPV_NACHWEIS_T_GEMARKUNG ON WPV_NACHWEIS_T_GEMARKUNG.ID_WPV_NACHWEIS = WPV_NACHWEIS.ID "
            Case 46
                pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                strFromJoin = " LEFT JOIN WPV_NACHWEIS_T_QUASATOR ON WPV_NACHWEIS_T_QUASATOR.ID_WPV_NACHWEIS = WPV_NACHWEIS.ID "
            Case 47
                pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                strFromJoin = " LEFT JOIN T_MASSNAHME ON T_MASSNAHME.ID = WPV_NACHWEIS.ID_T_MASSNAHME "
            Case 51
                pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_HAG_WPV ON TSM_HAG_WPV.ID = WPV_NACHWEIS.ID_TSM_HAG_WPV "
            Case 52
                pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_HSG_WPV ON TSM_HSG_WPV.ID = WPV_NACHWEIS.ID_TSM_HSG_WPV "
            Case 53
                pStrFrom = C_GenOld.GetFrom(pTyp, 40, pStrFrom)
                strFromJoin = " LEFT JOIN T_ME ON T_ME.ID = WPV_NACHWEIS.ID_T_ME "

                'Kundendaten
            Case 77 To 78
                pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                strFromJoin = " LEFT JOIN T_NATIONEN ON T_NATIONEN.ID = ADR.ID_T_NATIONEN "
            Case 79 To 80
                pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                strFromJoin = " LEFT JOIN T_BUNDESLAND ON T_BUNDESLAND.ID = ADR.ID_T_BUNDESLAND "
            Case 81 To 82
                pStrFrom = C_GenOld.GetFrom(pTyp, 3, pStrFrom)
                strFromJoin = " LEFT JOIN T_LANDKREIS ON T_LANDKREIS.ID = ADR.ID_T_LANDKREIS "
                'WPV_Nachweis Gemarkungen
            Case 115 To 119
                pStrFrom = C_GenOld.GetFrom(pTyp, 45, pStrFrom)
                strFromJoin = " LEFT JOIN T_GEMARKUNG T_GEMARKUNG_NACHWEIS ON T_GEMARKUNG_NACHWEIS.ID = WPV_NACHWEIS_T_GEMARKUNG.ID_T_GEMARKUNG "
                'WPV_Nachweis Quasatore
            Case 120 To 128
                pStrFrom = C_GenOld.GetFrom(pTyp, 46, pStrFrom)
                strFromJoin = " LEFT JOIN T_QUASATOR T_QUASATOR_NACHWEIS ON T_QUASATOR_NACHWEIS.ID = WPV_NACHWEIS_T_QUASATOR.ID_T_QUASATOR "
            ' IDs 130 and 134 to 141 read WPV_PLAN_SORTIMENT itself. IDs 131 to 133 request 130
            ' first and join the TSM tables under SO_ aliases, so they do not collide with the
            ' plan-side TSM_HAG_WPV and TSM_HSG_WPV joins of 33 and 34.
            Case 130, 134 To 141
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN WPV_PLAN_SORTIMENT ON WPV_PLAN_SORTIMENT.ID_WPV_PLAN = WPV_PLAN.ID"
            Case 131
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_HAG_WPV SO_HAG_WPV ON SO_HAG_WPV.ID = WPV_PLAN_SORTIMENT.ID_TSM_HAG_WPV"
            Case 132
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_HSG_WPV SO_HSG_WPV ON SO_HSG_WPV.ID = WPV_PLAN_SORTIMENT.ID_TSM_HSG_WPV"
            Case 133
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom)
                strFromJoin = " LEFT JOIN TSM_GKLG_WPV SO_GKLG_WPV ON SO_GKLG_WPV.ID = WPV_PLAN_SORTIMENT.ID_TSM_GKLG_WPV"

                'So 2
            Case 150, 155 To 161
                pStrFrom = C_GenOld.GetFrom(pTyp, 20, pStrFrom)
                strFromJoin = " LEFT JOIN WPV_PLAN_MATERIAL ON WPV_PLAN_MATERIAL.ID_WPV_PLAN = WPV_PLAN.ID"
            Case 151 To 153
                pStrFrom = C_GenOld.GetFrom(pTyp, 150, pStrFrom)
                strFromJoin = " LEFT JOIN WARENKATALOG MA_WARENKATALOG ON MA_WARENKATALOG.ID = WPV_PLAN_MATERIAL.ID_WARENKATALOG"
            Case 154
                ' ID 154 chains three levels deep: it requests 151, which requests 150, which
                ' requests 20. The FROM text therefore grows through WPV_PLAN, WPV_PLAN_MATERIAL
                ' and MA_WARENKATALOG before the two joins here, and the unit is taken via the
                ' goods group of the catalog entry.
                pStrFrom = C_GenOld.GetFrom(pTyp, 151, pStrFrom)
                strFromJoin = " LEFT JOIN T_WAREN_GR MA_T_WAREN_GR ON  MA_T_WAREN_GR.ID = MA_WARENKATALOG.ID_T_WAREN_GR LEFT JOIN T_ME MA_T_ME ON MA_T_ME.ID = MA_T_WAREN_GR.ID_T_ME"

            ' IDs 1 and 2, like 8, 10, 11, 110 and 111 (which have no case at all), read WPV_KOPF
            ' directly and add no join.
            Case 1

            Case 2


        End Select

        ' An incoming FROM text with no content starts from the base table, so the first call for
        ' a query yields WPV_KOPF followed by the join.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        If enquote Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strFromJoin) = 0, strFromJoin, "")
        Else
            ' The join is appended only if its exact text is not already in pStrFrom. After ID 26
            ' the text reads WPV_KOPF LEFT JOIN WPV_PLAN ON ..., and ID 27 finds that join and
            ' returns the text unchanged. The check is literal, so a join reached from several
            ' cases must be written with identical spacing in each, or it is added twice.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, strFromJoin) = 0, strFromJoin, "")
        End If

    End Function

End Class

End Namespace
