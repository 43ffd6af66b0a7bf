' Describes the selectable columns of a report or grid generator over ANLIEFERBESTAETIGUNG and
' turns each column id into SQL. ComboTypArr fills a two-dimensional array with numbered,
' captioned entries. GetColumn maps the same numbers to a column expression and a display format,
' and GetFrom maps them to the join text that expression needs, appending it to a FROM clause
' built up over several calls. The three methods are tied only by these shared ids and by the
' table aliases that GetColumn names and GetFrom creates. The useNewGenerator flag is read once,
' and when it is set each method hands its work to a Demo_* routine first.
Imports System.Collections.Generic
Imports System.Linq
Imports DevExpress.XtraEditors
Imports DevExpress.Data
Imports LanviVo
Imports CalbeTra
Imports MidetorLocCore.ModLocCore
Imports LanreTo
Imports JaldeRio

Namespace JalreVik

''' <summary>
''' All members are Shared, so callers use the class without an instance. The only state it keeps is
''' the generator flag, which every method reads.
''' </summary>
Public Class C_Gen_BRIRIVO_DC
    Inherits C_GenOld

    ''' <summary>
    ''' The flag is set once, when the type is first initialised, and it is true only when the
    ''' option equals exactly 1. Changing DEMO_GENERATOR later in the same process has no effect on
    ''' this class.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = (LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1)

    ''' <summary>
    ''' The shared constructor runs once, before the first shared member is used. When the flag is
    ''' set it calls GenModuleRegistry.GetModule with the same "ANLIEFERUNG" key that the Demo_*
    ''' calls pass. The call's return value is discarded.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator Then
            GenModuleRegistry.GetModule("ANLIEFERUNG", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Erzeugt Das Auswahlfeld
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
        ' Wenn aktiviert: Neuen Generator verwenden
        If useNewGenerator Then
            ' Exit Sub means the legacy entries below are never added in this mode. GetColumn and
            ' GetFrom behave differently: they fall back to their own Select Case when the Demo
            ' result is empty.
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "ANLIEFERUNG")
            Exit Sub
        End If
        ' STRING RESSOURCEN FUER dynamischen Daten definieren
        Dim cols As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2426,4445", "") ' ID, Mandant
        ' The lookups below use keys without spaces, such as "61", even though this list contains
        ' spaced items such as "60, 61". Any key read through colsL(...) must be added to this
        ' string before it is used.
        Dim colsL As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "60, 61, 62, 63, 90, 91,487, 495, 2211,511,721,947,2198,2205,2199, 2142, 2192, 2193, 2194, 2191, 2195, 2196, 2197,2554,2200, 2201, 2202, 2203, 2204, 2206, 2207, 2208, 2209, 2210, 2213, 2214, 2243, 2244, 2247, 2249, 2250, 2252, 2270,2454,1874,1875,1845,1846,2630,2631,2427,2642,2644,2703,2643,2864,3364,3365,3358,2231,4425,4306,4307,4308,4309,4310,4880,4881,4882,4883,4884,4885,4886,4887,4888,4889,4875,4876,4877,4878,4879,4890,4891,4892,4893,4894,4895,4896,4897,4898,4899,2142,499,4588,1070,1071,2768", "") ' ID, Id_* , Kurzbezeichnung
        Dim c1 As StringsColumn = cols("2426") ' ID
        Dim cCust As StringsColumn = cols("4445") ' Mandant_ID ( Mandant )
        ' True only for the template tag. It switches the delivery-date caption and leaves out
        ' cancellation, release, send, JALVEVIA and free-field entries.
        Dim lvIsAbholung = pNodeTag = "ANLIEFERBESTAETIGUNG_VORLAGE"
        ' The second argument is the entry id that GetColumn and GetFrom later receive as pId. A
        ' new entry needs matching cases in both methods. Entry 1 is captioned with a literal "ID"
        ' column rather than a loaded resource.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), c1)
        ' Auswahlsfeld Liefer DAtum
        Addlv(pArrComboByRef, 2, If(lvIsAbholung, colsL("2864"), colsL("2270")), c1)
        ' Ids are not consecutive, with gaps such as 21, 22, 31 and 33. GetColumn and GetFrom pair
        ' on the id, so the gaps do not shift any mapping.
        Addlv(pArrComboByRef, 3, colsL("2554"), c1) '  Angemeldet von ( 2554 )
        Addlv(pArrComboByRef, 4, colsL("2206"), c1) ' Einkäufer ( ID BigInt )
        Addlv(pArrComboByRef, 5, colsL("2207"), c1) ' Lieferant ( ID BigInt )
        Addlv(pArrComboByRef, 6, colsL("2201"), c1) ' Lieferant ( ID BigInt )
        ' Passing an array of two columns combines two captions into one entry. The "Nummer"
        ' variants below all pair a party column with key 721, here giving supplier number id 7
        ' next to supplier short name id 6.
        Addlv(pArrComboByRef, 7, {colsL("2201"), colsL("721")}, c1) ' Lieferant  Nummer ( ID BigInt )
        Addlv(pArrComboByRef, 8, colsL("2200"), c1) ' Einkäufer ( ID BigInt )
        Addlv(pArrComboByRef, 9, colsL("2199"), c1) ' Transporter ( ID BigInt )
        Addlv(pArrComboByRef, 10, {colsL("2199"), colsL("721")}, c1) ' Transporter Nummer( ID BigInt )
        Addlv(pArrComboByRef, 11, colsL("2205"), c1) ' Lieferung ( ID BigInt )
        Addlv(pArrComboByRef, 12, {colsL("2205"), colsL("721")}, c1) ' Lieferung  Nummer( ID BigInt )
        Addlv(pArrComboByRef, 13, colsL("2213"), c1) ' Menge ( ID BigInt )
        Addlv(pArrComboByRef, 14, colsL("511"), c1) ' Mengeneinheit ( ID BigInt )
        Addlv(pArrComboByRef, 15, colsL("495"), c1) ' Güteklasse ( ID BigInt )
        Addlv(pArrComboByRef, 16, colsL("2211"), c1) ' Holzsorte ( ID BigInt )
        Addlv(pArrComboByRef, 17, colsL("487"), c1) ' Holzart ( ID BigInt )
        Addlv(pArrComboByRef, 18, colsL("2249"), c1) ' Status ( ID BigInt )
        Addlv(pArrComboByRef, 19, colsL("2194"), c1) ' Vertrag ( ID BigInt )
        Addlv(pArrComboByRef, 20, colsL("2250"), c1) ' Status-Datum ( ID BigInt )
        ' Id 23 reads ADR_LAGERPLATZ.LAGERNAME, a table of its own, unlike the ADR aliases used
        ' for the other parties.
        Addlv(pArrComboByRef, 23, colsL("2142"), c1) ' Lagerplatz-Name ( ID BigInt )
        Addlv(pArrComboByRef, 24, {colsL("2198"), colsL("721")}, c1) ' Kunden-Nummer ( ID BigInt )
        Addlv(pArrComboByRef, 25, colsL("2198"), c1) ' Kunde ( ID BigInt )
        Addlv(pArrComboByRef, 26, colsL("2202"), c1) ' Sublieferant ( ID BigInt )
        Addlv(pArrComboByRef, 27, {colsL("2202"), colsL("721")}, c1) ' Sublieferant-Nummer ( ID BigInt )
        Addlv(pArrComboByRef, 28, colsL("2203"), c1) ' Logistikkoordinator ( ID BigInt )
        Addlv(pArrComboByRef, 29, {colsL("2203"), colsL("721")}, c1) ' Logistikkoordinator-Nummer ( ID BigInt )
        Addlv(pArrComboByRef, 30, colsL("2204"), c1) ' Logistikansprechpartner ( ID BigInt )
        ' Id 32 reaches T_LIEFERART through VERTRAG_KOPF rather than directly from the
        ' confirmation row. Its GetFrom case therefore asks for id 19 first.
        Addlv(pArrComboByRef, 32, colsL("2195"), c1) ' Lieferart ( ID BigInt ) = Ursprungslink zum Aufrufen der Daten bei der Abholbestätigung
        Addlv(pArrComboByRef, 35, colsL("2214"), c1) ' Bemerkung
        Addlv(pArrComboByRef, 37, colsL("2209"), c1) ' Transportmittel
        Addlv(pArrComboByRef, 40, colsL("90"), c1) ' ACL Gruppen Kurzbez
        Addlv(pArrComboByRef, 41, colsL("947"), c1) ' ACL Gruppen Langbez
        Addlv(pArrComboByRef, 42, colsL("60"), c1) ' Erzeugt von
        Addlv(pArrComboByRef, 43, colsL("62"), c1) ' Erzeugungsdatum
        Addlv(pArrComboByRef, 44, colsL("61"), c1) ' Geändert von
        Addlv(pArrComboByRef, 45, colsL("63"), c1) ' Geändert am
        ' The cancellation user and date (ids 46 and 47) are offered only when the tag is not the
        ' template tag.
        If Not lvIsAbholung Then

            Addlv(pArrComboByRef, 46, colsL("2630"), c1) ' Storniert von
            Addlv(pArrComboByRef, 47, colsL("2631"), c1) ' Storniert am
        End If
        ' Entry 48 is the contact-person number. It shares the ADR_LOGISTIKANSPRECHPARTNER join
        ' with id 30, so choosing both adds that join once.
        Addlv(pArrComboByRef, 48, {colsL("2204"), colsL("721")}, c1)
        ' Ids 49 and 50 pass GrUni_LogistikZert in the position where most entries pass c1. Their
        ' data comes from ANLIEFERBESTAETIGUNG_ZERT, which is joined on the confirmation id.
        ' Several certificate rows for one confirmation therefore give several result rows.
        Addlv(pArrComboByRef, 49, colsL("2196"), GrUni_LogistikZert)
        Addlv(pArrComboByRef, 50, colsL("2252"), GrUni_LogistikZert)
        ' The entries in this block, like those at 80, are added only for non-template tags. The
        ' call order differs from the numeric order, and it is the id, not the position of the
        ' call, that links an entry to GetColumn.
        If Not lvIsAbholung Then
            Addlv(pArrComboByRef, 52, colsL("2191"), c1) ' Bereitsmeldung Nummer
            Addlv(pArrComboByRef, 56, colsL("2192"), c1) ' Transportauftrag Nummer
            Addlv(pArrComboByRef, 57, colsL("2244"), c1) ' Freigabe durch
            Addlv(pArrComboByRef, 58, colsL("2243"), c1) ' Freigabe am
            Addlv(pArrComboByRef, 59, colsL("2454"), c1) ' Gesendet am
        End If
        ' The Schnittholzklasse entry (id 53) is joined from T_STKL through ID_T_STKL in GetFrom.
        Addlv(pArrComboByRef, 53, colsL("499"), c1) ' Schnittholzklasse
        ' For length (id 54), GetColumn builds its number of decimals from the LAENGE_DEC app
        ' setting when the column is requested.
        Addlv(pArrComboByRef, 54, colsL("4588"), c1) ' Länge
        ' Organisation (id 60) joins ACL under its own alias, ANLIEFERBESTAETIGUNG_ACL_ORG. This
        ' lets it appear in the same query as the ACL join for ids 40 and 41.
        Addlv(pArrComboByRef, 60, colsL("91"), c1) ' Organisation
        ' Ids 61 to 64 all read the same GEO_POSITION row. Ids 61 and 62 give decimal coordinates
        ' and ids 63 and 64 call the DMS variants of the coordinate functions.
        Addlv(pArrComboByRef, 61, colsL("1874"), c1) ' Geolade Position Lt
        Addlv(pArrComboByRef, 62, colsL("1875"), c1) ' Geolade Position Ln
        Addlv(pArrComboByRef, 63, colsL("1845"), c1) ' Geolade Position Lt
        Addlv(pArrComboByRef, 64, colsL("1846"), c1) ' Geolade Position Ln
        ' Ids 65 and 66 share one ADR_ABHOLADRESSE join, so selecting both adds it only once.
        Addlv(pArrComboByRef, 65, {colsL("2703"), colsL("721")}, c1) 'Abholadresse Nummer
        Addlv(pArrComboByRef, 66, colsL("2703"), c1) 'Abholadresse Kurzbezeichnung
        ' Ids 67 and 68 follow the customer contract through a separate VERTRAG_KOPF_KUNDE alias.
        ' It can therefore coexist with the VERTRAG_KOPF join for ids 19 and 32.
        Addlv(pArrComboByRef, 67, colsL("3364"), c1) ' Kunde On Vertrag Kopf On Vertrag Kopf Kunde
        Addlv(pArrComboByRef, 68, colsL("3365"), c1) '  T_Lieferart On Vertrag Kopf On Vertrag Kopf Kunde
        ' Ids 69 and 70 are plain columns on the confirmation row and need no join.
        Addlv(pArrComboByRef, 69, colsL("3358"), c1) ' Lieferantenvertrag
        Addlv(pArrComboByRef, 70, colsL("2231"), c1) ' Kundenvertrag
        ' Ids 71 and 72 pair a date caption with key 4425. GetColumn turns DATUM_VON or DATUM_BIS
        ' into an ISO calendar week number.
        Addlv(pArrComboByRef, 71, {colsL("2206"), colsL("4425")}, c1) ' Einkäufer Kw
        Addlv(pArrComboByRef, 72, {colsL("2207"), colsL("4425")}, c1) ' Lieferant Kw

        If Not lvIsAbholung Then
            ' The JALVEVIA entries read address rows of the latest JALVEVIA delivery confirmation (GetFrom
            ' id 100). Each number 101 to 112 maps to its own address type.
            Addlv(pArrComboByRef, 101, colsL("2198"), GrUni_LogistikJALVEVIA, True) ' Kunde
            Addlv(pArrComboByRef, 102, colsL("2200"), GrUni_LogistikJALVEVIA, True) ' Einkäufer
            Addlv(pArrComboByRef, 103, colsL("2201"), GrUni_LogistikJALVEVIA, True) ' Lieferant
            Addlv(pArrComboByRef, 104, colsL("2202"), GrUni_LogistikJALVEVIA, True) ' Sublieferant

            Addlv(pArrComboByRef, 105, colsL("2642"), GrUni_LogistikJALVEVIA, True) ' Ersteller

            Addlv(pArrComboByRef, 106, colsL("2199"), GrUni_LogistikJALVEVIA, True) ' Transporter
            Addlv(pArrComboByRef, 107, colsL("2644"), GrUni_LogistikJALVEVIA, True) ' Braucht

            Addlv(pArrComboByRef, 108, colsL("2703"), GrUni_LogistikJALVEVIA, True) ' ABHOLADRESSE

            Addlv(pArrComboByRef, 109, colsL("2203"), GrUni_LogistikJALVEVIA, True) ' Logikoordinator
            Addlv(pArrComboByRef, 110, colsL("2204"), GrUni_LogistikJALVEVIA, True) ' Logikansprechpartner
            Addlv(pArrComboByRef, 111, colsL("2643"), GrUni_LogistikJALVEVIA, True) ' Braucht

            Addlv(pArrComboByRef, 112, colsL("2205"), GrUni_LogistikJALVEVIA, True) ' Lieferung

            ' The free-field entries 301 to 335 pass cCust and True instead of c1. GetColumn reads
            ' them from ANLIEFERBESTAETIGUNG_FREE, which GetFrom joins once for all of them.
            Addlv(pArrComboByRef, 301, colsL("4875"), cCust, True) ' Freidatum1
            Addlv(pArrComboByRef, 302, colsL("4876"), cCust, True) ' Freidatum2
            Addlv(pArrComboByRef, 303, colsL("4877"), cCust, True) ' Freidatum3
            Addlv(pArrComboByRef, 304, colsL("4878"), cCust, True) ' Freidatum4
            Addlv(pArrComboByRef, 305, colsL("4879"), cCust, True) ' Freidatum5

            Addlv(pArrComboByRef, 306, colsL("4880"), cCust, True) ' Freitext1
            Addlv(pArrComboByRef, 307, colsL("4881"), cCust, True) ' Freitext2
            Addlv(pArrComboByRef, 308, colsL("4882"), cCust, True) ' Freitext3
            Addlv(pArrComboByRef, 309, colsL("4883"), cCust, True) ' Freitext4
            Addlv(pArrComboByRef, 310, colsL("4884"), cCust, True) ' Freitext5

            Addlv(pArrComboByRef, 311, colsL("4885"), cCust, True) ' Freinum1
            Addlv(pArrComboByRef, 312, colsL("4886"), cCust, True) ' Freinum2
            Addlv(pArrComboByRef, 313, colsL("4887"), cCust, True) ' Freinum3
            Addlv(pArrComboByRef, 314, colsL("4888"), cCust, True) ' Freinum4
            Addlv(pArrComboByRef, 315, colsL("4889"), cCust, True) ' Freinum5

            Addlv(pArrComboByRef, 316, colsL("4890"), cCust, True) ' Freibit1
            Addlv(pArrComboByRef, 317, colsL("4891"), cCust, True) ' Freibit2
            Addlv(pArrComboByRef, 318, colsL("4892"), cCust, True) ' Freibit3
            Addlv(pArrComboByRef, 319, colsL("4893"), cCust, True) ' Freibit4
            Addlv(pArrComboByRef, 320, colsL("4894"), cCust, True) ' Freibit5

            ' Each characteristic slot has three entries, using keys 1070, 1071 and 2768, that map
            ' to KURZ, LANG and BESCHREIBUNG of its own T_RELTABLE alias. For example, slot 2 uses
            ' ids 324 to 326 and the alias T_RELTABLE2.
            Addlv(pArrComboByRef, 321, {colsL("4895"), colsL("1070")}, cCust, True) ' Freimerkmal1-Kurz
            Addlv(pArrComboByRef, 322, {colsL("4895"), colsL("1071")}, cCust, True) ' Freimerkmal1-Lang
            Addlv(pArrComboByRef, 323, {colsL("4895"), colsL("2768")}, cCust, True) ' Freimerkmal1-Beschreibung


            Addlv(pArrComboByRef, 324, {colsL("4896"), colsL("1070")}, cCust, True) ' Freimerkmal2-Kurz
            Addlv(pArrComboByRef, 325, {colsL("4896"), colsL("1071")}, cCust, True) ' Freimerkmal2-Lang
            Addlv(pArrComboByRef, 326, {colsL("4896"), colsL("2768")}, cCust, True) ' Freimerkmal2-Beschreibung

            Addlv(pArrComboByRef, 327, {colsL("4897"), colsL("1070")}, cCust, True) ' Freimerkmal3-Kurz
            Addlv(pArrComboByRef, 328, {colsL("4897"), colsL("1071")}, cCust, True) ' Freimerkmal3-Lang
            Addlv(pArrComboByRef, 329, {colsL("4897"), colsL("2768")}, cCust, True) ' Freimerkmal3-Beschreibung

            Addlv(pArrComboByRef, 330, {colsL("4898"), colsL("1070")}, cCust, True) ' Freimerkmal4-Kurz
            Addlv(pArrComboByRef, 331, {colsL("4898"), colsL("1071")}, cCust, True) ' Freimerkmal4-Lang
            Addlv(pArrComboByRef, 332, {colsL("4898"), colsL("2768")}, cCust, True) ' Freimerkmal4-Beschreibung

            Addlv(pArrComboByRef, 333, {colsL("4899"), colsL("1070")}, cCust, True) ' Freimerkmal5-Kurz
            Addlv(pArrComboByRef, 334, {colsL("4899"), colsL("1071")}, cCust, True) ' Freimerkmal5-Lang
            Addlv(pArrComboByRef, 335, {colsL("4899"), colsL("2768")}, cCust, True) ' Freimerkmal5-Beschreibung
        End If

    End Sub

    ''' <summary>
    ''' Returns the SQL expression for one column id and passes its display format out through
    ''' pstrFormatByRef. In the legacy path pstrAgregateByRef always stays empty. pAgregate and
    ''' pInGroupBy are only forwarded to Demo_GetColumn and are not read by the Select Case. An
    ''' unknown id returns an empty string.
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean,
                                     ByVal pInGroupBy As Boolean,
                                     ByRef pstrFormatByRef As String,
                                     ByRef pstrAgregateByRef As String) As String
        ' AllowAusgangRechData is called on every request, before the outputs are reset and before
        ' any delegation.
        AllowAusgangRechData()
        Dim str As String = ""
        ' Both ByRef outputs are cleared first. A case that sets no format therefore returns ""
        ' rather than whatever value the caller passed in.
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        ' Wenn aktiviert: Neuen Generator verwenden
        If useNewGenerator Then
            ' An empty result sends the request on to the legacy cases below. Any format or
            ' aggregate text that Demo_GetColumn wrote stays in place unless the matching case
            ' overwrites it.
            Dim res = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If res <> "" Then Return res
        End If

        Select Case pId
            ' Every table or alias named here must be created by GetFrom for the same id. For
            ' example, id 6 reads ADR_LIEFERANT, which exists only after GetFrom case 6, 7 has
            ' added its join.
            Case 1 : str = "ANLIEFERBESTAETIGUNG.ID" : pstrFormatByRef = "0" ' ID
            Case 2 : str = "ANLIEFERBESTAETIGUNG.NUMMER" ' Nummer
            Case 3 : str = "ANLIEFERBESTAETIGUNG.NUMMER_EXTERN" ' Nummer extern
            Case 4 : str = "ANLIEFERBESTAETIGUNG.DATUM_VON" : pstrFormatByRef = "dd.MM.yyyy" ' Datum Von
            Case 5 : str = "ANLIEFERBESTAETIGUNG.DATUM_BIS" : pstrFormatByRef = "dd.MM.yyyy" ' Datum Bis
            Case 6 : str = "ADR_LIEFERANT.KURZBEZEICHNUNG" ' Lieferant Kurzbez.
            Case 7 : str = "ADR_LIEFERANT.NUMMER" ' Lieferant Nummer
            Case 8 : str = "ADR_EINKAUFER.KURZBEZEICHNUNG" ' Einkäufer Kurzbez.
            Case 9 : str = "ADR_TRANSPORTER.KURZBEZEICHNUNG" ' Transporter Kuerbez..
            Case 10 : str = "ADR_TRANSPORTER.NUMMER" ' Transporter Nummer
            Case 11 : str = "ADR_LIEFERUNG.KURZBEZEICHNUNG" ' Lieferung Kurzbez..
            Case 12 : str = "ADR_LIEFERUNG.NUMMER" ' Lieferung Nummer
            ' "0.000" is a custom numeric format with three fixed decimals, so a quantity of 12.5
            ' would show as 12.500.
            Case 13 : str = "ANLIEFERBESTAETIGUNG.MENGE" : pstrFormatByRef = "0.000"
            Case 14 : str = "T_ME.KURZ" ' Einheit
            Case 15 : str = "T_GKL.KURZ" ' GKL
            Case 16 : str = "T_HOLZSORTE.KURZ" ' Holzsorte
            Case 17 : str = "T_HOLZART.KURZ" ' Holzart
            ' AN_STATUS is the derived table from GetFrom ids 18 and 20. It has at most the rows
            ' that have a non-40 status, so this column is NULL for confirmations without one.
            Case 18 : str = "AN_STATUS.STATUS_GER" ' Status
            ' The VERTRAG_KOPF join added for this id is also the prerequisite that GetFrom
            ' requests for id 32.
            Case 19 : str = "VERTRAG_KOPF.NUMMER" ' Vertrag NUMMER

            Case 20 : str = "AN_STATUS.ST_DAT" : pstrFormatByRef = "dd.MM.yyyy HH:mm:ss" ' Status-Datum
            Case 22 : str = "T_TRANSPORTMITTEL.LANG"
            Case 23 : str = "ADR_LAGERPLATZ.LAGERNAME" ' Lagerplatzname
            Case 24 : str = "ADR_KUNDE.NUMMER" ' Kunde-Nummer
            Case 25 : str = "ADR_KUNDE.KURZBEZEICHNUNG" ' Kunde-Kurzbezeichnung
            Case 26 : str = "ADR_SUBLIEFERANT.KURZBEZEICHNUNG" ' Sublieferant Kurzbez.
            Case 27 : str = "ADR_SUBLIEFERANT.NUMMER" ' Sublieferant Nummer
            Case 28 : str = "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG" ' Logistikkoordinator Kurzbez.
            Case 29 : str = "ADR_LOGISTIKKOORDINATOR.NUMMER" ' Logistikkoordinator Nummer
            Case 30 : str = "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG" ' Logistikansprechpartner Kurzbez.
            Case 32 : str = "T_LIEFERART.KURZ"
            Case 35 : str = "ANLIEFERBESTAETIGUNG.BEMERKUNG"
            Case 37 : str = "T_TRANSPORTMITTEL.KURZ" ' Transportmittel Kürzel 
            Case 40 : str = "ACL.KURZ" ' ACL Gruppen Kurzbez
            Case 41 : str = "ACL.LANG" ' ACL Gruppen Langbez
            Case 42 : str = "USERS.KURZ" ' Erzeugt von 
            Case 43 : str = "ANLIEFERBESTAETIGUNG.DATUM" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss" ' Erzeugungsdatum 
            Case 44 : str = "USERS_AND.KURZ" ' Geändert von 
            Case 45 : str = "ANLIEFERBESTAETIGUNG.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss" ' Geändert am
            Case 46 : str = "USERS_STORNO.KURZ" ' Storniert von
            Case 47 : str = "ANLIEFERBESTAETIGUNG.DATUM_STORNO" : pstrFormatByRef = "dd.MM.yyyy" ' Storniert am 
            Case 48 : str = "ADR_LOGISTIKANSPRECHPARTNER.NUMMER"

            Case 49 : str = "T_ZERT_ART.KURZ" ' Zertifikat Kurz
            Case 50 : str = "ANLIEFERBESTAETIGUNG_ZERT.PROZENT" : pstrFormatByRef = "0" ' Zertifikat Anteil

            Case 52 : str = "BEREITSMELDUNG.NUMMER"

            Case 53 : str = "T_STKL.KURZ" ' Schnittholzklasse
            ' The decimal count comes from LAENGE_DEC. A setting of 3 gives "0.000", and a setting
            ' of 0 gives "0." with no decimal digits, because StrDup with a count of 0 returns an
            ' empty string.
            Case 54 : str = "ANLIEFERBESTAETIGUNG.LAENGE" : pstrFormatByRef = "0." + StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0") ' Länge

            ' TA comes from GetFrom id 56, which keeps only the lowest transport order ID for each
            ' confirmation. This column therefore never repeats a confirmation row.
            Case 56 : str = "TA.NUMMER" ' TA
            Case 57 : str = "USERS_FREIGABE.KURZ"
            Case 58 : str = "ANLIEFERBESTAETIGUNG.DATUM_FREIGABE" : pstrFormatByRef = "dd.MM.yyyy"
            Case 59 : str = "ANLIEFERBESTAETIGUNG.DATUM_SENDEN" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"

            Case 60 : str = "ANLIEFERBESTAETIGUNG_ACL_ORG.KURZ" ' Organisation

            ' Liefer-- Abholadresse
            Case 61 : str = "dbo.GetCoordinate_Y(GEO_POSITION.GEO)" : pstrFormatByRef = "0f" ' Geolade Position Lt
            Case 62 : str = "dbo.GetCoordinate_X(GEO_POSITION.GEO)" : pstrFormatByRef = "0f" ' Geolade Position Ln
            Case 63 : str = "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)" ' Geolade Position Lt
            Case 64 : str = "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)" ' Geolade Position Ln

            Case 65 : str = "ADR_ABHOLADRESSE.NUMMER" ' ABHOLADRESSE NUMMER
            Case 66 : str = "ADR_ABHOLADRESSE.KURZBEZEICHNUNG" ' ABHOLADRESSE Kurzbezeichnung

            ' This column uses the VERTRAG_KOPF_KUNDE alias rather than VERTRAG_KOPF, so a query
            ' can hold the supplier contract and the customer contract together.
            Case 67 : str = "VERTRAG_KOPF_KUNDE.NUMMER"
            Case 68 : str = "T_LIEFERART_KUNDE.KURZ" ' Lieferart Kunde
            Case 69 : str = "ANLIEFERBESTAETIGUNG.LIEFERANT_VERTRAG_NR" ' Vertrags-Nr des Lieferanten
            Case 70 : str = "ANLIEFERBESTAETIGUNG.KUNDE_VERTRAG_NR" ' Vertrags-Nr des Kunden

            ' The ISO week starts on Monday and runs from 1 to 53. Days in early January can
            ' belong to week 52 or 53 of the year before, so the week cannot be sorted on its own
            ' as a date.
            Case 71 : str = "datepart(iso_week, ANLIEFERBESTAETIGUNG.DATUM_VON)" : pstrFormatByRef = "0" ' Liefertermin Kw
            Case 72 : str = "datepart(iso_week, ANLIEFERBESTAETIGUNG.DATUM_BIS)" : pstrFormatByRef = "0" ' AbholTermin Kw

            ' NULL Addressname falls back to first name + space + surname, with NULL parts as ''.
            ' When both parts are NULL the result is a single space, not NULL. An empty, non-NULL
            ' Addressname stays empty. Aliases JALVEVIA_* must match GetFrom 101 to 112.
            Case 101 : str = "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))  " ' Kunde
            Case 102 : str = "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))  " ' Einkäufer
            Case 103 : str = "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))" ' Lieferant
            Case 104 : str = "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))" ' Sublieferant

            Case 105 : str = "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))" ' Ersteller

            Case 106 : str = "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))" ' Transporter
            Case 107 : str = "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))" ' Braucht

            Case 108 : str = "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))" ' ABHOLADRESSE

            Case 109 : str = "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))" ' Logikoordinator
            Case 110 : str = "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))" ' Logikansprechpartner
            Case 111 : str = "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))" ' braucht

            Case 112 : str = "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))" ' Lieferung




            ' Ids 301 to 320 read columns of ANLIEFERBESTAETIGUNG_FREE directly. GetFrom adds that
            ' join once, with the same text for every id from 300 to 320.
            Case 301 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM1" : pstrFormatByRef = "dd.MM.yyyy" ' Freidatum1
            Case 302 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM2" : pstrFormatByRef = "dd.MM.yyyy" ' Freidatum2
            Case 303 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM3" : pstrFormatByRef = "dd.MM.yyyy" ' Freidatum3
            Case 304 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM4" : pstrFormatByRef = "dd.MM.yyyy" ' Freidatum4
            Case 305 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIDATUM5" : pstrFormatByRef = "dd.MM.yyyy" ' Freidatum5

            Case 306 : str = "ANLIEFERBESTAETIGUNG_FREE.FREITEXT1" ' Freitext1
            Case 307 : str = "ANLIEFERBESTAETIGUNG_FREE.FREITEXT2" ' Freitext2
            Case 308 : str = "ANLIEFERBESTAETIGUNG_FREE.FREITEXT3" ' Freitext3
            Case 309 : str = "ANLIEFERBESTAETIGUNG_FREE.FREITEXT4" ' Freitext4
            Case 310 : str = "ANLIEFERBESTAETIGUNG_FREE.FREITEXT5" ' Freitext5

            Case 311 : str = "ANLIEFERBESTAETIGUNG_FREE.FREINUM1" : pstrFormatByRef = "0.00" ' Freinum1
            Case 312 : str = "ANLIEFERBESTAETIGUNG_FREE.FREINUM2" : pstrFormatByRef = "0.00" ' Freinum2
            Case 313 : str = "ANLIEFERBESTAETIGUNG_FREE.FREINUM3" : pstrFormatByRef = "0.00" ' Freinum3
            Case 314 : str = "ANLIEFERBESTAETIGUNG_FREE.FREINUM4" : pstrFormatByRef = "0.00" ' Freinum4
            Case 315 : str = "ANLIEFERBESTAETIGUNG_FREE.FREINUM5" : pstrFormatByRef = "0.00" ' Freinum5

            Case 316 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIBIT1" ' Freibit1
            Case 317 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIBIT2" ' Freibit2
            Case 318 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIBIT3" ' Freibit3
            Case 319 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIBIT4" ' Freibit4
            Case 320 : str = "ANLIEFERBESTAETIGUNG_FREE.FREIBIT5" ' Freibit5



            ' The five T_RELTABLEn aliases are separate joins of the same T_RELTABLE, each on its
            ' own ID_T_RELTABLEn column. The number in the alias must match the slot in GetFrom.
            Case 321 : str = "T_RELTABLE1.KURZ" ' Freimerkmal1 Kurz
            Case 322 : str = "T_RELTABLE1.LANG" ' Freimerkmal1 Lang
            Case 323 : str = "T_RELTABLE1.BESCHREIBUNG" ' Freimerkmal1 Beschreibung

            Case 324 : str = "T_RELTABLE2.KURZ" ' Freimerkmal2 Kurz
            Case 325 : str = "T_RELTABLE2.LANG" ' Freimerkmal2 Lang
            Case 326 : str = "T_RELTABLE2.BESCHREIBUNG" ' Freimerkmal2 Beschreibung

            Case 327 : str = "T_RELTABLE3.KURZ" ' Freimerkmal3 Kurz
            Case 328 : str = "T_RELTABLE3.LANG" ' Freimerkmal3 Lang
            Case 329 : str = "T_RELTABLE3.BESCHREIBUNG" ' Freimerkmal3 Beschreibung

            Case 330 : str = "T_RELTABLE4.KURZ" ' Freimerkmal4 Kurz
            Case 331 : str = "T_RELTABLE4.LANG" ' Freimerkmal4 Lang
            Case 332 : str = "T_RELTABLE4.BESCHREIBUNG" ' Freimerkmal4 Beschreibung

            Case 333 : str = "T_RELTABLE5.KURZ" ' Freimerkmal5 Kurz
            Case 334 : str = "T_RELTABLE5.LANG" ' Freimerkmal5 Lang
            Case 335 : str = "T_RELTABLE5.BESCHREIBUNG" ' Freimerkmal5 Beschreibung

        End Select

        ' No Case Else exists, so an id that matches no case returns an empty string together with
        ' the empty formats set above.
        Return str
    End Function

    ''' <summary>
    ''' Returns the FROM text built so far in pStrFrom, with this id's join appended unless that
    ''' exact join text already occurs in it. Repeated calls, such as for ids 6 and 7, therefore add
    ''' the shared ADR_LIEFERANT join only once. pBasicTableByRef is always set to
    ''' "ANLIEFERBESTAETIGUNG" before any delegation.
    ''' </summary>
    Public Overloads Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim isOuterJoin As Boolean = False
        Dim joinKlausel = ""
        pBasicTableByRef = "ANLIEFERBESTAETIGUNG"

        ' Wenn aktiviert: Neuen Generator verwenden
        If useNewGenerator Then
            ' Demo_GetFrom receives pBasicTableByRef by reference and may change it. An empty
            ' result falls through to the legacy cases.
            Dim res = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If res <> "" Then Return res
        End If

        ' Ids 18/20 use a derived table that picks, per confirmation, the JALVEVIA row whose
        ' Status_Date equals the latest non-40 date. Two rows sharing that latest date both match
        ' and repeat the confirmation row.
        Select Case pId

            ' Each party gets its own alias of ADR, so several party joins can be used in one
            ' query without their names clashing.
            Case 6, 7 : joinKlausel = " LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERANT "
            Case 8 : joinKlausel = " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_EINKAUFER "
            Case 9, 10 : joinKlausel = " LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_TRANSPORTER "
            Case 11, 12 : joinKlausel = " LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LIEFERUNG "

            Case 14 : joinKlausel = " LEFT JOIN T_ME On T_ME.ID =  ANLIEFERBESTAETIGUNG.ID_T_ME "
            Case 15 : joinKlausel = " LEFT JOIN T_GKL On T_GKL.ID =  ANLIEFERBESTAETIGUNG.ID_T_GKL "
            Case 16 : joinKlausel = " LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID =  ANLIEFERBESTAETIGUNG.ID_T_HOLZSORTE "
            Case 17 : joinKlausel = " LEFT JOIN T_HOLZART On T_HOLZART.ID =  ANLIEFERBESTAETIGUNG.ID_T_HOLZART "


                'http://stackoverflow.com/questions/1587155/getting-last-record-in-each-group
            Case 18, 20 : joinKlausel = " LEFT JOIN (  " _
        & "SELECT ANLIEFERBESTAETIGUNG.ID" _
        & " ,LAST_STATUS.DATUM AS ST_DAT" _
        & ", T_JALVEVIA_STATUS.LANG  STATUS_GER" _
        & " FROM ANLIEFERBESTAETIGUNG" _
        & " LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID" _
        & " LEFT JOIN JALVEVIA_DELIVERY_CONFIRMATION FDC_STATUS ON FDC_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID" _
        & " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FDC_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 " _
        & " INNER JOIN(" _
          & " SELECT ANLIEFERBESTAETIGUNG.ID" _
          & " ,MAX( D.Status_Date) AS DATUM" _
          & " FROM ANLIEFERBESTAETIGUNG" _
          & " LEFT JOIN JALVEVIA_FILE F ON F.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID" _
          & " LEFT JOIN JALVEVIA_DELIVERY_CONFIRMATION D ON D.ID_JALVEVIA_FILE = F.ID" _
          & " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = D.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40" _
          & " GROUP BY ANLIEFERBESTAETIGUNG.ID" _
        & ") LAST_STATUS ON LAST_STATUS.ID = ANLIEFERBESTAETIGUNG.ID AND LAST_STATUS.DATUM = FDC_STATUS.Status_Date" _
        & " )  AN_STATUS On AN_STATUS.ID = ANLIEFERBESTAETIGUNG.ID"

            ' The VERTRAG_KOPF alias added here is the one the T_LIEFERART join for id 32 refers
            ' to.
            Case 19 : joinKlausel = " LEFT JOIN VERTRAG_KOPF On VERTRAG_KOPF.ID =  ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF "
            Case 22 : joinKlausel = " LEFT JOIN T_TRANSPORTMITTEL On T_TRANSPORTMITTEL.ID =  ANLIEFERBESTAETIGUNG.ID_T_TRANSPORTMITTEL "
            Case 23 : joinKlausel = " LEFT JOIN ADR_LAGERPLATZ  On ADR_LAGERPLATZ.ID =  ANLIEFERBESTAETIGUNG.ID_ADR_LAGERPLATZ "

            Case 24, 25 : joinKlausel = " LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_KUNDE "

            Case 26, 27 : joinKlausel = " LEFT JOIN ADR ADR_SUBLIEFERANT On ADR_SUBLIEFERANT.ID = ANLIEFERBESTAETIGUNG.ID_ADR_SUBLIEFERANT "
            Case 28, 29 : joinKlausel = " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR On ADR_LOGISTIKKOORDINATOR.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKKOORDINATOR "
            Case 30, 48 : joinKlausel = " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER On ADR_LOGISTIKANSPRECHPARTNER.ID = ANLIEFERBESTAETIGUNG.ID_ADR_LOGISTIKANSPRECHPARTNER "
            ' Id 19 is requested first through the three-argument GetFrom overload, and its result
            ' becomes the new pStrFrom. Only then is the T_LIEFERART join, which refers to
            ' VERTRAG_KOPF, appended after it.
            Case 32 : pStrFrom = GetFrom(pTyp, 19, pStrFrom) : joinKlausel = " LEFT JOIN T_LIEFERART  On T_LIEFERART.ID =  VERTRAG_KOPF.ID_T_LIEFERART "

            Case 37 : joinKlausel = " LEFT JOIN T_TRANSPORTMITTEL  On T_TRANSPORTMITTEL.ID =  ANLIEFERBESTAETIGUNG.ID_T_TRANSPORTMITTEL "

            Case 40, 41 : joinKlausel = " LEFT JOIN ACL ON ACL.ID = ANLIEFERBESTAETIGUNG.ID_ACL "
            Case 42 : joinKlausel = " LEFT JOIN USERS ON USERS.ID = ANLIEFERBESTAETIGUNG.ID_USERS"
            Case 44 : joinKlausel = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = ANLIEFERBESTAETIGUNG.ID_USERS_ANDERUNG"
            Case 46 : joinKlausel = " LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = ANLIEFERBESTAETIGUNG.ID_USERS_STORNO"

            ' The certificate table join for id 50 is requested first, because this join reads
            ' ANLIEFERBESTAETIGUNG_ZERT.ID_T_ZERT_ART.
            Case 49 : pStrFrom = GetFrom(pTyp, 50, pStrFrom) : joinKlausel = " LEFT JOIN T_ZERT_ART  ON T_ZERT_ART.ID = ANLIEFERBESTAETIGUNG_ZERT.ID_T_ZERT_ART " ' Zertifikat Kurz
            Case 50 : joinKlausel = " LEFT JOIN ANLIEFERBESTAETIGUNG_ZERT  ON ANLIEFERBESTAETIGUNG_ZERT.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID "

            Case 52 : joinKlausel = " LEFT JOIN BEREITSMELDUNG On BEREITSMELDUNG.ID =  ANLIEFERBESTAETIGUNG.ID_BEREITSMELDUNG "

            Case 53 : joinKlausel = " LEFT JOIN T_STKL On T_STKL.ID =  ANLIEFERBESTAETIGUNG.ID_T_STKL "

            ' TA0 keeps MIN(ID) per confirmation, so TA matches at most one transport order. With
            ' orders 7 and 9 for one confirmation, only order 7 is joined and the row count does
            ' not grow.
            Case 56 : joinKlausel = " LEFT JOIN (SELECT ID_ANLIEFERBESTAETIGUNG,MIN(ID) ID FROM TRANSPORTAUFTRAG GROUP BY ID_ANLIEFERBESTAETIGUNG) TA0 ON " _
                                  & "TA0.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID LEFT JOIN TRANSPORTAUFTRAG TA On TA.ID = TA0.ID"
            Case 57 : joinKlausel = " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = ANLIEFERBESTAETIGUNG.ID_USERS_FREIGABE"

            ' The alias keeps this organisation join apart from the plain ACL join for ids 40 and
            ' 41.
            Case 60 : joinKlausel = " LEFT JOIN ACL ANLIEFERBESTAETIGUNG_ACL_ORG ON ANLIEFERBESTAETIGUNG_ACL_ORG.ID = ANLIEFERBESTAETIGUNG.ID_ACL_ORG "

                'Liefer-Abholadresse
            Case 61, 62, 63, 64 : joinKlausel = " LEFT JOIN GEO_POSITION  ON GEO_POSITION.ID = ANLIEFERBESTAETIGUNG.ID_GEO_POSITION "

            Case 65, 66 : joinKlausel = " LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = ANLIEFERBESTAETIGUNG.ID_ADR_ABHOLADRESSE "

            Case 67 : joinKlausel = " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_KUNDE ON VERTRAG_KOPF_KUNDE.ID = ANLIEFERBESTAETIGUNG.ID_VERTRAG_KOPF_KUNDE "
            ' Id 67 is requested first so that VERTRAG_KOPF_KUNDE exists before T_LIEFERART_KUNDE
            ' refers to it.
            Case 68 : pStrFrom = GetFrom(pTyp, 67, pStrFrom) : joinKlausel = " LEFT JOIN T_LIEFERART T_LIEFERART_KUNDE ON T_LIEFERART_KUNDE.ID = VERTRAG_KOPF_KUNDE.ID_T_LIEFERART "

            Case 73 : joinKlausel = " LEFT JOIN ANLIEFERBESTAETIGUNG_EUDR_KOPF  ON ANLIEFERBESTAETIGUNG_EUDR_KOPF.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID "
            Case 100
                ' Anchor for ids 101 to 112, not a selectable column. OUTER APPLY keeps
                ' confirmations without any JALVEVIA data; JALVEVIA_DATA.ID is then NULL and every JALVEVIA
                ' address column is NULL. Only the newest row by Status_Date is used, and unlike
                ' the status join no status is excluded.
                joinKlausel = " OUTER APPLY (SELECT TOP 1 JALVEVIA.ID  FROM dbo.JALVEVIA_DELIVERY_CONFIRMATION JALVEVIA  " _
                                      & " LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID " _
                                      & " WHERE FF.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID " _
                                      & " ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA "

            ' Id 100 is requested first through the three-argument overload. Its OUTER APPLY text
            ' is then present only once, however many of ids 101 to 112 are chosen.
            Case 101 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                ' The address role is chosen by ID_T_JALVEVIA_ADRESS_TYP. Each alias uses its own type
                ' number, and the alias name must match the expression in GetColumn.
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1 "
            Case 102 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2 "
            Case 103 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3 "
            Case 104 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4 "

            Case 105 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5 "

            Case 106 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6 "
            Case 107 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7 "

            Case 108 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8 "

            Case 109 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9 "
            Case 110 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10 "
            Case 111 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11 "

            Case 112 : pStrFrom = GetFrom(pTyp, 100, pStrFrom)
                joinKlausel = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_DELIVERY_CONFIRMATION AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12 "

            ' Id 300 has no column in GetColumn. It serves as the entry that ids 321 to 335
            ' request so that ANLIEFERBESTAETIGUNG_FREE is joined before their T_RELTABLEn joins.
            Case 300, 301, 302, 303, 304, 305, 306, 307, 308, 309, 310, 311, 312, 313, 314, 315, 316, 317, 318, 319, 320
                joinKlausel = " LEFT JOIN ANLIEFERBESTAETIGUNG_FREE  ON ANLIEFERBESTAETIGUNG_FREE.ID_ANLIEFERBESTAETIGUNG = ANLIEFERBESTAETIGUNG.ID "

            ' For example, id 325 first gets the FREE join through id 300 and then the T_RELTABLE2
            ' join. Ids 324 and 326 produce the same text, so that join is added only once.
            Case 321, 322, 323
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                joinKlausel = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE1 "
            Case 324, 325, 326
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                joinKlausel = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE2 "
            Case 327, 328, 329
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                joinKlausel = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE3 "
            Case 330, 331, 332
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                joinKlausel = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE4 "
            Case 333, 334, 335
                pStrFrom = GetFrom(pTyp, 300, pStrFrom)
                joinKlausel = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = ANLIEFERBESTAETIGUNG_FREE.ID_T_RELTABLE5 "

        End Select

        ' With no clause passed in, the clause starts from the base table. Id 14 with an empty
        ' pStrFrom, for example, gives "ANLIEFERBESTAETIGUNG LEFT JOIN T_ME On ...".
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        If isOuterJoin Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, joinKlausel) = 0, joinKlausel, "")
        Else
            ' The duplicate test compares exact text, so a join shared between ids must be written
            ' identically in each case. For an unmatched id joinKlausel is "", InStr then returns
            ' 1, and the clause comes back unchanged.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, joinKlausel) = 0, joinKlausel, "")
        End If
    End Function


End Class


End Namespace
