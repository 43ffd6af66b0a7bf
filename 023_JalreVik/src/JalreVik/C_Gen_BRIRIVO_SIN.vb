' Describes the selectable fields of the BEREITSMELDUNG report. ComboTypArr lists field ids with
' their captions and groups. GetColumn turns an id into an SQL select expression plus a display
' format, and GetFrom appends the joins that expression needs to a growing FROM text. The three
' share one id space: every id ComboTypArr adds has a case in GetColumn, and GetColumn's
' expressions read the aliases GetFrom's joins create. A shared flag, read once from the
' DEMO_GENERATOR option, sends each method to its Demo_ counterpart first; GetColumn and GetFrom
' fall back to their own tables when that call returns an empty string, but ComboTypArr does not.
Imports LanviVo
Imports MidetorLocCore
Imports LanreTo
Imports JaldeRio
Namespace JalreVik
Public Class C_Gen_BRIRIVO_SIN
    Inherits C_GenOld

    ''' <summary>
    ''' Set once by the shared constructor before any shared member of the class runs, and not
    ''' changed afterwards, so a new DEMO_GENERATOR value only applies when the type is loaded
    ''' again.
    ''' </summary>
    Private Shared useNewGenerator As Boolean
    ''' <summary>
    ''' Only the value 1 switches the demo path on; 0, 2 or any other number keeps the built-in
    ''' tables below. With the demo path on, GetModule is called for BER_MEL and its return value is
    ''' discarded.
    ''' </summary>
    Shared Sub New()
        useNewGenerator = C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then GenModuleRegistry.GetModule("BER_MEL", Nothing)
    End Sub

    ''' <summary>
    ''' Fills pArrComboByRef through Addlv. Each call passes the field id, a caption or caption
    ''' pair, the group the field is listed under, and a flag that is True only for ids 101 and
    ''' above. Entries are added in the order written here, not in id order. With the demo flag on,
    ''' Demo_ComboTypArr builds the whole list and none of the built-in entries are added.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), ByVal pNodeTag As String)
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "BER_MEL")
        Else
            ' Captions are fetched in one batch per group and then looked up by key. Every key
            ' read from lngcol below appears in this list, so an entry that uses a new caption key
            ' needs that key added here too.
            Dim strCol = LoadGeneratorColString(pNodeTag, 1, "2418,4330", "")
            Dim lngcol = LoadGeneratorColString(pNodeTag, 2,
                        " 60, 61, 62, 63, 90,91, 487, 495, 511, 721, 791, 947,499,4588,1070,1071,2768, 2198,2142, 2191, 2194, 2195, 2196, 2197, 2199, 2200, 2201, 2202, 2203," &
                        " 2204, 2208, 2209, 2211, 2213, 2214, 2228, 2229, 2230, 2231, 2232, 2234, 2235, 2243, 2244, 2246, 2247, 2248, 2249, 2250, 2251, 2252, 1874,1875,1845,1846,2630,2631,2233," &
                        "2454,2669,2427,2642,2644,2703,2205,2643,2864,3358,3364,3365,3359,3360,4306,4307,4308,4309,4310,4311,4312,4313,4314,4315,4316,4317,4318,4319,4320,4321,4322,4323,4324,4325,4425,4589,4590,4591,4592,4593", "")

            ' Most entries are grouped under the 2418 column. The free fields and relation lists
            ' from 301 on use 4330, while ids 23, 24 and 101 to 112 use the inherited GrUni_
            ' groups.
            Dim ColIdColumn = strCol("2418")
            Dim ColIdColumnText = strCol("4330")
            ' Prüfe, ob es sich um die Vorlage handelt
            Dim isVorlage As Boolean = (pNodeTag = "BER_MEL_VORLAGE")

            ' Id 1 takes the literal caption "ID" instead of a looked-up key.
            Addlv(pArrComboByRef, 1, New StringsColumn("ID"), ColIdColumn, False)
            ' For the template node, id 2 still maps to BEREITSMELDUNG.NUMMER in GetColumn. Only
            ' its caption changes, from key 2191 to 2864.
            Addlv(pArrComboByRef, 2, If(isVorlage, lngcol("2864"), lngcol("2191")), ColIdColumn, False)
            Addlv(pArrComboByRef, 40, lngcol("90"), ColIdColumn, False)
            Addlv(pArrComboByRef, 41, lngcol("947"), ColIdColumn, False)
            Addlv(pArrComboByRef, 42, lngcol("60"), ColIdColumn, False)
            Addlv(pArrComboByRef, 43, lngcol("62"), ColIdColumn, False)
            Addlv(pArrComboByRef, 44, lngcol("61"), ColIdColumn, False)
            Addlv(pArrComboByRef, 45, lngcol("63"), ColIdColumn, False)
            Addlv(pArrComboByRef, 46, lngcol("2630"), ColIdColumn, False)
            Addlv(pArrComboByRef, 47, lngcol("2631"), ColIdColumn, False)
            Addlv(pArrComboByRef, 3, lngcol("2228"), ColIdColumn, False)
            Addlv(pArrComboByRef, 4, lngcol("2248"), ColIdColumn, False)
            Addlv(pArrComboByRef, 5, lngcol("2229"), ColIdColumn, False)
            Addlv(pArrComboByRef, 6, lngcol("2230"), ColIdColumn, False)

            Addlv(pArrComboByRef, 32, lngcol("2195"), ColIdColumn, False)
            Addlv(pArrComboByRef, 33, lngcol("2194"), ColIdColumn, False)
            Addlv(pArrComboByRef, 34, lngcol("2231"), ColIdColumn, False)
            Addlv(pArrComboByRef, 7, lngcol("2201"), ColIdColumn, False)
            ' A caption pair whose second key is 721 always marks the NUMMER variant of an
            ' address. Here id 8 reads ADR_LIEFERANT.NUMMER while id 7 reads KURZBEZEICHNUNG, and
            ' GetFrom gives both ids one shared join. The same pairing holds for 26/27, 10/11,
            ' 28/29, 30/48, 12/13, 58/59 and 60/61.
            Addlv(pArrComboByRef, 8, {lngcol("2201"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 26, lngcol("2202"), ColIdColumn, False)
            Addlv(pArrComboByRef, 27, {lngcol("2202"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 9, lngcol("2200"), ColIdColumn, False)
            Addlv(pArrComboByRef, 10, lngcol("2232"), ColIdColumn, False)
            Addlv(pArrComboByRef, 11, {lngcol("2232"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 28, lngcol("2203"), ColIdColumn, False)
            Addlv(pArrComboByRef, 29, {lngcol("2203"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 30, lngcol("2204"), ColIdColumn, False)
            Addlv(pArrComboByRef, 48, {lngcol("2204"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 12, lngcol("2247"), ColIdColumn, False)
            Addlv(pArrComboByRef, 13, {lngcol("2247"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 14, lngcol("2233"), ColIdColumn, False)
            Addlv(pArrComboByRef, 20, lngcol("2251"), ColIdColumn, False)
            Addlv(pArrComboByRef, 15, lngcol("511"), ColIdColumn, False)
            Addlv(pArrComboByRef, 16, lngcol("2211"), ColIdColumn, False)
            Addlv(pArrComboByRef, 17, lngcol("487"), ColIdColumn, False)
            Addlv(pArrComboByRef, 49, lngcol("495"), ColIdColumn, False)
            Addlv(pArrComboByRef, 18, lngcol("2243"), ColIdColumn, False)
            Addlv(pArrComboByRef, 19, lngcol("2244"), ColIdColumn, False)
            Addlv(pArrComboByRef, 21, lngcol("2249"), ColIdColumn, False)
            Addlv(pArrComboByRef, 22, lngcol("2250"), ColIdColumn, False)

            ' Ids 23 and 24 both read the BEREITSMELDUNG_ZERT join. Because it is a LEFT JOIN to a
            ' child table, a notice with several such rows appears once per row in the result.
            Addlv(pArrComboByRef, 23, lngcol("2196"), GrUni_LogistikZert, False)
            Addlv(pArrComboByRef, 24, lngcol("2252"), GrUni_LogistikZert, False)
            Addlv(pArrComboByRef, 31, lngcol("2142"), ColIdColumn, False)
            Addlv(pArrComboByRef, 35, lngcol("2214"), ColIdColumn, False)
            Addlv(pArrComboByRef, 36, lngcol("2208"), ColIdColumn, False)
            Addlv(pArrComboByRef, 37, lngcol("2209"), ColIdColumn, False)
            Addlv(pArrComboByRef, 38, lngcol("2234"), ColIdColumn, False)
            Addlv(pArrComboByRef, 39, lngcol("2235"), ColIdColumn, False)
            Addlv(pArrComboByRef, 50, lngcol("1874"), ColIdColumn, False)
            Addlv(pArrComboByRef, 51, lngcol("1875"), ColIdColumn, False)
            Addlv(pArrComboByRef, 52, lngcol("1845"), ColIdColumn, False)
            Addlv(pArrComboByRef, 53, lngcol("1846"), ColIdColumn, False)

            ' The template node leaves out ids 54, 56 and 57 and the whole block from 101 on. All
            ' other entries are shared by both node tags.
            If Not isVorlage Then
                Addlv(pArrComboByRef, 54, lngcol("2454"), ColIdColumn, False)
            End If

            Addlv(pArrComboByRef, 55, lngcol("91"), ColIdColumn, False)
            If Not isVorlage Then
                Addlv(pArrComboByRef, 56, lngcol("2246"), ColIdColumn, False)
                Addlv(pArrComboByRef, 57, lngcol("2669"), ColIdColumn, False)
            End If
            Addlv(pArrComboByRef, 58, {lngcol("2198"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 59, lngcol("2198"), ColIdColumn, False)
            Addlv(pArrComboByRef, 60, {lngcol("2703"), lngcol("721")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 61, lngcol("2703"), ColIdColumn, False)
            Addlv(pArrComboByRef, 62, lngcol("3364"), ColIdColumn, False)
            Addlv(pArrComboByRef, 63, lngcol("3365"), ColIdColumn, False)
            Addlv(pArrComboByRef, 64, lngcol("3358"), ColIdColumn, False)
            Addlv(pArrComboByRef, 65, lngcol("3359"), ColIdColumn, False)
            Addlv(pArrComboByRef, 66, lngcol("3360"), ColIdColumn, False)
            ' Ids 67 and 68 reuse the captions of ids 5 and 6 (keys 2229 and 2230), paired with
            ' 4425. GetColumn returns the ISO week of the same two date columns, DATUM_VON and
            ' DATUM_BIS.
            Addlv(pArrComboByRef, 67, {lngcol("2229"), lngcol("4425")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 68, {lngcol("2230"), lngcol("4425")}, ColIdColumn, False)
            Addlv(pArrComboByRef, 69, lngcol("499"), ColIdColumn, False)
            Addlv(pArrComboByRef, 70, lngcol("4588"), ColIdColumn, False)
            If Not isVorlage Then
                ' JALVEVIA address roles 101 to 112, all resolved through the latest JALVEVIA note in
                ' GetFrom id 100.
                Addlv(pArrComboByRef, 101, lngcol("2198"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 102, lngcol("2200"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 103, lngcol("2201"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 104, lngcol("2202"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 105, lngcol("2642"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 106, lngcol("2199"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 107, lngcol("2644"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 108, lngcol("2703"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 109, lngcol("2203"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 110, lngcol("2204"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 111, lngcol("2643"), GrUni_LogistikJALVEVIA, True)
                Addlv(pArrComboByRef, 112, lngcol("2205"), GrUni_LogistikJALVEVIA, True)
                ' In the relation-list entries from 321 on, the first key selects the table: 4589
                ' to 4593 stand for T_RELTABLE1 to 5. The second key selects the column as
                ' GetColumn maps it: 1070 for KURZ, 1071 for LANG and 2768 for BESCHREIBUNG.
                Addlv(pArrComboByRef, 301, lngcol("4306"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 302, lngcol("4307"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 303, lngcol("4308"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 304, lngcol("4309"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 305, lngcol("4310"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 306, lngcol("4311"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 307, lngcol("4312"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 308, lngcol("4313"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 309, lngcol("4314"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 310, lngcol("4315"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 311, lngcol("4316"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 312, lngcol("4317"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 313, lngcol("4318"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 314, lngcol("4319"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 315, lngcol("4320"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 316, lngcol("4321"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 317, lngcol("4322"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 318, lngcol("4323"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 319, lngcol("4324"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 320, lngcol("4325"), ColIdColumnText, True)
                Addlv(pArrComboByRef, 321, {lngcol("4589"), lngcol("1070")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 322, {lngcol("4589"), lngcol("1071")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 323, {lngcol("4589"), lngcol("2768")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 324, {lngcol("4590"), lngcol("1070")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 325, {lngcol("4590"), lngcol("1071")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 326, {lngcol("4590"), lngcol("2768")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 327, {lngcol("4591"), lngcol("1070")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 328, {lngcol("4591"), lngcol("1071")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 329, {lngcol("4591"), lngcol("2768")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 330, {lngcol("4592"), lngcol("1070")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 331, {lngcol("4592"), lngcol("1071")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 332, {lngcol("4592"), lngcol("2768")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 333, {lngcol("4593"), lngcol("1070")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 334, {lngcol("4593"), lngcol("1071")}, ColIdColumnText, True)
                Addlv(pArrComboByRef, 335, {lngcol("4593"), lngcol("2768")}, ColIdColumnText, True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the SQL expression for a field id and sets its display format through
    ''' pstrFormatByRef. The built-in table never sets an aggregate. An id without a case, such as
    ''' 25, returns an empty string with an empty format.
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        ' Both captions are loaded on every call, though only id 36 uses them.
        Dim strCol = C_Loc.LoadColString(0, "1294,1295", "")
        ' The outputs are reset first, so an unmatched id yields empty strings. If Demo_GetColumn
        ' returns an empty string, whatever it wrote into the two ByRef outputs is kept, except
        ' where the matching case below sets its own format.
        GetColumn = "" : pstrAgregateByRef = "" : pstrFormatByRef = ""
        If useNewGenerator Then
            Dim demoColumn = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If demoColumn <> "" Then Return CStr(demoColumn)
        End If
        Select Case pId
            Case 1 : GetColumn = "BEREITSMELDUNG.ID" : pstrFormatByRef = "0"
            Case 2 : GetColumn = "BEREITSMELDUNG.NUMMER"
            Case 3 : GetColumn = "BEREITSMELDUNG.NUMMER_EXTERN"
            Case 4 : GetColumn = "BEREITSMELDUNG.PROJEKT_NR_EXTERN"
            Case 5 : GetColumn = "BEREITSMELDUNG.DATUM_VON" : pstrFormatByRef = "dd.MM.yyyy"
            Case 6 : GetColumn = "BEREITSMELDUNG.DATUM_BIS" : pstrFormatByRef = "dd.MM.yyyy"
            Case 7 : GetColumn = "ADR_LIEFERANT.KURZBEZEICHNUNG"
            Case 8 : GetColumn = "ADR_LIEFERANT.NUMMER"
            Case 9 : GetColumn = "ADR_EINKAUFER.KURZBEZEICHNUNG"
            Case 10 : GetColumn = "ADR_TRANSPORTER.KURZBEZEICHNUNG"
            Case 11 : GetColumn = "ADR_TRANSPORTER.NUMMER"
            Case 12 : GetColumn = "ADR_LIEFERUNG.KURZBEZEICHNUNG"
            Case 13 : GetColumn = "ADR_LIEFERUNG.NUMMER"
            Case 14 : GetColumn = "BEREITSMELDUNG.MENGE_GESAMT" : pstrFormatByRef = "0.000"
            ' Lookup-table columns such as T_ME, T_HOLZSORTE and T_HOLZART resolve only after
            ' GetFrom has added the join for ids 15 to 17.
            Case 15 : GetColumn = "T_ME.KURZ"
            Case 16 : GetColumn = "T_HOLZSORTE.KURZ"
            Case 17 : GetColumn = "T_HOLZART.KURZ"
            Case 18 : GetColumn = "BEREITSMELDUNG.DATUM_FREIGABE" : pstrFormatByRef = "dd.MM.yyyy"
            Case 19 : GetColumn = "USERS_FREIGABE.KURZ"
            ' Computes the open quantity: the MENGE_FREIG_ABFRACHT value, or MENGE_GESAMT when
            ' that is NULL, minus the order sum from GetFrom's TRANSPORTAUFTRAG_MENGE. For
            ' example, with MENGE_FREIG_ABFRACHT NULL, MENGE_GESAMT 100 and orders of 30 and 20,
            ' the result is 100 − 50 = 50. A notice with no orders gets 100, because ISNULL turns
            ' the missing sum into 0.
            Case 20 : GetColumn = "ISNULL(BEREITSMELDUNG.MENGE_FREIG_ABFRACHT,BEREITSMELDUNG.MENGE_GESAMT) - ISNULL(TRANSPORTAUFTRAG_MENGE.MENGE,0)" : pstrFormatByRef = "0.000"
            ' Reads the derived table BEREITSMELDUNG_STATUS that GetFrom builds for ids 21 and 22.
            Case 21 : GetColumn = "BEREITSMELDUNG_STATUS.STATUS_GER"
            Case 22 : GetColumn = "BEREITSMELDUNG_STATUS.ST_DAT" : pstrFormatByRef = "dd.MM.yyyy HH:mm:ss"
            Case 23 : GetColumn = "T_ZERT_ART.KURZ"
            Case 24 : GetColumn = "BEREITSMELDUNG_ZERT.PROZENT" : pstrFormatByRef = "0"
            Case 26 : GetColumn = "ADR_SUBLIEFERANT.KURZBEZEICHNUNG"
            Case 27 : GetColumn = "ADR_SUBLIEFERANT.NUMMER"
            Case 28 : GetColumn = "ADR_LOGISTIKKOORDINATOR.KURZBEZEICHNUNG"
            Case 29 : GetColumn = "ADR_LOGISTIKKOORDINATOR.NUMMER"
            Case 30 : GetColumn = "ADR_LOGISTIKANSPRECHPARTNER.KURZBEZEICHNUNG"
            Case 31 : GetColumn = "ADR_LAGERPLATZ.LAGERNAME" '19.05.2008
            Case 32 : GetColumn = "T_LIEFERART.KURZ" '19.05.2008
            Case 33 : GetColumn = "VERTRAG_KOPF.NUMMER" '30.04.2009
            Case 34 : GetColumn = "BEREITSMELDUNG.VERTRAG_NR_EXTERN" '22.12.2011
            Case 35 : GetColumn = "BEREITSMELDUNG.BEMERKUNG"  '28.01.2012
            ' Renders the flag as one of two localized texts, and a NULL flag falls to the ELSE
            ' text. Single quotes inside the text are doubled so it stays one SQL literal; for
            ' example, it's becomes 'it''s'.
            Case 36 : GetColumn = "(CASE WHEN BEREITSMELDUNG.IST_IMMER_BEFAHRBAR = 1 THEN '" & Replace(CStr(strCol("1294")), "'", "''") & "' ELSE '" & Replace(CStr(strCol("1295")), "'", "''") & "' END)" '20.03.2012
            Case 37 : GetColumn = "T_TRANSPORTMITTEL.KURZ" '20.03.2012
            Case 38 : GetColumn = "BEREITSMELDUNG.MENGE_FREIG_ABFRACHT" : pstrFormatByRef = "0.000" '16.04.2013
            Case 39 : GetColumn = "BEREITSMELDUNG.MENGE_TAG" : pstrFormatByRef = "0.000"
            ' Ids 40 and 41 share one ACL join. Id 55 reads the same table under the alias
            ' BEREITSMELDUNG_ACL_ORG, so it can be selected alongside them.
            Case 40 : GetColumn = "ACL.KURZ"
            Case 41 : GetColumn = "ACL.LANG"
            Case 42 : GetColumn = "USERS.KURZ"
            Case 43 : GetColumn = "BEREITSMELDUNG.DATUM" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 44 : GetColumn = "USERS_AND.KURZ"
            Case 45 : GetColumn = "BEREITSMELDUNG.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 46 : GetColumn = "USERS_STORNO.KURZ"
            Case 47 : GetColumn = "BEREITSMELDUNG.DATUM_STORNO" : pstrFormatByRef = "dd.MM.yyyy"
            Case 48 : GetColumn = "ADR_LOGISTIKANSPRECHPARTNER.NUMMER" '16.09.2011
            Case 49 : GetColumn = "T_GKL.KURZ"
            ' Ids 50 to 53 all read GEO_POSITION, which GetFrom joins once for all four.
            Case 50 : GetColumn = "dbo.GetCoordinate_Y(GEO_POSITION.GEO)" : pstrFormatByRef = "0f" '03.03.2016
            Case 51 : GetColumn = "dbo.GetCoordinate_X(GEO_POSITION.GEO)" : pstrFormatByRef = "0f" '03.03.2016
            Case 52 : GetColumn = "dbo.GetCoordinate_Y_DMS(GEO_POSITION.GEO)" '03.03.2016
            Case 53 : GetColumn = "dbo.GetCoordinate_X_DMS(GEO_POSITION.GEO)" '03.03.2016
            Case 54 : GetColumn = "BEREITSMELDUNG.DATUM_SENDEN" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 55 : GetColumn = "BEREITSMELDUNG_ACL_ORG.KURZ"
            Case 56 : GetColumn = "USERS_ABGESCHLOSSEN.KURZ"
            Case 57 : GetColumn = "BEREITSMELDUNG.DATUM_ABGESCHLOSSEN" : pstrFormatByRef = "dd.MM.yyyy"
            ' Ids 58 to 61 are number and name pairs over ADR_KUNDE and ADR_ABHOLADRESSE, each
            ' pair sharing one GetFrom join.
            Case 58 : GetColumn = "ADR_KUNDE.NUMMER"
            Case 59 : GetColumn = "ADR_KUNDE.KURZBEZEICHNUNG"
            Case 60 : GetColumn = "ADR_ABHOLADRESSE.NUMMER"
            Case 61 : GetColumn = "ADR_ABHOLADRESSE.KURZBEZEICHNUNG"
            ' VERTRAG_KOPF_KUNDE is a second alias of VERTRAG_KOPF, so this contract and the one
            ' read by id 33 can appear in the same query.
            Case 62 : GetColumn = "VERTRAG_KOPF_KUNDE.NUMMER"
            Case 63 : GetColumn = "T_LIEFERART_KUNDE.KURZ"
            Case 64 : GetColumn = "BEREITSMELDUNG.LIEFERANT_VERTRAG_NR"
            ' LI_SUM and LI_LAST are derived tables built by GetFrom ids 65 and 66. A notice
            ' without matching delivery notes shows NULL here.
            Case 65 : GetColumn = "LI_SUM.MENGE" : pstrFormatByRef = "0.000"
            Case 66 : GetColumn = "LI_LAST.RESTMENGE" : pstrFormatByRef = "0.000"
            ' SQL Server's iso_week follows ISO 8601 numbering, so early-January dates can return
            ' week 52 or 53 of the previous year.
            Case 67 : GetColumn = "datepart(iso_week, BEREITSMELDUNG.DATUM_VON)" : pstrFormatByRef = "0"
            Case 68 : GetColumn = "datepart(iso_week, BEREITSMELDUNG.DATUM_BIS)" : pstrFormatByRef = "0"
            Case 69 : GetColumn = "T_STKL.KURZ"
            ' The number of decimals comes from the LAENGE_DEC app setting. A value of 3 gives the
            ' format 0.000, and 0 gives "0." because StrDup then returns an empty string.
            Case 70 : GetColumn = "BEREITSMELDUNG.LAENGE" : pstrFormatByRef = "0." & StrDup(C_AppSettings.GetAppSettings(Of Int32)("LAENGE_DEC"), "0")

                'JALVEVIA
            Case 101 : GetColumn = "ISNULL(JALVEVIA_KUNDE.Addressname, ISNULL(JALVEVIA_KUNDE.FirstName,'') + ' ' + ISNULL(JALVEVIA_KUNDE.Surname,''))  "  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 102 : GetColumn = "ISNULL(JALVEVIA_EINKAUFER.Addressname, ISNULL(JALVEVIA_EINKAUFER.FirstName,'') + ' ' + ISNULL(JALVEVIA_EINKAUFER.Surname,''))  "  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 103 : GetColumn = "ISNULL(JALVEVIA_LIEFERANT.Addressname, ISNULL(JALVEVIA_LIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERANT.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 104 : GetColumn = "ISNULL(JALVEVIA_SUBLIEFERANT.Addressname, ISNULL(JALVEVIA_SUBLIEFERANT.FirstName,'') + ' ' + ISNULL(JALVEVIA_SUBLIEFERANT.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 105 : GetColumn = "ISNULL(JALVEVIA_ERSTELLER.Addressname, ISNULL(JALVEVIA_ERSTELLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ERSTELLER.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 106 : GetColumn = "ISNULL(JALVEVIA_TRANSPORTER.Addressname, ISNULL(JALVEVIA_TRANSPORTER.FirstName,'') + ' ' + ISNULL(JALVEVIA_TRANSPORTER.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 107 : GetColumn = "ISNULL(JALVEVIA_FAHRER.Addressname, ISNULL(JALVEVIA_FAHRER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FAHRER.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 108 : GetColumn = "ISNULL(JALVEVIA_ABHOLUNG.Addressname, ISNULL(JALVEVIA_ABHOLUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_ABHOLUNG.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 109 : GetColumn = "ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Addressname, ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.FirstName,'') + ' ' + ISNULL(JALVEVIA_LOGISTIKKOORDINATOR.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 110 : GetColumn = "ISNULL(JALVEVIA_ANSPRECHPARTNER.Addressname, ISNULL(JALVEVIA_ANSPRECHPARTNER.FirstName,'') + ' ' + ISNULL(JALVEVIA_ANSPRECHPARTNER.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 111 : GetColumn = "ISNULL(JALVEVIA_FRACHTZAHLER.Addressname, ISNULL(JALVEVIA_FRACHTZAHLER.FirstName,'') + ' ' + ISNULL(JALVEVIA_FRACHTZAHLER.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE
            Case 112 : GetColumn = "ISNULL(JALVEVIA_LIEFERUNG.Addressname, ISNULL(JALVEVIA_LIEFERUNG.FirstName,'') + ' ' + ISNULL(JALVEVIA_LIEFERUNG.Surname,''))"  ' JALVEVIA_SUPPLY_INFORMATION_NOTE

                'Freifelder
            Case 301 : GetColumn = "BEREITSMELDUNG_FREE.FREIDATUM1" : pstrFormatByRef = "dd.MM.yyyy"
            Case 302 : GetColumn = "BEREITSMELDUNG_FREE.FREIDATUM2" : pstrFormatByRef = "dd.MM.yyyy"
            Case 303 : GetColumn = "BEREITSMELDUNG_FREE.FREIDATUM3" : pstrFormatByRef = "dd.MM.yyyy"
            Case 304 : GetColumn = "BEREITSMELDUNG_FREE.FREIDATUM4" : pstrFormatByRef = "dd.MM.yyyy"
            Case 305 : GetColumn = "BEREITSMELDUNG_FREE.FREIDATUM5" : pstrFormatByRef = "dd.MM.yyyy"

            Case 306 : GetColumn = "BEREITSMELDUNG_FREE.FREITEXT1"
            Case 307 : GetColumn = "BEREITSMELDUNG_FREE.FREITEXT2"
            Case 308 : GetColumn = "BEREITSMELDUNG_FREE.FREITEXT3"
            Case 309 : GetColumn = "BEREITSMELDUNG_FREE.FREITEXT4"
            Case 310 : GetColumn = "BEREITSMELDUNG_FREE.FREITEXT5"

            Case 311 : GetColumn = "BEREITSMELDUNG_FREE.FREINUM1" : pstrFormatByRef = "0.00"
            Case 312 : GetColumn = "BEREITSMELDUNG_FREE.FREINUM2" : pstrFormatByRef = "0.00"
            Case 313 : GetColumn = "BEREITSMELDUNG_FREE.FREINUM3" : pstrFormatByRef = "0.00"
            Case 314 : GetColumn = "BEREITSMELDUNG_FREE.FREINUM4" : pstrFormatByRef = "0.00"
            Case 315 : GetColumn = "BEREITSMELDUNG_FREE.FREINUM5" : pstrFormatByRef = "0.00"

            Case 316 : GetColumn = "BEREITSMELDUNG_FREE.FREIBIT1"
            Case 317 : GetColumn = "BEREITSMELDUNG_FREE.FREIBIT2"
            Case 318 : GetColumn = "BEREITSMELDUNG_FREE.FREIBIT3"
            Case 319 : GetColumn = "BEREITSMELDUNG_FREE.FREIBIT4"
            Case 320 : GetColumn = "BEREITSMELDUNG_FREE.FREIBIT5"

                ' Relationslisten
            Case 321 : GetColumn = "T_RELTABLE1.KURZ"
            Case 322 : GetColumn = "T_RELTABLE1.LANG"
            Case 323 : GetColumn = "T_RELTABLE1.BESCHREIBUNG"
            Case 324 : GetColumn = "T_RELTABLE2.KURZ"
            Case 325 : GetColumn = "T_RELTABLE2.LANG"
            Case 326 : GetColumn = "T_RELTABLE2.BESCHREIBUNG"
            Case 327 : GetColumn = "T_RELTABLE3.KURZ"
            Case 328 : GetColumn = "T_RELTABLE3.LANG"
            Case 329 : GetColumn = "T_RELTABLE3.BESCHREIBUNG"
            Case 330 : GetColumn = "T_RELTABLE4.KURZ"
            Case 331 : GetColumn = "T_RELTABLE4.LANG"
            Case 332 : GetColumn = "T_RELTABLE4.BESCHREIBUNG"
            Case 333 : GetColumn = "T_RELTABLE5.KURZ"
            Case 334 : GetColumn = "T_RELTABLE5.LANG"
            Case 335 : GetColumn = "T_RELTABLE5.BESCHREIBUNG"
        End Select
    End Function

    ''' <summary>
    ''' Appends the join that an id needs to pStrFrom, the FROM text built so far, and returns the
    ''' result. Ids whose GetColumn expression reads only BEREITSMELDUNG, such as 1 to 6 or 14, have
    ''' no case. They return pStrFrom unchanged, or the base table when pStrFrom is empty.
    ''' </summary>
    Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim strJoin As String = "", InGroupBy As Boolean
        ' Set before the demo call, so Demo_GetFrom receives BEREITSMELDUNG and may overwrite it.
        ' A value it writes stays in place even when it returns an empty string.
        pBasicTableByRef = "BEREITSMELDUNG"
        If useNewGenerator Then
            Dim demoFrom = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If demoFrom <> "" Then Return demoFrom
        End If
        Select Case pId
            ' Ids that share an alias produce identical join text. Requesting both 7 and 8
            ' therefore leaves a single join after the containment check at the end.
            Case 7, 8 : strJoin = " LEFT JOIN ADR ADR_LIEFERANT On ADR_LIEFERANT.ID = BEREITSMELDUNG.ID_ADR_LIEFERANT "
            Case 9 : strJoin = " LEFT JOIN ADR ADR_EINKAUFER ON ADR_EINKAUFER.ID = BEREITSMELDUNG.ID_ADR_EINKAUFER "
            Case 10, 11 : strJoin = " LEFT JOIN ADR ADR_TRANSPORTER On ADR_TRANSPORTER.ID = BEREITSMELDUNG.ID_ADR_TRANSPORTER "
            Case 12, 13 : strJoin = " LEFT JOIN ADR ADR_LIEFERUNG On ADR_LIEFERUNG.ID = BEREITSMELDUNG.ID_ADR_LIEFERUNG "
            Case 15 : strJoin = " LEFT JOIN T_ME On T_ME.ID =  BEREITSMELDUNG.ID_T_ME "
            Case 16 : strJoin = " LEFT JOIN T_HOLZSORTE On T_HOLZSORTE.ID =  BEREITSMELDUNG.ID_T_HOLZSORTE "
            Case 17 : strJoin = " LEFT JOIN T_HOLZART On T_HOLZART.ID =  BEREITSMELDUNG.ID_T_HOLZART "
            Case 19 : strJoin = " LEFT JOIN USERS USERS_FREIGABE On USERS_FREIGABE.ID = BEREITSMELDUNG.ID_USERS_FREIGABE"
            ' Sums MENGE per notice over orders whose DATUM_STORNO is NULL. The LEFT JOIN keeps
            ' notices that have no orders, giving them a NULL sum, which GetColumn id 20 treats as
            ' 0.
            Case 20 : strJoin = " LEFT JOIN ( Select SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM TRANSPORTAUFTRAG WHERE TRANSPORTAUFTRAG.DATUM_STORNO IS NULL " &
                " GROUP BY ID_BEREITSMELDUNG) TRANSPORTAUFTRAG_MENGE On TRANSPORTAUFTRAG_MENGE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID" '03.12.2011
            Case 21, 22
                ' Latest JALVEVIA status per notice, ignoring status 40. The inner query finds the
                ' newest Status_Date, and the outer one fetches the status row with exactly that
                ' date. Two notes sharing that newest date give the notice two rows. A notice
                ' without a qualifying status gets NULL status and date.
                strJoin = " LEFT JOIN ( " &
                    " SELECT BEREITSMELDUNG.ID ,LAST_STATUS.DATUM AS ST_DAT, T_JALVEVIA_STATUS.LANG  STATUS_GER FROM BEREITSMELDUNG" &
                    " LEFT JOIN JALVEVIA_FILE FF_STATUS ON FF_STATUS.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID" &
                    " LEFT JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE FSIN_STATUS " &
                    " ON FSIN_STATUS.ID_JALVEVIA_FILE = FF_STATUS.ID" &
                    " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = FSIN_STATUS.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 " &
                    " INNER JOIN( SELECT BEREITSMELDUNG.ID ,MAX(  S.Status_Date) AS DATUM FROM BEREITSMELDUNG" &
                    " LEFT JOIN JALVEVIA_FILE F ON F.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID" &
                    " LEFT JOIN JALVEVIA_SUPPLY_INFORMATION_NOTE S ON S.ID_JALVEVIA_FILE = F.ID" &
                    " INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = S.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40" &
                    " GROUP BY BEREITSMELDUNG.ID) LAST_STATUS ON LAST_STATUS.ID = BEREITSMELDUNG.ID AND LAST_STATUS.DATUM = FSIN_STATUS.Status_Date )" &
                    "  BEREITSMELDUNG_STATUS On BEREITSMELDUNG_STATUS.ID = BEREITSMELDUNG.ID"
            ' pStrFrom is first replaced by what C_GenOld.GetFrom returns for id 24. That matters
            ' because this join's condition reads BEREITSMELDUNG_ZERT, which id 24's case joins.
            Case 23 : pStrFrom = C_GenOld.GetFrom(pTyp, 24, pStrFrom) : strJoin = " LEFT JOIN T_ZERT_ART  ON T_ZERT_ART.ID = BEREITSMELDUNG_ZERT.ID_T_ZERT_ART "
            Case 24 : strJoin = " LEFT JOIN BEREITSMELDUNG_ZERT  ON BEREITSMELDUNG_ZERT.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID "
            Case 26, 27 : strJoin = " LEFT JOIN ADR ADR_SUBLIEFERANT On ADR_SUBLIEFERANT.ID = BEREITSMELDUNG.ID_ADR_SUBLIEFERANT "
            Case 28, 29 : strJoin = " LEFT JOIN ADR ADR_LOGISTIKKOORDINATOR On ADR_LOGISTIKKOORDINATOR.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKKOORDINATOR "
            Case 30, 48 : strJoin = " LEFT JOIN ADR ADR_LOGISTIKANSPRECHPARTNER On ADR_LOGISTIKANSPRECHPARTNER.ID = BEREITSMELDUNG.ID_ADR_LOGISTIKANSPRECHPARTNER "
            Case 31 : strJoin = " LEFT JOIN ADR_LAGERPLATZ  On ADR_LAGERPLATZ.ID =  BEREITSMELDUNG.ID_ADR_LAGERPLATZ " '19.05.2008
            ' Same pattern as id 23: T_LIEFERART is reached through VERTRAG_KOPF, so id 33 is
            ' requested first. Id 63 does the same through id 62's VERTRAG_KOPF_KUNDE alias.
            Case 32 : pStrFrom = C_GenOld.GetFrom(pTyp, 33, pStrFrom) : strJoin = " LEFT JOIN T_LIEFERART  On T_LIEFERART.ID =  VERTRAG_KOPF.ID_T_LIEFERART " '19.05.2008
            Case 33 : strJoin = " LEFT JOIN VERTRAG_KOPF  On VERTRAG_KOPF.ID =  BEREITSMELDUNG.ID_VERTRAG_KOPF " '30.04.2009
            Case 37 : strJoin = " LEFT JOIN T_TRANSPORTMITTEL  On T_TRANSPORTMITTEL.ID =  BEREITSMELDUNG.ID_T_TRANSPORTMITTEL "  '20.03.2012
            Case 40, 41 : strJoin = " LEFT JOIN ACL ON ACL.ID = BEREITSMELDUNG.ID_ACL "
            Case 42 : strJoin = " LEFT JOIN USERS ON USERS.ID = BEREITSMELDUNG.ID_USERS"
            Case 44 : strJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = BEREITSMELDUNG.ID_USERS_ANDERUNG"
            Case 46 : strJoin = " LEFT JOIN USERS USERS_STORNO ON USERS_STORNO.ID = BEREITSMELDUNG.ID_USERS_STORNO"
            Case 49 : strJoin = " LEFT JOIN T_GKL  On T_GKL.ID =  BEREITSMELDUNG.ID_T_GKL "
            Case 50, 51, 52, 53 : strJoin = " LEFT JOIN GEO_POSITION  ON GEO_POSITION.ID = BEREITSMELDUNG.ID_GEO_POSITION "   '03.03.2016
            Case 55 : strJoin = " LEFT JOIN ACL BEREITSMELDUNG_ACL_ORG ON BEREITSMELDUNG_ACL_ORG.ID = BEREITSMELDUNG.ID_ACL_ORG "
            Case 56 : strJoin = " LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = BEREITSMELDUNG.ID_USERS_ABGESCHLOSSEN"
            Case 58, 59 : strJoin = " LEFT JOIN ADR ADR_KUNDE On ADR_KUNDE.ID = BEREITSMELDUNG.ID_ADR_KUNDE "
            Case 60, 61 : strJoin = " LEFT JOIN ADR ADR_ABHOLADRESSE On ADR_ABHOLADRESSE.ID = BEREITSMELDUNG.ID_ADR_ABHOLADRESSE "
            Case 62 : strJoin = " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_KUNDE ON VERTRAG_KOPF_KUNDE.ID = BEREITSMELDUNG.ID_VERTRAG_KOPF_KUNDE "
            Case 63 : pStrFrom = C_GenOld.GetFrom(pTyp, 62, pStrFrom) : strJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_KUNDE ON T_LIEFERART_KUNDE.ID = VERTRAG_KOPF_KUNDE.ID_T_LIEFERART "
            ' Sums MENGE per notice over delivery notes with IST_VORFRACHT = 0 and DATUM_STORNO
            ' NULL. Notices without such notes get NULL in LI_SUM.
            Case 65 : strJoin = " LEFT JOIN ( SELECT SUM(MENGE) As MENGE ,ID_BEREITSMELDUNG FROM LIEFERSCHEIN WHERE LIEFERSCHEIN.IST_VORFRACHT = 0 AND LIEFERSCHEIN.DATUM_STORNO IS NULL" &
                " GROUP BY ID_BEREITSMELDUNG) LI_SUM On LI_SUM.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID"
            ' Takes RESTMENGE from the note with the newest DATUM_LIEFERSCHEIN per notice. Every
            ' note sharing that newest date matches, so such a notice appears once per tied note.
            Case 66 : strJoin = " LEFT JOIN (  SELECT T.ID_BEREITSMELDUNG,T.RESTMENGE  FROM LIEFERSCHEIN T " &
                " INNER JOIN ( " &
                " SELECT ID_BEREITSMELDUNG,MAX(DATUM_LIEFERSCHEIN) as LAST_LIEFER_DATUM  FROM LIEFERSCHEIN  WHERE ID_BEREITSMELDUNG IS NOT NULL " &
                " GROUP BY ID_BEREITSMELDUNG) L ON L.ID_BEREITSMELDUNG = T.ID_BEREITSMELDUNG and L.LAST_LIEFER_DATUM = T.DATUM_LIEFERSCHEIN ) LI_LAST " &
                "on LI_LAST.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID "    '19.07.2023
            Case 69 : strJoin = " LEFT JOIN T_STKL On T_STKL.ID =  BEREITSMELDUNG.ID_T_STKL "
            Case 71
                strJoin = " LEFT JOIN BEREITSMELDUNG_EUDR_KOPF " &
                  " ON BEREITSMELDUNG_EUDR_KOPF.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID "
            Case 100
                ' Not a column of its own. It defines JALVEVIA_DATA, the single newest JALVEVIA note per
                ' notice by Status_Date, for ids 101 to 112. OUTER APPLY keeps notices without any
                ' note, with JALVEVIA_DATA.ID NULL.
                strJoin = " OUTER APPLY (SELECT TOP 1 JALVEVIA.ID " &
                    " FROM dbo.JALVEVIA_SUPPLY_INFORMATION_NOTE JALVEVIA" &
                    "   LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID" &
                    "  WHERE FF.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID" &
                    "  ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA "

            ' Each role joins the same JALVEVIA_ADDRESS table under its own alias, filtered by
            ' ID_T_JALVEVIA_ADRESS_TYP. Several roles can therefore sit in one query without clashing.
            ' Each first pulls in JALVEVIA_DATA through id 100.
            Case 101 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1 " ' JALVEVIA ADDRESS
            Case 102 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2 " ' JALVEVIA ADDRESS
            Case 103 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3 " ' JALVEVIA ADDRESS
            Case 104 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4 " ' JALVEVIA ADDRESS
            Case 105 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5 " ' JALVEVIA ADDRESS
            Case 106 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6 " ' JALVEVIA ADDRESS
            Case 107 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7 " ' JALVEVIA ADDRESS
            Case 108 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8 " ' JALVEVIA ADDRESS
            Case 109 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9 " ' JALVEVIA ADDRESS
            Case 110 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10 " ' JALVEVIA ADDRESS
            Case 111 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11 " ' JALVEVIA ADDRESS
            Case 112 : pStrFrom = C_GenOld.GetFrom(pTyp, 100, pStrFrom) : strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_SUPPLY_INFORMATION_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12 " ' JALVEVIA ADDRESS

                ' Freifelder
            Case 300 To 320 : strJoin = " LEFT JOIN BEREITSMELDUNG_FREE  ON BEREITSMELDUNG_FREE.ID_BEREITSMELDUNG = BEREITSMELDUNG.ID "

                ' Relationslisten
            Case 321, 322, 323 : pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE1 "
            Case 324, 325, 326 : pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE2 "
            Case 327, 328, 329 : pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE3 "
            Case 330, 331, 332 : pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE4 "
            Case 333, 334, 335 : pStrFrom = C_GenOld.GetFrom(pTyp, 300, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = BEREITSMELDUNG_FREE.ID_T_RELTABLE5 "
        End Select
        ' An empty start becomes the base table. The join is appended only if its exact text is
        ' not already inside pStrFrom; the comparison is binary, so the same join written with
        ' different case or spacing would be added twice. For an unmatched id the join is empty,
        ' and InStr finds an empty string at position 1, so nothing is added.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        If InGroupBy Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strJoin, CompareMethod.Binary) = 0, strJoin, "")
        Else
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, strJoin, CompareMethod.Binary) = 0, strJoin, "")
        End If
    End Function

End Class
End Namespace
