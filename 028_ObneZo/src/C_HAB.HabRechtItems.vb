' Holds shared HAB actions for menu items and form fields, each built from SQL run through
' DorlaVex.C_Data. Setting the owner address first finds the HAB rows not yet tied to a
' non-cancelled invoice, asks the user, creates any missing HAB_RECH_DATA rows and then writes the
' address. LOS building fills the temp table #LOS with free stems and lets the user choose options
' in a wizard. Each LOS_VORGABE row in order then claims matching stems through #UPDID, so a stem
' claimed once is not offered to later rules. The CIM and Abgeschlossen actions first pass a
' runCustProc check before they open a form or change the closed state.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen
Imports ObneZo.C_Module

Partial Public Class c_hab


#Region "30.01.2026 - Hab_Recht aktualisieren"


    ''' <summary>
    ''' Sets the HAB_RECH_DATA address for the address category of type WALDB, either for every HAB
    ''' row of a head (pTabName "KOPF") or of one LOS (pTabName "LOS", id in pIdItem). It returns
    ''' True only after rows were written, and False when nothing changed or the user declined.
    ''' </summary>
    Public Shared Function HabForm_Set_WB_RECH(pIdHabKopf As Integer, pIdWaldbesizter As String, pTabName As String, pIdItem As Integer) As Boolean

        Dim WRID As Integer = 0
        Dim WhereClause As String = ""
        Dim idHabKopf As Integer = 0
        Dim idLosKopf As Integer = 0

        ' Only these two cases set WhereClause and the ids passed on at the end; the value that
        ' was stored before is compared as text, so an unchanged owner returns at once.
        Select Case pTabName
            Case "KOPF"

            'check if Set_WB_RECH can work
                If pIdHabKopf = 0 Then Return False

            'check if something change
                Dim DefTab As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_WB FROM HAB_KOPF_DEF WHERE ID_HAB_KOPF = " & pIdHabKopf)
                If DefTab.Rows.Count <> 0 Then
                    If DefTab.Rows(0).Item("ID_ADR_WB").ToString = pIdWaldbesizter Then Return False
                End If
                DefTab = Nothing

                ' Prefixing "0" turns an empty id into 0, which later writes NULL: "" becomes "0",
                ' which is 0, and "125" becomes "0125", which is 125.
                WRID = CInt("0" & pIdWaldbesizter)
                WhereClause = "HAB.ID_HAB_KOPF = " & pIdHabKopf
                idHabKopf = pIdHabKopf

            Case "LOS"

            'check if something change
                Dim DefTab As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_WB FROM HAB_LOS_KOPF WHERE ID = " & pIdItem)
                If DefTab.Rows.Count <> 0 Then
                    If DefTab.Rows(0).Item("ID_ADR_WB").ToString = pIdWaldbesizter Then Return False
                End If
                DefTab = Nothing

                WRID = CInt("0" & pIdWaldbesizter)
                idLosKopf = CInt("0" & pIdItem)
                WhereClause = "HAB.ID_LOS_KOPF = " & idLosKopf

        End Select

    'do the job
        Dim WBRID As Integer = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.ID FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.TYP = 'WALDB'").Rows(0).Item(0)
        Dim CheckOverwrite As Boolean = False
        ' Groups the HAB rows that are not yet invoiced by their current address. HAB rows without
        ' any HAB_RECH_DATA row fall into the NULL group, because R joins on the missing row and
        ' stays NULL.
        Dim AllOrEmpty As DataTable = DorlaVex.C_Data.Table("SELECT COUNT(HAB.ID) AS CNT,HAB_RECH_DATA.ID_ADR FROM HAB" &
                                                 " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & WBRID &
                                                 " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                                             " FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                                             " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                                             " AND RECH_KOPF.ID_T_KAT_ADRESS = " & WBRID &
                                                             " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                                 " WHERE R.ID_HAB IS NULL" &
                                                 " AND " & WhereClause &
                                                 " GROUP BY HAB_RECH_DATA.ID_ADR" &
                                                 " ORDER BY HAB_RECH_DATA.ID_ADR")

        ' With one group, no action is needed when it is empty or already holds the target. For
        ' example, ten rows all at 125 with WRID 125 give one group "125" and return False; WRID 0
        ' is matched against the NULL group as "".
        If AllOrEmpty.Rows.Count = 0 Then
            Return False
        ElseIf AllOrEmpty.Rows.Count = 1 Then
            If (AllOrEmpty.Rows(0).Item("CNT").ToString = "" OrElse AllOrEmpty.Rows(0).Item("CNT") = 0) OrElse AllOrEmpty.Rows(0).Item("ID_ADR").ToString = If(WRID = 0, "", WRID.ToString) Then
                Return False
            End If
        End If

    'Ask if WB should be set
        If C_MssgBox.Meldung("SI-HE-16", ucMssgBoxTyp.vbQuestion_YesNo) = MsgBoxResult.No Then Return False
        ' More than one group means mixed addresses. "Ja, alle" overwrites every row, "Ja, nur
        ' leere" sets CheckOverwrite so that only rows with ID_ADR NULL change, and cancel stops.
        If AllOrEmpty.Rows.Count > 1 Then
            C_MssgBox.textYes = "Ja, alle"
            C_MssgBox.textNo = "Ja, nur leere"
            C_MssgBox.textCancel = "Nein"
            Select Case C_MssgBox.Meldung("SI-HE-17", ucMssgBoxTyp.vbQuestion_YesNoCancel)
                Case MsgBoxResult.Yes
                    CheckOverwrite = False
                Case MsgBoxResult.No
                    CheckOverwrite = True
                Case Else
                    Return False
            End Select
        End If

        ' The INSERT must run before the UPDATE, because the UPDATE only reaches existing
        ' HAB_RECH_DATA rows. Newly inserted rows have ID_ADR NULL, so the "only empty" choice
        ' fills them too. Rows tied to a non-cancelled invoice are skipped by both statements
        ' through the join on R.
        AllOrEmpty = Nothing
    'set RECH_DATA
        DorlaVex.C_Data.ExecuteSQL(" INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG)" &
                                     " SELECT HAB.ID," & WBRID & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User &
                                     " FROM HAB" &
                                     " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & WBRID &
                                     " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                                 " FROM RECH_KOPF INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                                 " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                                 " AND RECH_KOPF.ID_T_KAT_ADRESS = " & WBRID &
                                                 " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                     " WHERE HAB_RECH_DATA.ID Is NULL" &
                                     " AND R.ID_HAB IS NULL" &
                                     " AND " & WhereClause)
    'update the RECH_DATA
        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA" &
                                             " SET ID_USERS_ANDERUNG = " & C_SharedData.ID_User & ",DATUM_ANDERUNG = GETDATE(),HAB_RECH_DATA.ID_ADR = " & IIf(WRID = 0, "NULL", WRID) & ",HAB_RECH_DATA.ID_VERTRAG_KOPF = NULL" &
                                              " FROM HAB" &
                                              " LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = HAB.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & WBRID &
                                              " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                                          " FROM RECH_KOPF" &
                                                          " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                                          " WHERE RECH_KOPF.DATUM_STORNO IS NULL" &
                                                          " AND RECH_KOPF.ID_T_KAT_ADRESS = " & WBRID &
                                                          " GROUP BY RECH_HOLZ_HAB.ID_HAB) R ON R.ID_HAB = HAB_RECH_DATA.ID_HAB" &
                                              " WHERE R.ID_HAB IS NULL" &
                                              IIf(CheckOverwrite, " AND HAB_RECH_DATA.ID_ADR IS NULL", "") &
                                              " AND " & WhereClause)

        ' Receives the head id in the KOPF case and the LOS id in the LOS case; the other id stays
        ' 0.
        Fill_HabZertifikateEK(idHabKopf, idLosKopf, "", "", "HAB")
        Return True

    End Function


#End Region
#Region "11.09.2024, Acl permission"
    ''' <summary>
    ''' Has no declared return type: on a hit it returns the text "0" followed by ID_ACL, such as
    ''' "07", or just "0" for a NULL ACL. Otherwise it returns the number 0. Callers rely on
    ''' implicit conversion to Integer.
    ''' </summary>
    Public Shared Function getHabAclID(pIdHabKopf As Integer)
        ' The literal "0" before the id keeps the SQL valid for any non-negative id, for example
        ' ID=042.
        Dim tmpHabTab As DataTable = DorlaVex.C_Data.Table("SELECT HAB_KOPF.ID_ACL from HAB_KOPF WHERE ID=0" & pIdHabKopf)
        If tmpHabTab.Rows.Count > 0 Then
            Return "0" & tmpHabTab.Rows(0)("ID_ACL").ToString
        End If
        tmpHabTab = Nothing
        Return 0
    End Function
#End Region

#Region "12.09.2024 - neues Item CIM bei HAB"
    ''' <summary>
    ''' Opens the CIM document linked to the HAB rows of a head, letting the user pick one when
    ''' several exist. It returns True only when a form was opened for an id above 0.
    ''' </summary>
    Public Shared Function OnCIM_ItemClick(pParentForm As Form, pIdHabKopf As Integer) As Boolean
        ' A refusal by the custom procedure "CIMOEFFNEN" ends the action before anything is read.
        If runCustProc(pIdHabKopf, "HAB_KOPF", "CIMOEFFNEN", pIdHabKopf, False, "") = False Then Return False

        Dim CIMTab As DataTable = DorlaVex.C_Data.Table("SELECT DISTINCT ID_CIM_KOPF from HAB WHERE ID_CIM_KOPF IS NOT NULL AND ID_HAB_KOPF=0" & pIdHabKopf)
        If CIMTab.Rows.Count = 0 Then
            LanviVo.C_MssgBox.Meldung("FE-LG-29", ucMssgBoxTyp.vbAlert)
            Return False
        End If

        Dim idCimKopf As String = ""
        ' One linked CIM is opened directly; with several, a grid picker lists them with localized
        ' column captions loaded under the codes 3604 to 3608.
        If CIMTab.Rows.Count = 1 Then
            idCimKopf = CIMTab.Rows(0).Item("ID_CIM_KOPF").ToString
        Else
            Dim pDef As Collection = C_Loc.LoadColString(2, "3604,3605,3608,3606")
            Dim ReturnWert As String = "SELECT CIM_KOPF.ID " &
                                                 " ,CIM_KOPF.NUMMER [" & pDef.Item("3605") & "] " &
                                                 ",CIM_KOPF.DATUM_AUSSTELLUNG [" & pDef.Item("3608") & "] " &
                                                 ",CIM_KOPF.TRANSPORTMITTEL_NR [" & pDef.Item("3606") & "] " &
                                                 " FROM CIM_KOPF" &
                                                 " INNER JOIN HAB ON HAB.ID_CIM_KOPF = CIM_KOPF.ID " &
                                                 " WHERE HAB.ID_HAB_KOPF = 0" & pIdHabKopf
            ' GridHelp supplies the chosen id in idCimKopf. Cancelling, or an empty or
            ' non-positive id, returns False without opening anything.
            If C_Position.GridHelp(pParentForm, pDef.Item("3604"), idCimKopf, ReturnWert) = False Then Return False
            If CInt("0" & idCimKopf) <= 0 Then Return False
        End If

        Dim idCIM_KOPF As Integer = CInt("0" & idCimKopf)
        If idCIM_KOPF > 0 Then
            RunModalForm(idCIM_KOPF, "CIM_KOPF")
        Else
            LanviVo.C_MssgBox.Meldung("FE-LG-29", ucMssgBoxTyp.vbAlert)
        End If
        Return idCIM_KOPF > 0


    End Function

#End Region

#Region "20.09.2024 : LOS Neubildung"
    ''' <summary>
    ''' Assigns the free stems of one head and HAB type to LOS heads following the LOS_VORGABE
    ''' rules, optionally sets a customer address, and optionally removes LOS heads left empty. The
    ''' temp tables #LOS and #UPDID are used across separate C_Data calls, so these calls must share
    ''' one database session.
    ''' </summary>
    Public Shared Function OnLosNeubildung_ItemClick(pIdHabKopf As Integer, pID_T_HABART As Integer) As Boolean


        ' Free means not in BM_HAB, not in RECH_HOLZ_HAB and not of a KLST marked IST_FSTUCK.
        ' Every exit after this point drops #LOS.
        C_Data.ExecuteSQL("SELECT HAB.ID INTO #LOS FROM HAB" & vbCrLf &
                          "LEFT JOIN BM_HAB ON BM_HAB.ID_HAB = HAB.ID" & vbCrLf &
                          "LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID" & vbCrLf &
                          "LEFT JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST" & vbCrLf &
                          "WHERE BM_HAB.ID IS NULL AND RECH_HOLZ_HAB.ID IS NULL" & vbCrLf &
                          "AND ISNULL(T_KLST.IST_FSTUCK,0) = 0" & vbCrLf &
                          "AND HAB.ID_HAB_KOPF = " & pIdHabKopf & " AND HAB.ID_T_HABART = " & pID_T_HABART)

        Dim ACL_ID As Integer = getHabAclID(pIdHabKopf)

        If C_Data.Table("SELECT TOP 1 ID FROM #LOS").Rows.Count = 0 Then
            C_MssgBox.Meldung("FE-GL-50", ucMssgBoxTyp.vbAlert)
            C_Data.ExecuteSQL("DROP TABLE #LOS")
            Return False
        End If

        ' Reports when some stems of this head and type were left out of #LOS, but still continues
        ' with the free ones.
        If C_Data.Table("SELECT TOP 1 HAB.ID FROM HAB" & vbCrLf &
                        "LEFT JOIN #LOS ON #LOS.ID = HAB.ID" & vbCrLf &
                        "WHERE #LOS.ID IS NULL AND HAB.ID_HAB_KOPF = " & pIdHabKopf & " AND HAB.ID_T_HABART = " & pID_T_HABART).Rows.Count > 0 Then
            C_MssgBox.Meldung("IN-HE-15", ucMssgBoxTyp.vbInformation)
        End If

        Dim pfrm As New F_VermWizzard
        ' The wizard returns its options as decimal digits in idLOSVORGABE, starting from 1000.
        ' Digit 2 set to "2" drops stems that already belong to a LOS, digit 3 set to "2" writes
        ' an address only where ID_ADR is NULL, and digit 4 set to "1" deletes empty LOS heads.
        ' For example, 1221 turns on all three, while 1000 turns on none.
        Dim idLOSVORGABE As Integer = 1000
        Dim OK As Boolean = pfrm.Run(idLOSVORGABE, "LOSVORGABE")
        pfrm.Dispose()
        pfrm = Nothing
        If Not OK Then
            C_Data.ExecuteSQL("DROP TABLE #LOS")
            Return False
        End If

        Dim OnlyFSTM As String = Mid(idLOSVORGABE.ToString, 2, 1)
        Select Case OnlyFSTM
            Case "1"
            Case "2"
                '#LOS bereinigen - ohne Stämme davon, die bereits einem LOS zuordnet sind
                C_Data.ExecuteSQL("DELETE FROM #LOS FROM #LOS" & vbCrLf &
                                  "INNER JOIN HAB ON HAB.ID = #LOS.ID AND HAB.ID_LOS_KOPF IS NOT NULL")
            Case Else
        End Select

        ' Here the address category is the lowest one flagged IST_AUSGANGSRECHNUNG, not the WALDB
        ' type used by HabForm_Set_WB_RECH.
        Dim WbRechID As Integer = DorlaVex.C_Data.Table("SELECT MIN(ID) FROM T_KAT_ADRESS WHERE IST_AUSGANGSRECHNUNG=1").Rows(0).Item(0)

        Dim sqlADR As String = ""
        Dim sqlWHERE As String = ""
        ' Fills sqlADR and sqlWHERE with the FROM and WHERE text of the customer selection under
        ' this ACL. The address block below only runs when exactly one row of that selection has
        ' the rule's address id.
        C_Selection.MainFromWhere("ADR_KUNDE_HELP", sqlADR, sqlWHERE, ACL_ID)

        ' A batch template run once per rule, where {0} is LOSNR with quotes doubled and {1} is
        ' the rule's address id, with NULL read as 0. It creates the LOS head only when #UPDID has
        ' rows and no head with that number exists yet. It then links the matched stems, and the
        ' stems whose ID_HAB_KLST points at a matched IST_KSTUCK stem, to the lowest head id with
        ' that number. A new address clears the contract ids, while the same address keeps them.
        Dim sqlSetNewLosNr As String =
            "INSERT INTO HAB_LOS_KOPF (ID_HAB_KOPF, LOSNR, ID_USERS, ID_USERS_ANDERUNG) " &
            "SELECT " & pIdHabKopf & ",'{0}'," & C_SharedData.ID_User & "," & C_SharedData.ID_User & " FROM (SELECT TOP 1 ID FROM #UPDID) MAIN " &
            "LEFT JOIN (SELECT MIN(ID) AS ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & pIdHabKopf & " And LOSNR = '{0}') A ON 1=1 WHERE A.ID IS NULL" & vbCrLf &
            "UPDATE HAB SET ID_LOS_KOPF = A.ID FROM HAB INNER JOIN #UPDID ON #UPDID.ID = HAB.ID " &
            "INNER JOIN (SELECT MIN(ID) AS ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & pIdHabKopf & " And LOSNR = '{0}') A ON 1=1" & vbCrLf &
            "UPDATE HAB SET ID_LOS_KOPF = A.ID " & vbCrLf &
            "FROM (" & vbCrLf &
            "SELECT K.ID FROM HAB INNER JOIN #UPDID ON #UPDID.ID = HAB.ID" & vbCrLf &
            "INNER JOIN T_KLST ON T_KLST.ID = HAB.ID_T_KLST AND T_KLST.IST_KSTUCK = 1" & vbCrLf &
            "INNER JOIN HAB K ON K.ID_HAB_KLST = #UPDID.ID AND K.ID_HAB_KOPF = HAB.ID_HAB_KOPF) MAIN" & vbCrLf &
            "INNER JOIN HAB ON HAB.ID = MAIN.ID" & vbCrLf &
            "INNER JOIN (SELECT MIN(ID) AS ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = " & pIdHabKopf & " And LOSNR = '{0}') A ON 1=1" & vbCrLf &
                "IF 1 = (SELECT " &
                        "COUNT(ADR.ID) CNT" &
                        " FROM " & sqlADR &
                        " WHERE " & sqlWHERE & IIf(sqlWHERE = "", "", " AND ") & " ADR.ID = {1})" & vbCrLf &
                "BEGIN" & vbCrLf &
                    "INSERT INTO HAB_RECH_DATA (ID_HAB,ID_T_KAT_ADRESS,ID_USERS,ID_USERS_ANDERUNG) " &
                    "SELECT #UPDID.ID," & WbRechID & "," & C_SharedData.ID_User & "," & C_SharedData.ID_User & " FROM #UPDID" & vbCrLf &
                    "LEFT JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPDID.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & WbRechID & " " &
                    "WHERE HAB_RECH_DATA.ID IS NULL" & vbCrLf &
                    "UPDATE HAB_RECH_DATA SET ID_ADR = {1}," &
                       "ID_VERTRAG_KOPF   = CASE WHEN ID_ADR = {1} THEN ID_VERTRAG_KOPF   ELSE NULL END," &
                       "ID_VERTRAG_MENGEN = CASE WHEN ID_ADR = {1} THEN ID_VERTRAG_MENGEN ELSE NULL END" & vbCrLf &
                    "FROM #UPDID INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_HAB = #UPDID.ID AND HAB_RECH_DATA.ID_T_KAT_ADRESS = " & WbRechID &
                       IIf(Mid(idLOSVORGABE.ToString, 3, 1) = "2", " AND HAB_RECH_DATA.ID_ADR IS NULL", "") & vbCrLf &
                "END" & vbCrLf &
                "DELETE FROM #LOS WHERE ID IN (SELECT ID FROM #UPDID)" & vbCrLf &
                "DROP TABLE #UPDID"

        ' sqlSetNewLosNr already holds the customer selection text, so reusing sqlADR here does
        ' not change the template.
        sqlADR = "LOSVORGABE"
        Dim sqlWhereLosVorgabe As String = ""
        C_Selection.MainFromWhere("LOSVORGABE", sqlADR, sqlWhereLosVorgabe, ACL_ID)

        ' The order by ORDNUNG and then ID sets the priority between rules, because later rules
        ' only see stems still in #LOS.
        Dim LosVorgaben As DataTable = DorlaVex.C_Data.Table("SELECT LOS_VORGABE.ID,LOS_VORGABE.LOSNR,LOS_VORGABE.ID_T_HOLZSORTE,LOS_VORGABE.ID_T_HOLZART,LOS_VORGABE.ID_T_GKL,T_STKLVON.LDNR AS T_STKLVON,T_STKLBIS.LDNR AS T_STKLBIS,LOS_VORGABE.LAENGE_VON," &
            " LOS_VORGABE.LAENGE_BIS,LOS_VORGABE.ID_T_NA,LOS_VORGABE.ID_T_KALAMITAET,LOS_VORGABE.ID_T_RINDENKENNZ,LOS_VORGABE.ID_ADR" &
            " FROM LOS_VORGABE" &
            " LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON" &
            " LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS" &
            " WHERE " & sqlWhereLosVorgabe &
            " ORDER BY LOS_VORGABE.ORDNUNG,LOS_VORGABE.ID")

        ' Each NULL column of a rule adds no filter. Lengths get a decimal point, so 4,5 becomes
        ' 4.5. For example, rule A with ORDNUNG 1 and one Holzart takes those stems first, and
        ' rule B with ORDNUNG 2 and no criteria then takes everything left.
        For n As Integer = 0 To LosVorgaben.Rows.Count - 1
            C_Data.ExecuteSQL("SELECT HAB.ID INTO #UPDID FROM #LOS" & vbCrLf &
                              "INNER JOIN HAB ON HAB.ID = #LOS.ID" & vbCrLf &
                              "LEFT JOIN T_STKL ON T_STKL.ID = HAB.ID_T_STKL" & vbCrLf &
                              "WHERE 1=1" &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("ID_T_HOLZSORTE")), "", " AND HAB.ID_T_HOLZSORTE = " & LosVorgaben.Rows(n).Item("ID_T_HOLZSORTE").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("ID_T_HOLZART")), "", " AND HAB.ID_T_HOLZART = " & LosVorgaben.Rows(n).Item("ID_T_HOLZART").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("ID_T_GKL")), "", " AND HAB.ID_T_GKL = " & LosVorgaben.Rows(n).Item("ID_T_GKL").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("T_STKLVON")), "", " AND T_STKL.LDNR >= " & LosVorgaben.Rows(n).Item("T_STKLVON").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("T_STKLBIS")), "", " AND T_STKL.LDNR <= " & LosVorgaben.Rows(n).Item("T_STKLBIS").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("LAENGE_VON")), "", " AND HAB.LAENGE >= " & LosVorgaben.Rows(n).Item("LAENGE_VON").ToString.Replace(",", ".")) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("LAENGE_BIS")), "", " AND HAB.LAENGE <= " & LosVorgaben.Rows(n).Item("LAENGE_BIS").ToString.Replace(",", ".")) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("ID_T_NA")), "", " AND HAB.ID_T_NA = " & LosVorgaben.Rows(n).Item("ID_T_NA").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("ID_T_KALAMITAET")), "", " AND HAB.ID_T_KALAMITAET = " & LosVorgaben.Rows(n).Item("ID_T_KALAMITAET").ToString) &
                               IIf(IsDBNull(LosVorgaben.Rows(n).Item("ID_T_RINDENKENNZ")), "", " AND HAB.ID_T_RINDENKENNZ = " & LosVorgaben.Rows(n).Item("ID_T_RINDENKENNZ").ToString) & vbCrLf &
                               String.Format(sqlSetNewLosNr, LosVorgaben.Rows(n).Item("LOSNR").ToString.Replace("'", "''"), CInt("0" & LosVorgaben.Rows(n).Item("ID_ADR").ToString)))
        Next
        LosVorgaben = Nothing

        C_Data.ExecuteSQL("DROP TABLE #LOS")

        ' Deletes only heads of this HAB_KOPF that have no HAB row after the rules ran, including
        ' heads that were empty before.
        If Mid(idLOSVORGABE.ToString, 4, 1) = "1" Then
            C_Data.ExecuteSQL("DELETE FROM HAB_LOS_KOPF FROM HAB_LOS_KOPF" & vbCrLf &
                              "LEFT JOIN HAB ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID AND HAB.ID_HAB_KOPF = " & pIdHabKopf & vbCrLf &
                              "WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & pIdHabKopf & " And HAB.ID Is NULL")
        End If

        ' OK is always True here, since every failed path returned earlier.
        Return OK

    End Function
#End Region

#Region "06.03.2025 - neues Item Abgeschlossen bei HAB + neue Werte 360 + 361 + Stand"
    ''' <summary>
    ''' Sets or clears the closed date and user of a head and logs the action. The return value is
    ''' the state the checkbox should show afterwards.
    ''' </summary>
    Public Shared Function OnAbgeschlossen_ItemClick(pIdHabKopf As Integer, pCheckStatus As Boolean) As Boolean
        ' When the custom procedure refuses, the method returns the opposite of the requested
        ' state, so the caller can reset its checkbox; nothing is written or logged.
        If runCustProc(pIdHabKopf, "HAB_KOPF", "ABGESCHLOSSEN", pIdHabKopf, False, "") = False Then Return Not pCheckStatus

        Dim StatusSql As String
        If pCheckStatus Then
            StatusSql = "UPDATE HAB_KOPF_DEF SET DATUM_ABGESCHLOSSEN = GETDATE(), ID_USERS_ABGESCHLOSSEN = " & C_SharedData.ID_User & " WHERE ID_HAB_KOPF = " & pIdHabKopf
        Else
            StatusSql = "UPDATE HAB_KOPF_DEF SET DATUM_ABGESCHLOSSEN = NULL, ID_USERS_ABGESCHLOSSEN = NULL WHERE  ID_HAB_KOPF = " & pIdHabKopf
        End If
        C_Data.ExecuteSQL(StatusSql)
        ' The log action follows the same flag as the update, so the log matches the state that
        ' was stored.
        C_hab_Log.LogKopf(IIf(pCheckStatus, C_hab_Log.LogAktion.ABGESCHLOSSEN, C_hab_Log.LogAktion.ABGESCHLOSSEN_RESET), pIdHabKopf)

        Return pCheckStatus
    End Function
#End Region

End Class
