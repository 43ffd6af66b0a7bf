' Builds the SQL pieces for querying the LOS_VORGABE table. ComboTypArr fills the list of
' selectable columns, GetColumn turns a chosen column number into an SQL expression and a display
' format, and GetFrom appends the join that expression needs. The numbers passed to Addlv are the
' same numbers GetColumn and GetFrom switch on, so a new column needs a matching case in all
' three. When the shared useNewGenerator flag is set, each method first hands the call to the
' Demo_ routines under module key LOSVO. GetColumn and GetFrom fall back to their own Select Case
' only when the demo result is empty.
Imports WfpNGgen
Imports DorlaVex
Imports WfpLocCore
Imports LanviVo
Imports LanreTo
Imports LanreTo.C_AppSettings
Imports System.Collections.Generic
Imports JaldeRio

Namespace WfpNGgen

Public Class C_Gen_LosVorgabe
    Inherits C_GenOld

    ''' <summary>
    ''' Read from the DEMO_GENERATOR option when the class is first touched and kept for the life of
    ''' the loaded class; only the value 1 switches the methods to the Demo_ path.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' VB runs the useNewGenerator initializer before this body, so the flag is already set here,
    ''' and LOSVO is registered once before any shared member runs.
    ''' </summary>
    Shared Sub New()
        ' Modul frueh registrieren
        If useNewGenerator Then GenModuleRegistry.GetModule("LOSVO", Nothing)
    End Sub

    Public Shared Sub ComboTypArr(ByRef pArrComboByRef(,) As String, ByVal pNodeTag As String)
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "LOSVO")
            Exit Sub
        End If

        ' Group 1 supplies the group heading and group 2 the column entries; every key indexed
        ' below must be among these numbers, because indexing a Dictionary with a missing key
        ' throws KeyNotFoundException.
        Dim dicColString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 1, "2648", "")
        Dim dicColumnString As Dictionary(Of String, StringsColumn) = LoadGeneratorColString(pNodeTag, 2, "60,61,62,63,90,418,489,490,491,494,497,498,501,517,518,542,571,728,752,340,949,1625", "")
        Dim colgrpAusgangsrechnung As StringsColumn
        Dim objRs As DataTable = Nothing
        Dim strStdAusgangsrechnung As String = ""

        colgrpAusgangsrechnung = dicColString("2648")
        ' Standard Ausgangsrechnung festlegen
        objRs = DorlaVex.C_Data.Table("Select ISNULL(LANG,KURZ) FROM T_KAT_ADRESS  WHERE ISNULL(UNZULASSIG,0)=0 And ISNULL(IST_RECHNUNG,0)=1 And IST_AUSGANGSRECHNUNG = 1 ORDER BY ID")
        If (objRs.Rows.Count > 0) Then strStdAusgangsrechnung = objRs.Rows(0).Item(0).ToString()
        objRs = Nothing


        ' The second argument is the column number that GetColumn and GetFrom later receive as
        ' pId; all 23 entries share the one group heading.
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 2, dicColumnString("60"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 3, dicColumnString("61"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 4, dicColumnString("62"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 5, dicColumnString("63"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 6, dicColumnString("90"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 7, dicColumnString("752"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 8, dicColumnString("542"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 9, dicColumnString("491"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 10, dicColumnString("494"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 11, dicColumnString("489"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 12, dicColumnString("490"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 13, dicColumnString("497"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 14, dicColumnString("498"), colgrpAusgangsrechnung, False)
        ' Entries 15 to 18 each pass two entries together, pairing key 501 or 571 with key 418 or
        ' 1625 to give all four combinations.
        Addlv(pArrComboByRef, 15, New StringsColumn() {dicColumnString("501"), dicColumnString("418")}, colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 16, New StringsColumn() {dicColumnString("501"), dicColumnString("1625")}, colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 17, New StringsColumn() {dicColumnString("571"), dicColumnString("418")}, colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 18, New StringsColumn() {dicColumnString("571"), dicColumnString("1625")}, colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 19, dicColumnString("517"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 20, dicColumnString("518"), colgrpAusgangsrechnung, False)
        ' Entry 21 puts the default invoice name found above in front of entry 728, so its text
        ' depends on the database contents at the time of the call.
        Addlv(pArrComboByRef, 21, New StringsColumn() {New StringsColumn(strStdAusgangsrechnung), dicColumnString("728")}, colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 22, dicColumnString("340"), colgrpAusgangsrechnung, False)
        Addlv(pArrComboByRef, 23, dicColumnString("949"), colgrpAusgangsrechnung, False)
    End Sub

    Public Shared Function GetColumn(ByVal pTyp As String,
            ByVal pId As Integer,
            ByVal pAgregate As Boolean,
            ByVal pInGroupBy As Boolean,
            ByRef pstrFormatByRef As String,
            ByRef pstrAgregateByRef As String) As String
        ' Outputs are cleared first, so a pId with no case below returns an empty expression with
        ' empty format and aggregate.
        GetColumn = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""

        If useNewGenerator Then
            Dim strResult As Object = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' A non-empty demo result is returned as is; an empty one falls through to the fixed
            ' mapping.
            If strResult <> "" Then Return strResult
        End If

        Select Case pId
            Case 1 ' ID
                GetColumn = "LOS_VORGABE.ID"
                pstrFormatByRef = "0"
            Case 2 ' Benutzer
                GetColumn = "USERS.KURZ"
            Case 3 ' Benutzer
                ' USERS_AND is a second alias of USERS that GetFrom joins on the change user, so
                ' creator (2) and changer (3) can appear in one query without a name clash.
                GetColumn = "USERS_AND.KURZ"
            Case 4 ' Datum
                GetColumn = "LOS_VORGABE.DATUM"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 5 ' Datum Anderung
                GetColumn = "LOS_VORGABE.DATUM_ANDERUNG"
                pstrFormatByRef = "dd.MM.yyyy"
            Case 6 ' ACL
                GetColumn = "ACL.KURZ"
            Case 7 ' Ordnung
                GetColumn = "LOS_VORGABE.ORDNUNG"
                pstrFormatByRef = "0"
            Case 8 ' Losnummer
                GetColumn = "LOS_VORGABE.LOSNR"
            Case 9 ' tHoSoKurz
                GetColumn = "T_HOLZSORTE.KURZ"
            Case 10 ' tHoSoLang
                GetColumn = "T_HOLZSORTE.LANG"
            Case 11 'tHoArKurz
                GetColumn = "T_HOLZART.KURZ"
            Case 12 'tHoArLang
                GetColumn = "T_HOLZART.LANG"
            Case 13 ' tGkl Kurz
                GetColumn = "T_GKL.KURZ"
            Case 14 ' tGkl Lang
                GetColumn = "T_GKL.LANG"
            '' ++ von
            Case 15 ' tStkl Kurz
                ' T_STKLVON and T_STKLBIS are two aliases of T_STKL, matching the two separate
                ' joins in GetFrom cases 15 and 16.
                GetColumn = "T_STKLVON.KURZ"
            '' ++ bis
            Case 16 ' tStkl Kurz
                GetColumn = "T_STKLBIS.KURZ"
            '' ++ laenge von
            Case 17 ' Laenge von
                GetColumn = "LOS_VORGABE.LAENGE_VON"
                ' Decimal places come from the LAENGE_DEC app setting: a setting of 2 gives the
                ' format 0.00, and a setting of 0 gives "0.".
                pstrFormatByRef = "0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
            Case 18 ' Laenge bis
                GetColumn = "LOS_VORGABE.LAENGE_BIS"
                pstrFormatByRef = "0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0")
            Case 19 ' tRindenkenz Kurz
                GetColumn = "T_RINDENKENNZ.KURZ"
            Case 20 ' tRindenkenz Lang
                GetColumn = "T_RINDENKENNZ.LANG"
            '' Rechnungsadresse
            Case 21
                GetColumn = "ADR.KURZBEZEICHNUNG"
            Case 22
                GetColumn = "T_NA.KURZ"
            Case 23
                GetColumn = "T_KALAMITAET.KURZ"
        End Select
    End Function    ' GetColumn


    Public Shared Function GetFrom(ByVal pTyp As String, _
           ByVal pId As Integer, _
           ByVal pStrFrom As String, _
           ByRef pBasicTableByRef As String) As String
        Dim rebuild As Boolean
        Dim strJoin As String = ""
        ' This is set before the demo check, so the caller receives the base table name whichever
        ' path produces the result.
        pBasicTableByRef = "LOS_VORGABE"

        If useNewGenerator Then
            Dim strResult As String = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If strResult <> "" Then Return strResult
        End If

        ' Each case adds the join its GetColumn counterpart needs; column pairs on one table
        ' (9/10, 11/12, 13/14, 19/20) share identical join text, and ID 1 needs no join, so
        ' strJoin stays empty.
        Select Case pId
            Case 2 ' Benutzer
                strJoin = " LEFT JOIN USERS ON USERS.ID= LOS_VORGABE.ID_USERS"
                ' je nach Bedarf weiterer Criteria Typ anlegen
            Case 3 ' Benutzer
                strJoin = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = LOS_VORGABE.ID_USERS_ANDERUNG"
            Case 6 ' ACL
                strJoin = " LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG"
                ' je nach Bedarf weiterer Criteria Typ anlegen
            Case 9, 10 ' Holzsorte
                strJoin = " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE"
                ' je nach Bedarf weiterer Criteria Typ anlegen
            Case 11, 12 ' tHoArKurz 
                strJoin = " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART"
                ' je nach Bedarf weiterer Criteria Typ anlegen
            Case 13, 14 ' tGkl
                strJoin = " LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL"
                ' je nach Bedarf Langbez anlegen sind 2 Typ anlegen
            '' Criteria wird von und bis löst aus STKL
            Case 15
                strJoin = " LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON"
            Case 16
                strJoin = " LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS"
            Case 19, 20 ' tRindenkenz Kurz und Lang
                strJoin = " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ"
                ' je nach Bedarf Langbez anlegen sind 2 Typ anlegen
            Case 21 ' Adresse 
                strJoin = " LEFT JOIN ADR  ON ADR.ID = LOS_VORGABE.ID_ADR"
            Case 22
                strJoin = " LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA"
            Case 23
                strJoin = " LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET"
            Case 1 ' ID
        End Select

        ' An empty starting FROM text begins with the base table alone.
        If pStrFrom = "" Then
            pStrFrom = pBasicTableByRef
        End If

        If rebuild Then
            GetFrom = " FROM " & pStrFrom & IIf(InStr(pStrFrom, strJoin, vbBinaryCompare) = 0, strJoin, "")
        Else
            ' The join is appended only if that exact text is absent, compared case-sensitively.
            ' For example, ID 9 on "" gives "LOS_VORGABE LEFT JOIN T_HOLZSORTE ...", and ID 10
            ' then finds that text and returns the string unchanged. An empty strJoin is found at
            ' position 1, so nothing is added.
            GetFrom = pStrFrom & IIf(InStr(pStrFrom, strJoin, vbBinaryCompare) = 0, strJoin, "")
        End If
    End Function    ' GetFrom

End Class
End Namespace
