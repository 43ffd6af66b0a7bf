' Maps numbered report columns of the HOLZLAGER table to SQL column expressions, display formats
' and joins, and fills the column picker array with labels for the same ids. ComboTypArr,
' GetColumn and GetFrom share one id numbering. An id offered in the picker is later resolved by
' GetColumn to a column and by GetFrom to the join text appended to a growing from clause. When
' the DEMO_GENERATOR option is 1, each of the three first delegates to the demo generator under
' the HOLZLAGER key. GetColumn and GetFrom fall back to their own mapping when that call returns
' an empty string.
Imports LanviVo
Imports LanreTo.C_AppSettings
Imports JaldeRio

Namespace JalreVik
Public Class C_Gen_HolzLager : Inherits C_GenOld

#Region "New Generator - Demowrapper"
    'Private Class level variable for TEsting MOdule
    Private Shared useNewGenerator As Boolean

    ''' <summary>
    ''' Runs once before the class is first used, so DEMO_GENERATOR is read a single time and cached
    ''' in useNewGenerator; later changes to the option are not seen by this class.
    ''' </summary>
    Shared Sub New()
        useNewGenerator = C_Optionen.GetNumber("DEMO_GENERATOR") = 1
        If useNewGenerator Then
            'Trigger the Module initialization
            GenModuleRegistry.GetModule("HOLZLAGER", Nothing)
        End If
    End Sub
#End Region


#Region "SetDefaultColumn"
    ''' <summary>
    ''' Returns the default visible columns as a semicolon-separated list of the ids GetColumn maps;
    ''' for example 7 resolves to T_HOLZART.KURZ and 12 to HOLZLAGER.LAENGE_VON.
    ''' </summary>
    Shared Function SetDefaultColumn() As String
        Return "2;7;8;9;10;11;12;13"
    End Function
#End Region

#Region "ComboTypArr"
    ''' <summary>
    ''' Fills pArrComboByRef with one entry per column id, using label columns loaded for pNodeTag;
    ''' the ids passed to Addlv must match the cases in GetColumn and GetFrom, since an unmapped id
    ''' resolves to an empty column.
    ''' </summary>
    Overloads Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)
#Region "New Generator - Demowrapper"
        If useNewGenerator Then
            'Using Demo generator
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "HOLZLAGER")
            ' In demo mode the demo generator replaces the whole list, so nothing below runs.
            Exit Sub
        End If
#End Region

        Dim dctHt As Dictionary(Of String, StringsColumn)
        dctHt = LoadGeneratorColString(pNodeTag, 1, "3970,5068", "") 'Lagermenge/Lagerwert
        ' Dictionary.Item throws KeyNotFoundException for an absent key, so every key read here
        ' must also appear in the list passed to LoadGeneratorColString.
        Dim GEN_COMBO1 As StringsColumn = dctHt.Item("3970")
        Dim GEN_COMBO20 As StringsColumn = dctHt.Item("5068")

        ' dctHt is reused for the second load; GEN_COMBO1 and GEN_COMBO20 were already taken from
        ' the first dictionary, so replacing it loses nothing.
        dctHt = LoadGeneratorColString(pNodeTag, 2, "602,5039,5055,5054,5040,5041,5049,5050,5051,5052,924,5053,418,1625,5062,1070,1071,2768,5063,5064,5065,5066,5067,5264,5042,5043,5045,5044,5046,5047,5048", "")
        Dim GEN_COMBO3 As StringsColumn = dctHt.Item("5039")
        Dim GEN_COMBO4 As StringsColumn = dctHt.Item("5055")
        Dim GEN_COMBO5 As StringsColumn = dctHt.Item("5054")
        Dim GEN_COMBO6 As StringsColumn = dctHt.Item("5040")
        Dim GEN_COMBO7 As StringsColumn = dctHt.Item("5041")
        Dim GEN_COMBO8 As StringsColumn = dctHt.Item("5049")
        Dim GEN_COMBO9 As StringsColumn = dctHt.Item("5050")
        Dim GEN_COMBO10 As StringsColumn = dctHt.Item("5051")
        Dim GEN_COMBO11 As StringsColumn = dctHt.Item("5052")
        Dim GEN_COMBO12 As StringsColumn = dctHt.Item("924")
        Dim GEN_COMBO13 As StringsColumn = dctHt.Item("5053")
        Dim GEN_COMBO14 As StringsColumn = dctHt.Item("418")
        Dim GEN_COMBO15 As StringsColumn = dctHt.Item("1625")
        Dim GEN_COMBO16 As StringsColumn = dctHt.Item("5062")
        Dim GEN_COMBO25 As StringsColumn = dctHt.Item("1070")
        Dim GEN_COMBO26 As StringsColumn = dctHt.Item("1071")
        Dim GEN_COMBO27 As StringsColumn = dctHt.Item("2768")
        Dim GEN_COMBO35 As StringsColumn = dctHt.Item("5063")
        Dim GEN_COMBO36 As StringsColumn = dctHt.Item("5064")
        Dim GEN_COMBO37 As StringsColumn = dctHt.Item("5065")
        Dim GEN_COMBO38 As StringsColumn = dctHt.Item("5066")
        Dim GEN_COMBO39 As StringsColumn = dctHt.Item("5067")

        Dim GEN_COMBO54 As StringsColumn = dctHt.Item("5264")
        Dim GEN_COMBO55 As StringsColumn = dctHt.Item("5042")
        Dim GEN_COMBO56 As StringsColumn = dctHt.Item("5043")
        Dim GEN_COMBO57 As StringsColumn = dctHt.Item("5045")
        Dim GEN_COMBO58 As StringsColumn = dctHt.Item("5044")
        Dim GEN_COMBO59 As StringsColumn = dctHt.Item("5046")
        Dim GEN_COMBO60 As StringsColumn = dctHt.Item("5047")
        Dim GEN_COMBO61 As StringsColumn = dctHt.Item("5048")

        ' The second argument is the column id; the base columns 1 to 14 and 36 to 43 pass
        ' GEN_COMBO1 as the last argument, while the reference-table columns further down pass
        ' GEN_COMBO20.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), GEN_COMBO1)
        Addlv(pArrComboByRef, 2, GEN_COMBO3, GEN_COMBO1) 'Tranno
        Addlv(pArrComboByRef, 3, GEN_COMBO4, GEN_COMBO1) 'Lagerbereich
        Addlv(pArrComboByRef, 4, GEN_COMBO5, GEN_COMBO1) 'Lagergruppe
        Addlv(pArrComboByRef, 5, GEN_COMBO6, GEN_COMBO1) 'Holzart
        Addlv(pArrComboByRef, 6, GEN_COMBO7, GEN_COMBO1) 'Holzsorte
        Addlv(pArrComboByRef, 7, GEN_COMBO8, GEN_COMBO1) 'GKL
        Addlv(pArrComboByRef, 8, GEN_COMBO9, GEN_COMBO1) 'Stammklasse
        Addlv(pArrComboByRef, 9, GEN_COMBO10, GEN_COMBO1) 'Gemeinde
        Addlv(pArrComboByRef, 10, GEN_COMBO11, GEN_COMBO1) 'Tranerbewegung
        Addlv(pArrComboByRef, 11, GEN_COMBO12, GEN_COMBO1) 'Beschreibung
        ' Both length bounds share GEN_COMBO13 as the first part and differ only in the second,
        ' matching ids 12 and 13 (LAENGE_VON, LAENGE_BIS) in GetColumn.
        Addlv(pArrComboByRef, 12, {GEN_COMBO13, GEN_COMBO14}, GEN_COMBO1) 'Laenge von
        Addlv(pArrComboByRef, 13, {GEN_COMBO13, GEN_COMBO15}, GEN_COMBO1) 'Laenge bis
        Addlv(pArrComboByRef, 14, GEN_COMBO16, GEN_COMBO1) 'Tranradressat

        Addlv(pArrComboByRef, 36, GEN_COMBO54, GEN_COMBO1)
        Addlv(pArrComboByRef, 37, GEN_COMBO55, GEN_COMBO1)
        Addlv(pArrComboByRef, 38, GEN_COMBO56, GEN_COMBO1)
        Addlv(pArrComboByRef, 39, GEN_COMBO57, GEN_COMBO1)
        Addlv(pArrComboByRef, 40, GEN_COMBO58, GEN_COMBO1)
        Addlv(pArrComboByRef, 41, GEN_COMBO59, GEN_COMBO1)
        Addlv(pArrComboByRef, 42, GEN_COMBO60, GEN_COMBO1)
        Addlv(pArrComboByRef, 43, GEN_COMBO61, GEN_COMBO1)


        ' Ids 21 to 35 form a grid of five tables by three fields: GEN_COMBO35 to 39 pick the
        ' table and GEN_COMBO25, 26, 27 the field, in the order of T_RELTABLE1 to 5 with KURZ,
        ' LANG, BESCHREIBUNG in GetColumn; for example id 26 pairs GEN_COMBO36 with GEN_COMBO27
        ' and resolves to T_RELTABLE2.BESCHREIBUNG.
        Addlv(pArrComboByRef, 21, {GEN_COMBO35, GEN_COMBO25}, GEN_COMBO20)
        Addlv(pArrComboByRef, 22, {GEN_COMBO35, GEN_COMBO26}, GEN_COMBO20)
        Addlv(pArrComboByRef, 23, {GEN_COMBO35, GEN_COMBO27}, GEN_COMBO20)
        Addlv(pArrComboByRef, 24, {GEN_COMBO36, GEN_COMBO25}, GEN_COMBO20)
        Addlv(pArrComboByRef, 25, {GEN_COMBO36, GEN_COMBO26}, GEN_COMBO20)
        Addlv(pArrComboByRef, 26, {GEN_COMBO36, GEN_COMBO27}, GEN_COMBO20)
        Addlv(pArrComboByRef, 27, {GEN_COMBO37, GEN_COMBO25}, GEN_COMBO20)
        Addlv(pArrComboByRef, 28, {GEN_COMBO37, GEN_COMBO26}, GEN_COMBO20)
        Addlv(pArrComboByRef, 29, {GEN_COMBO37, GEN_COMBO27}, GEN_COMBO20)
        Addlv(pArrComboByRef, 30, {GEN_COMBO38, GEN_COMBO25}, GEN_COMBO20)
        Addlv(pArrComboByRef, 31, {GEN_COMBO38, GEN_COMBO26}, GEN_COMBO20)
        Addlv(pArrComboByRef, 32, {GEN_COMBO38, GEN_COMBO27}, GEN_COMBO20)
        Addlv(pArrComboByRef, 33, {GEN_COMBO39, GEN_COMBO25}, GEN_COMBO20)
        Addlv(pArrComboByRef, 34, {GEN_COMBO39, GEN_COMBO26}, GEN_COMBO20)
        Addlv(pArrComboByRef, 35, {GEN_COMBO39, GEN_COMBO27}, GEN_COMBO20)

    End Sub
#End Region

    ''' <summary>
    ''' Returns the qualified column for pId and sets pstrFormatByRef where the value needs a
    ''' display format; in this mapping pstrAgregateByRef is always left empty, and an id with no
    ''' case returns an empty string.
    ''' </summary>
    Overloads Shared Function GetColumn(ByVal pTyp As String, ByVal pId As Integer, ByVal pAgregate As Boolean, ByVal pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String


        ' Both ByRef outputs are cleared first, so ids that set no format return an empty one
        ' instead of the caller's previous value.
        Dim strReturn As String : strReturn = "" : pstrAgregateByRef = "" : pstrFormatByRef = ""

#Region "New Generator - Demowrapper"
        If useNewGenerator Then
            Dim ret = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' An empty demo result falls through to the mapping below.
            If ret <> "" Then
                Return ret
            End If
        End If
#End Region

        Select Case pId

            Case 1 : strReturn = "HOLZLAGER.ID" : pstrFormatByRef = "0"
            Case 2 : strReturn = "HOLZLAGER.NUMMER"
            Case 3 : strReturn = "HOLZLAGER.BESCHREIBUNG"
            Case 4 : strReturn = "T_ME.KURZ"
            Case 5 : strReturn = "T_HOLZLAGERBEREICH.LANG"
            Case 6 : strReturn = "T_HOLZLAGERGRUPPE.LANG"
            Case 7 : strReturn = "T_HOLZART.KURZ"
            Case 8 : strReturn = "T_HOLZSORTE.KURZ"
            Case 9 : strReturn = "T_GKL.KURZ"
            Case 10 : strReturn = "T_STKL.KURZ"
            Case 11 : strReturn = "T_GEMEINDE.LANG"
            ' The decimal count comes from the LAENGE_DEC setting: a value of 2 gives "0." & "00"
            ' = "0.00", and 0 gives just "0.".
            Case 12 : strReturn = "HOLZLAGER.LAENGE_VON" : pstrFormatByRef = "0." & StrDup(GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
            Case 13 : strReturn = "HOLZLAGER.LAENGE_BIS" : pstrFormatByRef = "0." & StrDup(GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
            Case 14 : strReturn = "ADR.KURZBEZEICHNUNG"
            Case 15 : strReturn = "VERTRAG_KOPF.NUMMER"
            Case 21 : strReturn = "T_RELTABLE1.KURZ"
            Case 22 : strReturn = "T_RELTABLE1.LANG"
            Case 23 : strReturn = "T_RELTABLE1.BESCHREIBUNG"
            Case 24 : strReturn = "T_RELTABLE2.KURZ"
            Case 25 : strReturn = "T_RELTABLE2.LANG"
            Case 26 : strReturn = "T_RELTABLE2.BESCHREIBUNG"
            Case 27 : strReturn = "T_RELTABLE3.KURZ"
            Case 28 : strReturn = "T_RELTABLE3.LANG"
            Case 29 : strReturn = "T_RELTABLE3.BESCHREIBUNG"
            Case 30 : strReturn = "T_RELTABLE4.KURZ"
            Case 31 : strReturn = "T_RELTABLE4.LANG"
            Case 32 : strReturn = "T_RELTABLE4.BESCHREIBUNG"
            Case 33 : strReturn = "T_RELTABLE5.KURZ"
            Case 34 : strReturn = "T_RELTABLE5.LANG"
            Case 35 : strReturn = "T_RELTABLE5.BESCHREIBUNG"
            Case 36 : strReturn = "HOLZLAGER.DATUM_LAGERSTAND_AKTUALISIERUNG" : pstrFormatByRef = "dd.MM.yyyy hh:mi:ss"
            Case 37 : strReturn = "HOLZLAGER.LAGERMENGE" : pstrFormatByRef = "0.00"
            Case 38 : strReturn = "HOLZLAGER.LETZTE_INVENTUR" : pstrFormatByRef = "dd.MM.yyyy"
            Case 39 : strReturn = "HOLZLAGER.INVENTURMENGE" : pstrFormatByRef = "0.00"
            Case 40 : strReturn = "HOLZLAGER.LAGERZUGAENGE" : pstrFormatByRef = "0.00"
            Case 41 : strReturn = "HOLZLAGER.LAGERABGAENGE" : pstrFormatByRef = "0.00"
            Case 42 : strReturn = "HOLZLAGER.DPREH" : pstrFormatByRef = "0.00"
            Case 43 : strReturn = "HOLZLAGER.LAGERWERT" : pstrFormatByRef = "0.00"

        End Select
        Return strReturn
    End Function
    ''' <summary>
    ''' Returns the from clause extended by the join pId needs and reports HOLZLAGER through
    ''' pBasicTableByRef; callers pass the clause built so far in pStrFrom, so calls for several ids
    ''' accumulate their joins on one string.
    ''' </summary>
    Overloads Shared Function GetFrom(ByVal pTyp As String, ByVal pId As Integer, ByVal pStrFrom As String, ByRef pBasicTableByRef As String) As String

        Dim strJoin As String : strJoin = ""
        Dim basicTable = "HOLZLAGER"
        ' Filled in before the demo branch, so the base table is already set when the demo path
        ' returns early.
        pBasicTableByRef = basicTable
#Region "New Generator - Demowrapper"
        If useNewGenerator Then
            Dim ret = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If ret <> "" Then
                Return ret
            End If
        End If
#End Region

        Select Case pId

            Case 4 : strJoin = " LEFT JOIN T_ME ON T_ME.ID = HOLZLAGER.ID_T_ME"
            Case 5 'Lagerbereich
                ' The group join is built first because the T_HOLZLAGERBEREICH condition
                ' references T_HOLZLAGERGRUPPE, which must already be in the clause; asking for id
                ' 5 alone therefore also brings in the id 6 join.
                pStrFrom = GetFrom(pTyp, 6, pStrFrom) : strJoin = " LEFT JOIN T_HOLZLAGERBEREICH ON T_HOLZLAGERBEREICH.ID = T_HOLZLAGERGRUPPE.ID_T_HOLZLAGERBEREICH"
            Case 6 : strJoin = " LEFT JOIN T_HOLZLAGERGRUPPE ON T_HOLZLAGERGRUPPE.ID = HOLZLAGER.ID_T_HOLZLAGERGRUPPE" 'Lagergruppe
            Case 7 : strJoin = " LEFT JOIN T_HOLZART ON T_HOLZART.ID = HOLZLAGER.ID_T_HOLZART" 'Holzart
            Case 8 : strJoin = " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = HOLZLAGER.ID_T_HOLZSORTE" 'Holzsorte
            Case 9 : strJoin = " LEFT JOIN T_GKL ON T_GKL.ID = HOLZLAGER.ID_T_GKL" 'GKL
            Case 10 : strJoin = " LEFT JOIN T_STKL ON T_STKL.ID = HOLZLAGER.ID_T_STKL" 'Stammklasse
            Case 11 : strJoin = " LEFT JOIN T_GEMEINDE ON T_GEMEINDE.ID = HOLZLAGER.ID_T_GEMEINDE" 'Gemeinde
            Case 14 : strJoin = " LEFT JOIN ADR ON ADR.ID = HOLZLAGER.ID_ADR"  'Radressat
            Case 15 : strJoin = " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_HOLZLAGER = HOLZLAGER.ID"
            Case 20 : strJoin = " LEFT JOIN HOLZLAGER_FREE ON HOLZLAGER_FREE.ID_HOLZLAGER = HOLZLAGER.ID"
            ' Each T_RELTABLE alias joins on a HOLZLAGER_FREE column, so the id 20 join is added
            ' to pStrFrom first; three ids share each alias because they read different fields of
            ' the same row.
            Case 21, 22, 23 : pStrFrom = GetFrom(pTyp, 20, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE1 ON T_RELTABLE1.ID = HOLZLAGER_FREE.ID_T_RELTABLE1 "
            Case 24, 25, 26 : pStrFrom = GetFrom(pTyp, 20, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE2 ON T_RELTABLE2.ID = HOLZLAGER_FREE.ID_T_RELTABLE2 "
            Case 27, 28, 29 : pStrFrom = GetFrom(pTyp, 20, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE3 ON T_RELTABLE3.ID = HOLZLAGER_FREE.ID_T_RELTABLE3 "
            Case 30, 31, 32 : pStrFrom = GetFrom(pTyp, 20, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE4 ON T_RELTABLE4.ID = HOLZLAGER_FREE.ID_T_RELTABLE4 "
            Case 33, 34, 35 : pStrFrom = GetFrom(pTyp, 20, pStrFrom) : strJoin = " LEFT JOIN T_RELTABLE T_RELTABLE5 ON T_RELTABLE5.ID = HOLZLAGER_FREE.ID_T_RELTABLE5 "
            ' These ids read columns of HOLZLAGER itself, so strJoin stays empty and only the base
            ' table is ensured.
            Case 1
            Case 2
            Case 3
            Case 36

            Case 37
            Case 38
            Case 39
            Case 40
            Case 41
            Case 42
            Case 43
        End Select


        ' An empty clause starts from the base table; for example id 7 with an empty pStrFrom
        ' returns "HOLZLAGER LEFT JOIN T_HOLZART ON ...".
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        ' The join is appended only if its exact text is not yet in the clause: a call for id 22
        ' after id 21 finds both the HOLZLAGER_FREE and the T_RELTABLE1 joins present and returns
        ' the clause unchanged, so no alias is joined twice.
        Dim strReturn As String : strReturn = pStrFrom & If(InStr(pStrFrom, strJoin) = 0, strJoin, "")

        Return strReturn
    End Function
End Class
End Namespace
