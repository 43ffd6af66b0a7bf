' Supplies the legacy report-generator definitions for EUDR header records (EUDR_KOPF).
' ComboTypArr lists the selectable fields with localized captions, GetColumn turns a field id into
' an SQL select expression plus a display format, and GetFrom appends the joins that expression
' needs to the FROM text. The same integer id links the three methods, so the alias GetColumn
' returns for an id must match the alias GetFrom joins for it. When the DEMO_GENERATOR option is
' 1, each method first delegates to a Demo_ helper with module key "EUDR". GetColumn and GetFrom
' fall back to their own mappings when that helper returns an empty string.
Imports JaldeRio

Namespace JalreVik
Public Class C_Gen_EUDR
    Inherits C_GenOld

    ''' <summary>
    ''' Localized strings for keys 1294 and 1295, loaded once when the type is initialized.
    ''' </summary>
    Private Shared ReadOnly ColString As Collection = MidetorLocCore.C_Loc.LoadColString(0, "1294, 1295")

    ''' <summary>
    ''' Read once per type initialization, so a later change to the DEMO_GENERATOR option is not
    ''' seen until the type is initialized again; any value other than 1 selects the legacy mappings
    ''' below.
    ''' </summary>
    Private Shared useNewGenerator As Boolean = LanviVo.C_Optionen.GetNumber("DEMO_GENERATOR") = 1

    ''' <summary>
    ''' Shared field initializers run before this body, so useNewGenerator is already set here; the
    ''' registry lookup for "EUDR" happens only in demo mode and its return value is not kept.
    ''' </summary>
    Shared Sub New()
        If useNewGenerator Then
            JaldeRio.GenModuleRegistry.GetModule("EUDR")
        End If
    End Sub

    ''' <summary>
    ''' Fills pArrComboByRef with the fields offered for EUDR headers, each added through Addlv with
    ''' an id, its caption column or columns and the header group. Ids 26 and 29 to 36 are not
    ''' offered, even though GetColumn maps 29 to 36.
    ''' </summary>
    Shared Sub ComboTypArr(ByRef pArrComboByRef As String(,), pNodeTag As String)

        ' In demo mode the registry-driven list replaces this one entirely; unlike GetColumn and
        ' GetFrom there is no fallback after the helper.
        If useNewGenerator Then
            Demo_ComboTypArr(pArrComboByRef, pNodeTag, "EUDR")
            Exit Sub
        End If

        ' Captions are looked up by key string, so every key read from colKopf or colPos below
        ' must appear in the comma-separated list loaded here.
        Dim colKopf = LoadGeneratorColString(pNodeTag, 1, "4617")
        Dim colPos = LoadGeneratorColString(pNodeTag, 2, "60,61,62,63,73,91,1071,2244,3020,3098,3099,5070,5071," &
                                              "2246,2669," &
                                              "4611,4612,4628,4629," &
                                              "4607,4608,4609," &
                                              "4599,4600,4601," &
                                              "4605,4603,4604,4606," &
                                              "4630,4613,4614")
        Dim colGroup1 As StringsColumn = colKopf("4617")
        '-----------------------EUDR_KOPF----------------------------
        Addlv(pArrComboByRef, 1, New StringsColumn("ID"), colGroup1, False)

        '-----------------------EUDR_POS status----------------------------
        Addlv(pArrComboByRef, 2, colPos("4599"), colGroup1, False)                            'Status Datum 4599
        Addlv(pArrComboByRef, 3, colPos("4600"), colGroup1, False)                            'Status Letzer 4600
        Addlv(pArrComboByRef, 4, colPos("4601"), colGroup1, False)                            'Status Letzer Lang 4601
        Addlv(pArrComboByRef, 5, colPos("4605"), colGroup1, False)                            'T_OPERATOR_TYPE LETZER Kurz 4605
        Addlv(pArrComboByRef, 6, colPos("4603"), colGroup1, False)                            'T_OPERATOR_TYPE LETZER Lang  4603
        Addlv(pArrComboByRef, 7, colPos("4604"), colGroup1, False)                            'T_NATIONEN_ACTIVITY LETZER Kurz  4604
        Addlv(pArrComboByRef, 8, colPos("4606"), colGroup1, False)                            'T_NATIONEN_ACTIVITY LETZER Lang  4606
        Addlv(pArrComboByRef, 9, colPos("4630"), colGroup1, False)                            'T_ACTIVITY_TYPE.KURZ  4630
        Addlv(pArrComboByRef, 10, colPos("4613"), colGroup1, False)                            'T_ACTIVITY_TYPE.LANG  4613
        Addlv(pArrComboByRef, 11, colPos("4614"), colGroup1, False)                            'T_NATIONEN_ENTRY.KURZ_NATIO 4614

        Addlv(pArrComboByRef, 12, colPos("4611"), colGroup1, False)                            'T_NATIONEN_VON.KURZ_NATIO 4611
        Addlv(pArrComboByRef, 13, colPos("4612"), colGroup1, False)                            'T_NATIONEN_NACH.KURZ_NATIO 4612
        '--------------------------Nation NUS---------------

        Addlv(pArrComboByRef, 14, colPos("4629"), colGroup1, False)                            'T_NATIONEN_ACTIVITY.KURZ_NATIO 4629
        ' Passing two columns builds this entry's caption from keys 4629 and 1071; ids 17 and 39
        ' use the same pattern.
        Addlv(pArrComboByRef, 15, {colPos("4629"), colPos("1071")}, colGroup1, False)         'T_NATIONEN_ACTIVITY.LANG 4629 1071

        Addlv(pArrComboByRef, 16, colPos("4628"), colGroup1, False)                            'T_NATIONEN_ENTRY.KURZ_NATIO 4628
        Addlv(pArrComboByRef, 17, {colPos("4628"), colPos("1071")}, colGroup1, False)         'T_NATIONEN_ENTRY.LANG 4628 1071

        Addlv(pArrComboByRef, 18, colPos("62"), colGroup1, False)
        Addlv(pArrComboByRef, 19, colPos("63"), colGroup1, False)
        Addlv(pArrComboByRef, 20, colPos("3020"), colGroup1, False)                            'ACL
        Addlv(pArrComboByRef, 21, colPos("3099"), colGroup1, False)                            'Operator ID
        Addlv(pArrComboByRef, 22, colPos("60"), colGroup1, False)                              'EUDR
        Addlv(pArrComboByRef, 23, colPos("61"), colGroup1, False)
        Addlv(pArrComboByRef, 24, colPos("2244"), colGroup1, False)                            'NATION KEY

        Addlv(pArrComboByRef, 25, colPos("3098"), colGroup1, False)                            'Operator Type ID
        ' Id 26 is skipped; 27 and 28 are link counters whose values GetFrom supplies through
        ' grouped subqueries.
        Addlv(pArrComboByRef, 27, colPos("4607"), colGroup1, False)                            'Operator ZAEHLER
        Addlv(pArrComboByRef, 28, colPos("4608"), colGroup1, False)                            'Operator Zaehler Klammer
        ' Id 37 is the combined counter that GetColumn sums from ids 30 to 34.
        Addlv(pArrComboByRef, 37, colPos("4609"), colGroup1, False)
        Addlv(pArrComboByRef, 38, colPos("91"), colGroup1, False)                             '91 Bezeichnung
        Addlv(pArrComboByRef, 39, {colPos("91"), colPos("1071")}, colGroup1, False)
        Addlv(pArrComboByRef, 40, colPos("2669"), colGroup1, False)                            '2669 Bemerkung
        Addlv(pArrComboByRef, 41, colPos("2246"), colGroup1, False)                            '2246 Suchbegriff
        Addlv(pArrComboByRef, 42, colPos("5070"), colGroup1, False)                            '5070 Referenznummer
        Addlv(pArrComboByRef, 43, colPos("5071"), colGroup1, False)                            '5071 Verifikationsnummer

    End Sub
    ''' <summary>
    ''' Returns the SQL expression for field pId and sets pstrFormatByRef to "0" for ids and counts,
    ''' "dd.MM.yyyy" for dates, or empty otherwise. Both ByRef outputs are cleared first so no
    ''' earlier value leaks through, and an id with no case, such as 26, returns an empty string.
    ''' The legacy path never sets pstrAgregateByRef.
    ''' </summary>
    Shared Function GetColumn(pTyp As String, pId As Integer, pAgregate As Boolean, pInGroupBy As Boolean, ByRef pstrFormatByRef As String, ByRef pstrAgregateByRef As String) As String

        Dim result = ""
        pstrAgregateByRef = ""
        pstrFormatByRef = ""
        Dim resObj As Object

        If useNewGenerator Then
            resObj = Demo_GetColumn(pTyp, pId, pAgregate, pInGroupBy, pstrFormatByRef, pstrAgregateByRef)
            ' An empty helper result means the demo module gave no expression for this id, so
            ' control falls through to the Select Case.
            If resObj <> "" Then
                result = resObj
                Return result
            End If
        End If

        Select Case pId

            ' Ids 1 to 8 read EUDR_KOPF, which GetFrom names as the base table, so they need no
            ' join.
            Case 1 : result = "EUDR_KOPF.ID" : pstrFormatByRef = "0"


            Case 2 : result = "EUDR_KOPF.REFERENZNUMMER"
            Case 3 : result = "EUDR_KOPF.VERIFIZIERUNGSNUMMER"

            Case 4 : result = "EUDR_KOPF.UUID"
            Case 5 : result = "EUDR_KOPF.NAME"
            Case 6 : result = "EUDR_KOPF.DATUM_VON" : pstrFormatByRef = "dd.MM.yyyy"
            Case 7 : result = "EUDR_KOPF.DATUM_BIS" : pstrFormatByRef = "dd.MM.yyyy"
            Case 8 : result = "EUDR_KOPF.BEMERKUNG"


            ' Ids 9 to 11 rely on the derived table EUDR_LAST_STATUS and the status lookup behind
            ' it, both added by GetFrom for these ids.
            Case 9 : result = "EUDR_LAST_STATUS.STATUS_DATUM" : pstrFormatByRef = "dd.MM.yyyy"
            Case 10 : result = "LAST_T_EUDR_STATUS.KURZ"
            Case 11 : result = "LAST_T_EUDR_STATUS.LANG"

            Case 12 : result = "T_OPERATOR_TYPE.KURZ"
            Case 13 : result = "T_OPERATOR_TYPE.LANG"

            Case 14 : result = "T_NATIONEN_ACTIVITY.KURZ_NATIO"
            Case 15 : result = "T_NATIONEN_ACTIVITY.LANG"

            Case 16 : result = "T_NATIONEN_ENTRY.KURZ_NATIO"
            Case 17 : result = "T_NATIONEN_ENTRY.LANG"

            '----------------USERS-------------
            Case 18 : result = "EUDR_KOPF.DATUM" : pstrFormatByRef = "dd.MM.yyyy"
            Case 19 : result = "EUDR_KOPF.DATUM_ANDERUNG" : pstrFormatByRef = "dd.MM.yyyy"
            Case 20 : result = "EUDR_KOPF.DATUM_FREIGABE" : pstrFormatByRef = "dd.MM.yyyy"
            Case 21 : result = "EUDR_KOPF.DATUM_GESPERRT" : pstrFormatByRef = "dd.MM.yyyy"

            ' USERS is joined once per role under its own alias, so each alias here must match the
            ' one GetFrom adds for the same id.
            Case 22 : result = "USERS.KURZ"
            Case 23 : result = "USERS_ANDERUNG.KURZ"
            Case 24 : result = "USERS_FREIGABE.KURZ"
            Case 25 : result = "USERS_GESPERRT.KURZ"


            ' Each counter comes from a grouped LEFT JOIN in GetFrom. A header with no link rows
            ' has no match there, and ISNULL turns that NULL into 0.
            Case 27 : result = "ISNULL(ANZAHL_ADR.CNT,0)" : pstrFormatByRef = "0"
            Case 28 : result = "ISNULL(ANZAHL_VERTRAG.CNT,0)" : pstrFormatByRef = "0"
            Case 29 : result = "ISNULL(ANZAHL_BM.CNT,0)" : pstrFormatByRef = "0"
            Case 30 : result = "ISNULL(ANZAHL_BRIRIVO_BM.CNT,0)" : pstrFormatByRef = "0"
            Case 31 : result = "ISNULL(ANZAHL_BRIRIVO_ALB.CNT,0)" : pstrFormatByRef = "0"
            Case 32 : result = "ISNULL(ANZAHL_BRIRIVO_TA.CNT,0)" : pstrFormatByRef = "0"
            Case 33 : result = "ISNULL(ANZAHL_BRIRIVO_LI.CNT,0)" : pstrFormatByRef = "0"
            Case 34 : result = "ISNULL(ANZAHL_BRIRIVO_AN.CNT,0)" : pstrFormatByRef = "0"
            Case 35 : result = "ISNULL(ANZAHL_HAB_EK.CNT,0)" : pstrFormatByRef = "0"
            Case 36 : result = "ISNULL(ANZAHL_HAB_VK.CNT,0)" : pstrFormatByRef = "0"
            ' Adds the counters for ids 30 to 34 by asking C_GenOld.GetColumn for each with the
            ' same pTyp. Because of the ISNULL wrappers the sum stays defined: a header with two
            ' LIEFERSCHEIN links and nothing else gives 0 + 0 + 0 + 2 + 0 = 2 rather than NULL.
            Case 37 : result = String.Format("{0} + 
                                    {1} +
                                    {2} +
                                    {3} +
                                    {4} ", C_GenOld.GetColumn(pTyp, 30, False, False),
                                             C_GenOld.GetColumn(pTyp, 31, False, False),
                                             C_GenOld.GetColumn(pTyp, 32, False, False),
                                             C_GenOld.GetColumn(pTyp, 33, False, False),
                                             C_GenOld.GetColumn(pTyp, 34, False, False)) : pstrFormatByRef = "0"

            Case 38 : result = "ACL_ORG.KURZ"
            Case 39 : result = "ACL_ORG.LANG"
                ' Kopf 4.0
            Case 40 : result = "EUDR_KOPF.DATUM_ABGESCHLOSSEN" : pstrFormatByRef = "dd.MM.yyyy"
            Case 41 : result = "USERS_ABGESCHLOSSEN.KURZ"
            Case 42 : result = "T_ACTIVITY_TYPE.KURZ"
            Case 43 : result = "T_ACTIVITY_TYPE.LANG"

        End Select
        Return result
    End Function

    ''' <summary>
    ''' Returns pStrFrom extended by the join that field pId needs and sets pBasicTableByRef to
    ''' EUDR_KOPF. Callers pass the text from earlier calls back in. Ids that read EUDR_KOPF
    ''' directly, such as 1 to 8, 18 to 21 and 40, add nothing.
    ''' </summary>
    Shared Function GetFrom(pTyp As String, pId As Integer, pStrFrom As String, ByRef pBasicTableByRef As String) As String

        Dim ret As String = ""
        pBasicTableByRef = "EUDR_KOPF"

        Dim resStr As String

        If useNewGenerator Then
            ' A non-empty demo result is returned as is, without the base-table default or the
            ' duplicate check at the end.
            resStr = Demo_GetFrom(pTyp, pId, pStrFrom, pBasicTableByRef)
            If resStr <> "" Then
                Return resStr
            End If
        End If

        Select Case pId


            Case 9
                ' Per header, keeps the EUDR_STATUS row whose DATUM equals that header's latest
                ' status date and exposes STATUS_DATUM and ID_T_EUDR_STATUS under the alias
                ' EUDR_LAST_STATUS.
                ret = " LEFT JOIN (  SELECT EK.ID, " &
                    " ES.DATUM STATUS_DATUM, ES.ID_T_EUDR_STATUS " &
                    " FROM EUDR_KOPF EK " &
                    " INNER JOIN EUDR_STATUS ES ON ES.ID_EUDR_KOPF = EK.ID " &
                    " INNER JOIN (SELECT EUDR_STATUS.ID_EUDR_KOPF, MAX(DATUM) DATUM " &
                    " FROM EUDR_STATUS " &
                    " GROUP BY EUDR_STATUS.ID_EUDR_KOPF" &
                    " ) LAST_STATUS ON LAST_STATUS.ID_EUDR_KOPF = EK.ID AND ES.DATUM = LAST_STATUS.DATUM " &
                    " ) EUDR_LAST_STATUS on EUDR_LAST_STATUS.ID = EUDR_KOPF.ID "

            ' The ON clause below references EUDR_LAST_STATUS, so join 9 is appended first.
            ' Requesting id 10 and then id 11 adds join 9 and this join only once, because both
            ' texts are already in pStrFrom on the second call.
            Case 10, 11 : pStrFrom = C_GenOld.GetFrom(pTyp, 9, pStrFrom)
                ret = " LEFT JOIN T_EUDR_STATUS LAST_T_EUDR_STATUS " &
                    " ON LAST_T_EUDR_STATUS.ID = EUDR_LAST_STATUS.ID_T_EUDR_STATUS "


            Case 12, 13
                ret = " LEFT JOIN T_OPERATOR_TYPE  " &
                    " ON T_OPERATOR_TYPE.ID = EUDR_KOPF.ID_T_OPERATOR_TYPE "

            Case 14, 15
                ' T_NATIONEN is joined under two aliases, one per header foreign key, so the
                ' activity and entry nations resolve independently.
                ret = " LEFT JOIN T_NATIONEN T_NATIONEN_ACTIVITY " &
                    " ON T_NATIONEN_ACTIVITY.ID = EUDR_KOPF.ID_T_NATIONEN_ACTIVITY "

            Case 16, 17
                ret = " LEFT JOIN T_NATIONEN T_NATIONEN_ENTRY " &
                    " ON T_NATIONEN_ENTRY.ID = EUDR_KOPF.ID_T_NATIONEN_ENTRY "


            Case 22
                ret = " LEFT JOIN USERS  " &
                    " ON USERS.ID= EUDR_KOPF.ID_USERS "

            Case 23
                ret = " LEFT JOIN USERS USERS_ANDERUNG " &
                    " ON USERS_ANDERUNG.ID= EUDR_KOPF.ID_USERS_ANDERUNG "

            Case 24
                ret = " LEFT JOIN USERS USERS_FREIGABE " &
                    " ON USERS_FREIGABE.ID= EUDR_KOPF.ID_USERS_FREIGABE "

            Case 25
                ret = " LEFT JOIN USERS USERS_GESPERRT " &
                    " ON USERS_GESPERRT.ID= EUDR_KOPF.ID_USERS_GESPERRT "

            Case 27
                ' Cases 27 to 36 count link-table rows per header in a subquery grouped by
                ' ID_EUDR_KOPF. It yields at most one row per header, so the LEFT JOIN never
                ' multiplies header rows.
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_ADR) CNT   " &
                    " FROM ADR_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_ADR on ANZAHL_ADR.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 28
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_VERTRAG_KOPF) CNT   " &
                    " FROM VERTRAG_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_VERTRAG on ANZAHL_VERTRAG.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 29
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_BM_KOPF) CNT   " &
                    " FROM BM_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_BM on ANZAHL_BM.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 30
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_BEREITSMELDUNG) CNT   " &
                    " FROM BEREITSMELDUNG_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_BRIRIVO_BM on ANZAHL_BRIRIVO_BM.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 31
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_ANLIEFERBESTAETIGUNG) CNT   " &
                    " FROM ANLIEFERBESTAETIGUNG_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_BRIRIVO_ALB on ANZAHL_BRIRIVO_ALB.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 32
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_TRANSPORTAUFTRAG) CNT   " &
                    " FROM TRANSPORTAUFTRAG_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_BRIRIVO_TA on ANZAHL_BRIRIVO_TA.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 33
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_LIEFERSCHEIN) CNT   " &
                    " FROM LIEFERSCHEIN_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_BRIRIVO_LI on ANZAHL_BRIRIVO_LI.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 34
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_ANNAHMESCHEIN) CNT   " &
                    " FROM ANNAHMESCHEIN_EUDR_KOPF group by ID_EUDR_KOPF ) ANZAHL_BRIRIVO_AN on ANZAHL_BRIRIVO_AN.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 35
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_HAB) CNT   " &
                    " FROM HAB_EUDR_KOPF_EK group by ID_EUDR_KOPF ) ANZAHL_HAB_EK on ANZAHL_HAB_EK.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 36
                ret = " LEFT JOIN ( SELECT  ID_EUDR_KOPF, COUNT(ID_HAB) CNT   " &
                    " FROM HAB_EUDR_KOPF_VK group by ID_EUDR_KOPF ) ANZAHL_HAB_VK on ANZAHL_HAB_VK.ID_EUDR_KOPF = EUDR_KOPF.ID "

            Case 37
                ' Adds the five count joins that the sum for GetColumn id 37 needs, each through
                ' C_GenOld.GetFrom so it passes the same duplicate check; ret stays empty, so
                ' nothing more is appended at the end.
                pStrFrom = C_GenOld.GetFrom(pTyp, 30, pStrFrom)
                pStrFrom = C_GenOld.GetFrom(pTyp, 31, pStrFrom)
                pStrFrom = C_GenOld.GetFrom(pTyp, 32, pStrFrom)
                pStrFrom = C_GenOld.GetFrom(pTyp, 33, pStrFrom)
                pStrFrom = C_GenOld.GetFrom(pTyp, 34, pStrFrom)


            Case 38, 39
                ret = " LEFT JOIN ACL ACL_ORG " &
                        " ON ACL_ORG.ID = EUDR_KOPF.ID_ACL_ORG "

                '-------------Kopf 4.0-----------
            Case 41
                ret = " LEFT JOIN USERS USERS_ABGESCHLOSSEN " &
                    " ON USERS_ABGESCHLOSSEN.ID= EUDR_KOPF.ID_USERS_ABGESCHLOSSEN "

            Case 42, 43
                ret = " LEFT JOIN T_ACTIVITY_TYPE" &
                        " ON T_ACTIVITY_TYPE.ID = EUDR_KOPF.ID_T_ACTIVITY_TYPE "

            ' Fields stored on EUDR_KOPF itself need no join, so ret stays empty.
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8

        End Select

        ' For example, id 22 with an empty pStrFrom gives "EUDR_KOPF LEFT JOIN USERS ON ...".
        ' InStr is a plain substring test, so a join counts as present only if its text matches
        ' exactly, spacing included.
        If pStrFrom = "" Then pStrFrom = pBasicTableByRef
        Return pStrFrom & IIf(InStr(pStrFrom, ret) = 0, ret, "")

    End Function
End Class
End Namespace
