' Maps the numbered columns a user can pick for BELEG reports to three things: their captions,
' their SQL select expressions and the joins each expression needs. ComboTypArr fills the caller's
' column list with an id, a localized caption and a group for each column. GetColumn turns one of
' those ids into a column expression plus a display format, and GetFrom extends the FROM clause
' with the LEFT JOINs that expression depends on, so one id must mean the same column in all three
' methods. A shared flag, read once from the option DEMO_GENERATOR, sends each method to its Demo_
' counterpart first. ComboTypArr then returns at once, while GetColumn and GetFrom fall back to
' the mapping here when the Demo_ result is empty.
Imports LanviVo
Imports MidetorLocCore
Imports JaldeRio

Namespace JalreVik
Public Class C_Gen_BELEG
    Inherits C_GenOld

    ''' <summary>
    ''' Initialized before the shared constructor body runs and never reassigned, so a change to
    ''' DEMO_GENERATOR takes effect only after a restart; only the value 1 turns the Demo_ path on.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = (C_Optionen.GetNumber("DEMO_GENERATOR") = 1)

    ''' <summary>
    ''' Runs once, the first time the class is used, so the BELEG module is requested from the
    ''' registry before any method below can delegate to a Demo_ helper; the returned value is not
    ''' kept.
    ''' </summary>
    Shared Sub New()

        If useNewGenerator Then

            Call GenModuleRegistry.GetModule("BELEG", Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Builds the selectable column list for the node pNodeTag. The numbers passed to Addlv are the
    ''' pId values that GetColumn and GetFrom later receive, so adding a column means adding a
    ''' matching Case to both. Ids 35, 38 and 39 get no entry here because GetFrom uses them only as
    ''' intermediate join steps.
    ''' </summary>
    Public Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), ByVal pNodeTag As String)
        ' With the Demo_ path on, the list comes entirely from Demo_ComboTypArr and nothing below
        ' is added.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "BELEG")
            Exit Sub
        End If

        ' Caption keys are looked up in these dictionaries by string, and a Dictionary indexer
        ' throws for a missing key, so every number used in c1(...) or c(...) below must also
        ' appear in the matching list here.
        Dim c1 As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2364, 2366", "")
        Dim c As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, " 60, 61, 62, 63,73, 90, 262, 344,428, 680,728, 735, 951, 721, 1242, 1525, 1527, 1528, 1530, 1546, 1547, 1550, 1654, 1556, 1557,1691,1691, 1647, 1685, 1686, 1687, 1688, 1689, 1690, 1691, 1692, 1693, 1694, 1696, 1697, 2274, 2273, 4839,4840,4841,4842,4843,4844,4845,4846,4847,4848,4849,4850,4851,4852,4853", "")


        ' p_Nr groups the header-level columns and pAnd groups the position-level columns; ids 22
        ' and 36 use GrUni_Warenkatalog instead.
        Dim p_Nr = c1("2364")
        Dim pAnd = c1("2366")

        ' The ID column has a literal caption rather than a loaded one.
        Call Addlv(pArrComboByRef, 1, New StringsColumn("ID"), p_Nr, False)                                'ID
        Call Addlv(pArrComboByRef, 2, c("1685"), p_Nr, False)                'Nummer
        Call Addlv(pArrComboByRef, 5, c("90"), p_Nr, False)                 'Status
        Call Addlv(pArrComboByRef, 6, c("60"), p_Nr, False)
        Call Addlv(pArrComboByRef, 7, c("61"), p_Nr, False)
        Call Addlv(pArrComboByRef, 8, c("62"), p_Nr, False)
        Call Addlv(pArrComboByRef, 9, c("63"), p_Nr, False)
        Call Addlv(pArrComboByRef, 10, c("1686"), p_Nr, False)
        Call Addlv(pArrComboByRef, 11, c("1687"), p_Nr, False)
        Call Addlv(pArrComboByRef, 12, c("1688"), p_Nr, False)
        Call Addlv(pArrComboByRef, 13, c("1689"), p_Nr, False)
        Call Addlv(pArrComboByRef, 14, c("1690"), p_Nr, False)
        Call Addlv(pArrComboByRef, 15, c("1691"), p_Nr, False)
        Call Addlv(pArrComboByRef, 16, c("1692"), p_Nr, False)
        Call Addlv(pArrComboByRef, 17, c("1693"), p_Nr, False)
        Call Addlv(pArrComboByRef, 18, c("1694"), p_Nr, False)
        ' Ids 19 and 34 share the caption from key 951, but GetColumn reads id 19 from BELEGE_KOPF
        ' and id 34 from BELEGE.
        Call Addlv(pArrComboByRef, 19, c("951"), p_Nr, False)           'unzulässig
        Call Addlv(pArrComboByRef, 20, c("1557"), pAnd, False)           'K-Referenz
        Call Addlv(pArrComboByRef, 21, c("1647"), pAnd, False)           'Serien-Nr
        ' Goes into GrUni_Warenkatalog rather than pAnd, like id 36 below; both read from
        ' WARENKATALOG.
        Call Addlv(pArrComboByRef, 22, c("2274"), GrUni_Warenkatalog, False) 'Liefer-Nr.
        Call Addlv(pArrComboByRef, 23, c("1654"), pAnd, False)            'Menge
        Call Addlv(pArrComboByRef, 24, c("344"), pAnd, False)                   'ME
        Call Addlv(pArrComboByRef, 25, c("1696"), pAnd, False)              'Kosten
        Call Addlv(pArrComboByRef, 26, c("1697"), pAnd, False)              'Erlöse
        Call Addlv(pArrComboByRef, 27, c("1528"), pAnd, False)                'Kostentraeger
        Call Addlv(pArrComboByRef, 28, c("1530"), pAnd, False)                'Tätigkeit
        Call Addlv(pArrComboByRef, 29, c("1527"), pAnd, False)                'Kostenart
        Call Addlv(pArrComboByRef, 30, c("1525"), pAnd, False)                'Erlösart
        Call Addlv(pArrComboByRef, 31, c("1550"), pAnd, False)                'Projekt
        Call Addlv(pArrComboByRef, 32, c("1547"), pAnd, False)                'Erlösgruppe
        Call Addlv(pArrComboByRef, 33, c("1546"), pAnd, False)                'Betriebsnr.
        Call Addlv(pArrComboByRef, 34, c("951"), pAnd, False)           'unzulässig
        Call Addlv(pArrComboByRef, 36, c("2273"), GrUni_Warenkatalog, False) 'Warenr
        Call Addlv(pArrComboByRef, 37, c("1694"), pAnd, False)       'Bemerkung
        ' Passing two captions marks a column whose value GetColumn reads from the joined invoice
        ' address (RECH_ADR_KU), which GetFrom reaches through RECH_WAREN and RECH_KOPF.
        Call Addlv(pArrComboByRef, 40, {c("728"), c("73")}, pAnd, False) 'Empf. nummer u Name
        Call Addlv(pArrComboByRef, 41, {c("728"), c("428")}, pAnd, False) 'Empf. Nummer u Suchbegriff
        Call Addlv(pArrComboByRef, 50, c("1556"), pAnd, False)       'Auftragsnummer
        ' Ids 51–57 reuse the captions of 27–33 combined with key 721; in GetColumn they select
        ' the NUMMER of the same lookup tables instead of LANG.
        Call Addlv(pArrComboByRef, 51, {c("1528"), c("721")}, pAnd, False)             'Kostentraeger
        Call Addlv(pArrComboByRef, 52, {c("1530"), c("721")}, pAnd, False)             'Tätigkeit
        Call Addlv(pArrComboByRef, 53, {c("1527"), c("721")}, pAnd, False)                  'Kostenart
        Call Addlv(pArrComboByRef, 54, {c("1525"), c("721")}, pAnd, False)             'Erlösart
        Call Addlv(pArrComboByRef, 55, {c("1550"), c("721")}, pAnd, False)             'Projekt
        Call Addlv(pArrComboByRef, 56, {c("1547"), c("721")}, pAnd, False)                'Erlösgruppe
        Call Addlv(pArrComboByRef, 57, {c("1546"), c("721")}, pAnd, False)                'Betriebsnr
        Call Addlv(pArrComboByRef, 60, {c("1691")}, pAnd, False)
        Call Addlv(pArrComboByRef, 61, {c("1692")}, pAnd, False)
        Call Addlv(pArrComboByRef, 62, {c("1242")}, pAnd, False)               'Bezeichnung

        ' The free-field ids 70–84 are not in caption order: id 70 uses key 4842, while id 76 uses
        ' 4839.
        Call Addlv(pArrComboByRef, 70, c("4842"), p_Nr, False)
        Call Addlv(pArrComboByRef, 71, c("4843"), p_Nr, False)
        Call Addlv(pArrComboByRef, 72, c("4844"), p_Nr, False)
        Call Addlv(pArrComboByRef, 73, c("4851"), p_Nr, False)
        Call Addlv(pArrComboByRef, 74, c("4852"), p_Nr, False)
        Call Addlv(pArrComboByRef, 75, c("4853"), p_Nr, False)
        Call Addlv(pArrComboByRef, 76, c("4839"), p_Nr, False)
        Call Addlv(pArrComboByRef, 77, c("4840"), p_Nr, False)
        Call Addlv(pArrComboByRef, 78, c("4841"), p_Nr, False)
        Call Addlv(pArrComboByRef, 79, c("4848"), p_Nr, False)
        Call Addlv(pArrComboByRef, 80, c("4849"), p_Nr, False)
        Call Addlv(pArrComboByRef, 81, c("4850"), p_Nr, False)
        Call Addlv(pArrComboByRef, 82, c("4845"), p_Nr, False)
        Call Addlv(pArrComboByRef, 83, c("4846"), p_Nr, False)
        Call Addlv(pArrComboByRef, 84, c("4847"), p_Nr, False)
    End Sub

    ''' <summary>
    ''' Returns the SQL expression for one column id and reports its display format through
    ''' pstrFormatByRef, such as "0", "0.00" or "dd.MM.yyyy". An id that is not listed returns "".
    ''' </summary>
    Public Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean,
                                     ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String
        AllowAusgangRechData()
        ' The outputs are cleared first, so an unmatched id or a case that sets no format leaves
        ' both by-ref strings empty instead of holding values from an earlier call.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""
        Dim colstr As Collection
        If useNewGenerator Then
            Dim result As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' An empty Demo_ result is treated as "not handled" and falls through to the mapping
            ' below, so the demo generator can override some ids and leave the rest here.
            If result <> "" Then
                GetColumn = result
                Exit Function
            End If
        End If

        ' Localized display texts used inside the CASE expressions below; the Collection is
        ' indexed by key, so any key added to a case must also be added to this list.
        colstr = C_Loc.LoadColString(0, "1668, 1695, 1699", "")


        ' Each expression names a table or alias that GetFrom must have joined for the same id.
        ' For example, id 7 reads USERS_AND.KURZ, which exists only because GetFrom aliases the
        ' second USERS join as USERS_AND.
        Select Case pId
            Case 1 'ID
                GetColumn = "BELEGE_KOPF.ID"
                pstrFormatByRef = "0"
            Case 2 'Nummer
                GetColumn = "BELEGE_KOPF.NUMMER"
            Case 5 'Status
                GetColumn = "ACL.LANG"
            Case 6
                GetColumn = "USERS.KURZ"
            Case 7
                GetColumn = "USERS_AND.KURZ"
            Case 8
                GetColumn = "BELEGE_KOPF.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 9
                GetColumn = "BELEGE_KOPF.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 10
                GetColumn = "BELEGE_KOPF.DATUM_BUCHUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 11 'Zahlart
                GetColumn = "T_ZAHLART.LANG"
            Case 12 'Zahladresse
                GetColumn = "ADR.KURZBEZEICHNUNG"
            Case 13 'Zahlungsgrund
                GetColumn = "BELEGE_KOPF.ZAHLUNGSGRUND"
            Case 14 'Belegart
                ' Turns the numeric type into text inside SQL. A row with BELEGART = 1 shows the
                ' text for key 1668, and any other value, including NULL, shows the text for key
                ' 1695.
                GetColumn = "(CASE WHEN BELEGE_KOPF.BELEGART = 1 THEN '" & colstr("1668") & "' ELSE '" & colstr("1695") & "' END)"
            Case 15 'Rech.Nr.
                GetColumn = "BELEGE_KOPF.RECHNUNG_NR"
            Case 16 'Rechnungsdatum
                GetColumn = "BELEGE_KOPF.DATUM_RECHNUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 17 'Rechnungsbetrag
                GetColumn = "BELEGE_KOPF.RECHNUNG_BETRAG"
            Case 18
                GetColumn = "BELEGE_KOPF.BEMERKUNG"
            Case 19 'unzulässig
                ' Rows flagged 1 show the text for key 1699, and every other row shows an empty
                ' SQL string literal.
                GetColumn = "(CASE WHEN BELEGE_KOPF.UNZULASSIG = 1 THEN '" & colstr("1699") & "' ELSE '" & "' END)"
            Case 20 'K-Referenz
                GetColumn = "AUFTRAG_KOPF.NAME"
            Case 21 'Serien-Nr
                GetColumn = "MASCHINENBUCH.NAME"
            Case 22 'Liefer-Nr
                GetColumn = "WARENKATALOG.NUMMER"
            Case 23 'Menge
                GetColumn = "BELEGE.MENGE"
                pstrFormatByRef = "0.00"
            Case 24 'ME
                GetColumn = "T_ME.KURZ"
            Case 25 'Kosten
                GetColumn = "BELEGE.KOSTEN"
            Case 26 'Erlöse
                GetColumn = "BELEGE.ERLOSE"
            Case 27
                GetColumn = "T_KLR_KOSTENTRAEGER.LANG"
            Case 28
                GetColumn = "T_KLR_TAETIGKEIT.LANG"
            Case 29
                GetColumn = "T_KLR_KOSTENART.LANG"
            Case 30
                GetColumn = "T_KLR_ERLOSART.LANG"
            Case 31
                GetColumn = "T_KLR_PROJEKT.LANG"
            Case 32
                GetColumn = "T_KLR_ERLOESGRUPPE.LANG"
            Case 33
                GetColumn = "T_KLR_BETRIEBSNR.LANG"
            Case 34 'unzulässig
                ' Same expression as id 19, but applied to the position row in BELEGE rather than
                ' the header.
                GetColumn = "(CASE WHEN BELEGE.UNZULASSIG = 1 THEN '" & colstr("1699") & "' ELSE '" & "' END)"
            Case 36 'Liefer-Nr
                GetColumn = "WARENKATALOG.LANG"
            Case 37 'Buchungscode
                GetColumn = "BELEGE.BEMERKUNG"
            Case 40 'Empf. Nr./Name
                GetColumn = "RECH_ADR_KU.NUMMER"
            Case 41
                GetColumn = "RECH_ADR_KU.KURZBEZEICHNUNG"
            Case 50 'Auftragsnr
                GetColumn = "AUFTRAG_KOPF.NUMMER"
            Case 51
                GetColumn = "T_KLR_KOSTENTRAEGER.NUMMER"
            Case 52
                GetColumn = "T_KLR_TAETIGKEIT.NUMMER"
            Case 53
                GetColumn = "T_KLR_KOSTENART.NUMMER"
            Case 54
                GetColumn = "T_KLR_ERLOSART.NUMMER"
            Case 55
                GetColumn = "T_KLR_PROJEKT.NUMMER"
            Case 56
                GetColumn = "T_KLR_ERLOESGRUPPE.NUMMER"
            Case 57
                GetColumn = "T_KLR_BETRIEBSNR.NUMMER"
            Case 60
                GetColumn = "RECH_KOPF.NUMMER"
            Case 61
                GetColumn = "RECH_KOPF.DATUM_RECH"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 62
                GetColumn = "T_KAT_ADRESS.BEZEICHNUNG_RECH"
            Case 70
                GetColumn = "BELEGE_KOPF_FREE.FREITEXT1"
            Case 71
                GetColumn = "BELEGE_KOPF_FREE.FREITEXT2"
            Case 72
                GetColumn = "BELEGE_KOPF_FREE.FREITEXT3"
            Case 73
                GetColumn = "BELEGE_KOPF_FREE.FREINUM1"
                pstrFormatByRef = "0.00"
            Case 74
                GetColumn = "BELEGE_KOPF_FREE.FREINUM2"
                pstrFormatByRef = "0.00"
            Case 75
                GetColumn = "BELEGE_KOPF_FREE.FREINUM3"
                pstrFormatByRef = "0.00"
            Case 76
                GetColumn = "BELEGE_KOPF_FREE.FREIDATUM1"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 77
                GetColumn = "BELEGE_KOPF_FREE.FREIDATUM2"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 78
                GetColumn = "BELEGE_KOPF_FREE.FREIDATUM3"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 79
                GetColumn = "BELEGE_KOPF_FREE.FREIBIT1"
            Case 80
                GetColumn = "BELEGE_KOPF_FREE.FREIBIT2"
            Case 81
                GetColumn = "BELEGE_KOPF_FREE.FREIBIT3"
            Case 82
                GetColumn = "T_RELTABLE1.KURZ"
            Case 83
                GetColumn = "T_RELTABLE2.KURZ"
            Case 84
                GetColumn = "T_RELTABLE3.KURZ"
        End Select
    End Function

    ''' <summary>
    ''' Returns the FROM text needed for column pId: the caller's accumulated pStrFrom plus this
    ''' id's join, if that join is not already present. pBasicTableByRef tells the caller the base
    ''' table, BELEGE_KOPF.
    ''' </summary>
    Public Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer,
                                   ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String
        Dim AddString As String = ""
        Dim beforeString As Boolean
        ' Set before the Demo_ call, so Demo_GetFrom receives BELEGE_KOPF as the default and may
        ' replace it.
        pBasicTableByRef = "BELEGE_KOPF"
        If useNewGenerator Then
            Dim result As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If result <> "" Then
                GetFrom = result
                Exit Function
            End If
        End If

        ' Columns on position or related tables first pass a prerequisite id through
        ' C_GenOld.GetFrom. In this method's own mapping, id 35 adds the BELEGE join, 22 adds
        ' WARENKATALOG, 38 adds RECH_WAREN, 39 adds RECH_KOPF and 70 adds BELEGE_KOPF_FREE, and
        ' the join for pId is appended after that.
        Select Case pId
            Case 5
                AddString = " LEFT JOIN ACL ON ACL.ID = BELEGE_KOPF.ID_ACL "
            Case 6
                AddString = " LEFT JOIN USERS ON USERS.ID = BELEGE_KOPF.ID_USERS"
            Case 7
                ' USERS is joined a second time under the alias USERS_AND so the creating user (id
                ' 6) and the changing user (id 7) can both be selected.
                AddString = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = BELEGE_KOPF.ID_USERS_ANDERUNG"
            Case 11
                AddString = " LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = BELEGE_KOPF.ID_T_ZAHLART"
            Case 12
                AddString = " LEFT JOIN ADR ON ADR.ID = BELEGE_KOPF.ID_ADR_ZAHLUNG"

            Case 20, 50
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = BELEGE.ID_AUFTRAG_KOPF"
            Case 21
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN MASCHINENBUCH ON MASCHINENBUCH.ID = BELEGE.ID_MASCHINENBUCH"
            Case 22, 36
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = BELEGE.ID_WARENKATALOG"
            ' T_ME is reached only through the goods group, so WARENKATALOG (prerequisite id 22)
            ' has to be joined before T_WAREN_GR and T_ME.
            Case 24
                pStrFrom = C_GenOld.GetFrom(pTyp, 22, pStrFrom)
                AddString = " LEFT JOIN T_WAREN_GR ON T_WAREN_GR.ID = WARENKATALOG.ID_T_WAREN_GR"
                AddString = AddString & " LEFT JOIN T_ME ON T_ME.ID = T_WAREN_GR.ID_T_ME"
            Case 27, 51
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_KOSTENTRAEGER ON T_KLR_KOSTENTRAEGER.ID = BELEGE.ID_T_KLR_KOSTENTRAEGER"
            Case 28, 52
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_TAETIGKEIT ON T_KLR_TAETIGKEIT.ID = BELEGE.ID_T_KLR_TAETIGKEIT"
            Case 29, 53
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_KOSTENART ON T_KLR_KOSTENART.ID = BELEGE.ID_T_KLR_KOSTENART"
            Case 30, 54
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_ERLOSART ON T_KLR_ERLOSART.ID = BELEGE.ID_T_KLR_ERLOSART"
            Case 31, 55
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_PROJEKT ON T_KLR_PROJEKT.ID = BELEGE.ID_T_KLR_PROJEKT"
            Case 32, 56
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_ERLOESGRUPPE ON T_KLR_ERLOESGRUPPE.ID = BELEGE.ID_T_KLR_ERLOESGRUPPE"
            Case 33, 57
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN T_KLR_BETRIEBSNR ON T_KLR_BETRIEBSNR.ID = BELEGE.ID_T_KLR_BETRIEBSNR"
            ' These columns are read directly from BELEGE, so they need only the position join; id
            ' 35 is the step the other cases request through C_GenOld.GetFrom.
            Case 23, 25 To 26, 34, 35, 37
                AddString = " LEFT JOIN BELEGE ON BELEGE.ID_BELEGE_KOPF = BELEGE_KOPF.ID"
            Case 38
                pStrFrom = C_GenOld.GetFrom(pTyp, 35, pStrFrom)
                AddString = " LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = BELEGE.ID_RECH_WAREN"
            ' The invoice chain runs BELEGE → RECH_WAREN → RECH_KOPF. Id 39 requests 38 first, and
            ' 38 requests 35.
            Case 39, 60, 61
                pStrFrom = C_GenOld.GetFrom(pTyp, 38, pStrFrom)
                AddString = " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF"
            Case 40, 41
                pStrFrom = C_GenOld.GetFrom(pTyp, 39, pStrFrom)
                ' ADR is aliased as RECH_ADR_KU so it does not clash with the plain ADR join for
                ' the payment address of id 12.
                AddString = " LEFT JOIN ADR RECH_ADR_KU on RECH_ADR_KU.ID = RECH_KOPF.ID_ADR_KU"
            Case 62
                pStrFrom = C_GenOld.GetFrom(pTyp, 39, pStrFrom)
                AddString = " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS"
            ' All twelve free-field ids need the same single join, and the duplicate check below
            ' keeps it from being added more than once.
            Case 70 To 81
                AddString = " LEFT JOIN BELEGE_KOPF_FREE ON BELEGE_KOPF_FREE.ID_BELEGE_KOPF = BELEGE_KOPF.ID "

            Case 82
                pStrFrom = C_GenOld.GetFrom(pTyp, 70, pStrFrom)
                ' The three relation columns join T_RELTABLE under separate aliases so that more
                ' than one of them can be selected at the same time.
                AddString = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = BELEGE_KOPF_FREE.ID_T_RELTABLE1 "
            Case 83
                pStrFrom = C_GenOld.GetFrom(pTyp, 70, pStrFrom)
                AddString = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = BELEGE_KOPF_FREE.ID_T_RELTABLE2 "
            Case 84
                pStrFrom = C_GenOld.GetFrom(pTyp, 70, pStrFrom)
                AddString = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = BELEGE_KOPF_FREE.ID_T_RELTABLE3 "
            ' Ids with no case, such as 1–4, 8–10 and 13–19, read from BELEGE_KOPF itself, so
            ' AddString stays empty and pStrFrom is returned unchanged.
            Case 1, 2, 3, 4
        End Select

        ' An empty FROM text starts with the base table, so the first call for id 70 returns
        ' "BELEGE_KOPF LEFT JOIN BELEGE_KOPF_FREE ON …".
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        If beforeString Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, AddString) = 0, AddString, "")
        Else
            ' The join is added only if its exact text is not already a substring of pStrFrom.
            ' Calling again with that result for id 71 returns it unchanged. Because the check
            ' compares exact text, a join written with different spacing in two places would be
            ' added twice.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, AddString) = 0, AddString, "")
        End If
    End Function

End Class
End Namespace
