' Builds the FROM text, a base table followed by joins, that a query needs in order to reach the
' column with a given numeric id. GetFrom maps each id to its own join string. Before adding that
' join, it requests the joins it depends on by calling the three-argument GetFrom overload with a
' prerequisite id and feeding the accumulated text back in as pStrFrom. This builds chains outward
' from HAB_KOPF, such as 88 → 81 → 39. A join whose exact text is already present is not appended
' again. Ids that no case lists fall through to threshold ranges, which look up lazily loaded
' column lists, and an optional newer generator may answer before any of this runs.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports LanreTo
Imports WfpLocCore

Namespace WfpNGgen
Partial Public Class C_Gen_HAB
    Inherits C_GenOld

    ''' <summary>
    ''' Returns the FROM text for column id pId, which is pStrFrom extended by the joins pId needs.
    ''' pStrFrom is both input and working value. Each prerequisite call replaces it with its own
    ''' result, so at the end it holds every earlier join and only this id's strJoin is left to
    ''' append. pTyp is never read here directly; it is only passed on to nested calls, to
    ''' Demo_GetFrom and to LoadAlAuftrag.
    ''' </summary>
    Public Shared Overloads Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String


        ' This flag is not set True anywhere in this method, so the Else branch at the end runs
        ' and the returned text carries no leading FROM keyword.
        Dim rChkFrom As Boolean = False
        ' Holds the join text of pId itself. It stays empty for ids whose columns need no join of
        ' their own or that only need prerequisites, such as 259; the result is then just the
        ' accumulated pStrFrom.
        Dim strJoin As String = ""

        ' Assigned before the new generator is tried, so the caller has the base table name on the
        ' fallback path as well. It is also the table the FROM text starts with when pStrFrom
        ' arrives empty.
        pBasicTableByRef = "HAB_KOPF"

        ' When useNewGenerator is on, Demo_GetFrom gets the first try. A non-empty answer is
        ' returned as is and none of the cases below run. An empty answer counts as no result, and
        ' the Select below builds the text instead.
        If useNewGenerator Then
            Dim strSuccess = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If strSuccess <> "" Then
                GetFrom = strSuccess
                Exit Function
            End If
        End If


        ' Hier kommen die Felder, die einfach in der Tabelle HAB_KOPF stehen 
        Select Case pId
            Case 2, 41, 263
                strJoin = " INNER JOIN HAB_KOPF_DEF ON HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID"
            Case 3, 4
                strJoin = " LEFT JOIN ACL ON ACL.ID = HAB_KOPF.ID_ACL"
            Case 6, 7, 21, 34, 135, 136, 137, 138, 139, 140, 141, 142, 143, 144, 145, 146, 147, 148, 149 _
            , 371, 372, 373, 374, 375
                ' These ids only need HAB_KOPF_DEF, so strJoin stays empty and the result is
                ' whatever the id-2 request returns. Requesting id 2 instead of copying its text
                ' keeps one spelling of that join. The final InStr check only recognises identical
                ' text, so a differently written copy would be appended a second time.
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
            Case 155, 156
                ' T_HABART is reached through HAB.ID_T_HABART, so HAB (id 39) has to be joined
                ' first, or the ON clause would refer to a table not yet in the FROM text.
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_HABART ON T_HABART.ID = HAB.ID_T_HABART"
            Case 13, 35
                strJoin = " LEFT JOIN T_FWJ ON T_FWJ.ID = HAB_KOPF.ID_T_FWJ"
            Case 14
                ' This ADR join has no alias. Every other ADR join in this method (91, 309, 411,
                ' 506, 589, 943 and the others) uses its own alias, so that both can appear in one
                ' FROM clause without a name clash.
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN ADR ON  ADR.ID = HAB_KOPF_DEF.ID_ADR_WB"
            Case 15, 36
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_ZUGANGSART ON T_ZUGANGSART.ID = HAB_KOPF_DEF.ID_T_ZUGANGSART"
            Case 16, 37
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_VK ON T_LIEFERART_VK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_VK"
            Case 17, 38
                ' 16 and 17 both join T_LIEFERART, so each uses its own alias, _VK or _EK. Without
                ' them, a query that needs both columns would name the same table twice.
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_EK ON T_LIEFERART_EK.ID = HAB_KOPF_DEF.ID_T_LIEFERART_EK"
            Case 18, 244
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_EINSCHLAGSART ON T_EINSCHLAGSART.ID = HAB_KOPF_DEF.ID_T_EINSCHLAGSART"
            Case 19, 25
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_RUECKEART ON T_RUECKEART.ID = HAB_KOPF_DEF.ID_T_RUECKEART"
            Case 20, 245
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_ABFUHR ON T_ABFUHR.ID = HAB_KOPF_DEF.ID_T_ABFUHR"
            Case 22, 246
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_PROJEKT ON T_PROJEKT.ID = HAB_KOPF_DEF.ID_T_PROJEKT"
            Case 23, 24, 247
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_OBJEKT ON T_OBJEKT.ID = HAB_KOPF_DEF.ID_T_OBJEKT"
            Case 26 ' Anzahl Lose
                ' The derived table groups by ID_HAB_KOPF before the join, so each HAB_KOPF row
                ' meets at most one count row and is not multiplied. HAB_KOPF rows without any
                ' HAB_LOS_KOPF row get COUNT_ID NULL, not 0.
                strJoin = " LEFT JOIN (Select HAB_LOS_KOPF.ID_HAB_KOPF, COUNT(HAB_LOS_KOPF.ID) As COUNT_ID FROM HAB_LOS_KOPF GROUP BY HAB_LOS_KOPF.ID_HAB_KOPF) As HAB_LOS_KOPF_CNT ON HAB_LOS_KOPF_CNT.ID_HAB_KOPF = HAB_KOPF.ID "
            Case 29
                strJoin = " LEFT JOIN USERS ON USERS.ID = HAB_KOPF.ID_USERS "
            Case 30
                ' Same USERS table as in 29, under the alias USERS_AND so that both references can
                ' be read in one query. Every further USERS join in this method likewise carries
                ' an alias of its own.
                strJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = HAB_KOPF.ID_USERS_ANDERUNG"
            Case 32
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_FREIG ON USERS_FREIG.ID = HAB_KOPF_DEF.ID_USERS_FREIGABE"
            Case 33
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_GESP ON USERS_GESP.ID = HAB_KOPF_DEF.ID_USERS_GESPERRT"

                ' Konnekt-Sachen
            Case 39, 40, 43, 47, 48, 64, 65, 66, 67, 70, 71, 74, 75, 78, 157, 158 _
            , 213, 214, 215, 216, 217, 218, 219, 220, 221, 222, 223, 224, 225, 226, 227, 228, 229 _
            , 232, 233, 234, 256, 266, 267, 268, 269, 270, 285, 292, 387, 388, 670, 671, 672
                ' HAB can hold many rows per HAB_KOPF, so this LEFT JOIN turns each HAB_KOPF row
                ' into one row per HAB row. HAB_KOPF rows without HAB rows still appear once, with
                ' NULL HAB columns. Most later cases build on this join by requesting id 39.
                strJoin = " LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID "
            Case 42
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_ABGESCHLOSSEN ON USERS_ABGESCHLOSSEN.ID = HAB_KOPF_DEF.ID_USERS_ABGESCHLOSSEN"

                ' Holzannahme
            Case 45
                ' 45 and 46 read HAB's own user references, so HAB must be present first. The
                ' aliases USERS_HAB and USERS_AND_HAB keep these joins apart from the
                ' HAB_KOPF-level USERS joins of 29 and 30.
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_HAB ON USERS_HAB.ID = HAB.ID_USERS "
            Case 46
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_AND_HAB ON USERS_AND_HAB.ID = HAB.ID_USERS_ANDERUNG "

                ' Lose
            Case 49, 90, 95, 96, 109, 114, 116 _
            , 170, 171, 172, 173, 174, 175, 176, 177, 178, 179, 180, 181, 182, 183, 184 _
            , 210, 260, 264, 376, 377, 378, 379, 380
                ' HAB_LOS_KOPF is reached through HAB.ID_LOS_KOPF, so its columns follow each HAB
                ' row rather than the HAB_KOPF row. Id 90 from this list is the entry point that
                ' the later HAB_LOS_KOPF cases request.
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN HAB_LOS_KOPF  ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF "
                ' Erfasssungsart
            Case 50, 51
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART "
                ' kLStufe
            Case 52, 53
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST "
                ' Farbe
            Case 54, 55
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_FARBE ON T_FARBE.ID = HAB.ID_T_FARBE "
                ' Poltereinteilung
            Case 56, 120, 125, 128, 129, 211, 212, 265, 299, 302
                ' 56 and 120 produce the same POLTER text. A query that needs both, for example
                ' 296 (via 56) and 121 (via 120), still gets POLTER once, because the final InStr
                ' check finds the first copy.
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER "
            Case 296 ' Polterdokumente
                ' POLTER_DOKUMENTE is matched by ID_POLTER, so a POLTER with several entries there
                ' repeats its row once per entry.
                pStrFrom = GetFrom(pTyp, 56, pStrFrom)
                strJoin = " LEFT JOIN POLTER_DOKUMENTE  ON POLTER_DOKUMENTE.ID_POLTER = POLTER.ID"
            Case 57, 58, 89, 248, 249
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_HOLZART ON T_HOLZART.ID = HAB.ID_T_HOLZART "
            Case 59, 87, 250, 251
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HAB.ID_T_HOLZSORTE "
            Case 60, 61, 252, 253
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_GKL ON T_GKL.ID = HAB.ID_T_GKL "
            Case 62, 63, 254, 255
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL "
            Case 68, 69
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME "
            Case 72, 73
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = HAB.ID_T_RINDENKENNZ "
            Case 76, 77
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN KAUFNR ON KAUFNR.ID = HAB.ID_KAUFNR "
            Case 81, 82
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_NA ON T_NA.ID = HAB.ID_T_NA "
            Case 83, 84
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_KALAMITAET ON T_KALAMITAET.ID = HAB.ID_T_KALAMITAET "
            Case 85, 235, 236, 237, 238, 239, 240, 241, 242, 243, 365, 366 ' Quasator-Ortsname bei Polter
                ' T_QUASATOR is joined here without an alias. 317 uses ATWO for its second copy,
                ' and 650 onward read T_QUASATOR through this join, so this name must stay as
                ' written.
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_QUASATOR ON T_QUASATOR.ID = HAB.ID_T_QUASATOR "
            Case 86 ' GEMARKUNG
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_GEMARKUNG ON T_GEMARKUNG.ID = HAB.ID_T_GEMARKUNG "
            Case 88, 673 ' Nadelart
                ' TSM_NAG hangs off T_NA, so id 81 is requested, and 81 requests 39 in turn. The
                ' chain 88 → 81 → 39 leaves HAB, T_NA and TSM_NAG in that order, each join after
                ' the table its ON clause refers to.
                pStrFrom = GetFrom(pTyp, 81, pStrFrom)
                strJoin = " LEFT JOIN TSM_NAG ON TSM_NAG.ID = T_NA.ID_TSM_NAG"
            Case 91, 92 ' WB Adresse aus Los
                ' Every HAB_LOS_KOPF-level lookup requests 90, so that HAB and HAB_LOS_KOPF are in
                ' place. The _LOS aliases keep these joins apart from the same lookup tables
                ' joined at HAB_KOPF level, for example T_ZUGANGSART in 15 against
                ' T_ZUGANGSART_LOS in 97.
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_LOS ON HAB_LOS_KOPF.ID_ADR_WB = ADR_LOS.ID"
            Case 93
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_LOS ON USERS_LOS.ID = HAB_LOS_KOPF.ID_USERS "
            Case 94
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_AND_LOS ON USERS_AND_LOS.ID = HAB_LOS_KOPF.ID_USERS_ANDERUNG "
            Case 97, 98 'Zugangsart
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_ZUGANGSART T_ZUGANGSART_LOS ON T_ZUGANGSART_LOS.ID = HAB_LOS_KOPF.ID_T_ZUGANGSART"
            Case 99, 100  ' Lieferart VK
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_VK_LOS  ON T_LIEFERART_VK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_VK"
            Case 101, 102 ' Lieferart EK
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_LIEFERART T_LIEFERART_EK_LOS ON T_LIEFERART_EK_LOS.ID = HAB_LOS_KOPF.ID_T_LIEFERART_EK"
            Case 103, 104 ' Einschlagsart
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_EINSCHLAGSART  T_EINSCHLAGSART_LOS ON T_EINSCHLAGSART_LOS.ID = HAB_LOS_KOPF.ID_T_EINSCHLAGSART"
            Case 105, 106 ' Rückeart
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_RUECKEART T_RUECKEART_LOS ON T_RUECKEART_LOS.ID = HAB_LOS_KOPF.ID_T_RUECKEART"
            Case 107, 108 ' Abfuhr
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_ABFUHR T_ABFUHR_LOS ON T_ABFUHR_LOS.ID = HAB_LOS_KOPF.ID_T_ABFUHR"
            Case 110, 111 'Projeker
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_PROJEKT T_PROJEKT_LOS  ON T_PROJEKT_LOS.ID  = HAB_LOS_KOPF.ID_T_PROJEKT"
            Case 112, 113, 118 'TOBJ, Objektname
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_OBJEKT T_OBJEKT_LOS ON T_OBJEKT_LOS.ID = HAB_LOS_KOPF.ID_T_OBJEKT"
            Case 115 ' Freigeber
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_FREIG_LOS ON USERS_FREIG_LOS.ID = HAB_LOS_KOPF.ID_USERS_FREIGABE "
            Case 117 ' GespBen

                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_GESP_LOS ON USERS_GESP_LOS.ID = HAB_LOS_KOPF.ID_USERS_GESPERRT "
                ' GeoPos
            Case 121, 122, 257, 258
                ' GEO_POSITION is reached through POLTER, so 120 is requested first. The alias
                ' GEO_POS_POLTER keeps it apart from GEO_POSITION_LK, which 540 joins through
                ' LIEFERSCHEIN.
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                strJoin = " LEFT JOIN GEO_POSITION GEO_POS_POLTER ON GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION "

            Case 123, 124
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                strJoin = " LEFT JOIN T_ABFUHRSTATUS ON T_ABFUHRSTATUS.ID = POLTER.ID_T_ABFUHRSTATUS "

            Case 126
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_POLTER ON USERS_POLTER.ID = POLTER.ID_USERS "
            Case 127
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_AND_POLTER ON USERS_AND_POLTER.ID = POLTER.ID_USERS_ANDERUNG "
            Case 130, 150, 350
                ' Numbered T_RELTABLE slots exist on HAB_KOPF_DEF, HAB_LOS_KOPF, HAB_ZUSATZ,
                ' AUFTRAG_KOPF_FREE, BM_KOPF_FREE, POLTER_FREE, LIEFERSCHEIN_FREE and
                ' CIM_KOPF_FREE. Each slot of each source gets an alias of its own, here
                ' T_RELTABLE1, because one FROM clause may join T_RELTABLE many times.
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = HAB_KOPF_DEF.ID_T_RELTABLE1 "
            Case 131, 151, 351
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = HAB_KOPF_DEF.ID_T_RELTABLE2 "
            Case 132, 152, 352
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = HAB_KOPF_DEF.ID_T_RELTABLE3 "
            Case 133, 153, 353
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = HAB_KOPF_DEF.ID_T_RELTABLE4 "
            Case 134, 154, 354
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = HAB_KOPF_DEF.ID_T_RELTABLE5 "
            Case 195, 196, 197, 198, 199, 200, 201, 202, 203, 204, 205, 206, 207, 208, 209, 381, 382, 383, 384, 385
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' HAB_ZUSATZ is matched by ID_HAB after HAB from 39. Id 195 is the entry point
                ' that 185 to 194 request for its relation slots.
                strJoin = " LEFT JOIN HAB_ZUSATZ ON HAB_ZUSATZ.ID_HAB = HAB.ID"
            Case 160, 161, 355
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_LOS ON T_RELTABLE1_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE1 "
            Case 162, 163, 356
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_LOS ON T_RELTABLE2_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE2 "
            Case 164, 165, 357
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_LOS ON T_RELTABLE3_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE3 "
            Case 166, 167, 358
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_LOS ON T_RELTABLE4_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE4 "
            Case 168, 169, 359
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_LOS ON T_RELTABLE5_LOS.ID = HAB_LOS_KOPF.ID_T_RELTABLE5 "

            Case 185, 186, 360
                ' Requests 195 so that HAB_ZUSATZ exists before HAB_ZUSATZ.ID_T_RELTABLE1 is
                ' referenced. That request also brings in HAB through 39.
                pStrFrom = GetFrom(pTyp, 195, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_HAB ON T_RELTABLE1_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE1 "
            Case 187, 188, 361
                pStrFrom = GetFrom(pTyp, 195, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_HAB ON T_RELTABLE2_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE2 "
            Case 189, 190, 362
                pStrFrom = GetFrom(pTyp, 195, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_HAB ON T_RELTABLE3_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE3 "
            Case 191, 192, 363
                pStrFrom = GetFrom(pTyp, 195, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_HAB ON T_RELTABLE4_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE4 "
            Case 193, 194, 364
                pStrFrom = GetFrom(pTyp, 195, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_HAB ON T_RELTABLE5_HAB.ID = HAB_ZUSATZ.ID_T_RELTABLE5 "
            Case 259
                ' 259 adds no join of its own. It needs both T_ERFASSUNGSART (50) and T_KLST (52),
                ' so strJoin stays empty and the result is the text after the two requests. Both
                ' requests bring in the HAB join, but it is appended only once.
                pStrFrom = GetFrom(pTyp, 50, pStrFrom)
                pStrFrom = GetFrom(pTyp, 52, pStrFrom)
            Case 271, 272

                ' The TSM_* tables are reached through their lookup tables, so the lookup join is
                ' requested first: 57 for T_HOLZART, 59 for T_HOLZSORTE, 60 for T_GKL and 62 for
                ' T_STKL.
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strJoin = " LEFT JOIN TSM_HAG_FORD  ON TSM_HAG_FORD.ID = T_HOLZART.ID_TSM_HAG_FORD "
            Case 273, 274
                pStrFrom = GetFrom(pTyp, 57, pStrFrom)
                strJoin = " LEFT JOIN TSM_HAG_FREE_1  ON TSM_HAG_FREE_1.ID = T_HOLZART.ID_TSM_HAG_FREE_1 "
            Case 275, 276
                pStrFrom = GetFrom(pTyp, 59, pStrFrom)
                strJoin = " LEFT JOIN TSM_HSG_FORD  ON TSM_HSG_FORD.ID = T_HOLZSORTE.ID_TSM_HSG_FORD "
            Case 277, 278
                pStrFrom = GetFrom(pTyp, 59, pStrFrom)
                strJoin = " LEFT JOIN TSM_HSG_FREE_1  ON TSM_HSG_FREE_1.ID = T_HOLZSORTE.ID_TSM_HSG_FREE_1 "
            Case 279, 280
                pStrFrom = GetFrom(pTyp, 60, pStrFrom)
                strJoin = " LEFT JOIN TSM_GKLG_FORD ON TSM_GKLG_FORD.ID = T_GKL.ID_TSM_GKLG_FORD "
            Case 281, 282
                pStrFrom = GetFrom(pTyp, 60, pStrFrom)
                strJoin = " LEFT JOIN TSM_GKLG_FREE_1 ON TSM_GKLG_FREE_1.ID = T_GKL.ID_TSM_GKLG_FREE_1 "
            Case 286, 287
                pStrFrom = GetFrom(pTyp, 62, pStrFrom)
                strJoin = " LEFT JOIN TSM_STKLG_FORD ON TSM_STKLG_FORD.ID = T_STKL.ID_TSM_STKLG_FORD "
            Case 288, 289
                pStrFrom = GetFrom(pTyp, 62, pStrFrom)
                strJoin = " LEFT JOIN TSM_STKLG_FREE_1 ON TSM_STKLG_FREE_1.ID = T_STKL.ID_TSM_STKLG_FREE_1 "
            Case 290, 291
                pStrFrom = GetFrom(pTyp, 62, pStrFrom)
                strJoin = " LEFT JOIN TSM_STKLG_WPV ON TSM_STKLG_WPV.ID = T_STKL.ID_TSM_STKLG_WPV "
            Case 300, 301
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                strJoin = " LEFT JOIN T_WEGEZUSTAND ON T_WEGEZUSTAND.ID = POLTER.ID_T_WEGEZUSTAND "
            Case 303, 304, 386
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_KLR_BETRIEBSNR HAB_T_KLR_BETRIEBSNR  ON HAB_T_KLR_BETRIEBSNR.ID = HAB.ID_T_KLR_BETRIEBSNR "
            Case 305, 306
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_KLR_PROJEKT HAB_T_KLR_PROJEKT  ON HAB_T_KLR_PROJEKT.ID = HAB.ID_T_KLR_PROJEKT "
            Case 307, 308, 311, 312, 348
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' AUFTRAG_KOPF is joined through HAB.ID_AUFTRAG_KOPF. Id 307 is the entry point
                ' for the AUFTRAG_KOPF columns below and for the AlAuftrag range, which requests
                ' it before adding its own joins.
                strJoin = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = HAB.ID_AUFTRAG_KOPF "
            Case 309
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN ADR AUFTRAG_ADR_AUFTRAGGEBER   ON AUFTRAG_ADR_AUFTRAGGEBER.ID = AUFTRAG_KOPF.ID_ADR_AUFTRAGGEBER "
            Case 310
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN ADR AUFTRAG_ADR_ANSPP   ON AUFTRAG_ADR_ANSPP.ID = AUFTRAG_KOPF.ID_ADR_ANSPRECH "
            Case 313, 314
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN T_NA AUFTRAG_T_NA   ON AUFTRAG_T_NA.ID = AUFTRAG_KOPF.ID_T_NA "
            Case 315, 316
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN T_KALAMITAET AUFTRAG_T_KALAMITAET   ON AUFTRAG_T_KALAMITAET.ID = AUFTRAG_KOPF.ID_T_KALAMITAET "
            Case 317, 346, 347
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' Order locations are joined per intake line through HAB.ID_AUFTRAG_KOPF, without
                ' AUFTRAG_KOPF, so each matching AUFTRAG_T_QUASATOR row repeats the line. T_QUASATOR
                ' takes the alias ATWO so it can coexist with the T_QUASATOR join of 85.
                strJoin = " LEFT JOIN AUFTRAG_T_QUASATOR ON AUFTRAG_T_QUASATOR.ID_AUFTRAG_KOPF = HAB.ID_AUFTRAG_KOPF LEFT JOIN T_QUASATOR ATWO ON ATWO.ID = AUFTRAG_T_QUASATOR.ID_T_QUASATOR"
            Case 318
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN T_GEMARKUNG AUFTRAG_T_GEMARKUNG   ON AUFTRAG_T_GEMARKUNG.ID = AUFTRAG_KOPF.ID_T_GEMARKUNG "
            Case 330, 331, 332, 333, 334, 335, 336, 337, 338, 339, 340, 341, 342, 343, 344
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                ' AUFTRAG_KOPF_FREE is matched by ID_AUFTRAG_KOPF. Id 330 is what 320 to 329
                ' request before their T_RELTABLE joins.
                strJoin = " LEFT JOIN AUFTRAG_KOPF_FREE ON AUFTRAG_KOPF_FREE.ID_AUFTRAG_KOPF = AUFTRAG_KOPF.ID"
            Case 320, 321
                pStrFrom = GetFrom(pTyp, 330, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE1 ON AUFTRAG_T_RELTABLE1.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE1 "
            Case 322, 323
                pStrFrom = GetFrom(pTyp, 330, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE2 ON AUFTRAG_T_RELTABLE2.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE2 "
            Case 324, 325
                pStrFrom = GetFrom(pTyp, 330, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE3 ON AUFTRAG_T_RELTABLE3.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE3 "
            Case 326, 327
                pStrFrom = GetFrom(pTyp, 330, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE4 ON AUFTRAG_T_RELTABLE4.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE4 "
            Case 328, 329
                pStrFrom = GetFrom(pTyp, 330, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE AUFTRAG_T_RELTABLE5 ON AUFTRAG_T_RELTABLE5.ID = AUFTRAG_KOPF_FREE.ID_T_RELTABLE5 "
            Case 345
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN ACL AUFTRAG_KOPF_ACL_ORG  ON AUFTRAG_KOPF_ACL_ORG.ID = AUFTRAG_KOPF.ID_ACL_ORG "
            Case 349
                pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                strJoin = " LEFT JOIN USERS AUFTRAG_USERS_ABSCHLIESEN ON AUFTRAG_USERS_ABSCHLIESEN.ID = AUFTRAG_KOPF.ID_USERS_ABSCHLIESEN"
            Case 367, 368
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_KLR_KOSTENTRAEGER HAB_T_KLR_KOSTENTRAEGER  ON HAB_T_KLR_KOSTENTRAEGER.ID = HAB.ID_T_KLR_KOSTENTRAEGER "
            Case 369, 370
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN T_KLR_ERLOESGRUPPE HAB_T_KLR_ERLOESGRUPPE  ON HAB_T_KLR_ERLOESGRUPPE.ID = HAB.ID_T_KLR_ERLOESGRUPPE "
            ' Per invoice row the sign is 0 when T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN is 1, +1 when
            ' IST_AUSGANGSRECHNUNG is 1, and -1 otherwise. The quantity column is chosen by the
            ' first T_ME flag set, in the order FM, RM, ATTO, SRM, MWH, TRANSP, LUTRO. MENGE is
            ' used only when the unit is HAB's own, otherwise the quantity is NULL. T_ME comes
            ' from HAB_RECH_DATA.ID_T_ME, or from HAB.ID_T_ME when that is NULL.
            Case 293, 294, 297, 298, 911, 912, 913, 914, 915, 916, 917, 918, 919, 920, 921, 922
                ' ERLOS is joined on HAB.ID, so HAB has to be in the FROM text first.
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' PREIS multiplies by the raw PREIS_EINH, so a NULL price turns its term NULL and
                ' SUM skips it. PREIS_ABSCHLAG adds PREIS_EINH, PREIS_EINH_ABSCHLAG and
                ' PREIS_EINH_SKONTO, each NULL read as 0. Example: an outgoing row with RM set,
                ' MENGE_RM 10, prices 5, -0.5 and -0.1 gives PREIS +50 and PREIS_ABSCHLAG +44; an
                ' incoming copy cancels it to 0. GROUP BY HAB.ID keeps one ERLOS row per HAB row,
                ' so the join never multiplies rows, and HAB rows without invoice data read NULL.
                strJoin = " LEFT JOIN (SELECT HAB.ID," _
                        & "SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 " _
                        & "WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*" _
                        & "(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR " _
                        & "WHEN T_ME.RM=1 THEN HAB.MENGE_RM " _
                        & "WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO " _
                        & "WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM " _
                        & "WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH " _
                        & "WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP " _
                        & "WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO " _
                        & "WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE " _
                        & "ELSE NULL END)*HAB_RECH_DATA.PREIS_EINH) PREIS," _
                        & "SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 " _
                        & "WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*" _
                        & "(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR " _
                        & "WHEN T_ME.RM=1 THEN HAB.MENGE_RM " _
                        & "WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO " _
                        & "WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM " _
                        & "WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH " _
                        & "WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP " _
                        & "WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO " _
                        & "WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE " _
                        & "ELSE NULL END)*(ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0))) PREIS_ABSCHLAG " _
                        & "FROM HAB " _
                        & "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB=HAB.ID " _
                        & "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS " _
                        & "LEFT JOIN T_ME ON T_ME.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) " _
                        & "GROUP BY HAB.ID) ERLOS ON ERLOS.ID = HAB.ID"
            Case 389
                pStrFrom = GetFrom(pTyp, 2, pStrFrom)
                strJoin = " LEFT JOIN VERTRAG_KOPF VERTRAG_WB_HAB ON VERTRAG_WB_HAB.ID = HAB_KOPF_DEF.ID_VERTRAG_KOPF_WB"
            Case 390
                pStrFrom = GetFrom(pTyp, 90, pStrFrom)
                strJoin = " LEFT JOIN VERTRAG_KOPF VERTRAG_WB_LOS ON VERTRAG_WB_LOS.ID = HAB_LOS_KOPF.ID_VERTRAG_KOPF_WB"
            Case 391
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN HAB_EUDR_KOPF_EK ON HAB_EUDR_KOPF_EK.ID_HAB = HAB.ID"
            Case 392
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                strJoin = " LEFT JOIN HAB_EUDR_KOPF_VK ON HAB_EUDR_KOPF_VK.ID_HAB = HAB.ID"
            Case 907, 908, 909, 910
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' Same sums as ERLOS, but each term is divided by HAB_RECH_DATA.KURS, with NULL or
                ' 0 replaced by 1 so the division cannot fail. Example: a term of +50 with KURS
                ' 1.25 adds 40; with KURS 0 it adds 50. The alias ERLOS_KURS lets this table and
                ' ERLOS appear in the same query.
                strJoin = " LEFT JOIN (SELECT HAB.ID," _
                        & "SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 " _
                        & "WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*" _
                        & "(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR " _
                        & "WHEN T_ME.RM=1 THEN HAB.MENGE_RM " _
                        & "WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO " _
                        & "WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM " _
                        & "WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH " _
                        & "WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP " _
                        & "WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO " _
                        & "WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE " _
                        & "ELSE NULL END)*HAB_RECH_DATA.PREIS_EINH" _
                        & "/CASE WHEN ISNULL(HAB_RECH_DATA.KURS,0) = 0 THEN 1 ELSE HAB_RECH_DATA.KURS END) PREIS," _
                        & "SUM((CASE WHEN T_KAT_ADRESS.IST_KALK_AUSSCHLIESSEN = 1 THEN 0 " _
                        & "WHEN T_KAT_ADRESS.IST_AUSGANGSRECHNUNG=1 THEN 1 ELSE -1 END)*" _
                        & "(CASE WHEN T_ME.FM=1 THEN HAB.KUBATUR " _
                        & "WHEN T_ME.RM=1 THEN HAB.MENGE_RM " _
                        & "WHEN T_ME.ATTO=1 THEN HAB.MENGE_ATTO " _
                        & "WHEN T_ME.SRM=1 THEN HAB.MENGE_SRM " _
                        & "WHEN T_ME.MWH=1 THEN HAB.MENGE_MWH " _
                        & "WHEN T_ME.TRANSP=1 THEN HAB.MENGE_TRANSP " _
                        & "WHEN T_ME.LUTRO=1 THEN HAB.MENGE_LUTRO " _
                        & "WHEN T_ME.ID=HAB.ID_T_ME THEN HAB.MENGE " _
                        & "ELSE NULL END)*(ISNULL(HAB_RECH_DATA.PREIS_EINH,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_ABSCHLAG,0) + ISNULL(HAB_RECH_DATA.PREIS_EINH_SKONTO,0))/ CASE WHEN ISNULL(HAB_RECH_DATA.KURS,0) = 0 THEN 1 ELSE HAB_RECH_DATA.KURS END ) PREIS_ABSCHLAG " _
                        & "FROM HAB " _
                        & "INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB=HAB.ID " _
                        & "INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = HAB_RECH_DATA.ID_T_KAT_ADRESS " _
                        & "LEFT JOIN T_ME ON T_ME.ID = ISNULL(HAB_RECH_DATA.ID_T_ME,HAB.ID_T_ME) " _
                        & "GROUP BY HAB.ID) ERLOS_KURS ON ERLOS_KURS.ID = HAB.ID"
            Case 400, 401, 402, 405, 407, 409, 410, 418, 419, 420, 456, 457, 458
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' BM_HAB can link one HAB row to several BM_KOPF rows. BK keeps only the highest
                ' ID_BM_KOPF per HAB, so BM_KOPF adds at most one row per HAB row. HAB rows
                ' without any BM_HAB link keep their row, with NULL BM_KOPF columns.
                strJoin = " LEFT JOIN (SELECT BM_HAB.ID_HAB,MAX(BM_HAB.ID_BM_KOPF) AS ID_BM_KOPF FROM BM_HAB GROUP BY BM_HAB.ID_HAB) BK ON BK.ID_HAB = HAB.ID LEFT JOIN BM_KOPF ON BM_KOPF.ID = BK.ID_BM_KOPF"
            Case 403, 404
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN ACL BM_ACL ON BM_ACL.ID = BM_KOPF.ID_ACL "
            Case 406
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN USERS BM_USERS ON BM_USERS.ID = BM_KOPF.ID_USERS"
            Case 408
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN USERS BM_USERS_AND ON BM_USERS_AND.ID = BM_KOPF.ID_USERS_ANDERUNG"
            Case 411
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN ADR BM_ADR_KU ON BM_ADR_KU.ID = BM_KOPF.ID_ADR_KU"
            Case 412
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN ADR BM_ADR_TRANS ON BM_ADR_TRANS.ID = BM_KOPF.ID_ADR_TRANS"
            Case 413
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN ADR BM_ADR_ANSPP_LIEFER ON BM_ADR_ANSPP_LIEFER.ID = BM_KOPF.ID_ADR_ANSPP_LIEFER"
            Case 414
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN ADR BM_ADR_ANSPP ON BM_ADR_ANSPP.ID = BM_KOPF.ID_ADR_ANSPP"
            Case 415
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN VERTRAG_KOPF BM_VERTRAG_KOPF ON BM_VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF"
            Case 416
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN T_LIEFERART BM_T_LIEFERART ON BM_T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART"
            Case 417
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                strJoin = " LEFT JOIN T_HABART BM_T_HABART ON BM_T_HABART.ID = BM_KOPF.ID_T_HABART"
            Case 430, 431, 432, 433, 434, 435, 436, 437, 438, 439, 440, 441, 442, 443, 444, 445, 446, 447, 448, 449, 450
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                ' BM_KOPF_FREE is matched by ID_BM_KOPF and needs BM_KOPF from 400. Id 430 is the
                ' base that 451 to 455 request.
                strJoin = " LEFT JOIN BM_KOPF_FREE ON BM_KOPF_FREE.ID_BM_KOPF = BM_KOPF.ID"
            Case 451
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                ' 430 also requests 400 in its own case, so the InStr check drops the repeated
                ' text. The order BM_KOPF, BM_KOPF_FREE, T_RELTABLE is kept either way, and each
                ' join follows the table it refers to.
                pStrFrom = GetFrom(pTyp, 430, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE BM_T_RELTABLE1 ON BM_T_RELTABLE1.ID = BM_KOPF_FREE.ID_T_RELTABLE1 "

            Case 452
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                pStrFrom = GetFrom(pTyp, 430, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE BM_T_RELTABLE2 ON BM_T_RELTABLE2.ID = BM_KOPF_FREE.ID_T_RELTABLE2 "

            Case 453
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                pStrFrom = GetFrom(pTyp, 430, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE BM_T_RELTABLE3 ON BM_T_RELTABLE3.ID = BM_KOPF_FREE.ID_T_RELTABLE3 "
            Case 454
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                pStrFrom = GetFrom(pTyp, 430, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE BM_T_RELTABLE4 ON BM_T_RELTABLE4.ID = BM_KOPF_FREE.ID_T_RELTABLE4 "
            Case 455
                pStrFrom = GetFrom(pTyp, 400, pStrFrom)
                pStrFrom = GetFrom(pTyp, 430, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE BM_T_RELTABLE5 ON BM_T_RELTABLE5.ID = BM_KOPF_FREE.ID_T_RELTABLE5 "
            Case 460, 461, 462, 463, 464, 465, 466, 467, 468, 469, 470, 471, 472, 926, 927, 928, 929, 930, 931, 932, 933
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                ' POLTER_FREE is matched by ID_POLTER after POLTER from 120. Its relation slots
                ' run up to ten, with 923 to 925 covering the tenth.
                strJoin = " LEFT JOIN POLTER_FREE ON POLTER_FREE.ID_POLTER = POLTER.ID"
            Case 473, 474, 475
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_POL ON T_RELTABLE1_POL.ID = POLTER_FREE.ID_T_RELTABLE1 "

            Case 476, 477, 478
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_POL ON T_RELTABLE2_POL.ID = POLTER_FREE.ID_T_RELTABLE2 "
            Case 479, 480, 481
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_POL ON T_RELTABLE3_POL.ID = POLTER_FREE.ID_T_RELTABLE3 "
            Case 482, 483, 484
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_POL ON T_RELTABLE4_POL.ID = POLTER_FREE.ID_T_RELTABLE4 "
            Case 485, 486, 487
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_POL ON T_RELTABLE5_POL.ID = POLTER_FREE.ID_T_RELTABLE5 "
            Case 488, 489, 490
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE6_POL ON T_RELTABLE6_POL.ID = POLTER_FREE.ID_T_RELTABLE6 "
            Case 491, 492, 493
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE7_POL ON T_RELTABLE7_POL.ID = POLTER_FREE.ID_T_RELTABLE7 "
            Case 494, 495, 496
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE8_POL ON T_RELTABLE8_POL.ID = POLTER_FREE.ID_T_RELTABLE8 "
            Case 497, 498, 499
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE9_POL ON T_RELTABLE9_POL.ID = POLTER_FREE.ID_T_RELTABLE9 "
            Case 923, 924, 925
                pStrFrom = GetFrom(pTyp, 460, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE10_POL ON T_RELTABLE10_POL.ID = POLTER_FREE.ID_T_RELTABLE10 "


            Case 501, 521, 526, 527, 528, 531, 532, 533, 534, 535, 536
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' LIEFERSCHEIN_DETAIL is reached through HAB.ID_LIEFERSCHEIN_DETAIL. Id 501 is the
                ' base for the detail columns, and 502 builds on it.
                strJoin = " LEFT JOIN LIEFERSCHEIN_DETAIL  ON LIEFERSCHEIN_DETAIL.ID = HAB.ID_LIEFERSCHEIN_DETAIL "
                ' Lieferschein
            Case 502, 503, 504, 513, 524, 546, 547, 548, 549, 553, 554, 555, 556, 557, 558, 560, 564, 571, 572, 905
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                ' LIEFERSCHEIN hangs off its detail row, so the chain is HAB (39) →
                ' LIEFERSCHEIN_DETAIL (501) → LIEFERSCHEIN (502). Every LIEFERSCHEIN-level case
                ' requests 502.
                strJoin = " LEFT JOIN LIEFERSCHEIN  ON LIEFERSCHEIN.ID = LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN "
            Case 506, 507
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' LIEFERSCHEIN carries several ADR references, each joined under its own alias
                ' ending in _LK, so that any number of them can be read in one query.
                strJoin = " LEFT JOIN ADR ADR_LIEFERANT_LK On ADR_LIEFERANT_LK.ID = LIEFERSCHEIN.ID_ADR_LIEFERANT "
            Case 508
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_EINKAUFER_LK ON ADR_EINKAUFER_LK.ID = LIEFERSCHEIN.ID_ADR_EINKAUFER "
            Case 509, 510
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_TRANSPORTER_LK On ADR_TRANSPORTER_LK.ID = LIEFERSCHEIN.ID_ADR_TRANSPORTER "
            Case 511, 512
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_LIEFERUNG_LK On ADR_LIEFERUNG_LK.ID = LIEFERSCHEIN.ID_ADR_LIEFERUNG "

            Case 514
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' T_ME_LK, T_ME_LD, T_ME_RM_LK and LIEFERSCHEIN_WAREN_T_ME keep these unit joins
                ' apart from the bare T_ME of 68 and from the T_ME inside the ERLOS subqueries.
                strJoin = " LEFT JOIN T_ME T_ME_LK On T_ME_LK.ID =  LIEFERSCHEIN.ID_T_ME "
            Case 516
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                strJoin = " LEFT JOIN T_HOLZSORTE T_HOLZSORTE_LD On T_HOLZSORTE_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_HOLZSORTE "
            Case 517, 585
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                strJoin = " LEFT JOIN T_HOLZART T_HOLZART_LD On T_HOLZART_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_HOLZART "
            Case 518, 545
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' TRANSPORTAUFTRAG is reached through LIEFERSCHEIN.ID_TRANSPORTAUFTRAG. 519
                ' requests 518 to reach VERTRAG_KOPF through it.
                strJoin = " LEFT JOIN TRANSPORTAUFTRAG On TRANSPORTAUFTRAG.ID =  LIEFERSCHEIN.ID_TRANSPORTAUFTRAG "
            Case 519
                ' This builds the chain 519 → 518 → 502 → 501 → 39, and each step appends its join
                ' after the table it refers to.
                pStrFrom = GetFrom(pTyp, 518, pStrFrom)
                strJoin = " LEFT JOIN VERTRAG_KOPF VERTRAG_KOPF_LK On VERTRAG_KOPF_LK.ID =  TRANSPORTAUFTRAG.ID_VERTRAG_KOPF "
            Case 520
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                strJoin = "  LEFT JOIN T_ME AS T_ME_LD On T_ME_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_ME "
                'ältere Transportmittel
            Case 522, 523
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL T_TRANSPORTMITTEL_LD On T_TRANSPORTMITTEL_LD.ID =  LIEFERSCHEIN_DETAIL.ID_T_TRANSPORTMITTEL"
            Case 529, 530
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                ' AUFTRAG_KOPF_LD is the AUFTRAG_KOPF of the detail row, separate from the
                ' AUFTRAG_KOPF that 307 joins through HAB, so both can appear in one query.
                strJoin = " LEFT JOIN AUFTRAG_KOPF AUFTRAG_KOPF_LD On AUFTRAG_KOPF_LD.ID =  LIEFERSCHEIN_DETAIL.ID_AUFTRAG_KOPF"
            Case 537
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_LD On USERS_LD.ID =  LIEFERSCHEIN_DETAIL.ID_USERS"
            Case 538
                pStrFrom = GetFrom(pTyp, 501, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_AND_LD On USERS_AND_LD.ID =  LIEFERSCHEIN_DETAIL.ID_USERS_ANDERUNG"
            Case 540, 541, 542, 543
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN GEO_POSITION GEO_POSITION_LK  ON GEO_POSITION_LK.ID = LIEFERSCHEIN.ID_GEO_POSITION "
            Case 544
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN BEREITSMELDUNG  ON BEREITSMELDUNG.ID = LIEFERSCHEIN.ID_BEREITSMELDUNG "
            Case 550, 551
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_KUNDE_LK On ADR_KUNDE_LK.ID = LIEFERSCHEIN.ID_ADR_KUNDE "
            Case 552
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR_LAGERPLATZ On ADR_LAGERPLATZ.ID = LIEFERSCHEIN.ID_ADR_LAGERPLATZ "
            Case 559
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = "  LEFT JOIN T_ME AS T_ME_RM_LK On T_ME_RM_LK.ID =  LIEFERSCHEIN.ID_T_ME_RM "
            Case 561, 562
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' This finds the latest JALVEVIA status per delivery note. The inner query finds the
                ' newest Status_Date and the outer one picks the record with that date. Status id
                ' 40 is excluded on both levels; if only one level filtered it, the newest date
                ' could belong to a record the outer query drops, and the note would get no row.
                ' Records sharing the newest date each give a row. Notes without a matching status
                ' have no row here and read NULL.
                strJoin = " LEFT JOIN (  SELECT LIEFERSCHEIN.ID ,LAST_STATUS.DATUM AS STATUS_DATUM, T_JALVEVIA_STATUS.LANG  STATUS_GER FROM LIEFERSCHEIN LEFT JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE ON JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40  INNER JOIN( SELECT LIEFERSCHEIN.ID ,MAX( JALVEVIA_TRANSPORT_DELIVERY_NOTE.Status_Date ) AS DATUM FROM LIEFERSCHEIN LEFT JOIN JALVEVIA_FILE ON JALVEVIA_FILE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID LEFT JOIN JALVEVIA_TRANSPORT_DELIVERY_NOTE ON JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_JALVEVIA_FILE = JALVEVIA_FILE.ID INNER JOIN T_JALVEVIA_STATUS ON T_JALVEVIA_STATUS.ID = JALVEVIA_TRANSPORT_DELIVERY_NOTE.ID_T_JALVEVIA_STATUS AND T_JALVEVIA_STATUS.ID <> 40 GROUP BY LIEFERSCHEIN.ID) LAST_STATUS ON LAST_STATUS.ID = LIEFERSCHEIN.ID AND LAST_STATUS.DATUM = JALVEVIA_TRANSPORT_DELIVERY_NOTE.Status_Date )  LIEFERSCHEIN_STATUS On LIEFERSCHEIN_STATUS.ID = LIEFERSCHEIN.ID"
            Case 563
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_STORNO_LK ON USERS_STORNO_LK.ID = LIEFERSCHEIN.ID_USERS_STORNO"
            Case 565, 566
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_ERSTELLER_LK ON ADR_ERSTELLER_LK.ID= LIEFERSCHEIN.ID_ADR_ERSTELLER "
            Case 567, 568
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_FAHRER_LK ON ADR_FAHRER_LK.ID = LIEFERSCHEIN.ID_ADR_FAHRER "
            Case 569, 570
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_FRACHTZAHLER_LK ON ADR_FRACHTZAHLER_LK.ID = LIEFERSCHEIN.ID_ADR_FRACHTZAHLER "
            Case 573
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_LK On USERS_LK.ID =  LIEFERSCHEIN.ID_USERS"
            Case 574
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN USERS USERS_AND_LK On USERS_AND_LK.ID =  LIEFERSCHEIN.ID_USERS_ANDERUNG"
            Case 575, 576
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_ABHOLADRESSE_LK On ADR_ABHOLADRESSE_LK.ID = LIEFERSCHEIN.ID_ADR_ABHOLADRESSE "
            Case 580, 581, 582, 583
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' LIEFERSCHEIN_WAREN is matched by ID_LIEFERSCHEIN, so a note with several entries
                ' there repeats its row once per entry.
                strJoin = " LEFT JOIN LIEFERSCHEIN_WAREN  On LIEFERSCHEIN_WAREN.ID_LIEFERSCHEIN =  LIEFERSCHEIN.ID"
            Case 584
                pStrFrom = GetFrom(pTyp, 580, pStrFrom)
                strJoin = " LEFT JOIN T_ME LIEFERSCHEIN_WAREN_T_ME On LIEFERSCHEIN_WAREN_T_ME.ID =  LIEFERSCHEIN_WAREN.ID_T_ME"
            Case 586, 593, 594, 595
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' OBRINO_KOPF is reached through HAB.ID_OBRINO_KOPF. Id 586 is the base that 587
                ' to 592 request.
                strJoin = " LEFT JOIN OBRINO_KOPF On OBRINO_KOPF.ID =  HAB.ID_OBRINO_KOPF"
            Case 587, 588
                pStrFrom = GetFrom(pTyp, 586, pStrFrom)
                strJoin = " LEFT JOIN T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN"
            Case 589, 590
                pStrFrom = GetFrom(pTyp, 586, pStrFrom)
                strJoin = " LEFT JOIN ADR OBRINO_ADR_ANSPP ON OBRINO_ADR_ANSPP.ID = OBRINO_KOPF.ID_ADR_ANSPP"
            Case 591, 592
                pStrFrom = GetFrom(pTyp, 586, pStrFrom)
                strJoin = " LEFT JOIN ADR ADR_EINSATZLEITER ON ADR_EINSATZLEITER.ID = OBRINO_KOPF.ID_ADR_EINSATZLEITER"
            Case 600
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' TOP 1 keeps at most one JALVEVIA record per delivery note, the one with the newest
                ' Status_Date, so JALVEVIA_DATA itself never adds rows. A note without JALVEVIA data keeps
                ' its row, with JALVEVIA_DATA.ID NULL.
                strJoin = " OUTER APPLY (SELECT TOP 1 JALVEVIA.ID  FROM dbo.JALVEVIA_TRANSPORT_DELIVERY_NOTE JALVEVIA   LEFT JOIN dbo.JALVEVIA_FILE FF ON JALVEVIA.ID_JALVEVIA_FILE = FF.ID  WHERE FF.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID  ORDER BY JALVEVIA.Status_Date desc) JALVEVIA_DATA "
            Case 601
                ' 600 supplies JALVEVIA_DATA, and 600 itself requests 502 for LIEFERSCHEIN.
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                ' Each of 601 to 612 joins JALVEVIA_ADDRESS under its own alias with a fixed
                ' ID_T_JALVEVIA_ADRESS_TYP value. The type filter sits in the ON clause, so notes
                ' without an address of that type keep their row with NULLs; in a WHERE clause it
                ' would remove them. Several addresses of the same type on one record would repeat
                ' the row.
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_KUNDE ON JALVEVIA_DATA.ID = JALVEVIA_KUNDE.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_KUNDE.ID_T_JALVEVIA_ADRESS_TYP = 1 "
            Case 602
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_EINKAUFER ON JALVEVIA_DATA.ID = JALVEVIA_EINKAUFER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_EINKAUFER.ID_T_JALVEVIA_ADRESS_TYP = 2 "
            Case 603
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 3 "
            Case 604
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_SUBLIEFERANT ON JALVEVIA_DATA.ID = JALVEVIA_SUBLIEFERANT.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_SUBLIEFERANT.ID_T_JALVEVIA_ADRESS_TYP = 4 "
            Case 605
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ERSTELLER ON JALVEVIA_DATA.ID = JALVEVIA_ERSTELLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ERSTELLER.ID_T_JALVEVIA_ADRESS_TYP = 5 "
            Case 606
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_TRANSPORTER ON JALVEVIA_DATA.ID = JALVEVIA_TRANSPORTER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_TRANSPORTER.ID_T_JALVEVIA_ADRESS_TYP = 6 "
            Case 607
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FAHRER ON JALVEVIA_DATA.ID = JALVEVIA_FAHRER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FAHRER.ID_T_JALVEVIA_ADRESS_TYP = 7 "
            Case 608
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ABHOLUNG ON JALVEVIA_DATA.ID = JALVEVIA_ABHOLUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ABHOLUNG.ID_T_JALVEVIA_ADRESS_TYP = 8 "
            Case 609
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LOGISTIKKOORDINATOR ON JALVEVIA_DATA.ID = JALVEVIA_LOGISTIKKOORDINATOR.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LOGISTIKKOORDINATOR.ID_T_JALVEVIA_ADRESS_TYP = 9 "
            Case 610
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_ANSPRECHPARTNER ON JALVEVIA_DATA.ID = JALVEVIA_ANSPRECHPARTNER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_ANSPRECHPARTNER.ID_T_JALVEVIA_ADRESS_TYP = 10 "
            Case 611
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_FRACHTZAHLER ON JALVEVIA_DATA.ID = JALVEVIA_FRACHTZAHLER.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_FRACHTZAHLER.ID_T_JALVEVIA_ADRESS_TYP = 11 "
            Case 612
                pStrFrom = GetFrom(pTyp, 600, pStrFrom)
                strJoin = " LEFT JOIN dbo.JALVEVIA_ADDRESS JALVEVIA_LIEFERUNG ON JALVEVIA_DATA.ID = JALVEVIA_LIEFERUNG.ID_JALVEVIA_TRANSPORT_DELIVERY_NOTE AND JALVEVIA_LIEFERUNG.ID_T_JALVEVIA_ADRESS_TYP = 12 "
                'Transportmittelgruppen Lieferscheindetails
                'die Hauptschlüssel und Nebenschlüssel haben keinen Nutzen beim Join und dabei geht Performance verloren, deswegen wird hierfür ein alias verwendet
            Case 631
                pStrFrom = GetFrom(pTyp, 522, pStrFrom)
                ' GR, GR2 and GR3 of the same T_TRANSPORTMITTEL_LD row each need a separate alias,
                ' numbered 1 to 3, so that all three can be joined at once. 631 to 633 request 522
                ' for T_TRANSPORTMITTEL_LD.
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL_GR LD_T_TRANSPORTMITTEL_GR1 ON LD_T_TRANSPORTMITTEL_GR1.ID = T_TRANSPORTMITTEL_LD.ID_T_TRANSPORTMITTEL_GR "
            Case 632
                pStrFrom = GetFrom(pTyp, 522, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL_GR LD_T_TRANSPORTMITTEL_GR2 ON LD_T_TRANSPORTMITTEL_GR2.ID = T_TRANSPORTMITTEL_LD.ID_T_TRANSPORTMITTEL_GR2 "
            Case 633
                pStrFrom = GetFrom(pTyp, 522, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL_GR LD_T_TRANSPORTMITTEL_GR3 ON LD_T_TRANSPORTMITTEL_GR3.ID = T_TRANSPORTMITTEL_LD.ID_T_TRANSPORTMITTEL_GR3 "
            Case 634, 635, 636, 637, 638, 639, 640, 641, 642, 643, 644, 645, 646, 647, 648 _
            , 675, 676, 677, 678, 679
                pStrFrom = GetFrom(pTyp, 502, pStrFrom)
                ' LIEFERSCHEIN_FREE is matched by ID_LIEFERSCHEIN. Id 634 is the base that the
                ' _LKF relation slots 680 to 694 request.
                strJoin = " LEFT JOIN LIEFERSCHEIN_FREE  ON LIEFERSCHEIN_FREE.ID_LIEFERSCHEIN = LIEFERSCHEIN.ID"
            Case 680, 681, 682
                pStrFrom = GetFrom(pTyp, 634, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1_LKF ON T_RELTABLE1_LKF.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE1 "
            Case 683, 684, 685
                pStrFrom = GetFrom(pTyp, 634, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2_LKF ON T_RELTABLE2_LKF.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE2 "
            Case 686, 687, 688
                pStrFrom = GetFrom(pTyp, 634, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3_LKF ON T_RELTABLE3_LKF.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE3 "
            Case 689, 690, 691
                pStrFrom = GetFrom(pTyp, 634, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4_LKF ON T_RELTABLE4_LKF.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE4 "
            Case 692, 693, 694
                pStrFrom = GetFrom(pTyp, 634, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5_LKF ON T_RELTABLE5_LKF.ID = LIEFERSCHEIN_FREE.ID_T_RELTABLE5 "

            Case 650, 651, 652, 653, 654, 655, 656, 657, 658, 659, 660, 661, 662, 663, 664, 665, 666, 667 _
           , 668
                pStrFrom = GetFrom(pTyp, 85, pStrFrom)
                ' T_QUASATOR_FREE needs T_QUASATOR from 85, which in turn needs HAB.
                strJoin = " LEFT JOIN T_QUASATOR_FREE ON T_QUASATOR_FREE.ID_T_QUASATOR = T_QUASATOR.ID "

            Case 800, 801, 802, 805, 807, 810, 811, 814, 817, 818, 819
                pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                ' CIM_KOPF is reached through HAB.ID_CIM_KOPF. Id 800 is the base for all CIM
                ' columns below.
                strJoin = " LEFT JOIN CIM_KOPF  ON CIM_KOPF.ID = HAB.ID_CIM_KOPF "
            Case 803, 804
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN ACL CIM_ACL  ON CIM_ACL.ID = CIM_KOPF.ID_ACL "
            Case 806
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN USERS CIM_USERS ON CIM_USERS.ID = CIM_KOPF.ID_USERS "
            Case 808
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN USERS CIM_USERS_AND ON CIM_USERS_AND.ID = CIM_KOPF.ID_USERS_ANDERUNG "
            Case 809
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN ACL CIM_ACL_ORG  ON CIM_ACL_ORG.ID = CIM_KOPF.ID_ACL_ORG "
            Case 812, 813
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL CIM_T_TRANSPORTMITTEL ON CIM_T_TRANSPORTMITTEL.ID = CIM_KOPF.ID_T_TRANSPORTMITTEL "
            Case 815
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN BEREITSMELDUNG CIM_BEREITSMELDUNG ON CIM_BEREITSMELDUNG.ID = CIM_KOPF.ID_BEREITSMELDUNG "
            Case 816
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN ANNAHMESCHEIN CIM_ANNAHMESCHEIN ON CIM_ANNAHMESCHEIN.ID = CIM_KOPF.ID_ANNAHMESCHEIN "
            Case 820
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                strJoin = " LEFT JOIN VERTRAG_KOPF CIM_VERTRAG_KOPF ON CIM_VERTRAG_KOPF.ID = CIM_KOPF.ID_VERTRAG_KOPF "
            Case 821
                pStrFrom = GetFrom(pTyp, 812, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL_GR CIM_T_TRANSPORTMITTEL_GR1 ON CIM_T_TRANSPORTMITTEL_GR1.ID = CIM_T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR "
            Case 822
                pStrFrom = GetFrom(pTyp, 812, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL_GR CIM_T_TRANSPORTMITTEL_GR2 ON CIM_T_TRANSPORTMITTEL_GR2.ID = CIM_T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR2 "
            Case 823
                pStrFrom = GetFrom(pTyp, 812, pStrFrom)
                strJoin = " LEFT JOIN T_TRANSPORTMITTEL_GR CIM_T_TRANSPORTMITTEL_GR3 ON CIM_T_TRANSPORTMITTEL_GR3.ID = CIM_T_TRANSPORTMITTEL.ID_T_TRANSPORTMITTEL_GR3 "
                'Letzter Status aus CIM
            Case 835
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                ' The correlated subquery picks the highest CIM_STATUS.ID for the CIM_KOPF row,
                ' and the ON clause admits only that row, so each CIM_KOPF row meets at most one
                ' status. Rows without any status keep their row with NULLs. Which status counts
                ' as the last is decided by ID order, not by any date column.
                strJoin = " LEFT JOIN CIM_STATUS CIM_STATUS_LAST ON CIM_STATUS_LAST.ID_CIM_KOPF = CIM_KOPF.ID " _
                        & " AND CIM_STATUS_LAST.ID = (SELECT MAX(CIM_STATUS.ID) " _
                        & " FROM CIM_STATUS " _
                        & " WHERE CIM_STATUS.ID_CIM_KOPF = CIM_KOPF.ID) "
            Case 840, 841, 842, 843, 844, 845, 846, 847, 848, 849, 850, 851, 852, 853, 854
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                ' CIM_KOPF_FREE is matched by ID_CIM_KOPF. Id 840 is the base that 856 to 870
                ' request.
                strJoin = " LEFT JOIN  CIM_KOPF_FREE ON CIM_KOPF_FREE.ID_CIM_KOPF = CIM_KOPF.ID "
            Case 856, 857, 858
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE1 ON CIM_T_RELTABLE1.ID = CIM_KOPF_FREE.ID_T_RELTABLE1 "
            Case 859, 860, 861
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE2 ON CIM_T_RELTABLE2.ID = CIM_KOPF_FREE.ID_T_RELTABLE2 "
            Case 862, 863, 864
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE3 ON CIM_T_RELTABLE3.ID = CIM_KOPF_FREE.ID_T_RELTABLE3 "
            Case 865, 866, 867
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE4 ON CIM_T_RELTABLE4.ID = CIM_KOPF_FREE.ID_T_RELTABLE4 "
            Case 868, 869, 870
                pStrFrom = GetFrom(pTyp, 840, pStrFrom)
                strJoin = " LEFT JOIN T_RELTABLE CIM_T_RELTABLE5 ON CIM_T_RELTABLE5.ID = CIM_KOPF_FREE.ID_T_RELTABLE5 "
            Case 891, 892
                pStrFrom = GetFrom(pTyp, 800, pStrFrom)
                ' 891 and 892 request 800 for CIM_KOPF and 903 for FB_versandbhf, because the
                ' T_BAHN_STATION_VERSAND apply below reads both.
                pStrFrom = GetFrom(pTyp, 903, pStrFrom)
                ' CED_MIN takes the smallest CIM_EVU_DETAIL id over all CIM_EVU entries of the
                ' CIM_KOPF row. An aggregate without GROUP BY always yields one row, so this apply
                ' keeps the row count and gives NULL when there are no details.
                strJoin = " outer apply (select MIN(CED_MIN.ID) AS ID FROM CIM_EVU_DETAIL CED_MIN INNER JOIN CIM_EVU ON CIM_EVU.ID = CED_MIN.ID_CIM_EVU WHERE CIM_EVU.ID_CIM_KOPF = CIM_KOPF.ID) CED_MIN "
                ' This matches FB_versandbhf.bhfnr against T_BAHN_STATION.NUMMER, limited to
                ' stations referenced by this head's EVU details. TOP 1 keeps the apply to one
                ' row, the station with the lowest ID, so it never adds result rows.
                strJoin += " outer apply (select TOP 1 TBS.ID from T_BAHN_STATION TBS left join CIM_EVU CE on CE.ID_CIM_KOPF = CIM_KOPF.ID left join CIM_EVU_DETAIL CED on CED.ID_CIM_EVU = CE.ID WHERE TBS.NUMMER = FB_versandbhf.bhfnr AND TBS.ID = CED.ID_T_BAHN_STATION ORDER BY TBS.ID) T_BAHN_STATION_VERSAND "
                ' CIM_T_BAHN_STATION is joined on the id picked above. When that apply found
                ' nothing, its id is NULL and the station columns read NULL. The three pieces form
                ' one strJoin, so the final InStr check keeps or drops them together.
                strJoin += " LEFT JOIN T_BAHN_STATION CIM_T_BAHN_STATION On CIM_T_BAHN_STATION.ID = T_BAHN_STATION_VERSAND.ID "
            Case 900, 901
                pStrFrom = GetFrom(pTyp, 835, pStrFrom)
                ' 900 depends on CIM_STATUS_LAST from 835, so FB_frachtbriefe follows the last
                ' status of each CIM_KOPF row. 902 and 903 build on 900.
                strJoin = " LEFT JOIN FB_frachtbriefe On FB_frachtbriefe.ID = CIM_STATUS_LAST.ID_FB_FRACHTBRIEFE "
            Case 902
                pStrFrom = GetFrom(pTyp, 900, pStrFrom)
                strJoin = " LEFT JOIN FB_empfangsbhf On FB_empfangsbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID "
            Case 903
                pStrFrom = GetFrom(pTyp, 900, pStrFrom)
                strJoin = " LEFT JOIN FB_versandbhf On FB_versandbhf.ID_FB_frachtbriefe = FB_frachtbriefe.ID "
            Case 893, 904
                pStrFrom = GetFrom(pTyp, 891, pStrFrom)
                ' 893 and 904 need CIM_T_BAHN_STATION from 891. The alias
                ' FB_versandbhf_T_BAHN_NATIONEN keeps this T_NATIONEN join apart from
                ' T_GEMEINDE_NATIONEN of 940.
                strJoin = " LEFT JOIN T_NATIONEN FB_versandbhf_T_BAHN_NATIONEN  On FB_versandbhf_T_BAHN_NATIONEN.ID = CIM_T_BAHN_STATION.ID_T_NATIONEN"
            Case 906
                pStrFrom = GetFrom(pTyp, 905, pStrFrom)
                ' 905 is in the 502 list, so requesting it brings in LIEFERSCHEIN for this USERS
                ' join.
                strJoin = " LEFT JOIN USERS USERS_FREIGABE ON USERS_FREIGABE.ID = LIEFERSCHEIN.ID_USERS_FREIGABE "
            Case 934, 935
                pStrFrom = GetFrom(pTyp, 120, pStrFrom)
                ' T_GEMEINDE is reached through POLTER. Id 934 is the base for the T_LANDKREIS,
                ' T_BUNDESLAND and T_NATIONEN joins of 936 to 941, each under an alias of its own.
                strJoin = " LEFT JOIN  T_GEMEINDE ON T_GEMEINDE.ID = POLTER.ID_T_GEMEINDE "
            Case 936, 937
                pStrFrom = GetFrom(pTyp, 934, pStrFrom)
                strJoin = " LEFT JOIN  T_LANDKREIS T_GEMEINDE_LANDKREIS ON T_GEMEINDE_LANDKREIS.ID = T_GEMEINDE.ID_T_LANDKREIS "
            Case 938, 939
                pStrFrom = GetFrom(pTyp, 934, pStrFrom)
                strJoin = " LEFT JOIN  T_BUNDESLAND  T_GEMEINDE_BUNDESLAND ON T_GEMEINDE_BUNDESLAND.ID = T_GEMEINDE.ID_T_BUNDESLAND "
            Case 940, 941
                pStrFrom = GetFrom(pTyp, 934, pStrFrom)
                strJoin = " LEFT JOIN  T_NATIONEN   T_GEMEINDE_NATIONEN ON T_GEMEINDE_NATIONEN.ID = T_GEMEINDE.ID_T_NATIONEN  "
            Case 943
                pStrFrom = GetFrom(pTyp, 56, pStrFrom)
                ' 56 yields the same POLTER text as 120, so this case shares POLTER with every
                ' other POLTER column and then reads POLTER.ID_ADR_ANSPP_WB.
                strJoin = " LEFT JOIN ADR ADR_ANSPP_WB ON  ADR_ANSPP_WB.ID = POLTER.ID_ADR_ANSPP_WB"
            ' These ids need no join of their own. Listing them keeps them out of Case Else and
            ' its list lookups, so the result is pStrFrom, or HAB_KOPF when pStrFrom is empty.
            Case 1, 5, 10, 11, 12, 27, 28, 31, 261, 262, 283, 284, 295
                ' 1,19 Dürfen nur betrachtet werden, wenn von HAB_KOPF sonst auch von Lose und Teilsorte
            Case Else
                ' The ElseIf chain is tested from top to bottom, so an id at or above several
                ' thresholds is served by the earliest branch listed, and a new range has to be
                ' placed with that in mind. Ids below every threshold get no join at all.
                If pId >= alHabVertrag_ColumnID Then
                    ' AlHabVertrag is loaded the first time it is needed and reused afterwards. If
                    ' it is still empty after loading, the loop simply finds no match.
                    If AlHabVertrag.Count = 0 Then
                        LoadAlHab_VermVertrag()
                    End If
                    For i As Integer = 0 To AlHabVertrag.Count - 1
                        If AlHabVertrag.Item(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                            ' RelationId names one more column id whose joins this entry relies
                            ' on, and 0 means none. It is requested after HAB, so SqlJoinTable can
                            ' refer to both.
                            If AlHabVertrag.Item(i).RelationId <> 0 Then
                                pStrFrom = GetFrom(pTyp, AlHabVertrag.Item(i).RelationId, pStrFrom)
                            End If
                            strJoin &= AlHabVertrag.Item(i).SqlJoinTable
                            ' Exit For stops at the first entry with this ColId, so any later
                            ' entry with the same ColId is ignored. The AlRech branch below works
                            ' the same way.
                            Exit For
                        End If
                    Next

                ElseIf pId >= 499999 Then
                    If AlRech.Count = 0 Then
                        LoadalRech(True, "")
                    End If
                    For i As Integer = 0 To AlRech.Count - 1
                        If AlRech.Item(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                            If AlRech.Item(i).RelationId <> 0 Then
                                pStrFrom = GetFrom(pTyp, AlRech.Item(i).RelationId, pStrFrom)
                            End If
                            strJoin &= AlRech.Item(i).SqlJoinTable
                            Exit For
                        End If
                    Next

                    'Auftrag
                ElseIf pId >= alAuftrag_ColumnID Then
                    ' LoadAlAuftrag runs on every lookup in this range and receives pTyp. The
                    ' other lists are loaded only while they are empty.
                    LoadAlAuftrag(pTyp)
                    For i As Integer = 0 To AlAuftrag.Count - 1
                        If AlAuftrag(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 307, pStrFrom)
                            ' SqlAddTable is added only when its text is not already in pStrFrom,
                            ' so a table that several entries name appears once. The loop has no
                            ' Exit For, so every entry with this ColId is processed, and a later
                            ' match that needs SqlAddTable replaces strJoin instead of extending
                            ' it.
                            If InStr(pStrFrom, AlAuftrag(i).SqlAddTable) = 0 Then
                                strJoin = AlAuftrag(i).SqlAddTable
                            End If
                            strJoin &= AlAuftrag(i).SqlJoinTable
                        End If
                    Next
                ElseIf pId >= alHAB_ColumnID Then

                    ' Same pattern as the AlAuftrag branch, except that HAB (39) is the
                    ' prerequisite instead of AUFTRAG_KOPF and the list is loaded only while
                    ' empty.
                    If AlHAB.Count = 0 Then
                        LoadAlHab()
                    End If

                    For i As Integer = 0 To AlHAB.Count - 1
                        If AlHAB(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                            If InStr(pStrFrom, AlHAB(i).SqlAddTable) = 0 Then
                                strJoin = AlHAB(i).SqlAddTable
                            End If
                            strJoin &= AlHAB(i).SqlJoinTable
                        End If
                    Next

                    'Parameter
                ElseIf pId >= alHABART_ColumnID Then

                    ' Ids in this range only get the HAB join from 39; strJoin stays empty.
                    pStrFrom = GetFrom(pTyp, 39, pStrFrom)

                    'Zertifizierung
                ElseIf pId >= alHabZert_ColumnID Then
                    ' AlHabZert follows the AlHAB pattern: it is loaded once, every matching entry
                    ' is processed, and SqlAddTable is added only if absent from pStrFrom.
                    If AlHabZert.Count = 0 Then
                        LoadAlHabZert()
                    End If

                    For i As Integer = 0 To AlHabZert.Count - 1
                        If AlHabZert(i).ColId = pId Then
                            pStrFrom = GetFrom(pTyp, 39, pStrFrom)
                            If InStr(pStrFrom, AlHabZert(i).SqlAddTable) = 0 Then
                                strJoin = AlHabZert(i).SqlAddTable
                            End If
                            strJoin &= AlHabZert(i).SqlJoinTable
                        End If
                    Next
                End If
        End Select

        ' Empty here means neither the caller nor any prerequisite supplied text, so the base
        ' table starts the list. Every join string in this Select begins with a space and can be
        ' appended directly after it.
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        If rChkFrom Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strJoin) = 0, strJoin, "")
        Else
            ' The join is appended only when its exact text is not yet in pStrFrom, which is what
            ' lets many cases request the same prerequisite. Example: if pStrFrom already holds
            ' the ADR join from an earlier request for 14, a second request for 14 returns the
            ' text unchanged. The match is literal, so a copy with different spacing or alias is
            ' not recognised.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, strJoin) = 0, strJoin, "")
        End If

    End Function

End Class
End Namespace
