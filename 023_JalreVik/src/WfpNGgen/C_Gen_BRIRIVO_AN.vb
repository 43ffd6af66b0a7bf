' Maps numbered report columns for acceptance notes (the ANNAHMESCHEIN table) to labels, SQL
' select expressions and joins for a query generator. ComboTypArr lists the selectable column ids
' with labels loaded by text number and the group each belongs to. GetColumn turns one id into a
' select expression plus a display format and an aggregate hint. GetFrom turns the same id into
' the join text it needs and appends it to a growing FROM string. The three methods share one id
' numbering, so an id added to one needs matching cases in the others. A shared flag, read once at
' type initialization, sends each method first to its Demo_ helper; ComboTypArr then stops, while
' GetColumn and GetFrom use their own tables when the helper returns an empty string.
Imports LanviVo.C_Optionen
Imports CalbeTra.C_JoinCTRL
Imports CalbeTra.C_Join
Imports LanviVo.CommonConst
Imports CalbeTra
Imports WfpLocCore

Imports Microsoft.Data.SqlClient
Imports JaldeRio

Namespace WfpNGgen

''' <summary>
''' Acceptance-note variant of C_GenOld; every member shown here is shared, so no instance is needed
''' and every caller gets the same column catalogue.
''' </summary>
Public Class C_Gen_BRIRIVO_AN
    Inherits C_GenOld

    '******************** BRIRIVO ***************************************************************************************

    Private Shared useNewGenerator As Boolean

    ''' <summary>
    ''' Runs once, before the first use of any shared member of this class, so the DEMO_GENERATOR
    ''' option is sampled only at that moment and a later change takes effect only after the
    ''' application restarts. Only the value 1 turns the demo path on.
    ''' </summary>
    Shared Sub New()
        useNewGenerator = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            ' The registry lookup for the ANNAHMESCHEIN module happens here once, ahead of any
            ' Demo_ call; its return value is discarded.
            GenModuleRegistry.GetModule("ANNAHMESCHEIN", Nothing)
        End If
    End Sub


    ''' <summary>
    ''' Combo for Sort, Group and Selection
    ''' </summary>
    ''' <param name="pArrComboByRef"></param>
    ''' <param name="pNodeTag"></param>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)
        ' The three group headings and the label dictionary live in these locals; the same
        ' StringsColumn headings are passed to many Addlv calls as the group an entry belongs to.
        Dim strArray As Dictionary(Of String, StringsColumn)
        Dim strArrayName As StringsColumn
        Dim strArrayValue As StringsColumn
        Dim strArrayBez As StringsColumn
        Dim isTemplate As Boolean

        ' With the demo flag on, Demo_ComboTypArr alone fills the array and none of the entries
        ' below are added.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "ANNAHMESCHEIN")
            Return
        End If

        ' Text keys 2713, 2714 and 2715 supply the three headings: header fields are filed under
        ' the first, detail fields under the second and goods fields under the third.
        strArray = LoadGeneratorColString(pNodeTag, 1, _
                                        "2713,2714,2715", "")
        strArrayName = strArray("2713")
        strArrayValue = strArray("2714")
        strArrayBez = strArray("2715")


        ' A template node hides the send date, the linked document numbers (44-46, 49), status and
        ' cancellation (61-64) and all JALVEVIA addresses (101-112). It also uses text 2864 instead of
        ' 2216 for the number label.
        isTemplate = pNodeTag = "ANNAHMESCHEIN_VORLAGE"

        ' If a key is missing from the returned Dictionary, its indexer throws
        ' KeyNotFoundException, so every text key read below must be listed here. In each Addlv
        ' call that follows, the second argument is the column id that GetColumn resolves, and
        ' GetFrom must also resolve it when the column lives outside ANNAHMESCHEIN.
        strArray = LoadGeneratorColString(pNodeTag, 2, _
                                          "947, 60, 61, 62, 63, 90,91, 487, 495,511, 721,2194,2199,2215, 2217, 2218, " & _
                                          " 2200, 2201, 2211, 2213, 2205,2209,2547,2454,1874,1875,1845,1846,2216,2249,2250,2545,2546,2210,2548,2093,2542,2544,2543,2191,2192,2219,2196,2197,2219,2198,2142,2220,2221,2222,2223,2212,2224,2225,2214,2630,2631,2642,2643,2644,2427,2202,2203,2204,2703,2545,2695,2696,2547,511,2716,2711,2706,2216,2717,2718,2719,2720,2721,2722,2723,2724,2725,2726,2727,2728,2864,4425,2252", "")


        'Annahmeschein Kopf
        '----------------
        '    ID
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), strArrayName, False)
        '    Nummer
        Addlv(pArrComboByRef, 2, If(isTemplate, strArray("2864"), strArray("2216")), strArrayName, False)
        '    Nummer extern
        Addlv(pArrComboByRef, 3, strArray("2711"), strArrayName, False)
        '    Datum
        Addlv(pArrComboByRef, 4, strArray("2706"), strArrayName, False)
        '    Kalenderwoche
        Addlv(pArrComboByRef, 25, {strArray("2706"), strArray("4425")}, strArrayName, False)

        'Lieferant
        Addlv(pArrComboByRef, 6, strArray("2201"), strArrayName, False)
        '   Nummer
        Addlv(pArrComboByRef, 7, {strArray("2201"), strArray("721")}, strArrayName, False)
        'Einkaufer
        Addlv(pArrComboByRef, 8, strArray("2200"), strArrayName, False)
        'Transporter
        Addlv(pArrComboByRef, 9, strArray("2199"), strArrayName, False)
        '   Nummer
        Addlv(pArrComboByRef, 10, {strArray("2199"), strArray("721")}, strArrayName, False)
        'Lieferung
        Addlv(pArrComboByRef, 11, strArray("2205"), strArrayName, False)
        '   Nummer
        Addlv(pArrComboByRef, 12, {strArray("2205"), strArray("721")}, strArrayName, False)
        'Menge
        Addlv(pArrComboByRef, 13, strArray("2213"), strArrayName, False)
        'ME
        Addlv(pArrComboByRef, 14, strArray("511"), strArrayName, False)
        'Holzsorte
        Addlv(pArrComboByRef, 16, strArray("2211"), strArrayValue, False)
        'Holzart
        Addlv(pArrComboByRef, 17, strArray("487"), strArrayValue, False)
        '18 entfernt alt = Vertrag Nummer dafür nächste id...
        'Vertrag Nummer
        Addlv(pArrComboByRef, 19, strArray("2194"), strArrayName, False)
        'Detail ME
        Addlv(pArrComboByRef, 20, strArray("511"), strArrayValue, False)
        'Detail Menge
        Addlv(pArrComboByRef, 21, strArray("2547"), strArrayValue, False)
        'Transportmittel
        Addlv(pArrComboByRef, 22, strArray("2209"), strArrayValue, False)
        '23 wird nicht verwendet und immer weggeschnitten in get column

        If Not isTemplate Then
            'Datum senden
            Addlv(pArrComboByRef, 24, strArray("2454"), strArrayName, False)
        End If

        '25 at top
        'ordnung
        Addlv(pArrComboByRef, 26, strArray("2545"), strArrayValue, False)
        'projekt nr
        Addlv(pArrComboByRef, 27, strArray("2546"), strArrayValue, False)
        'transportmittel nr
        Addlv(pArrComboByRef, 28, strArray("2210"), strArrayValue, False)
        'Auftrag Nummer
        Addlv(pArrComboByRef, 29, {strArray("2093"), strArray("721")}, strArrayValue, False)
        'Auftrag Name
        Addlv(pArrComboByRef, 30, strArray("2093"), strArrayValue, False)
        'sortimentdetail lager
        Addlv(pArrComboByRef, 31, strArray("2542"), strArrayValue, False)
        'Lager Nummer
        Addlv(pArrComboByRef, 32, strArray("2544"), strArrayValue, False)
        'Lager bemerkung
        Addlv(pArrComboByRef, 33, strArray("2543"), strArrayValue, False)
        'An detail bemerkung
        Addlv(pArrComboByRef, 34, strArray("2548"), strArrayValue, False)
        'an detail datum
        Addlv(pArrComboByRef, 35, strArray("62"), strArrayValue, False)
        'An detail datum ändern
        Addlv(pArrComboByRef, 36, strArray("63"), strArrayValue, False)
        'An detail user
        Addlv(pArrComboByRef, 37, strArray("60"), strArrayValue, False)
        'An detail user ändern
        Addlv(pArrComboByRef, 38, strArray("61"), strArrayValue, False)

        'Geo Position
        Addlv(pArrComboByRef, 40, strArray("1874"), strArrayName, False)
        ' Ids 40 to 43 are four coordinate readings; all of them draw on one GEO_POSITION join in
        ' GetFrom, and the exact-text check there adds that join only once when several of them
        ' are chosen.
        Addlv(pArrComboByRef, 41, strArray("1875"), strArrayName, False)
        Addlv(pArrComboByRef, 42, strArray("1845"), strArrayName, False)
        Addlv(pArrComboByRef, 43, strArray("1846"), strArrayName, False)

        If Not isTemplate Then
            ' These three numbers come from documents linked to ANNAHMESCHEIN by foreign keys,
            ' joined in GetFrom under ids 44 to 46.
            Addlv(pArrComboByRef, 44, strArray("2191"), strArrayName, False) ' bereitsmeldung - nummer
            Addlv(pArrComboByRef, 45, strArray("2192"), strArrayName, False) ' transportauftrag - nummer
            Addlv(pArrComboByRef, 46, strArray("2219"), strArrayName, False) ' anlieferbestaetigung - nummer
        End If

        ' The certificate entries sit in their own GrUni_LogistikZert group rather than under a
        ' heading loaded above. In GetFrom, id 47 depends on the ANNAHMESCHEIN_ZERT join of id 48.
        Addlv(pArrComboByRef, 47, strArray("2196"), GrUni_LogistikZert, False) ' zert - kurz
        Addlv(pArrComboByRef, 48, strArray("2252"), GrUni_LogistikZert, False) ' zert - prozent
        If Not isTemplate Then
            Addlv(pArrComboByRef, 49, strArray("2215"), strArrayName, False)  ' lieferschein-nummer
        End If

        ' Kunde
        Addlv(pArrComboByRef, 50, {strArray("2198"), strArray("721")}, strArrayName, False)  ' adr kunde - nummer
        ' Ids 51 to 58 are customer and site fields; GetColumn returns 56 to 58 as localized
        ' yes/no texts rather than raw flags. Id 59 is not assigned.
        Addlv(pArrComboByRef, 51, strArray("2198"), strArrayName, False)  ' adr kunde - kurzbezeichnung
        Addlv(pArrComboByRef, 52, strArray("2142"), strArrayName, False)
        Addlv(pArrComboByRef, 53, strArray("2220"), strArrayName, False)
        Addlv(pArrComboByRef, 54, strArray("2221"), strArrayName, False)
        Addlv(pArrComboByRef, 55, strArray("2222"), strArrayName, False)
        Addlv(pArrComboByRef, 56, strArray("2223"), strArrayName, False)
        Addlv(pArrComboByRef, 57, strArray("2212"), strArrayName, False)
        Addlv(pArrComboByRef, 58, strArray("2716"), strArrayName, False)
        Addlv(pArrComboByRef, 60, strArray("2214"), strArrayName, False)
        ' Ids 61 and 62 share one status derived table in GetFrom; 63 reads the cancelling user
        ' and 64 the cancellation date.
        If Not isTemplate Then
            Addlv(pArrComboByRef, 61, strArray("2249"), strArrayName, False)
            Addlv(pArrComboByRef, 62, strArray("2250"), strArrayName, False)
            Addlv(pArrComboByRef, 63, strArray("2630"), strArrayName, False)
            Addlv(pArrComboByRef, 64, strArray("2631"), strArrayName, False)
        End If
        ' Each of the three addresses from 65 to 70 comes as a pair: the odd id gives the short
        ' name, and the even id gives the number under a two-part label (address text plus number
        ' text 721). Both ids of a pair share one join in GetFrom.
        Addlv(pArrComboByRef, 65, strArray("2642"), strArrayName, False)
        Addlv(pArrComboByRef, 66, {strArray("2642"), strArray("721")}, strArrayName, False)
        Addlv(pArrComboByRef, 67, strArray("2644"), strArrayName, False)
        Addlv(pArrComboByRef, 68, {strArray("2644"), strArray("721")}, strArrayName, False)
        Addlv(pArrComboByRef, 69, strArray("2643"), strArrayName, False)
        Addlv(pArrComboByRef, 70, {strArray("2643"), strArray("721")}, strArrayName, False)


        'ANNAHMESCHEIN_KURZ
        Addlv(pArrComboByRef, 71, strArray("62"), strArrayName, False)  ' annahmeschein - datum
        ' These header stamps reuse the labels of detail ids 35 to 38 (texts 62, 63, 60 and 61)
        ' but are filed under the header group, which is what tells the two sets apart in the
        ' list.
        Addlv(pArrComboByRef, 72, strArray("63"), strArrayName, False)  ' annahmeschein - datum änderung
        Addlv(pArrComboByRef, 73, strArray("60"), strArrayName, False)  ' annahmeschein - user
        Addlv(pArrComboByRef, 74, strArray("61"), strArrayName, False)  ' annahmeschein - user änderung
        ' abholadresse
        Addlv(pArrComboByRef, 75, {strArray("2703"), strArray("721")}, strArrayName, False)
        ' Pickup address pair; unlike 65 to 70, the number comes first (75) and the short name
        ' second (76).
        Addlv(pArrComboByRef, 76, strArray("2703"), strArrayName, False)
        'Organisation annahmeschein-acl

        Addlv(pArrComboByRef, 77, strArray("91"), strArrayName, False)  ' organisation - kurz

        'Waren
        Addlv(pArrComboByRef, 80, strArray("2545"), strArrayBez, False)  '80 Ordnung
        ' Goods ids 80 to 84 read ANNAHMESCHEIN_WAREN; 84 adds the unit and needs the goods join
        ' of id 80 to come first.
        Addlv(pArrComboByRef, 81, strArray("2695"), strArrayBez, False)  '81 Nummer
        Addlv(pArrComboByRef, 82, strArray("2696"), strArrayBez, False)  '82 Bezeichnung
        Addlv(pArrComboByRef, 83, strArray("2547"), strArrayBez, False)  '83 Menge
        Addlv(pArrComboByRef, 84, strArray("511"), strArrayBez, False)  '84 ME

        'so we have 101 for adresse means this will be assigned to customfield gruppe 101 (see storedgenerator) in gui
        If Not isTemplate Then
            ' These twelve entries are the only ones that pass True as the last Addlv argument.
            ' Each id is 100 plus the address type number used in its GetFrom join, so a new
            ' address needs the next id and the matching type number.
            Addlv(pArrComboByRef, 101, strArray("2198"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr kunde
            Addlv(pArrComboByRef, 102, strArray("2200"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr Einkaufer
            Addlv(pArrComboByRef, 103, strArray("2201"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr lieferant
            Addlv(pArrComboByRef, 104, strArray("2202"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr sublieferant
            Addlv(pArrComboByRef, 105, strArray("2642"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr Ersteller

            Addlv(pArrComboByRef, 106, strArray("2199"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr Tranporter
            Addlv(pArrComboByRef, 107, strArray("2644"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr fahrer
            Addlv(pArrComboByRef, 108, strArray("2703"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr abholung
            Addlv(pArrComboByRef, 109, strArray("2203"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr logistikkoordinator
            Addlv(pArrComboByRef, 110, strArray("2204"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr ansprechpartner
            Addlv(pArrComboByRef, 111, strArray("2643"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr Frachtzahler
            Addlv(pArrComboByRef, 112, strArray("2205"), C_GenOld.GrUni_LogistikJALVEVIA, True) ' adr lieferung
        End If

        ' Ids 120 to 131 are plain ANNAHMESCHEIN columns and need no join; GetColumn marks the
        ' three vehicle weights and the two entered weights as SUM.
        Addlv(pArrComboByRef, 120, strArray("2717"), strArrayName, False)  ' annahmeschein - ua-id
        Addlv(pArrComboByRef, 121, strArray("2718"), strArrayName, False)  ' annahmeschein - fuhr-id
        Addlv(pArrComboByRef, 122, strArray("2719"), strArrayName, False)  ' annahmeschein - mess-datum
        Addlv(pArrComboByRef, 123, strArray("2720"), strArrayName, False)  ' annahmeschein - mess-time-in
        Addlv(pArrComboByRef, 124, strArray("2721"), strArrayName, False)  ' annahmeschein - mess-time-out
        Addlv(pArrComboByRef, 125, strArray("2722"), strArrayName, False)  ' annahmeschein - ku-uebrnr-id
        Addlv(pArrComboByRef, 126, strArray("2723"), strArrayName, False)  ' annahmeschein - fuhr-brutto
        Addlv(pArrComboByRef, 127, strArray("2724"), strArrayName, False)  ' annahmeschein - fuhr-tara
        Addlv(pArrComboByRef, 128, strArray("2725"), strArrayName, False)  ' annahmeschein - fuhr-netto
        Addlv(pArrComboByRef, 129, strArray("2726"), strArrayName, False)  ' annahmeschein - eh-ges-menge
        Addlv(pArrComboByRef, 130, strArray("2727"), strArrayName, False)  ' annahmeschein - eingabe-brutto
        Addlv(pArrComboByRef, 131, strArray("2728"), strArrayName, False)  ' annahmeschein - eingabe-tara
    End Sub

    ''' <summary>
    ''' Returns the SQL select expression for column id pId and reports, through the ByRef
    ''' arguments, a display format and an aggregate function name ("SUM" or empty). An id with no
    ''' case returns an empty string with both outputs empty. pTyp, pAgregate and pInGroupBy reach
    ''' only Demo_GetColumn; the table below depends on pId alone.
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String

        Dim collLoc As Collection
        Dim strResult As String
        Dim strTemp As Object
        ' Texts 1294 and 1295 are loaded on every call; they become the two result literals of the
        ' CASE expressions for ids 56 to 58.
        collLoc = C_Loc.LoadColString(0, _
                                      "1294,1295", "")

        ' Outputs are cleared before any branch, so a caller never sees a format or aggregate left
        ' over from a previous id.
        strResult = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        ' strTemp is an Object compared with an empty string. A non-empty demo expression is
        ' returned with whatever outputs the helper set. An empty one falls through to the table
        ' below, and a case there that sets no format or aggregate keeps the values Demo_GetColumn
        ' wrote into them.
        If useNewGenerator Then
            strTemp = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If strTemp <> "" Then
                Return strTemp
            End If
        End If

        ' For example, pId 21 yields ANNAHMESCHEIN_DETAIL.MENGE with format 0.000 and aggregate
        ' SUM; GetFrom must also be called with 21 so the detail table is joined.
        Select Case pId
            Case 1
                strResult = "ANNAHMESCHEIN.ID"
                pstrFormatByRef = "0"
            Case 2
                strResult = "ANNAHMESCHEIN.NUMMER"
            Case 3
                strResult = "ANNAHMESCHEIN.NUMMER_EXTERN"
            Case 4
                strResult = "ANNAHMESCHEIN.DATUM_ANNAHMESCHEIN"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 6
                strResult = "ADR_LIEFERANT.KURZBEZEICHNUNG"
            Case 7
                strResult = "ADR_LIEFERANT.NUMMER"
            Case 8
                strResult = "ADR_EINKAUFER.KURZBEZEICHNUNG"
            Case 9
                strResult = "ADR_TRANSPORTER.KURZBEZEICHNUNG"
            Case 10
                strResult = "ADR_TRANSPORTER.NUMMER"
            Case 11
                strResult = "ADR_LIEFERUNG.KURZBEZEICHNUNG"
            Case 12
                strResult = "ADR_LIEFERUNG.NUMMER"
            Case 13
                strResult = "ANNAHMESCHEIN.MENGE"
                pstrFormatByRef = "0.000"
            Case 14
                strResult = "T_ME.KURZ"
            Case 16
                strResult = "T_HOLZSORTE.KURZ"
            Case 17
                strResult = "T_HOLZART.KURZ"

            Case 19
                strResult = "VERTRAG_KOPF.NUMMER"
            Case 20
                strResult = "DETAIL_ME.KURZ"
            Case 21
                strResult = "ANNAHMESCHEIN_DETAIL.MENGE"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.000"
            Case 22
                strResult = "T_TRANSPORTMITTEL.KURZ"
            Case 23
                strResult = "T_TRANSPORTMITTEL.LANG"
            Case 24
                strResult = "ANNAHMESCHEIN.DATUM_SENDEN"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 25
                ' ISO weeks start on Monday, and the first days of January can fall in week 52 or
                ' 53 of the previous year, so grouping on this value alone merges the same week
                ' number from different years.
                strResult = "datepart(iso_week, ANNAHMESCHEIN.DATUM_ANNAHMESCHEIN)"
                pstrFormatByRef = "0"

            Case 26
                strResult = "ANNAHMESCHEIN_DETAIL.ORDNUNG"
            Case 27
                strResult = "ANNAHMESCHEIN_DETAIL.PROJEKT_NUMMER"
            Case 28
                strResult = "ANNAHMESCHEIN_DETAIL.TRANSPORTMITTEL_NR"
            Case 29
                strResult = "AUFTRAG_KOPF.NUMMER"
            Case 30
                strResult = "AUFTRAG_KOPF.NAME"
            Case 31
                strResult = "ANNAHMESCHEIN_DETAIL.STUCK"
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0"
            Case 32
                strResult = "ANNAHMESCHEIN_DETAIL.LAGER"
            Case 33
                strResult = "ANNAHMESCHEIN_DETAIL.LAGER_NR"
            Case 34
                strResult = "ANNAHMESCHEIN_DETAIL.BEMERKUNG"
            Case 35
                strResult = "ANNAHMESCHEIN_DETAIL.DATUM"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 36
                strResult = "ANNAHMESCHEIN_DETAIL.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"

            Case 37
                strResult = "DETAIL_USERS.KURZ"
            Case 38
                strResult = "DETAIL_USERS_AND.KURZ"

            Case 40
                ' Id 40 reads Y and 41 reads X as numbers with format 0f; 42 and 43 return the
                ' same axes as DMS text and carry no format.
                strResult = "dbo.GetCoordinate_Y(GEO_POSITION.GEO)"
                pstrFormatByRef = "0f"
            Case 41
                strResult = "dbo.GetCoordinate_X(GEO_POSITION.GEO)"
                pstrFormatByRef = "0f"
            Case 42
                strResult = "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)"
            Case 43
                strResult = "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)"

            Case 44
                strResult = "BEREITSMELDUNG.NUMMER"
            Case 45
                strResult = "TRANSPORTAUFTRAG.NUMMER"
            Case 46
                strResult = "ANLIEFERBESTAETIGUNG.NUMMER"

            Case 47
                strResult = "T_ZERT_ART.KURZ"
            Case 48
                strResult = "ANNAHMESCHEIN_ZERT.PROZENT"
                pstrFormatByRef = "0"

            Case 49
                strResult = "LIEFERSCHEIN.NUMMER"

            Case 50
                strResult = "ADR_KUNDE.NUMMER"
            Case 51
                strResult = "ADR_KUNDE.KURZBEZEICHNUNG"
            Case 52
                strResult = "ADR_LAGERPLATZ.LAGERNAME"
            Case 53
                strResult = "ANNAHMESCHEIN.REVIER"
            Case 54
                strResult = "ANNAHMESCHEIN.HERKUNFT"
            Case 55
                strResult = "ANNAHMESCHEIN.BELADEPUNKTE"
            Case 56
                ' A flag of 1 yields text 1294. A flag of 0, and also NULL, falls to ELSE and
                ' yields text 1295, because a comparison with NULL is not true.
                strResult = "(CASE WHEN ANNAHMESCHEIN.IST_SNOWCHAINS = 1 THEN '" & collLoc("1294") & "' ELSE '" & collLoc("1295") & "' END) "
            Case 57
                strResult = "(CASE WHEN ANNAHMESCHEIN.IST_VORFRACHT = 1 THEN '" & collLoc("1294") & "' ELSE '" & collLoc("1295") & "' END)"
            Case 58
                strResult = "(CASE WHEN ANNAHMESCHEIN.IST_WARENANNAHME = 1 THEN '" & collLoc("1294") & "' ELSE '" & collLoc("1295") & "' END)"
            Case 60
                strResult = "ANNAHMESCHEIN.BEMERKUNG"
            Case 61
                strResult = "ANNAHMESCHEIN_STATUS.STATUS_GER"
            Case 62
                strResult = "ANNAHMESCHEIN_STATUS.STATUS_DATUM"
            Case 63
                strResult = "USERS_STORNO.KURZ"
            Case 64
                strResult = "ANNAHMESCHEIN.DATUM_STORNO"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 65
                strResult = "ADR_ERSTELLER.KURZBEZEICHNUNG"
            Case 66
                strResult = "ADR_ERSTELLER.NUMMER"
            Case 67
                strResult = "ADR_FAHRER.KURZBEZEICHNUNG"
            Case 68
                strResult = "ADR_FAHRER.NUMMER"
            Case 69
                strResult = "ADR_FRACHTZAHLER.KURZBEZEICHNUNG"
            Case 70
                strResult = "ADR_FRACHTZAHLER.NUMMER"

            Case 71
                strResult = "ANNAHMESCHEIN.DATUM"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 72
                strResult = "ANNAHMESCHEIN.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 73
                strResult = "USERS.KURZ"
            Case 74
                strResult = "USERS_AND.KURZ"

            Case 75
                strResult = "ADR_ABHOLADRESSE.NUMMER"
            Case 76
                strResult = "ADR_ABHOLADRESSE.KURZBEZEICHNUNG"
            Case 77
                strResult = "ANNAHMESCHEIN_ACL_ORG.KURZ"

            Case 80
                strResult = "ANNAHMESCHEIN_WAREN.ORDNUNG"
            Case 81
                strResult = "ANNAHMESCHEIN_WAREN.NUMMER"
            Case 82
                strResult = "ANNAHMESCHEIN_WAREN.BEZEICHNUNG"
            Case 83
                strResult = "ANNAHMESCHEIN_WAREN.MENGE"
                pstrFormatByRef = "0.00"
                pstrAgregateByRef = "SUM"
            Case 84
                strResult = "ANNAHMESCHEIN_WAREN_T_ME.KURZ"

            Case 101
                ' Addressname wins when it is not NULL; otherwise first name and surname are
                ' joined with a space, with each NULL part turned into an empty string. With all
                ' three NULL the result is a single space, not NULL, and that includes notes for
                ' which JALVEVIA_DATA found no acceptance note.
                strResult = "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))  "
            Case 102
                strResult = "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))  "
            Case 103
                strResult = "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))"
            Case 104
                strResult = "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))"
            Case 105
                strResult = "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))"
            Case 106
                strResult = "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))"
            Case 107
                strResult = "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))"
            Case 108
                strResult = "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))"
            Case 109
                strResult = "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))"
            Case 110
                strResult = "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))"
            Case 111
                strResult = "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))"
            Case 112
                strResult = "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))"

            Case 120
                strResult = "ANNAHMESCHEIN.UA_ID" ' annahmeschein - ua-id
            Case 121
                strResult = "ANNAHMESCHEIN.FUHR_ID" ' annahmeschein - fuhr-id
            Case 122
                strResult = "ANNAHMESCHEIN.MESS_DATUM" ' annahmeschein - mess-datum
                pstrFormatByRef = "dd.MM.yyyy"
            Case 123
                strResult = "ANNAHMESCHEIN.MESS_TIME_IN" ' annahmeschein - mess-time-in
            Case 124
                strResult = "ANNAHMESCHEIN.MESS_TIME_OUT" ' annahmeschein - mess-time-out
            Case 125
                strResult = "ANNAHMESCHEIN.KU_UEBRNR_ID" ' annahmeschein - ku-uebrnr-id
            Case 126
                strResult = "ANNAHMESCHEIN.FUHR_BRUTTO" ' annahmeschein - fuhr-brutto
                ' The vehicle and entered weights are summed when grouping; if a detail, goods or
                ' certificate join is also in the query, each header row appears once per joined
                ' row before the sum is taken.
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"
            Case 127
                strResult = "ANNAHMESCHEIN.FUHR_TARA" ' annahmeschein - fuhr-tara
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"
            Case 128
                strResult = "ANNAHMESCHEIN.FUHR_NETTO" ' annahmeschein - fuhr-netto
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"
            Case 129
                strResult = "ANNAHMESCHEIN.EH_GES_MENGE" ' annahmeschein - eh-ges-menge
            Case 130
                strResult = "ANNAHMESCHEIN.EINGABE_BRUTTO" ' annahmeschein - eingabe-brutto
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"
            Case 131
                strResult = "ANNAHMESCHEIN.EINGABE_TARA" ' annahmeschein - eingabe-tara
                pstrAgregateByRef = "SUM"
                pstrFormatByRef = "0.00"

        End Select

        ' Ids with no case reach this point with an empty string.
        Return strResult

    End Function


    ''' <summary>
    ''' Returns the FROM text needed for column id pId: the text passed in pStrFrom, or the base
    ''' table when that is empty, followed by this id's join unless that exact join text is already
    ''' present. Callers build up one FROM string by passing each result back in for the next id.
    ''' </summary>
    Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim strResult As String
        Dim strTemp As String
        Dim strFromToAdd As String
        Dim blnIsWarenOrGrid As Boolean
        strFromToAdd = ""
        ' Set before the demo call so the helper receives the base table name and may overwrite
        ' it; the value left here is also what an empty pStrFrom is replaced with further down.
        pBasicTableByRef = "ANNAHMESCHEIN"

        ' A non-empty demo result is returned as it is, skipping the base-table fallback and the
        ' duplicate check below.
        If useNewGenerator Then
            strTemp = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If strTemp <> "" Then
                Return strTemp
            End If
        End If

        ' Ids that read only ANNAHMESCHEIN columns (1 to 4, 13, 24, 25, 53 to 58, 60, 64, 71, 72
        ' and 120 to 131) have no case, so they add nothing and the FROM text comes back
        ' unchanged, or as the bare base table.
        Select Case pId
            Case 6, 7
                ' Both ids of a pair map to the identical string, so choosing both 6 and 7 adds
                ' the ADR_LIEFERANT join once: the second call finds the exact text already
                ' present.
                strFromToAdd = " LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = ANNAHMESCHEIN.ID_ADR_LIEFERANT "
            Case 8
                strFromToAdd = " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = ANNAHMESCHEIN.ID_ADR_EINKAUFER "
            Case 9, 10
                strFromToAdd = " LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = ANNAHMESCHEIN.ID_ADR_TRANSPORTER "
            Case 11, 12
                strFromToAdd = " LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = ANNAHMESCHEIN.ID_ADR_LIEFERUNG "
            Case 14
                strFromToAdd = " LEFT JOIN T_ME On T_ME.ID =  ANNAHMESCHEIN.ID_T_ME "
            Case 15, 21, 26, 27, 28, 31, 32, 33, 34, 35, 36 'Detail
                ' Details join one-to-many on ID_ANNAHMESCHEIN, so each note repeats once per
                ' detail row; a note with 3 details and 2 goods rows (id 80) yields 6 rows when
                ' both joins are present. Id 15 has no column of its own and is the shared detail
                ' join that the cases below request first.
                strFromToAdd = " LEFT JOIN ANNAHMESCHEIN_DETAIL On ANNAHMESCHEIN_DETAIL.ID_ANNAHMESCHEIN =  ANNAHMESCHEIN.ID"

            Case 16
                ' The ON clause below refers to ANNAHMESCHEIN_DETAIL, so the detail join (id 15)
                ' is requested through the base class first, and its result replaces pStrFrom
                ' before this join is appended after it.
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                strFromToAdd = " LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID =  ANNAHMESCHEIN_DETAIL.ID_T_HOLZSORTE "
            Case 17
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                strFromToAdd = " LEFT JOIN T_HOLZART On T_HOLZART.ID =  ANNAHMESCHEIN_DETAIL.ID_T_HOLZART "
            Case 18, 45
                strFromToAdd = " LEFT JOIN TRANSPORTAUFTRAG On TRANSPORTAUFTRAG.ID =  ANNAHMESCHEIN.ID_TRANSPORTAUFTRAG "
            Case 19
                ' Contract numbers are reached through the transport order, so the
                ' TRANSPORTAUFTRAG join of id 18 is requested before VERTRAG_KOPF is joined on its
                ' ID_VERTRAG_KOPF. Id 45 uses that same join text, so choosing 19 and 45 together
                ' joins TRANSPORTAUFTRAG only once.
                pStrFrom = C_GenOld.GetFrom(pTyp, 18, pStrFrom)
                strFromToAdd = " LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID =  TRANSPORTAUFTRAG.ID_VERTRAG_KOPF "

            Case 20
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                ' T_ME is already joined under its own name for id 14, so the detail unit uses the
                ' alias DETAIL_ME, which lets both appear in one query.
                strFromToAdd = "  LEFT JOIN T_ME AS DETAIL_ME On DETAIL_ME.ID =  ANNAHMESCHEIN_DETAIL.ID_T_ME "
            Case 22, 23
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                strFromToAdd = " LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID =  ANNAHMESCHEIN_DETAIL.ID_T_TRANSPORTMITTEL"
            Case 29, 30
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                strFromToAdd = " LEFT JOIN AUFTRAG_KOPF On AUFTRAG_KOPF.ID =  ANNAHMESCHEIN_DETAIL.ID_AUFTRAG_KOPF"
            Case 37
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                ' The detail user joins use aliases distinct from USERS and USERS_AND, which ids
                ' 73 and 74 use to join the same table for the header.
                strFromToAdd = " LEFT JOIN USERS DETAIL_USERS On DETAIL_USERS.ID =  ANNAHMESCHEIN_DETAIL.ID_USERS"
            Case 38
                pStrFrom = C_GenOld.GetFrom(pTyp, 15, pStrFrom)
                strFromToAdd = " LEFT JOIN USERS DETAIL_USERS_AND On DETAIL_USERS_AND.ID =  ANNAHMESCHEIN_DETAIL.ID_USERS_ANDERUNG"
            Case 40, 41, 42, 43
                strFromToAdd = " LEFT JOIN GEO_POSITION  ON GEO_POSITION.ID = ANNAHMESCHEIN.ID_GEO_POSITION "

            Case 44
                strFromToAdd = " LEFT JOIN BEREITSMELDUNG  ON BEREITSMELDUNG.ID = ANNAHMESCHEIN.ID_BEREITSMELDUNG "
            Case 46
                strFromToAdd = " LEFT JOIN ANLIEFERBESTAETIGUNG  ON ANLIEFERBESTAETIGUNG.ID = ANNAHMESCHEIN.ID_ANLIEFERBESTAETIGUNG "

            Case 47
                ' T_ZERT_ART is joined through ANNAHMESCHEIN_ZERT, so the certificate join of id
                ' 48 is requested first.
                pStrFrom = C_GenOld.GetFrom(pTyp, 48, pStrFrom)
                strFromToAdd = " LEFT JOIN T_ZERT_ART  ON T_ZERT_ART.ID = ANNAHMESCHEIN_ZERT.ID_T_ZERT_ART "
            Case 48
                ' Certificates join per note like the details, so a note with several certificates
                ' repeats once per certificate.
                strFromToAdd = " LEFT JOIN ANNAHMESCHEIN_ZERT  ON ANNAHMESCHEIN_ZERT.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID "

            Case 49
                strFromToAdd = " LEFT JOIN LIEFERSCHEIN  ON LIEFERSCHEIN.ID = ANNAHMESCHEIN.ID_LIEFERSCHEIN "

            Case 50, 51
                strFromToAdd = " LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = ANNAHMESCHEIN.ID_ADR_KUNDE "
            Case 52
                strFromToAdd = " LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = ANNAHMESCHEIN.ID_ADR_LAGERPLATZ "
            Case 61, 62 'only link if needed
                ' we want all for statusgrp so the status do not get updated automatically.
                strFromToAdd = " LEFT JOIN (  SELECT ANNAHMESCHEIN.ID ,LAST_STATUS.DATUM AS STATUS_DATUM, T_JALVEVIA_STATUS.LANG  STATUS_GER FROM ANNAHMESCHEIN LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID LEFT JOIN JALVEVIA_ACCEPTANCE_NOTE FAN_STATUS ON FAN_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FAN_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40  INNER JOIN( SELECT ANNAHMESCHEIN.ID ,MAX(A.Status_Date) AS DATUM FROM ANNAHMESCHEIN LEFT JOIN JALVEVIA_FILE F ON F.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID LEFT JOIN JALVEVIA_ACCEPTANCE_NOTE A ON A.ID_JALVEVIA_FILE = F.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = A.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 GROUP BY ANNAHMESCHEIN.ID) LAST_STATUS ON LAST_STATUS.ID = ANNAHMESCHEIN.ID AND LAST_STATUS.DATUM = FAN_STATUS.Status_Date )  ANNAHMESCHEIN_STATUS On ANNAHMESCHEIN_STATUS.ID = ANNAHMESCHEIN.ID"
            Case 63
                strFromToAdd = " LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = ANNAHMESCHEIN.ID_USERS_STORNO"
            Case 65, 66
                strFromToAdd = " LEFT JOIN ADR ADR_ERSTELLER ON ADR_ERSTELLER.ID= ANNAHMESCHEIN.ID_ADR_ERSTELLER "
            Case 67, 68
                strFromToAdd = " LEFT JOIN ADR ADR_FAHRER ON ADR_FAHRER.ID = ANNAHMESCHEIN.ID_ADR_FAHRER "
            Case 69, 70
                strFromToAdd = " LEFT JOIN ADR ADR_FRACHTZAHLER ON ADR_FRACHTZAHLER.ID = ANNAHMESCHEIN.ID_ADR_FRACHTZAHLER "

            Case 73
                strFromToAdd = " LEFT JOIN USERS On USERS.ID =  ANNAHMESCHEIN.ID_USERS"
            Case 74
                strFromToAdd = " LEFT JOIN USERS USERS_AND On USERS_AND.ID =  ANNAHMESCHEIN.ID_USERS_ANDERUNG"

            Case 75, 76
                strFromToAdd = " LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = ANNAHMESCHEIN.ID_ADR_ABHOLADRESSE "
            Case 77
                strFromToAdd = " LEFT JOIN ACL ANNAHMESCHEIN_ACL_ORG ON ANNAHMESCHEIN_ACL_ORG.ID = ANNAHMESCHEIN.ID_ACL_ORG "

            Case 80, 81, 82, 83
                ' Goods rows join one-to-many like the details; ids 80 to 83 share this text and
                ' id 84 builds on it.
                strFromToAdd = " LEFT JOIN ANNAHMESCHEIN_WAREN  On ANNAHMESCHEIN_WAREN.ID_ANNAHMESCHEIN =  ANNAHMESCHEIN.ID"
            Case 84
                ' The unit of a goods row needs the goods join first; the alias keeps it apart
                ' from the header T_ME of id 14 and from DETAIL_ME of id 20.
                pStrFrom = C_GenOld.GetFrom(pTyp, 80, pStrFrom)
                strFromToAdd = " LEFT JOIN T_ME ANNAHMESCHEIN_WAREN_T_ME On ANNAHMESCHEIN_WAREN_T_ME.ID =  ANNAHMESCHEIN_WAREN.ID_T_ME"
            Case 85
                strFromToAdd = " LEFT JOIN ANNAHMESCHEIN_EUDR_KOPF  ON ANNAHMESCHEIN_EUDR_KOPF.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID"

                'nehmen wir immer den obersten status?
            Case 100 'only link if needed
                ' OUTER APPLY keeps every note, including notes with no acceptance note; then
                ' JALVEVIA_DATA.ID is NULL and all JALVEVIA address joins below find nothing. It takes the
                ' newest row by Status_Date without excluding status 40, so it can pick a
                ' different acceptance note than the one behind status columns 61/62.
                strFromToAdd = " OUTER APPLY (SELECT TOP 1 JALVEVIA.ID " _
                    + " FROM dbo.JALVEVIA_ACCEPTANCE_NOTE JALVEVIA  " _
                    + " LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID " _
                    + " WHERE FF.ID_ANNAHMESCHEIN = ANNAHMESCHEIN.ID " _
                    + " ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA "
            ' The address type on each join is the column id minus 100 (101 -> 1 up to 112 -> 12),
            ' and each type gets its own alias so several can be joined together. Any new JALVEVIA
            ' address column must use the next id and the matching type number in both GetColumn
            ' and here.
            Case 101
                ' Each address join reads JALVEVIA_DATA, which only the OUTER APPLY of id 100
                ' defines, so that text is requested first; all of ids 101 to 112 request it in
                ' the same way.
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1 "
            Case 102
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2 "
            Case 103
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3 "
            Case 104
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4 "
            Case 105
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5 "
            Case 106
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6 "
            Case 107
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7 "
            Case 108
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8 "
            Case 109
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9 "
            Case 110
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10 "
            Case 111
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11 "
            Case 112
                pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom)
                strFromToAdd = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_ACCEPTANCE_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12 "

        End Select

        ' An empty incoming FROM starts from the base table, so a first call for id 6 returns
        ' "ANNAHMESCHEIN LEFT JOIN ADR ADR_LIEFERANT ...". After a demo fallback, this is whatever
        ' table name Demo_GetFrom left in pBasicTableByRef.
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        If blnIsWarenOrGrid Then
            strResult = " FROM " & pStrFrom _
                         & IIf(InStr(pStrFrom, strFromToAdd) = 0, strFromToAdd, "")
        Else
            ' InStr returns 0 only when the join text is absent, so a join is appended once
            ' however many ids need it. The match is on the exact string: two cases that join the
            ' same alias with different spacing or wording would both be appended and repeat the
            ' alias.
            strResult = pStrFrom _
                         & IIf(InStr(pStrFrom, strFromToAdd) = 0, strFromToAdd, "")
        End If

        ' The result is returned by assigning to the function name; pStrFrom was taken ByVal, so
        ' the caller must keep this return value to retain the added joins.
        GetFrom = strResult
    End Function

End Class
End Namespace
