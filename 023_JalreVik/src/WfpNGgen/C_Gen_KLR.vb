' Builds the KLR module's report-generator definition. ComboTypArr registers each selectable field
' under a numeric id. GetColumn turns that id into the SQL select expression plus its display
' format and aggregate. GetFrom turns the same id into the LEFT JOIN it needs on top of the KLR
' base table. The three methods share one id space, so an id added in one has to be added with the
' same number in the others. When the DEMO_GENERATOR setting is 1, each method first hands the
' request to a Demo_ helper under module key "KLR"; only ComboTypArr returns unconditionally after
' that.
Imports WfpLocCore.C_Loc
Imports LanviVo.C_Optionen

Namespace WfpNGgen
''' <summary>
''' Every member is Shared and declared Overloads, so it sits beside the same-named members of
''' C_GenOld by signature and is called on the type, not on an instance.
''' </summary>
Public Class C_Gen_KLR
	Inherits C_GenOld
    ''' <summary>
    ''' Loaded once during type initialization from the keys in the string.
    ''' </summary>
    Private Shared ReadOnly ColString As Collection = LoadColString(0, "1294, 1295")
    ''' <summary>
    ''' Demo: Feature-Flag – true wenn neuer ModuleGenerator aktiv (GenModule KLR).
    ''' </summary>
    Private Shared useNewGenerator As Boolean = GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' VB runs shared field initializers before this body, so useNewGenerator already holds the
    ''' result of GetNumber("DEMO_GENERATOR") = 1 here. Only the value 1 enables the flag, and
    ''' nothing in this class assigns it again.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator Then
            ' The returned value is discarded, and Nothing is passed as the second argument.
            JaldeRio.GenModuleRegistry.GetModule("KLR", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The second argument of each Addlv is the id that GetColumn and GetFrom later receive as pId.
    ''' The last argument is cBusinessnumber, cTypNummer or one of the GrUni values, and it is
    ''' shared by a block of entries.
    ''' </summary>
    Public Overloads Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), ByVal pNodeTag As String)
        If useNewGenerator Then
            ' With the flag on, the whole list comes from the demo builder under key "KLR" and
            ' none of the entries below are added.
            C_GenOld.Demo_ComboTypArr(pArrComboByRef, pNodeTag, "KLR")
            Return
        End If
        ' pNodeTag and the number 1 or 2 go with each key list, and the returned lookups are
        ' indexed below by the same key strings. Every key read from columnsMandatory or
        ' cadresColumns appears in its list, so a new entry that reads another key needs that key
        ' appended to the matching list first.
        Dim columnsMandatory = LoadGeneratorColString(pNodeTag, 1, "2479,2484")
        Dim cadresColumns = LoadGeneratorColString(pNodeTag, 2, " 60, 61, 62, 63, 73, 90,947,1987, 1806,1478,1479,786,367,1668,1695,1071 , 1000,1003,720,721,680,695,681,682,683,269,1250,268, " &
                                 " 1634,1635,1636,1637,1639, 1556,1557,1564,1565,1751,2281,2282,2280, " &
                                 "  1528,1533,2487,2488,2486,1541, " &
                                 " 1530,2489,2490,2491,1543,1544,1545, 1527,1535,2492,2493,2494,1543, " &
                                 " 1525,2495,2496,2497,1534, 1529,2498,2499,2500,1537,1641,1538,1539,1540,1542,2483, 2508,2509,2510,2140,2501,2141,2503,2502,2504,1772,2505,2506,2507,3201,1660,1661,3203,2106,1547,4574")

        'Pflichtfelder vorbereiten
        Dim cBusinessnumber = columnsMandatory("2479")
        ' cTypNummer groups every entry from id 65 to 116, while cBusinessnumber groups ids 1 to
        ' 20, 37 to 42, 117 and 118.
        Dim cTypNummer = columnsMandatory("2484")

        'Pflichtfelder hinzufügen

        'ID Satz
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), cBusinessnumber)

        ' Ids 2 to 20 map to KLR's own columns and to the ACL, USERS, USERS_AND and T_ME lookups
        ' in GetColumn. Of these, only 4 to 6, 8, 10 and 13 get a join from GetFrom.
        Addlv(pArrComboByRef, 2, cadresColumns("3201"), cBusinessnumber)


        Addlv(pArrComboByRef, 3, cadresColumns("1478"), cBusinessnumber)
        Addlv(pArrComboByRef, 4, cadresColumns("1987"), cBusinessnumber)

        Addlv(pArrComboByRef, 5, cadresColumns("90"), cBusinessnumber)

        Addlv(pArrComboByRef, 6, cadresColumns("947"), cBusinessnumber)
        Addlv(pArrComboByRef, 7, cadresColumns("62"), cBusinessnumber)
        Addlv(pArrComboByRef, 8, cadresColumns("60"), cBusinessnumber)
        Addlv(pArrComboByRef, 9, cadresColumns("63"), cBusinessnumber)
        Addlv(pArrComboByRef, 10, cadresColumns("61"), cBusinessnumber)
        Addlv(pArrComboByRef, 11, cadresColumns("1479"), cBusinessnumber)
        Addlv(pArrComboByRef, 12, cadresColumns("786"), cBusinessnumber)
        Addlv(pArrComboByRef, 13, cadresColumns("367"), cBusinessnumber)
        Addlv(pArrComboByRef, 14, cadresColumns("1668"), cBusinessnumber)
        Addlv(pArrComboByRef, 15, cadresColumns("1695"), cBusinessnumber)
        Addlv(pArrComboByRef, 16, cadresColumns("1660"), cBusinessnumber)
        Addlv(pArrComboByRef, 17, cadresColumns("1661"), cBusinessnumber)
        Addlv(pArrComboByRef, 18, cadresColumns("3203"), cBusinessnumber)
        Addlv(pArrComboByRef, 19, cadresColumns("2106"), cBusinessnumber)
        Addlv(pArrComboByRef, 20, cadresColumns("4574"), cBusinessnumber)

        ' Ids 21/22 and 26/27 read the same two keys but carry different groups. GetFrom joins ADR
        ' twice, under the aliases ADR_ARB and ADR_KU, so both pairs can be selected in one query.
        Addlv(pArrComboByRef, 21, cadresColumns("1000"), GrUniAdrArbeiter)
        Addlv(pArrComboByRef, 22, cadresColumns("1003"), GrUniAdrArbeiter)


        Addlv(pArrComboByRef, 26, cadresColumns("1000"), GrUniAdrKunde)
        Addlv(pArrComboByRef, 27, cadresColumns("1003"), GrUniAdrKunde)


        Addlv(pArrComboByRef, 31, cadresColumns("680"), GrUni_Warenkatalog)
        Addlv(pArrComboByRef, 32, cadresColumns("695"), GrUni_Warenkatalog)
        Addlv(pArrComboByRef, 33, cadresColumns("682"), GrUni_Warenkatalog)
        Addlv(pArrComboByRef, 34, cadresColumns("681"), GrUni_Warenkatalog)
        ' Passing an array instead of a single column string builds one entry from several keys.
        ' Here 681 is paired with 1071 for id 35, which GetColumn maps to the group's LANG column,
        ' while id 34 with 681 alone maps to the group's KURZ column.
        Addlv(pArrComboByRef, 35, {cadresColumns("681"), cadresColumns("1071")}, GrUni_Warenkatalog)
        Addlv(pArrComboByRef, 36, cadresColumns("683"), GrUni_Warenkatalog)

        ' Ids 37 to 42 all read columns of T_KAT_ADRESS, which GetFrom joins once for the whole
        ' range.
        Addlv(pArrComboByRef, 37, cadresColumns("2508"), cBusinessnumber)
        Addlv(pArrComboByRef, 38, cadresColumns("2509"), cBusinessnumber)
        Addlv(pArrComboByRef, 39, cadresColumns("2510"), cBusinessnumber)
        Addlv(pArrComboByRef, 40, cadresColumns("268"), cBusinessnumber)
        Addlv(pArrComboByRef, 41, cadresColumns("1250"), cBusinessnumber)
        Addlv(pArrComboByRef, 42, cadresColumns("269"), cBusinessnumber)


        ' Ids 43 to 47 all come from the single MASCHINENBUCH join in GetFrom.
        Addlv(pArrComboByRef, 43, cadresColumns("1634"), GrUni_Mashchienen)
        Addlv(pArrComboByRef, 44, cadresColumns("1635"), GrUni_Mashchienen)
        Addlv(pArrComboByRef, 45, cadresColumns("1636"), GrUni_Mashchienen)
        Addlv(pArrComboByRef, 46, cadresColumns("1637"), GrUni_Mashchienen)
        Addlv(pArrComboByRef, 47, cadresColumns("1639"), GrUni_Mashchienen)


        Addlv(pArrComboByRef, 50, cadresColumns("1556"), GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 51, cadresColumns("1557"), GrUni_AuftragAnfrage)


        ' Ids 53, 57 and 59 pair a key with 2483 and map to a NUMMER column. The id right after
        ' each uses the single key and maps to the matching KURZBEZEICHNUNG or LANG column.
        Addlv(pArrComboByRef, 53, {cadresColumns("1564"), cadresColumns("2483")}, GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 54, cadresColumns("1564"), GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 55, cadresColumns("1565"), GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 56, cadresColumns("1751"), GrUni_AuftragAnfrage)

        Addlv(pArrComboByRef, 57, {cadresColumns("2280"), cadresColumns("2483")}, GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 58, cadresColumns("2280"), GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 59, {cadresColumns("2281"), cadresColumns("2483")}, GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 60, cadresColumns("2281"), GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 61, cadresColumns("2282"), GrUni_AuftragAnfrage)

        'KLR - Kostenträger
        Addlv(pArrComboByRef, 65, cadresColumns("2487"), cTypNummer)
        ' Each KLR master-data block follows one pattern. Three ids cover the table's NUMMER, KURZ
        ' and LANG. A three-key array ending in 2483 covers its group's NUMMER, and a two-key
        ' array covers the group's LANG. For example, 65 to 67 are T_KLR_KOSTENTRAEGER, and 68 and
        ' 69 are T_KLR_KOSTENTRAEGER_GR.
        Addlv(pArrComboByRef, 66, cadresColumns("2488"), cTypNummer)
        Addlv(pArrComboByRef, 67, cadresColumns("2486"), cTypNummer)
        Addlv(pArrComboByRef, 68, {cadresColumns("1528"), cadresColumns("1533"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 69, {cadresColumns("1528"), cadresColumns("1533")}, cTypNummer)
        ' Id 70 pairs 1528 with 1541 and maps to a CASE expression on UNPRODUKTIV. Id 104 reuses
        ' the 1541 key for the same flag on T_KLR_LOHNARTEN.
        Addlv(pArrComboByRef, 70, {cadresColumns("1528"), cadresColumns("1541")}, cTypNummer)

        'KLR - Tätigkeit
        Addlv(pArrComboByRef, 71, cadresColumns("2489"), cTypNummer)
        Addlv(pArrComboByRef, 72, cadresColumns("2490"), cTypNummer)
        Addlv(pArrComboByRef, 73, cadresColumns("2491"), cTypNummer)
        Addlv(pArrComboByRef, 74, {cadresColumns("1530"), cadresColumns("1533"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 75, {cadresColumns("1530"), cadresColumns("1533")}, cTypNummer)
        Addlv(pArrComboByRef, 76, cadresColumns("1543"), cTypNummer)
        Addlv(pArrComboByRef, 77, cadresColumns("1544"), cTypNummer)
        Addlv(pArrComboByRef, 78, cadresColumns("1545"), cTypNummer)

        'KLR - Zeit  Kostenart
        Addlv(pArrComboByRef, 79, cadresColumns("2492"), cTypNummer)
        Addlv(pArrComboByRef, 80, cadresColumns("2493"), cTypNummer)
        Addlv(pArrComboByRef, 81, cadresColumns("2494"), cTypNummer)
        Addlv(pArrComboByRef, 82, {cadresColumns("1527"), cadresColumns("1533"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 83, {cadresColumns("1527"), cadresColumns("1533")}, cTypNummer)
        Addlv(pArrComboByRef, 84, cadresColumns("1535"), cTypNummer)

        'KLR - Zeit  Erlösart
        Addlv(pArrComboByRef, 85, cadresColumns("2495"), cTypNummer)
        Addlv(pArrComboByRef, 86, cadresColumns("2496"), cTypNummer)
        Addlv(pArrComboByRef, 87, cadresColumns("2497"), cTypNummer)
        Addlv(pArrComboByRef, 88, {cadresColumns("1525"), cadresColumns("1533"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 89, {cadresColumns("1525"), cadresColumns("1533")}, cTypNummer)
        Addlv(pArrComboByRef, 90, cadresColumns("1534"), cTypNummer)

        'KLR - Zeit  Lohnarten
        Addlv(pArrComboByRef, 91, cadresColumns("2498"), cTypNummer)
        Addlv(pArrComboByRef, 92, cadresColumns("2499"), cTypNummer)
        Addlv(pArrComboByRef, 93, cadresColumns("2500"), cTypNummer)
        Addlv(pArrComboByRef, 94, {cadresColumns("1529"), cadresColumns("1533"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 95, {cadresColumns("1529"), cadresColumns("1533")}, cTypNummer)
        Addlv(pArrComboByRef, 96, cadresColumns("1537"), cTypNummer)
        Addlv(pArrComboByRef, 97, cadresColumns("1641"), cTypNummer)
        ' Ids 99 and 100 pair 1529 with 1527 and map to the cost type reached through
        ' T_KLR_LOHNARTEN under the alias T_KLR_LOHNARTEN_KOSTENART. They do not map to the block
        ' at 79 to 84.
        Addlv(pArrComboByRef, 99, {cadresColumns("1529"), cadresColumns("1527"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 100, {cadresColumns("1529"), cadresColumns("1527")}, cTypNummer)

        Addlv(pArrComboByRef, 101, cadresColumns("1538"), cTypNummer)
        Addlv(pArrComboByRef, 102, cadresColumns("1539"), cTypNummer)
        Addlv(pArrComboByRef, 103, cadresColumns("1540"), cTypNummer)
        Addlv(pArrComboByRef, 104, {cadresColumns("1529"), cadresColumns("1541")}, cTypNummer)
        Addlv(pArrComboByRef, 105, cadresColumns("1542"), cTypNummer)

        'KLR - Zeit  Projekt
        Addlv(pArrComboByRef, 106, cadresColumns("2140"), cTypNummer)
        Addlv(pArrComboByRef, 107, cadresColumns("2501"), cTypNummer)
        Addlv(pArrComboByRef, 108, cadresColumns("2141"), cTypNummer)

        'KLR - Zeit  Zahlart
        Addlv(pArrComboByRef, 109, cadresColumns("2503"), cTypNummer)
        Addlv(pArrComboByRef, 110, cadresColumns("2502"), cTypNummer)
        Addlv(pArrComboByRef, 111, cadresColumns("2504"), cTypNummer)

        'KLR - Zeit Betriebsnummer
        Addlv(pArrComboByRef, 112, cadresColumns("2505"), cTypNummer)
        Addlv(pArrComboByRef, 113, cadresColumns("2506"), cTypNummer)
        Addlv(pArrComboByRef, 114, cadresColumns("2507"), cTypNummer)
        Addlv(pArrComboByRef, 115, {cadresColumns("1772"), cadresColumns("1533"), cadresColumns("2483")}, cTypNummer)
        Addlv(pArrComboByRef, 116, {cadresColumns("1772"), cadresColumns("1533")}, cTypNummer)

        'KLR - Zeit Erlösgruppe
        Addlv(pArrComboByRef, 117, {cadresColumns("1547"), cadresColumns("721")}, cBusinessnumber)
        Addlv(pArrComboByRef, 118, cadresColumns("1547"), cBusinessnumber)

    End Sub

    '--------------------------------------------------------------------------------------------------------------
    'GetColumn
    '--------------------------------------------------------------------------------------------------------------
    Public Overloads Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String

        ' The result and both outputs are cleared first, so an id that matches no Case returns an
        ' empty string with no format and no aggregate.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        'Demo Feature-Flag: Neuer ModuleGenerator hat Vorrang — Spalte bereits dort abgebildet?
        If useNewGenerator Then
            ' If the demo call returns an empty string, execution falls through to the Select.
            ' Anything the helper wrote into the two ByRef outputs is kept unless the matched Case
            ' overwrites it, and most cases set only the column.
            Dim result = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If result <> "" Then Return result
        End If

        'Felderdefinition

        Select Case pId

            ' The result is set by assigning to the function name. Formats are .NET patterns such
            ' as "0" and "dd.MM.yyyy". pstrAgregateByRef is set to SUM only for ids 12, 14, 15 and
            ' 19.
            Case 1
                GetColumn = "KLR.ID"
                pstrFormatByRef = "0"
            Case 2
                GetColumn = "KLR.QUELLE_NAME"
            Case 3

                GetColumn = "KLR.BELEGENUMMER"
            Case 4
                GetColumn = "ACL.ACL"
            Case 5

                GetColumn = "ACL.KURZ"
            Case 6

                GetColumn = "ACL.LANG"
            Case 7

                GetColumn = "KLR.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 8
                GetColumn = "USERS.KURZ"
            Case 9
                GetColumn = "KLR.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 10
                ' USERS_AND is the alias that GetFrom gives the second USERS join for id 10; the
                ' two names must stay identical.
                GetColumn = "USERS_AND.KURZ"


            Case 11
                GetColumn = "KLR.DATUM_BUCHUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 12
                GetColumn = "KLR.MENGE"
                ' The quantity is summed and shown with three decimals, so a total of 2.5 formats
                ' as 2.500.
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.000"
            Case 13

                GetColumn = "T_ME.KURZ"
            Case 14

                GetColumn = "KLR.KOSTEN"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"
            Case 15

                GetColumn = "KLR.ERLOESE"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"
            Case 16

                ' Ids 16 to 18 derive month, year and quarter from the booking date inside SQL.
                ' DATEPART(Quarter, …) is SQL Server syntax, so a booking in August yields month 8
                ' and quarter 3.
                GetColumn = "MONTH(KLR.DATUM_BUCHUNG)"
                pstrFormatByRef = "0"
            Case 17

                GetColumn = "YEAR( KLR.DATUM_BUCHUNG)"
                pstrFormatByRef = "0x"
            Case 18

                GetColumn = "DATEPART(Quarter, KLR.DATUM_BUCHUNG)"
                pstrFormatByRef = "0"
            Case 19

                GetColumn = "KLR.KUBATUR"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.000"

            Case 20

                GetColumn = "KLR.FREMDBELEGNUMMER"
            Case 21

                ' ADR_ARB and ADR_KU are two aliases of ADR that GetFrom creates for ids 21/22 and
                ' 26/27.
                GetColumn = "ADR_ARB.NUMMER"
            Case 22
                GetColumn = "ADR_ARB.KURZBEZEICHNUNG"

            Case 24

                ' Ids 24 and 25 produce the same expressions as 16 and 17, apart from whitespace.
                GetColumn = "MONTH(KLR.DATUM_BUCHUNG)"
                pstrFormatByRef = "0"
            Case 25

                GetColumn = "YEAR(KLR.DATUM_BUCHUNG)"
                pstrFormatByRef = "0x"
            Case 26

                GetColumn = "ADR_KU.NUMMER"
            Case 27

                GetColumn = "ADR_KU.KURZBEZEICHNUNG"

            Case 31

                GetColumn = "WARENKATALOG.NUMMER"
            Case 32

                GetColumn = "WARENKATALOG.KURZ"
            Case 33

                GetColumn = "WARENKATALOG.LANG"
            Case 34

                ' WARENKATALOG_GR is T_WAREN_GR reached through WARENKATALOG, so ids 34 and 35
                ' need GetFrom's two-step join.
                GetColumn = "WARENKATALOG_GR.KURZ"
            Case 35

                GetColumn = "WARENKATALOG_GR.LANG"
            Case 36

                GetColumn = "WARENKATALOG.BEZEICHNUNG"

            Case 37

                GetColumn = "T_KAT_ADRESS.NUMMER"
            Case 38

                GetColumn = "T_KAT_ADRESS.KURZ"
            Case 39
                GetColumn = "T_KAT_ADRESS.LANG"
            Case 40
                GetColumn = "T_KAT_ADRESS.TYP"
            Case 41
                ' The flag is turned into text inside SQL. A value of 1 selects the string for key
                ' 1668, and anything else, including NULL when the LEFT JOIN found no row, selects
                ' the one for 1695. Replace doubles each single quote so the text stays a valid
                ' SQL literal; text containing it's is embedded as 'it''s'.
                GetColumn = "(CASE WHEN T_KAT_ADRESS.IST_WALDBESITZER = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"
            Case 42
                GetColumn = "(CASE WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"

            Case 43
                GetColumn = "MASCHINENBUCH.NUMMER"
            Case 44
                GetColumn = "MASCHINENBUCH.NAME"
            Case 45
                GetColumn = "MASCHINENBUCH.NUTZUNGSDAUER"
                pstrFormatByRef = "0.00"
            Case 46
                GetColumn = "MASCHINENBUCH.FAHRGEST_NUM"
            Case 47
                GetColumn = "MASCHINENBUCH.ANSCHAFF_JAHR"
                pstrFormatByRef = "0x"

            Case 50

                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 51

                GetColumn = "AUFTRAG_KOPF.NAME"

            Case 53

                GetColumn = "AUFTRAG_ADR_INTER.NUMMER"
            Case 54

                GetColumn = "AUFTRAG_ADR_INTER.KURZBEZEICHNUNG"

            Case 55

                GetColumn = "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 56

                ' Unlike the flag columns, this test is for presence: any non-NULL
                ' DATUM_ABSCHLIESEN picks the 1668 string.
                GetColumn = "(CASE WHEN AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NOT NULL THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"

            Case (57)

                GetColumn = "T_AUFTRAG_PRIORITAT.NUMMER"
            Case (58)

                GetColumn = "T_AUFTRAG_PRIORITAT.LANG"

            Case (59)

                GetColumn = "T_AUFTRAG_STATUS.NUMMER"
            Case (60)

                GetColumn = "T_AUFTRAG_STATUS.LANG"

            Case 61
                GetColumn = "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT"

            Case (65)

                GetColumn = "T_KLR_KOSTENTRAEGER.NUMMER"
            Case (66)

                GetColumn = "T_KLR_KOSTENTRAEGER.KURZ"
            Case (67)

                GetColumn = "T_KLR_KOSTENTRAEGER.LANG"
            Case (68)

                ' This alias exists only once GetFrom has joined T_KLR_GRUPPE under the name
                ' T_KLR_KOSTENTRAEGER_GR for ids 68 and 69.
                GetColumn = "T_KLR_KOSTENTRAEGER_GR.NUMMER"
            Case (69)

                GetColumn = "T_KLR_KOSTENTRAEGER_GR.LANG"
            Case (70)
                ' This uses the same CASE pattern as id 41 and needs only the plain
                ' T_KLR_KOSTENTRAEGER join, which id 70 shares with 65 to 67.
                GetColumn = "(CASE WHEN T_KLR_KOSTENTRAEGER.UNPRODUKTIV = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"

            Case (71)

                GetColumn = "T_KLR_TAETIGKEIT.NUMMER"
            Case (72)

                GetColumn = "T_KLR_TAETIGKEIT.KURZ"
            Case (73)

                GetColumn = "T_KLR_TAETIGKEIT.LANG"
            Case (74)

                GetColumn = "T_KLR_TAETIGKEIT_GR.NUMMER"
            Case (75)

                GetColumn = "T_KLR_TAETIGKEIT_GR.LANG"
            Case (76)

                GetColumn = "T_KLR_TAETIGKEIT.BAR_KST"

            Case (77)
                GetColumn = "(CASE WHEN T_KLR_TAETIGKEIT.DAG = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"
            Case (78)
                GetColumn = "(CASE WHEN T_KLR_TAETIGKEIT.FERIEN = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"

            Case (79)

                GetColumn = "T_KLR_KOSTENART.NUMMER"
            Case (80)

                GetColumn = "T_KLR_KOSTENART.KURZ"
            Case (81)

                GetColumn = "T_KLR_KOSTENART.LANG"
            Case (82)

                GetColumn = "T_KLR_KOSTENART_GR.NUMMER"
            Case (83)

                GetColumn = "T_KLR_KOSTENART_GR.LANG"
            Case (84)

                GetColumn = "T_KLR_KOSTENART.BAR_KA"

            Case (85)

                GetColumn = "T_KLR_ERLOSART.NUMMER"
            Case (86)

                GetColumn = "T_KLR_ERLOSART.KURZ"
            Case (87)

                GetColumn = "T_KLR_ERLOSART.LANG"
            Case (88)

                GetColumn = "T_KLR_ERLOSART_GR.NUMMER"
            Case (89)

                GetColumn = "T_KLR_ERLOSART_GR.LANG"
            Case (90)

                GetColumn = "T_KLR_ERLOSART.BAR_EA"

            Case (91)

                GetColumn = "T_KLR_LOHNARTEN.NUMMER"
            Case (92)

                GetColumn = "T_KLR_LOHNARTEN.KURZ"
            Case (93)

                GetColumn = "T_KLR_LOHNARTEN.LANG"
            Case (94)

                GetColumn = "T_KLR_LOHNARTEN_GR.NUMMER"
            Case (95)

                GetColumn = "T_KLR_LOHNARTEN_GR.LANG"
            Case (96)

                GetColumn = "(CASE WHEN T_KLR_LOHNARTEN.SLA = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"
            Case (97)

                ' T_KLR_LOHNARTEN_ME is T_ME joined a second time through T_KLR_LOHNARTEN, so it
                ' does not clash with the T_ME join of id 13.
                GetColumn = "T_KLR_LOHNARTEN_ME.KURZ"
            Case (98)

                GetColumn = "T_KLR_LOHNARTEN_ME.LANG"
            Case (99)

                ' T_KLR_LOHNARTEN_KOSTENART is a second T_KLR_KOSTENART join, so ids 99/100 and 79
                ' to 84 can be used together without a name clash.
                GetColumn = "T_KLR_LOHNARTEN_KOSTENART.NUMMER"
            Case (100)

                GetColumn = "T_KLR_LOHNARTEN_KOSTENART.LANG"

            Case (101)

                GetColumn = "(CASE WHEN T_KLR_LOHNARTEN.SUMME_STD = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"
            Case (102)

                GetColumn = "(CASE WHEN T_KLR_LOHNARTEN.ARBEITSZEITKONTO = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"
            Case (103)

                GetColumn = "(CASE WHEN T_KLR_LOHNARTEN.MASCHINEN = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"

            Case (104)
                GetColumn = "(CASE WHEN T_KLR_LOHNARTEN.UNPRODUKTIV = 1 THEN '" & Replace(colStringUni("1668"), "'", "''") & "' ELSE '" & Replace(colStringUni("1695"), "'", "''") & "' END)"

            Case (105)

                GetColumn = "T_KLR_LOHNARTEN.BAR_LOHNART"

            Case (106)

                GetColumn = "T_KLR_PROJEKT.NUMMER"
            Case (107)

                GetColumn = "T_KLR_PROJEKT.KURZ"
            Case (108)

                GetColumn = "T_KLR_PROJEKT.LANG"

            Case (109)

                GetColumn = "T_KLR_ZAHLART.NUMMER"
            Case (110)

                GetColumn = "T_KLR_ZAHLART.KURZ"
            Case (111)

                GetColumn = "T_KLR_ZAHLART.LANG"

            Case (112)

                GetColumn = "T_KLR_BETRIEBSNR.NUMMER"
            Case (113)

                GetColumn = "T_KLR_BETRIEBSNR.KURZ"
            Case (114)

                GetColumn = "T_KLR_BETRIEBSNR.LANG"

            Case (115)

                GetColumn = "T_KLR_BETRIEBSNR_GR.NUMMER"
            Case (116)

                GetColumn = "T_KLR_BETRIEBSNR_GR.LANG"

            Case (117)

                ' T_KLR_ERLOESGRUPPE is joined directly from KLR, with no group step in between.
                GetColumn = "T_KLR_ERLOESGRUPPE.NUMMER"
            Case (118)

                GetColumn = "T_KLR_ERLOESGRUPPE.LANG"

        End Select
    End Function

    '--------------------------------------------------------------------------------------------------------------
    'GetTable
    '--------------------------------------------------------------------------------------------------------------
    Public Overloads Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        ' isMainTable is not changed anywhere in this method, so the result never starts with "
        ' FROM " here. It is pStrFrom with at most one join appended.
        Dim isMainTable = False
        Dim strTmpTable As String = ""
        ' This is set before the demo call, so Demo_GetFrom already sees "KLR". It is also the
        ' fallback for an empty pStrFrom.
        pBasicTableByRef = "KLR"

        'Demo Feature-Flag: Neuer ModuleGenerator hat Vorrang
        If useNewGenerator Then
            ' A non-empty demo result is returned as is; an empty one falls through to the local
            ' joins.
            Dim demoFrom = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If demoFrom <> "" Then Return demoFrom
        End If

        'Felderdefinition
        Select Case pId
            ' Each Case picks the one join its columns need, and its ON condition ties it either
            ' to a KLR foreign key or to a table joined for another id. Ids with no Case, such as
            ' 7 or 12, leave strTmpTable empty because they read KLR columns directly.
            Case 4, 5, 6
                strTmpTable = " LEFT JOIN ACL On ACL.ID = KLR.ID_ACL "
            Case 8
                strTmpTable = " LEFT JOIN USERS On USERS.ID = KLR.ID_USERS"
            Case 10
                ' USERS is joined a second time under the alias USERS_AND so ids 8 and 10 can
                ' appear in the same query.
                strTmpTable = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = KLR.ID_USERS_ANDERUNG"
            Case 13
                strTmpTable = " LEFT JOIN T_ME On T_ME.ID = KLR.ID_T_ME"

            Case 21, 22
                strTmpTable = " LEFT JOIN ADR ADR_ARB On ADR_ARB.ID = KLR.ID_ADR_ARB"
            Case (26), (27)
                strTmpTable = " LEFT JOIN ADR ADR_KU On ADR_KU.ID = KLR.ID_ADR_KU"

            Case 31, 32, 33, 36
                strTmpTable = " LEFT JOIN WARENKATALOG On WARENKATALOG.ID = KLR.ID_WARENKATALOG"
            Case 34, 35
                ' A dependent join first calls GetFrom for its parent id, here 31, and keeps that
                ' result in pStrFrom. This puts the WARENKATALOG join ahead of the group join
                ' whose ON clause reads WARENKATALOG.ID_T_WAREN_GR, since an ON clause can only
                ' refer to tables joined before it.
                pStrFrom = GetFrom(pTyp, 31, pStrFrom)
                strTmpTable = " LEFT JOIN T_WAREN_GR WARENKATALOG_GR  On WARENKATALOG_GR.ID = WARENKATALOG.ID_T_WAREN_GR"

            Case (37), (38), (39), (40), 41, 42
                strTmpTable = " LEFT JOIN T_KAT_ADRESS On T_KAT_ADRESS.ID = KLR.ID_T_KAT_ADRESS"

            Case (43), (44), (45), (46), (47)
                strTmpTable = " LEFT JOIN MASCHINENBUCH On MASCHINENBUCH.ID = KLR.ID_MASCHINENBUCH"

            Case 50, 51, 55, 56, 61
                strTmpTable = " LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID = KLR.ID_AUFTRAG_KOPF"

            Case 53, 54
                ' Ids 53, 54 and 57 to 60 all chain through the AUFTRAG_KOPF join of id 50. The
                ' alias AUFTRAG_ADR_INTER keeps this ADR join apart from ADR_ARB and ADR_KU.
                pStrFrom = GetFrom(pTyp, 50, pStrFrom)
                strTmpTable = " LEFT JOIN ADR AUFTRAG_ADR_INTER  On AUFTRAG_ADR_INTER.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND"
            Case (57), (58)
                pStrFrom = GetFrom(pTyp, 50, pStrFrom)
                strTmpTable = " LEFT JOIN T_AUFTRAG_PRIORITAT  On T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT"
            Case (59), (60)
                pStrFrom = GetFrom(pTyp, 50, pStrFrom)
                strTmpTable = " LEFT JOIN T_AUFTRAG_STATUS  On T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS"

            ' Id 70 shares this plain join because its CASE reads T_KLR_KOSTENTRAEGER.UNPRODUKTIV,
            ' not the group table.
            Case (65), (66), (67), (70)
                strTmpTable = " LEFT JOIN T_KLR_KOSTENTRAEGER  On T_KLR_KOSTENTRAEGER.ID = KLR.ID_T_KLR_KOSTENTRAEGER"

            ' Every KLR group table comes from T_KLR_GRUPPE, and each parent joins it under its
            ' own _GR alias, so group columns of several blocks can be selected in one query.
            Case (68), (69)
                pStrFrom = GetFrom(pTyp, 65, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_GRUPPE T_KLR_KOSTENTRAEGER_GR   On T_KLR_KOSTENTRAEGER_GR.ID = T_KLR_KOSTENTRAEGER.ID_T_KLR_GRUPPE"

            Case (71), (72), (73), (76), (77), (78)
                strTmpTable = " LEFT JOIN T_KLR_TAETIGKEIT  On T_KLR_TAETIGKEIT.ID = KLR.ID_T_KLR_TAETIGKEIT"

            Case (74), (75)
                pStrFrom = GetFrom(pTyp, 71, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_GRUPPE T_KLR_TAETIGKEIT_GR   On T_KLR_TAETIGKEIT_GR.ID = T_KLR_TAETIGKEIT.ID_T_KLR_GRUPPE"

            Case (79), (80), (81), (84)
                strTmpTable = " LEFT JOIN T_KLR_KOSTENART  On T_KLR_KOSTENART.ID = KLR.ID_T_KLR_KOSTENART"

            Case (82), (83)
                pStrFrom = GetFrom(pTyp, 79, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_GRUPPE T_KLR_KOSTENART_GR  ON T_KLR_KOSTENART_GR.ID = T_KLR_KOSTENART.ID_T_KLR_GRUPPE"

            Case (85), (86), (87), (90)
                strTmpTable = " LEFT JOIN T_KLR_ERLOSART  On T_KLR_ERLOSART.ID = KLR.ID_T_KLR_ERLOSART"

            Case (88), (89)
                pStrFrom = GetFrom(pTyp, 85, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_GRUPPE T_KLR_ERLOSART_GR   On T_KLR_ERLOSART_GR.ID = T_KLR_ERLOSART.ID_T_KLR_GRUPPE"

            ' The Lohnarten flag ids 96 and 101 to 104, and id 105, all reuse this single join.
            Case (91), (92), (93), (96), (101), (102), (103), (104), (105)
                strTmpTable = " LEFT JOIN T_KLR_LOHNARTEN  On T_KLR_LOHNARTEN.ID = KLR.ID_T_KLR_LOHNARTEN"

            Case (94), (95)
                pStrFrom = GetFrom(pTyp, 91, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_GRUPPE T_KLR_LOHNARTEN_GR   On T_KLR_LOHNARTEN_GR.ID = T_KLR_LOHNARTEN.ID_T_KLR_GRUPPE"

            Case (97), (98)
                pStrFrom = GetFrom(pTyp, 91, pStrFrom)
                strTmpTable = " LEFT JOIN T_ME T_KLR_LOHNARTEN_ME   On T_KLR_LOHNARTEN_ME.ID = T_KLR_LOHNARTEN.ID_T_ME"

            Case (99), (100)
                pStrFrom = GetFrom(pTyp, 91, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_KOSTENART T_KLR_LOHNARTEN_KOSTENART   On T_KLR_LOHNARTEN_KOSTENART.ID = T_KLR_LOHNARTEN.ID_T_KLR_KOSTENART"

            Case (106), (107), (108)
                strTmpTable = " LEFT JOIN T_KLR_PROJEKT  On T_KLR_PROJEKT.ID = KLR.ID_T_KLR_PROJEKT"

            Case (109), (110), (111)
                strTmpTable = " LEFT JOIN T_KLR_ZAHLART  On T_KLR_ZAHLART.ID = KLR.ID_T_KLR_ZAHLART"

            Case (112), (113), (114)
                strTmpTable = " LEFT JOIN T_KLR_BETRIEBSNR  On T_KLR_BETRIEBSNR.ID = KLR.ID_T_KLR_BETRIEBSNR"

            Case (115), (116)
                pStrFrom = GetFrom(pTyp, 112, pStrFrom)
                strTmpTable = " LEFT JOIN T_KLR_GRUPPE T_KLR_BETRIEBSNR_GR   On T_KLR_BETRIEBSNR_GR.ID = T_KLR_BETRIEBSNR.ID_T_KLR_GRUPPE"

            Case (117), (118)
                strTmpTable = " LEFT JOIN T_KLR_ERLOESGRUPPE  On T_KLR_ERLOESGRUPPE.ID = KLR.ID_T_KLR_ERLOESGRUPPE"

            'Haupttabelle
            Case 1, 2, 3

        End Select

        ' An empty incoming list starts from the base table, so the first join is appended to
        ' "KLR".
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef

        If isMainTable Then
            ' InStr returns 0 only when the join text is not yet in pStrFrom, so a join requested
            ' by several ids is added once. The match is on exact text, so the same join written
            ' with different spacing or case elsewhere would not be recognised.
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strTmpTable) = 0, strTmpTable, "")
        Else
            ' For example, id 13 with an empty pStrFrom returns "KLR LEFT JOIN T_ME On T_ME.ID =
            ' KLR.ID_T_ME". Id 32, when pStrFrom already holds the WARENKATALOG join, returns
            ' pStrFrom unchanged. When strTmpTable is empty, nothing is appended.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, strTmpTable) = 0, strTmpTable, "")
        End If

    End Function

End Class
End Namespace
