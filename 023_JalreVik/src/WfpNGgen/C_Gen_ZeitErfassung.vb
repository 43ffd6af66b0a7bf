' Builds a report generator's column catalogue and SQL fragments for rows of ZEIT_ERFASSUNG, which
' carry quantities, cost rates and booking dates. ComboTypArr passes each offered choice to Addlv
' as a numbered, captioned and grouped entry. GetColumn turns such a number into a select
' expression plus a display format and aggregate. GetFrom turns the same number into the LEFT JOIN
' that expression needs and adds it to a growing FROM clause. The three methods therefore share
' one numbering, and every table alias written in GetColumn must be the one GetFrom joins. When
' the DEMO_GENERATOR option is 1, each method first calls its Demo_ counterpart; GetColumn and
' GetFrom fall back to the tables below when that call returns an empty string, while ComboTypArr
' never falls back.
Imports LanviVo
Imports WfpLocCore
Imports DorlaVex
Imports JaldeRio

Namespace WfpNGgen
Public Class C_Gen_ZeitErfassung
    Inherits C_GenOld
    'Generator benötigte Spaltennamen laden

    Private Shared ReadOnly ColString As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Runs once, before the first use of any shared member, so the labels and the generator switch
    ''' are fixed for the lifetime of the process. Changing DEMO_GENERATOR afterwards has no effect
    ''' until restart. The GetModule result is discarded, so the call is made only for its side
    ''' effect, and only when the switch is on.
    ''' </summary>
    Shared Sub New()
        ColString = C_Loc.LoadColString(0, "1294, 1295", "")
        ' Any option value other than exactly 1 keeps the legacy tables in this class active.
        useNewGenerator = (C_Optionen.GetNumber("DEMO_GENERATOR") = 1)
        If useNewGenerator Then
            GenModuleRegistry.GetModule("ZEIT", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Set only by the shared constructor. ComboTypArr, GetColumn and GetFrom each test it before
    ''' doing anything else.
    ''' </summary>
    Private Shared useNewGenerator As Boolean

    ''' <summary>
    ''' Fills pArrComboByRef with the selectable columns for the node pNodeTag. Each Addlv call
    ''' takes the id that matches a pId case in GetColumn and GetFrom, a caption (a single label or
    ''' a two-part array of labels), and a group label. Some calls also take a trailing Boolean.
    ''' Choices about orders, the worker number and most of the number columns are added only when
    ''' pNodeTag is "ZIZ".
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, pNodeTag As String)
        ' With the new generator on, the array comes entirely from Demo_ComboTypArr under module
        ' "ZEIT", and the legacy list below is skipped.
        If useNewGenerator Then

            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "ZEIT")
            Return
        End If

        Dim lStrColString As Dictionary(Of String, StringsColumn)
        ' The first load, at level 1, yields only the two group headers; GrGnr is the group used
        ' for most entries and GrGenber is used for the invoice columns.
        lStrColString = LoadGeneratorColString(pNodeTag, 1, "2374,2617", "")
        Dim GrGnr As StringsColumn = lStrColString("2617")
        Dim GrGenber As StringsColumn = lStrColString("2374")

        ' The second load, at level 2, yields every caption used below, keyed by the same numeric
        ' strings. A caption key looked up later must appear in this list.
        lStrColString = LoadGeneratorColString(pNodeTag, 2, "56,57,59,60,61,62,63,73,90,91,165,262,328,339,340,344,427,428,543,544,545,546,547,548,549,550,551,552,553,554,555,556,557,558,559,560,561,562,575,623,680,681,682,683,684,685,686,687,688,689,690,691,692,693,695,696,720,721,723,726,734,735,757,758,759,760,824,823,949,950,1070,1071,1072,1073,1525,1527,1528,1529,1530,1546,1547,1548,1550,1551,1556,1557,1558,1559,1560,1562,1564,1565,1566,1567,1568,1640,1646,1647,1653,1654,1660,1661,1668,1740,1752,1753,1772,1773,1774,1817,1818,1819,1820,1821,1845,1846,1874,1875,1977,2091,2092,2273,2274,2277,2280,2281,2282,2536,2540,2572,2573,2682,2683,2684,2768,2806,2807,2926,3038,3049,3064,3083,3232,3233,3235,3238,3239,344,4162,4163,4164,4483,4755,4756,4757,4758,4759,4761,4762,4763,4764,4765,4766,4767,4768,4769,4770,4771,4772,4773,4774,4775", "")

        ' Id 1 uses a fixed "ID" caption rather than a localized one and passes False explicitly.
        ' GetColumn pairs it with the MAX aggregate.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), GrGnr, False)
        Addlv(pArrComboByRef, 3, lStrColString("90"), GrGnr)
        Addlv(pArrComboByRef, 4, lStrColString("60"), GrGnr)
        Addlv(pArrComboByRef, 5, lStrColString("61"), GrGnr)
        Addlv(pArrComboByRef, 6, lStrColString("62"), GrGnr)
        Addlv(pArrComboByRef, 7, lStrColString("63"), GrGnr)
        Addlv(pArrComboByRef, 8, lStrColString("1653"), GrGnr)
        Addlv(pArrComboByRef, 24, lStrColString("1660"), GrGnr)
        Addlv(pArrComboByRef, 25, lStrColString("1661"), GrGnr)
        ' A two-part caption, here label 1557 combined with label 721, distinguishes the number
        ' column of a record (id 30) from its name column (id 9). The same pattern repeats for ids
        ' 31 and 33 to 38.
        If pNodeTag = "ZIZ" Then
            Addlv(pArrComboByRef, 30, {lStrColString("1557"), lStrColString("721")}, GrGnr)
        End If
        ' Ids 9 and 30 are added here for every node tag, and under GrUni_AuftragAnfrage rather
        ' than GrGnr.
        Addlv(pArrComboByRef, 9, lStrColString("1557"), GrUni_AuftragAnfrage)
        Addlv(pArrComboByRef, 30, lStrColString("1556"), GrUni_AuftragAnfrage)

        ' The caption for the worker address columns (ids 10 and 31) defaults to "Arbeiter". It is
        ' replaced by the LANG text of the first T_KAT_ADRESS row typed 'ARBEI' when such a row
        ' exists; with zero rows the default stays.
        Dim MastU As String = "Arbeiter"
        Dim T As DataTable = C_Data.Table("SELECT LANG FROM T_KAT_ADRESS WHERE TYP='ARBEI'")
        If T.Rows.Count <> 0 Then MastU = T.Rows(0).Item(0).ToString
        T = Nothing

        ' Id 31 reuses that worker caption with label 721 as its second part, matching the id 9
        ' and id 30 pairing above.
        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 31, {New StringsColumn(MastU), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 10, New StringsColumn(MastU), GrGnr)

        ' Unlike the other number columns, id 32 is added for every node tag.
        Addlv(pArrComboByRef, 32, {lStrColString("1647"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 11, lStrColString("1647"), GrGnr)

        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 33, {lStrColString("1529"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 12, lStrColString("1529"), GrGnr)
        Addlv(pArrComboByRef, 13, lStrColString("1654"), GrGnr)
        Addlv(pArrComboByRef, 26, lStrColString("344"), GrGnr)
        Addlv(pArrComboByRef, 14, lStrColString("1551"), GrGnr)

        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 34, {lStrColString("1528"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 15, lStrColString("1528"), GrGnr)
        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 35, {lStrColString("1530"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 16, lStrColString("1530"), GrGnr)
        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 36, {lStrColString("1527"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 17, lStrColString("1527"), GrGnr)
        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 37, {lStrColString("1550"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 18, lStrColString("1550"), GrGnr)
        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 38, {lStrColString("1547"), lStrColString("721")}, GrGnr)
        Addlv(pArrComboByRef, 19, lStrColString("1547"), GrGnr)
        ' Id 39 is the only ZIZ-only number column with a single caption instead of a two-part
        ' array.
        If pNodeTag = "ZIZ" Then Addlv(pArrComboByRef, 39, lStrColString("1546"), GrGnr)
        Addlv(pArrComboByRef, 20, lStrColString("1772"), GrGnr)

        Addlv(pArrComboByRef, 21, lStrColString("1640"), GrGnr)
        Addlv(pArrComboByRef, 22, lStrColString("1548"), GrGnr)
        Addlv(pArrComboByRef, 23, lStrColString("1646"), GrGnr)

        Addlv(pArrComboByRef, 27, lStrColString("1668"), GrGnr)

        Addlv(pArrComboByRef, 28, lStrColString("1740"), GrGnr)

        Addlv(pArrComboByRef, 40, lStrColString("2573"), GrGnr)
        Addlv(pArrComboByRef, 41, lStrColString("2572"), GrGnr)

        ' The invoice columns (ids 43 and 44) sit under GrGenber and pass True. GetFrom reaches
        ' them through two joins, via RECH_WAREN and then RECH_KOPF.
        Addlv(pArrComboByRef, 43, lStrColString("696"), GrGenber, True)
        Addlv(pArrComboByRef, 44, lStrColString("62"), GrGenber, True)

        Addlv(pArrComboByRef, 45, lStrColString("2926"), GrGnr)
        ' Id 46 shares caption 1551 with id 14 and uses label 1070 as its second part; GetColumn
        ' maps id 14 to the LANG text and id 46 to the KURZ text of T_KLR_STUNDENFAKTOR.
        Addlv(pArrComboByRef, 46, {lStrColString("1551"), lStrColString("1070")}, GrGnr)

        Addlv(pArrComboByRef, 47, lStrColString("4162"), GrGnr)
        Addlv(pArrComboByRef, 48, lStrColString("4163"), GrGnr)
        Addlv(pArrComboByRef, 49, lStrColString("4164"), GrGnr)
        Addlv(pArrComboByRef, 50, lStrColString("2274"), GrGnr)
        Addlv(pArrComboByRef, 51, lStrColString("2273"), GrGnr)
        Addlv(pArrComboByRef, 52, lStrColString("1558"), GrUni_AuftragAnfrage)

        Addlv(pArrComboByRef, 55, lStrColString("1874"), GrGnr)
        Addlv(pArrComboByRef, 56, lStrColString("1875"), GrGnr)
        Addlv(pArrComboByRef, 57, lStrColString("1845"), GrGnr)
        Addlv(pArrComboByRef, 58, lStrColString("1846"), GrGnr)
        '**************************************
        'Auftragsspalten
        '**************************************
        If pNodeTag = "ZIZ" Then
            ' Everything up to the matching End If is offered only for ZIZ. GetFrom joins all of
            ' these columns through AUFTRAG_KOPF, directly or via further joins.
            Addlv(pArrComboByRef, 110, lStrColString("90"), GrUni_AuftragAnfrage, True)
            Addlv(pArrComboByRef, 111, lStrColString("1559"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 112, lStrColString("1560"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 113, lStrColString("1564"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 114, lStrColString("1565"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 115, lStrColString("1566"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 116, lStrColString("1567"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 117, lStrColString("1568"), GrUni_AuftragAnfrage)

            Addlv(pArrComboByRef, 118, lStrColString("1753"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 119, lStrColString("1752"), GrUni_AuftragAnfrage)

            Addlv(pArrComboByRef, 120, lStrColString("2091"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 121, lStrColString("2092"), GrUni_AuftragAnfrage)

            Addlv(pArrComboByRef, 122, lStrColString("340"), GrUni_AuftragQuasator)
            Addlv(pArrComboByRef, 124, lStrColString("949"), GrUni_AuftragQuasator)
            Addlv(pArrComboByRef, 126, lStrColString("950"), GrUni_AuftragQuasator)

            Addlv(pArrComboByRef, 127, lStrColString("328"), GrUni_AuftragQuasator)

            Addlv(pArrComboByRef, 130, lStrColString("4755"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 131, lStrColString("4756"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 132, lStrColString("4757"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 133, lStrColString("4758"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 134, lStrColString("4759"), GrUni_AuftragFrei)

            Addlv(pArrComboByRef, 135, lStrColString("4766"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 136, lStrColString("4767"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 137, lStrColString("4768"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 138, lStrColString("4769"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 139, lStrColString("4770"), GrUni_AuftragFrei)

            Addlv(pArrComboByRef, 140, lStrColString("4761"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 141, lStrColString("4762"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 142, lStrColString("4763"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 143, lStrColString("4764"), GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 144, lStrColString("4765"), GrUni_AuftragFrei)

            ' Ids 145 to 154 come in pairs over the five relation tables. Label 1070 marks the
            ' KURZ column and label 1071 marks the LANG column, as GetColumn confirms.
            Addlv(pArrComboByRef, 145, {lStrColString("4771"), lStrColString("1070")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 146, {lStrColString("4771"), lStrColString("1071")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 147, {lStrColString("4772"), lStrColString("1070")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 148, {lStrColString("4772"), lStrColString("1071")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 149, {lStrColString("4773"), lStrColString("1070")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 150, {lStrColString("4773"), lStrColString("1071")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 151, {lStrColString("4774"), lStrColString("1070")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 152, {lStrColString("4774"), lStrColString("1071")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 153, {lStrColString("4775"), lStrColString("1070")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 154, {lStrColString("4775"), lStrColString("1071")}, GrUni_AuftragFrei)

            Addlv(pArrComboByRef, 155, lStrColString("2277"), GrUni_AuftragQuasator)

            Addlv(pArrComboByRef, 156, lStrColString("2280"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 157, lStrColString("2281"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 158, lStrColString("2282"), GrUni_AuftragAnfrage)
            '-----------
            Addlv(pArrComboByRef, 159, {lStrColString("4771"), lStrColString("2768")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 160, {lStrColString("4772"), lStrColString("2768")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 161, {lStrColString("4773"), lStrColString("2768")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 162, {lStrColString("4774"), lStrColString("2768")}, GrUni_AuftragFrei)
            Addlv(pArrComboByRef, 163, {lStrColString("4775"), lStrColString("2768")}, GrUni_AuftragFrei)
            ' Id 169 passes True like id 110; both resolve to an ACL LANG text joined from
            ' AUFTRAG_KOPF under different aliases.
            Addlv(pArrComboByRef, 164, lStrColString("4483"), GrUni_AuftragAnfrage)
            Addlv(pArrComboByRef, 169, lStrColString("91"), GrUni_AuftragAnfrage, True)
        End If
        ' Ids 167 and 168 are added outside the ZIZ block. Their join in GetFrom starts from
        ' ZEIT_ERFASSUNG itself, so it does not depend on the order table.
        Addlv(pArrComboByRef, 167, lStrColString("2806"), GrUni_AuftragQuasator)
        Addlv(pArrComboByRef, 168, lStrColString("2807"), GrUni_AuftragQuasator)

    End Sub

    ''' <summary>
    ''' Returns the SQL select expression for column pId, and sets pstrFormatByRef to a display
    ''' format and pstrAgregateByRef to an aggregate function name where the column has one. An
    ''' unknown id, or any id from 170 to 181, returns an empty string. The legacy branch never
    ''' reads pTyp, pAgregate or pInGroupBy, so it returns the same expression for every row of the
    ''' table below; only the Demo_GetColumn call receives them.
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean,
                              ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        '           pAgregate -  pInGroupBy
        'Anzeige        false       false
        'Group By       false       true
        'Summe für GBY  true        false
        '               true        true wird noch nicht benötigt!
        Dim StrColumn As String = ""
        ' Both out values are cleared first, so a case that assigns neither returns them empty.
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        If useNewGenerator Then
            ' A non-empty result from Demo_GetColumn wins outright. An empty one falls through to
            ' the legacy Select, so the new generator can cover ids one at a time.
            Dim gc As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If gc <> "" Then
                StrColumn = CStr(gc)
                Return StrColumn
            End If
        End If

        Select Case pId
            ' The record key is the only column aggregated with MAX. Columns 13, 27 and 45 are
            ' aggregated with SUM, and every other column has no aggregate.
            Case 1
                StrColumn = "ZEIT_ERFASSUNG.ID"
                pstrFormatByRef = "0x"
                pstrAgregateByRef = "MAX"
            Case 3
                StrColumn = "ACL.LANG"
            Case 4
                StrColumn = "USERS.KURZ"
            Case 5
                StrColumn = "USERS_AND.KURZ"
            Case 6
                StrColumn = "ZEIT_ERFASSUNG.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 7
                StrColumn = "ZEIT_ERFASSUNG.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 8
                StrColumn = "ZEIT_ERFASSUNG.DATUM_BUCHUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 9
                StrColumn = "AUFTRAG_KOPF.NAME"
            Case 10
                StrColumn = "ADR.KURZBEZEICHNUNG"
            Case 11
                StrColumn = "MASCHINENBUCH.NAME"
            Case 12
                StrColumn = "T_KLR_LOHNARTEN.LANG"
            Case 13
                StrColumn = "ZEIT_ERFASSUNG.MENGE"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 14
                StrColumn = "T_KLR_STUNDENFAKTOR.LANG"
            Case 15
                StrColumn = "T_KLR_KOSTENTRAEGER.LANG"
            Case 16
                StrColumn = "T_KLR_TAETIGKEIT.LANG"
            Case 17
                StrColumn = "T_KLR_KOSTENART.LANG"
            Case 18
                StrColumn = "T_KLR_PROJEKT.LANG"
            Case 19
                StrColumn = "T_KLR_ERLOESGRUPPE.LANG"
            Case 20
                StrColumn = "T_KLR_BETRIEBSNR.LANG"
            Case 21
                StrColumn = "ZEIT_ERFASSUNG.KOSTEN_SATZ"
                pstrFormatByRef = "0.00"
            Case 22
                StrColumn = "T_KLR_KOSTENFAKTOR.LANG"
            Case 23
                StrColumn = "ZEIT_ERFASSUNG.BEMERKUNG"
            Case 24
                ' Months and years are computed in SQL from DATUM_BUCHUNG. The year uses the same
                ' "0x" format as the ID column, while the month uses "0".
                StrColumn = "MONTH(ZEIT_ERFASSUNG.DATUM_BUCHUNG)"
                pstrFormatByRef = "0"
            Case 25
                StrColumn = "YEAR(ZEIT_ERFASSUNG.DATUM_BUCHUNG)"
                pstrFormatByRef = "0x"
            Case 26
                StrColumn = "T_ME.KURZ"
            Case 27
                ' The cost is quantity times rate times factor, rounded to two places, with a
                ' missing factor treated as 1. For example, MENGE 2.5 and KOSTEN_SATZ 40 give
                ' 100.00 when no cost factor is joined, and 125.00 with FAKTOR 1.25. The FAKTOR
                ' column is only available because GetFrom joins T_KLR_KOSTENFAKTOR for id 27.
                StrColumn = "ROUND(ZEIT_ERFASSUNG.MENGE*ZEIT_ERFASSUNG.KOSTEN_SATZ*ISNULL(T_KLR_KOSTENFAKTOR.FAKTOR,1),2)"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 28
                ' The localized labels are embedded as SQL string literals between single quotes.
                ' GESPERRT = 1 shows label 1294, and any other value, including NULL, shows label
                ' 1295.
                StrColumn = "(CASE WHEN ZEIT_ERFASSUNG.GESPERRT = 1 THEN '" & ColString("1294") & "' ELSE '" & ColString("1295") & "' END) "
            Case 30
                StrColumn = "AUFTRAG_KOPF.NUMMER"
            Case 31
                StrColumn = "ADR.NUMMER"
            Case 32
                StrColumn = "MASCHINENBUCH.NUMMER"
            Case 33
                StrColumn = "T_KLR_LOHNARTEN.NUMMER"
            Case 34
                StrColumn = "T_KLR_KOSTENTRAEGER.NUMMER"
            Case 35
                StrColumn = "T_KLR_TAETIGKEIT.NUMMER"
            Case 36
                StrColumn = "T_KLR_KOSTENART.NUMMER"
            Case 37
                StrColumn = "T_KLR_PROJEKT.NUMMER"
            Case 38
                StrColumn = "T_KLR_ERLOESGRUPPE.NUMMER"
            Case 39
                StrColumn = "T_KLR_BETRIEBSNR.NUMMER"
            Case 40
                StrColumn = "ZEIT_ERFASSUNG.DATUM_IMPORT"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 41
                StrColumn = "ZEIT_ERFASSUNG.DATUM_EXPORT"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 43
                StrColumn = "RECH_KOPF.NUMMER"
            Case 44
                StrColumn = "RECH_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 45
                StrColumn = "ZEIT_ERFASSUNG.ERFASSUNGSMENGE"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 46
                StrColumn = "T_KLR_STUNDENFAKTOR.KURZ"
            Case 47
                StrColumn = "ADR_ERFASSER.KURZBEZEICHNUNG"
            Case 48
                StrColumn = "ADR_FREIGABE.KURZBEZEICHNUNG"
            Case 49
                StrColumn = "ZEIT_ERFASSUNG.DATUM_FREIGABE"
            Case 50
                StrColumn = "WARENKATALOG.NUMMER"
            Case 51
                StrColumn = "WARENKATALOG.LANG"
            Case 52
                StrColumn = "AUFTRAG_ADR_AUFTRAGGEBER.KURZBEZEICHNUNG"

            Case 53
                StrColumn = "OBRINO_KOPF.NAME"
            Case 54
                StrColumn = "OBRINO_KOPF.BEMERKUNG"
            Case 55
                ' Coordinates are read through database functions on the joined GEO_POS alias. Ids
                ' 55 and 56 return numbers formatted "0f", and ids 57 and 58 return text with no
                ' format.
                StrColumn = "dbo.GetCoordinate_Y(GEO_POS.GEO)"
                pstrFormatByRef = "0f"
            Case 56
                StrColumn = "dbo.GetCoordinate_X(GEO_POS.GEO)"
                pstrFormatByRef = "0f"
            Case 57
                StrColumn = "dbo.GetCoordinate_Y_DMS(GEO_POS.GEO)"
            Case 58
                StrColumn = "dbo.GetCoordinate_X_DMS(GEO_POS.GEO)"
            Case 110
                StrColumn = "AUFTRAG_ACL.LANG"
            Case 111
                StrColumn = "AUFTRAG_ADR_ANSPRECH.KURZBEZEICHNUNG"
            Case 112
                StrColumn = "AUFTRAG_ADR_RECHNUNG.KURZBEZEICHNUNG"
            Case 113
                StrColumn = "AUFTRAG_ADR_INTER_ZUSTAND.KURZBEZEICHNUNG"
            Case 114
                StrColumn = "AUFTRAG_KOPF.DATUM_1_BEARBEITUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 115
                StrColumn = "AUFTRAG_KOPF.DATUM_1_KONTAKT"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 116
                StrColumn = "AUFTRAG_KOPF.DATUM_1_BESICHTIGUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 117
                StrColumn = "AUFTRAG_KOPF.AUFTRAGSORT"

            Case 118
                StrColumn = "AUFTRAG_USERS_ABSCHLIESEN.KURZ"
            Case 119
                StrColumn = "AUFTRAG_KOPF.DATUM_ABSCHLIESEN"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 120
                StrColumn = "AUFTRAG_KOPF.DATUM_VON"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 121
                StrColumn = "AUFTRAG_KOPF.DATUM_BIS"
                pstrFormatByRef = "dd.MM.yyyy"

            Case 122
                StrColumn = "AUFTRAG_T_NA.KURZ"
            Case 123
                StrColumn = "AUFTRAG_T_NA.LANG"
            Case 124
                StrColumn = "AUFTRAG_T_KALAMITAET.KURZ"
            Case 125
                StrColumn = "AUFTRAG_T_KALAMITAET.LANG"
            Case 126
                StrColumn = "T_QUASATOR.LANG"
            Case 127
                StrColumn = "AUFTRAG_T_GEMARKUNG.GEMARKUNG"

            Case 130
                StrColumn = "AUFTRAG_KOPF_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 131
                StrColumn = "AUFTRAG_KOPF_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 132
                StrColumn = "AUFTRAG_KOPF_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 133
                StrColumn = "AUFTRAG_KOPF_FREE.FREIDATUM4"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 134
                StrColumn = "AUFTRAG_KOPF_FREE.FREIDATUM5"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 135
                StrColumn = "AUFTRAG_KOPF_FREE.FREITEXT1"
            Case 136
                StrColumn = "AUFTRAG_KOPF_FREE.FREITEXT2"
            Case 137
                StrColumn = "AUFTRAG_KOPF_FREE.FREITEXT3"
            Case 138
                StrColumn = "AUFTRAG_KOPF_FREE.FREITEXT4"
            Case 139
                StrColumn = "AUFTRAG_KOPF_FREE.FREITEXT5"

            Case 140
                StrColumn = "AUFTRAG_KOPF_FREE.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 141
                StrColumn = "AUFTRAG_KOPF_FREE.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 142
                StrColumn = "AUFTRAG_KOPF_FREE.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 143
                StrColumn = "AUFTRAG_KOPF_FREE.FREINUM4"
                pstrFormatByRef = "0.00"
            Case 144
                StrColumn = "AUFTRAG_KOPF_FREE.FREINUM5"
                pstrFormatByRef = "0.00"

            Case 145
                StrColumn = "AUFTRAG_T_RELTABLE1.KURZ"
            Case 146
                StrColumn = "AUFTRAG_T_RELTABLE1.LANG"
            Case 147
                StrColumn = "AUFTRAG_T_RELTABLE2.KURZ"
            Case 148
                StrColumn = "AUFTRAG_T_RELTABLE2.LANG"
            Case 149
                StrColumn = "AUFTRAG_T_RELTABLE3.KURZ"
            Case 150
                StrColumn = "AUFTRAG_T_RELTABLE3.LANG"
            Case 151
                StrColumn = "AUFTRAG_T_RELTABLE4.KURZ"
            Case 152
                StrColumn = "AUFTRAG_T_RELTABLE4.LANG"
            Case 153
                StrColumn = "AUFTRAG_T_RELTABLE5.KURZ"
            Case 154
                StrColumn = "AUFTRAG_T_RELTABLE5.LANG"

            Case 155
                StrColumn = "AUFTRAG_TSM_NAG.KURZ"

            Case 156
                StrColumn = "T_AUFTRAG_PRIORITAT.LANG"

            Case 157
                StrColumn = "T_AUFTRAG_STATUS.LANG"
            Case 158
                StrColumn = "AUFTRAG_KOPF.ERLEDIGUNG_PROZENT"
                ' The "0%" format is the only percentage format in this table.
                pstrFormatByRef = "0%"

            Case 159
                StrColumn = "AUFTRAG_T_RELTABLE1.BESCHREIBUNG"
            Case 160
                StrColumn = "AUFTRAG_T_RELTABLE2.BESCHREIBUNG"
            Case 161
                StrColumn = "AUFTRAG_T_RELTABLE3.BESCHREIBUNG"
            Case 162
                StrColumn = "AUFTRAG_T_RELTABLE4.BESCHREIBUNG"
            Case 163
                StrColumn = "AUFTRAG_T_RELTABLE5.BESCHREIBUNG"

            Case 164
                StrColumn = "T_AUFTRAGSART.KURZ"
            Case 165
                StrColumn = "T_AUFTRAGSART.LANG"

            Case 167
                StrColumn = "T_QUASATOR.WO_KURZ"
            Case 168
                StrColumn = "T_QUASATOR.WO_LANG"
            Case 169
                StrColumn = "AUFTRAG_ACL_ORG.LANG"

            ' These ids are reserved with empty bodies, so they return an empty expression and
            ' empty format and aggregate.
            Case 170
            Case 171
            Case 172
            Case 173
            Case 174
            Case 175
            Case 176
            Case 177
            Case 178
            Case 179
            Case 180
            Case 181
        End Select
        ' Ids reached through joins depend on GetFrom having added the join that defines the alias
        ' named here.
        Return StrColumn
    End Function
    ''' <summary>
    ''' Returns the FROM clause after adding the join that column pId needs. pStrFrom is the clause
    ''' built so far, or empty for the first column. pBasicTableByRef always reports ZEIT_ERFASSUNG
    ''' back to the caller, including when the new generator answers.
    ''' </summary>
    Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim StrAddTables As String = ""
        ' This is set before the Demo_GetFrom call, so that call receives the base table too.
        pBasicTableByRef = "ZEIT_ERFASSUNG"

        If useNewGenerator Then
            Dim GF As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            ' As in GetColumn, an empty answer from Demo_GetFrom falls back to the legacy joins
            ' below.
            If GF <> "" Then
                Return GF
            End If
        End If


        'Wenn Kein Haupttable kommt die Basis zum Einsatz
        Select Case pId
            ' Columns stored on ZEIT_ERFASSUNG itself, such as ids 6, 7, 8, 13 and 21, have no
            ' case here and add nothing beyond the base table. Tables joined more than once (ADR,
            ' USERS, ACL, T_RELTABLE) get distinct aliases, and GetColumn must use exactly these
            ' aliases.
            Case 3  'ACL
                StrAddTables = " LEFT JOIN ACL ON ACL.ID = ZEIT_ERFASSUNG.ID_ACL"
            Case 4  'USERS
                StrAddTables = " LEFT JOIN USERS ON USERS.ID = ZEIT_ERFASSUNG.ID_USERS"
            Case 5  'USERS_AND
                StrAddTables = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ZEIT_ERFASSUNG.ID_USERS_ANDERUNG"
            Case 9, 30, 114, 115, 116, 117, 119, 120, 121, 158
                StrAddTables = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = ZEIT_ERFASSUNG.ID_AUFTRAG_KOPF"
            Case 10, 31
                StrAddTables = " LEFT JOIN ADR ON ADR.ID = ZEIT_ERFASSUNG.ID_ADR_ARB"
            Case 11, 32
                StrAddTables = " LEFT JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = ZEIT_ERFASSUNG.ID_MASCHINENBUCH"
            Case 12, 33
                StrAddTables = " LEFT JOIN T_KLR_LOHNARTEN ON T_KLR_LOHNARTEN.ID = ZEIT_ERFASSUNG.ID_T_KLR_LOHNARTEN"
            Case 14, 46
                StrAddTables = " LEFT JOIN T_KLR_STUNDENFAKTOR ON T_KLR_STUNDENFAKTOR.ID = ZEIT_ERFASSUNG.ID_T_KLR_STUNDENFAKTOR"
            Case 15, 34
                StrAddTables = " LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENTRAEGER"
            Case 16, 35
                StrAddTables = " LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = ZEIT_ERFASSUNG.ID_T_KLR_TAETIGKEIT"
            Case 17, 36
                StrAddTables = " LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = ZEIT_ERFASSUNG.ID_T_KLR_KOSTENART"
            Case 18, 37
                StrAddTables = " LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = ZEIT_ERFASSUNG.ID_T_KLR_PROJEKT"
            Case 19, 38
                StrAddTables = " LEFT JOIN T_KLR_ERLOESGRUPPE ON T_KLR_ERLOESGRUPPE.ID = ZEIT_ERFASSUNG.ID_T_KLR_ERLOESGRUPPE"
            Case 20, 39
                StrAddTables = " LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = ZEIT_ERFASSUNG.ID_T_KLR_BETRIEBSNR"
            Case 22, 27
                ' The cost factor is reached through T_KLR_LOHNARTEN, so the join for id 12, which
                ' introduces that table, is requested first. Without it the ON clause would name a
                ' table missing from the FROM clause.
                pStrFrom = C_GenOld.GetFrom(pTyp, 12, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_KLR_KOSTENFAKTOR ON T_KLR_KOSTENFAKTOR.ID = T_KLR_LOHNARTEN.ID_T_KLR_KOSTENFAKTOR"
            Case 26
                pStrFrom = C_GenOld.GetFrom(pTyp, 12, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_ME ON T_ME.ID = T_KLR_LOHNARTEN.ID_T_ME"

            Case 42
                StrAddTables = " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = ZEIT_ERFASSUNG.ID_RECH_WAREN"

            Case 43, 44
                ' The invoice header hangs off RECH_WAREN, which only the id 42 case joins. Id 42
                ' is never offered as a column, so this is the only way that join is added.
                pStrFrom = C_GenOld.GetFrom(pTyp, 42, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF"

            Case 47
                StrAddTables = " LEFT JOIN ADR ADR_ERFASSER ON ADR_ERFASSER.ID = ZEIT_ERFASSUNG.ID_ADR_ERFASSER"
            Case 48
                StrAddTables = " LEFT JOIN ADR ADR_FREIGABE ON ADR_FREIGABE.ID = ZEIT_ERFASSUNG.ID_ADR_FREIGABE"

            Case 50, 51
                StrAddTables = " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = ZEIT_ERFASSUNG.ID_WARENKATALOG"
            Case 52
                ' The client address alias is joined from AUFTRAG_KOPF, so the order join of id 9
                ' is requested first. The cases up to id 169 that pass 9 follow the same rule.
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN ADR AUFTRAG_ADR_AUFTRAGGEBER ON AUFTRAG_ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER"

            Case 53, 54
                StrAddTables = " LEFT JOIN OBRINO_KOPF ON OBRINO_KOPF.ID = ZEIT_ERFASSUNG.ID_OBRINO_KOPF"

            ' All four coordinate columns share this one join text, so selecting several of them
            ' still adds GEO_POS only once.
            Case 55, 56, 57, 58
                StrAddTables = " LEFT JOIN GEO_POSITION GEO_POS ON GEO_POS.ID = ZEIT_ERFASSUNG.ID_GEO_POSITION "

                '****************************************
                ' Auftragsskats
                '****************************************
            Case 110
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN ACL AUFTRAG_ACL ON AUFTRAG_ACL.ID = AUFTRAG_KOPF.ID_ACL "
            Case 111
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN ADR AUFTRAG_ADR_ANSPRECH ON AUFTRAG_ADR_ANSPRECH.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH"
            Case 112
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN ADR AUFTRAG_ADR_RECHNUNG  ON AUFTRAG_ADR_RECHNUNG.ID = AUFTRAG_KOPF.ID_ADR_RECHNUNG"
            Case 113
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN ADR AUFTRAG_ADR_INTER_ZUSTAND ON AUFTRAG_ADR_INTER_ZUSTAND.ID = AUFTRAG_KOPF.ID_ADR_INTER_ZUSTAND"

            Case 118
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN USERS AUFTRAG_USERS_ABSCHLIESEN ON AUFTRAG_USERS_ABSCHLIESEN.ID = AUFTRAG_KOPF.ID_USERS_ABSCHLIESEN"

            Case 122, 123
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_NA AUFTRAG_T_NA   ON AUFTRAG_T_NA.ID = AUFTRAG_KOPF.ID_T_NA "
            Case 124, 125
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_KALAMITAET AUFTRAG_T_KALAMITAET   ON AUFTRAG_T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET "

            ' The location is joined straight from the booking's own ID_T_QUASATOR, not through the
            ' order.
            Case 126, 167, 168
                StrAddTables = " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = ZEIT_ERFASSUNG.ID_T_QUASATOR"

            Case 127
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_GEMARKUNG AUFTRAG_T_GEMARKUNG   ON AUFTRAG_T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG "

            ' All fifteen free fields share the single AUFTRAG_KOPF_FREE join, which is itself
            ' keyed from AUFTRAG_KOPF.
            Case 130, 131, 132, 133, 134, 135, 136, 137, 138, 139, 140, 141, 142, 143, 144
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"

            Case 145, 146, 159
                ' The relation tables hang off AUFTRAG_KOPF_FREE, so id 130 is requested, and its
                ' own case in turn depends on the order join of id 9. That gives a chain of three
                ' joins for ids 145 to 163.
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE1 ON AUFTRAG_T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1 "
            Case 147, 148, 160
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE2 ON AUFTRAG_T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2 "
            Case 149, 150, 161
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE3 ON AUFTRAG_T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3 "
            Case 151, 152, 162
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE4 ON AUFTRAG_T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4 "
            Case 153, 154, 163
                pStrFrom = C_GenOld.GetFrom(pTyp, 130, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE5 ON AUFTRAG_T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5 "

            Case 155
                ' AUFTRAG_TSM_NAG joins from AUFTRAG_T_NA, so the id 122 join is requested first,
                ' and that join depends on the id 9 order join.
                pStrFrom = C_GenOld.GetFrom(pTyp, 122, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN TSM_NAG AUFTRAG_TSM_NAG ON AUFTRAG_TSM_NAG.ID = AUFTRAG_T_NA.ID_TSM_NAG"

            Case 156
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_AUFTRAG_PRIORITAT ON T_AUFTRAG_PRIORITAT.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_PRIORITAT"

            Case 157
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_AUFTRAG_STATUS ON T_AUFTRAG_STATUS.ID = AUFTRAG_KOPF.ID_T_AUFTRAG_STATUS"
            Case 164, 165
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN T_AUFTRAGSART ON T_AUFTRAGSART.ID = AUFTRAG_KOPF.ID_T_AUFTRAGSART"

            Case 169
                pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom) 'voreiligen From ergänzen
                StrAddTables = " LEFT JOIN ACL AUFTRAG_ACL_ORG ON AUFTRAG_ACL_ORG.ID = AUFTRAG_KOPF.ID_ACL_ORG"

            ' The key column and id 2 need no join.
            Case 1
            Case 2
        End Select
        ' The first requested column starts the clause with the bare base table.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        ' A join is appended only when its exact text is not already in the clause. For example,
        ' from an empty clause, id 3 yields "ZEIT_ERFASSUNG LEFT JOIN ACL ON ACL.ID =
        ' ZEIT_ERFASSUNG.ID_ACL", and calling again with that clause and id 3 returns it
        ' unchanged. Joins written with different text are not recognised as the same join.
        Return pStrFrom & IIf(InStr(pStrFrom, StrAddTables) = 0, StrAddTables, "")
    End Function

End Class 'C_Gen_ZeitErfassung
End Namespace
