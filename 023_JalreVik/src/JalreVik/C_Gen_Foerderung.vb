' Supplies the legacy report-generator definitions for funding application headers (FOERDER_KOPF),
' built like the EUDR generator. ComboTypArr lists the selectable fields, GetColumn maps a field
' id to an SQL expression and display format, and GetFrom appends the join that id needs to the
' FROM text. The three methods share ids 1 to 18, and ids 8 and 14 are never offered as fields.
' With DEMO_GENERATOR set to 1, each method first tries a Demo_ helper under module key "FORD".
Namespace JalreVik
Public Class C_Gen_Foerderung
    Inherits C_GenOld

    Private Shared ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "1294, 1295")

    ''' <summary>
    ''' Evaluated once when the type is initialized; the shared constructor below sees the value
    ''' because field initializers run first.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    Shared Sub New()
        If useNewGenerator Then
            JaldeRio.GenModuleRegistry.GetModule("FORD")
        End If
    End Sub

    ''' <summary>
    ''' Adds one entry per field under the single group caption 3183, with captions from localized
    ''' keys that must all be in the list loaded into colPos. Ids 8 and 14 are skipped, matching
    ''' GetColumn, which has no case for them.
    ''' </summary>
    Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)

        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "FORD")
            Exit Sub
        End If

        Dim colKopf = LoadGeneratorColString(pNodeTag, 1, "3183")
        Dim colPos = LoadGeneratorColString(pNodeTag, 2, "60,61,62,63,90,91,3018,331,519,1645,2981,2982,3019,2986,44,3020,2244")
        Dim colGroup1 As StringsColumn = colKopf("3183")
        '-----------------------Förderantrag----------------------------
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), colGroup1, False)
        Addlv(pArrComboByRef, 2, colPos("60"), colGroup1, False)                              'User ID
        Addlv(pArrComboByRef, 3, colPos("61"), colGroup1, False)                              'User Änderung ID
        Addlv(pArrComboByRef, 4, colPos("62"), colGroup1, False)                              'DATUM
        Addlv(pArrComboByRef, 5, colPos("63"), colGroup1, False)                              'DATUM ANDERUNG
        Addlv(pArrComboByRef, 6, colPos("90"), colGroup1, False)                              'ACL
        Addlv(pArrComboByRef, 7, colPos("3018"), colGroup1, False)                            'Nummer
        Addlv(pArrComboByRef, 9, colPos("519"), colGroup1, False)   'Firmenbezeichnung
        Addlv(pArrComboByRef, 10, colPos("2981"), colGroup1, False)                           'Laufzeit von
        Addlv(pArrComboByRef, 11, colPos("2982"), colGroup1, False)                           'Laufzeit bis
        Addlv(pArrComboByRef, 12, colPos("3019"), colGroup1, False)                           'Förderkategorie
        Addlv(pArrComboByRef, 13, colPos("2986"), colGroup1, False)                           'Bemerkung

        Addlv(pArrComboByRef, 15, colPos("44"), colGroup1, False)                              'Förderbetreuer
        Addlv(pArrComboByRef, 16, colPos("3020"), colGroup1, False)                           'Freigabedatum
        Addlv(pArrComboByRef, 17, colPos("2244"), colGroup1, False)
        Addlv(pArrComboByRef, 18, colPos("91"), colGroup1, False)


    End Sub
    ''' <summary>
    ''' Clears both ByRef outputs and tries the demo helper, then maps pId to an expression. The
    ''' format is "0" for the ID and "dd.MM.yyyy" for the four date columns. Unknown ids such as 8
    ''' or 14 return an empty string.
    ''' </summary>
    Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String

        Dim result = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""
        Dim resObj As Object

        If useNewGenerator Then
            resObj = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            If resObj <> "" Then
                result = resObj
                Return result
            End If
        End If

        Select Case pId

            Case 1 : result = "FOERDER_KOPF.ID" : pstrFormatByRef = "0"

            Case 2 : result = "USERS.KURZ"
            Case 3 : result = "USERS_AND.KURZ"
            Case 4 : result = "FOERDER_KOPF.DATUM" : pstrFormatByRef = "dd.MM.yyyy"
            Case 5 : result = "FOERDER_KOPF.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy"
            Case 6 : result = "ACL.LANG"
            Case 7 : result = "FOERDER_KOPF.NUMMER"

            Case 9 : result = "ADR_WB.KURZBEZEICHNUNG"
            Case 10 : result = "FOERDER_KOPF.LAUFZEIT_VON" : pstrFormatByRef = "dd.MM.yyyy"
            Case 11 : result = "FOERDER_KOPF.LAUFZEIT_BIS" : pstrFormatByRef = "dd.MM.yyyy"
            Case 12 : result = "T_FOERDER_KATEGORIE.KURZ"
            Case 13 : result = "FOERDER_KOPF.BEMERKUNG"

            ' ADRFBG is reached through ADR_FOERDER, so GetFrom adds two joins for id 15.
            Case 15 : result = "ADRFBG.KURZBEZEICHNUNG"
            Case 16 : result = "FOERDER_KOPF.DATUM_FREIGABE" : pstrFormatByRef = "dd.MM.yyyy"
            Case 17 : result = "USER_FREIGABE.KURZ"
            Case 18 : result = "ACL_ORG.LANG"

        End Select
        Return result
    End Function

    ''' <summary>
    ''' Sets the base table to FOERDER_KOPF and returns pStrFrom with the join for pId appended,
    ''' unless that exact text is already present. Ids 1, 4, 5, 7, 10, 11, 13 and 16 read
    ''' FOERDER_KOPF directly and add nothing.
    ''' </summary>
    Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String

        Dim ret As String = ""
        pBasicTableByRef = "FOERDER_KOPF"

        Dim resStr As String

        If useNewGenerator Then
            resStr = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If resStr <> "" Then
                Return resStr
            End If
        End If

        Select Case pId

            Case 2
                ret = " LEFT JOIN USERS ON USERS.ID= FOERDER_KOPF.ID_USERS"

            Case 3
                ret = " LEFT JOIN USERS USERS_AND ON USERS_AND.ID = FOERDER_KOPF.ID_USERS_ANDERUNG"

            Case 6
                ret = " LEFT JOIN ACL ON ACL.ID = FOERDER_KOPF.ID_ACL"

            Case 9
                ret = " LEFT JOIN ADR ADR_WB ON ADR_WB.ID = FOERDER_KOPF.ID_ADR_WB"

            Case 12
                ret = " LEFT JOIN T_FOERDER_KATEGORIE ON T_FOERDER_KATEGORIE.ID = FOERDER_KOPF.ID_T_FOERDER_KATEGORIE"

            ' Id 14 has no column of its own; this join exists so that id 15 can reach the address
            ' behind ADR_FOERDER.
            Case 14
                ret = " LEFT JOIN ADR_FOERDER ON ADR_FOERDER.ID = FOERDER_KOPF.ID_ADR_FOERDER"

            Case 15
                ' Join 14 must come first because the ON clause below references ADR_FOERDER.
                ' Starting from an empty pStrFrom, id 15 yields FOERDER_KOPF, then the ADR_FOERDER
                ' join, then the ADRFBG join.
                pStrFrom = C_GenOld.GetFrom(pTyp, 14, pStrFrom)
                ret = " LEFT JOIN ADR ADRFBG ON ADRFBG.ID = ADR_FOERDER.ID_ADR"

            Case 17
                ret = " LEFT JOIN USERS USER_FREIGABE ON USER_FREIGABE.ID = FOERDER_KOPF.ID_USERS_FREIGABE"

            Case 18
                ret = " LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = FOERDER_KOPF.ID_ACL_ORG"

            Case 1

        End Select

        ' An empty pStrFrom starts from FOERDER_KOPF, and the InStr check stops a second request
        ' for id 2 from adding the USERS join twice.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        Return pStrFrom & IIf(InStr(pStrFrom, ret) = 0, ret, "")

    End Function
End Class
End Namespace
