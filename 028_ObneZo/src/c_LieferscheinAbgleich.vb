' Splits the HAB rows of one HAB head across the delivery-note details that no HAB row points to
' yet, then builds the Los and Polter links from those details. Abgleich first reads the head's
' total Kubatur and whether any row uses single-trunk calculation. It collects the delivery note
' and all notes sharing its GUID_GROUPING, and gives each open detail a percent share of the
' quantity. In single-trunk mode, whole HAB rows are handed out in ID order. Otherwise each HAB
' row is copied once per extra detail and its quantities are split through RowHabs.
' NetLogistikAbgleich then creates missing Los and Polter records, links them and deletes ones
' left empty; AllowAbgleich is the Yes/No check a caller can run beforehand.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Public Class C_LieferscheinAbgleich
    ''' <summary>
    ''' Name handed on unchanged to c_hab.UpdateHabRechdataFromLieferscheinDetail for every detail
    ''' that receives HAB rows.
    ''' </summary>
    Dim tmpTbl As String
    Public Sub New(_tmpTbl As String)
        tmpTbl = _tmpTbl
    End Sub
    ''' <summary>
    ''' ID_LIEFERSCHEIN picks the delivery note and its grouping siblings; ID_HAB_KOPF picks the HAB
    ''' rows to distribute. Nothing is written when the notes have no open details.
    ''' </summary>
    Public Function Abgleich(ID_LIEFERSCHEIN As Integer, ID_HAB_KOPF As Integer) As Boolean
        Abgleich = False
        '------------------------------------------Kubatur_Total------------------------------------------
        Dim strSql = "SELECT SUM(HAB.KUBATUR) as KUBATUR,SUM(CASE WHEN T_ERFASSUNGSART.EINZELSTAMM_CALC=1 THEN 1 ELSE 0 END) AS EINZEL FROM HAB LEFT JOIN T_ERFASSUNGSART ON T_ERFASSUNGSART.ID = HAB.ID_T_ERFASSUNGSART WHERE HAB.ID_HAB_KOPF = " & ID_HAB_KOPF
        Dim boolEinzel As Boolean = False
        Dim decKubatur_Total As Decimal = 0
        ' An aggregate without GROUP BY returns one row even when the head has no HAB rows; both
        ' sums are then NULL, which is why KUBATUR is checked with IsDBNull.
        With DorlaVex.C_Data.Table(strSql)
            If .Rows.Count > 0 Then
                ' Prefixing "0" turns a NULL EINZEL into "0", and the string is then compared as a
                ' number. Example: EINZEL 3 gives "03", which is 3, so single-trunk mode is on.
                boolEinzel = "0" & .Rows(0)("EINZEL").ToString <> 0
                If Not IsDBNull(.Rows(0)("KUBATUR")) Then
                    decKubatur_Total = .Rows(0)("KUBATUR")
                End If
            End If
        End With
        '______________________________________Kubatur_Total________________________________________
        Dim strIdLS As String = ID_LIEFERSCHEIN
        '--------------------------------------LS_gruping-----------------------------------
        With DorlaVex.C_Data.Table("SELECT ID FROM LIEFERSCHEIN  WHERE GUID_GROUPING IN (SELECT l.GUID_GROUPING FROM dbo.LIEFERSCHEIN l WHERE ID = " & ID_LIEFERSCHEIN & ") ")
            If .Rows.Count > 0 Then
                For i As Integer = 0 To .Rows.Count - 1
                    strIdLS = strIdLS & If(strIdLS = "", "", ",") & .Rows(i)("ID").ToString
                Next
            End If
        End With
        '_____________________________________LS_gruping______________________________________
        Dim strMENGE As String = " ISNULL(ISNULL(LIEFERSCHEIN_DETAIL.MENGE,LIEFERSCHEIN.MENGE),0)"
        ' A detail quantity falls back to the note quantity, and a zero becomes 0.01 so every open
        ' detail gets a share. The "0" before the list only adds a leading zero: "12,15" becomes
        ' "012,15", still 12 and 15. Only details with no HAB row linked yet are selected, in
        ' note, order and ID order, which fixes the order used below.
        strSql = " SELECT LIEFERSCHEIN_DETAIL.ID, CASE WHEN " & strMENGE & " =0 THEN 0.01 ELSE " & strMENGE & " END  AS MENGE, CAST(0 as NUMERIC) AS ANTEIL FROM LIEFERSCHEIN_DETAIL LEFT JOIN LIEFERSCHEIN ON LIEFERSCHEIN.ID =LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN " &
                 " LEFT JOIN HAB ON HAB.ID_LIEFERSCHEIN_DETAIL = LIEFERSCHEIN_DETAIL.ID " &
                 " WHERE HAB.ID_LIEFERSCHEIN_DETAIL IS NULL AND LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN  IN ( 0" & Trim(strIdLS) & " ) ORDER BY LIEFERSCHEIN.NUMMER, LIEFERSCHEIN_DETAIL.ID_LIEFERSCHEIN, LIEFERSCHEIN_DETAIL.ORDNUNG,LIEFERSCHEIN_DETAIL.ID"
        Dim tab_LS = DorlaVex.C_Data.Table(strSql)
        Dim decMENGE As Decimal = 0
        For row As Integer = 0 To tab_LS.Rows.Count - 1
            decMENGE += tab_LS.Rows(row)("MENGE")
        Next
        ' decMENGE is zero only when no open details were found, because each row contributes at
        ' least 0.01 unless quantities are negative.
        If decMENGE <> 0 Then
            Dim decSumAnteil As Decimal = 0
            Dim decMaxAnteil As Decimal = 0
            Dim intRowMaxAnteil As Integer = -1
            For row As Integer = 0 To tab_LS.Rows.Count - 1
                ' Share in percent, formatted to two decimals and parsed back. Example: quantities
                ' 1, 1 and 1 give 33.33 each.
                Dim decAnteil = CDec(c_format.to_string(100 * tab_LS.Rows(row)("MENGE") / decMENGE, "0.00"))
                decSumAnteil += decAnteil
                tab_LS.Rows(row)("ANTEIL") = decAnteil
                ' The strict comparison keeps the first row with the largest share when several
                ' are equal.
                If decMaxAnteil < decAnteil Then
                    decMaxAnteil = decAnteil
                    intRowMaxAnteil = row
                End If
            Next
            If decSumAnteil <> 100 Then
                ' Puts the rounding gap on the largest share so the shares total exactly 100.
                ' Example: 33.33 times three is 99.99, so the first row becomes 33.34.
                tab_LS.Rows(intRowMaxAnteil)("ANTEIL") += 100 - decSumAnteil
            End If
            If boolEinzel Then
                ' jeder einzelne Stamm aus dem Lieferschein mit der kubatur aus dem Kopfdatensatz bilden
                If decKubatur_Total <> 0 Then
                    ' Ordered by ID so the rows are handed out in a fixed sequence; iH runs across
                    ' all details, so each HAB row goes to at most one of them.
                    Dim tab_Hab = DorlaVex.C_Data.Table("SELECT ID,ISNULL(KUBATUR,0) KUBATUR FROM HAB WHERE ID_HAB_KOPF = " & ID_HAB_KOPF & " ORDER BY ID")
                    Dim iH As Integer = 0
                    For i As Integer = 0 To tab_LS.Rows.Count - 1
                        ' aufteilung in einzelne Stämme
                        Dim decRestAnteil As Decimal = CDec(tab_LS.Rows(i)("ANTEIL"))
                        Dim strIDs As String = ""
                        For iE = iH To tab_Hab.Rows.Count - 1
                            ' Takes the next HAB row's Kubatur share of the head total, to four
                            ' decimals, off the detail's share until it is used up. Example:
                            ' shares 50/50 and Kubatur 2, 1, 1 out of 4 (50, 25, 25) give the
                            ' first detail row 1 and the second rows 2 and 3.
                            decRestAnteil -= CDec(c_format.to_string(100 * CDec(tab_Hab.Rows(iH)("KUBATUR")) / decKubatur_Total, "0.0000"))
                            strIDs = strIDs & IIf(strIDs = "", "", ",") & tab_Hab.Rows(iH)("ID")
                            iH += 1
                            If decRestAnteil <= 0 Then
                                Exit For
                            End If
                        Next
                        ' The last detail also takes every row still unassigned, so the rounding
                        ' in the shares leaves no HAB row unlinked.
                        If i = tab_LS.Rows.Count - 1 Then
                            For iE = iH To tab_Hab.Rows.Count - 1
                                strIDs = strIDs & IIf(strIDs = "", "", ",") & tab_Hab.Rows(iE)("ID")
                            Next
                        End If
                        ' A detail can end up with no rows once all HAB rows are used up; it is
                        ' then skipped.
                        If strIDs <> "" Then
                            ' The comma list of HAB IDs is passed to the database function Split
                            ' inside the IN clause.
                            strSql = "UPDATE HAB SET ID_LIEFERSCHEIN_DETAIL = " & tab_LS.Rows(i)("ID") & " WHERE ID IN (SELECT ID FROM Split('" & strIDs & "'))"
                            DorlaVex.C_Data.ExecuteSQL(strSql)

                            ' After linking, the calculation data is refreshed from the detail,
                            ' then the procedure runs with the detail, the current user and the
                            ' ACL; its result table is not used.
                            c_hab.UpdateHabRechdataFromLieferscheinDetail(tab_LS.Rows(i)("ID"), tmpTbl)
                            Dim strProc = "cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_UPD"
                            Dim pars() As SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_LIEFERSCHEIN_DETAIL", tab_LS.Rows(i)("ID")),
                                                          DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                                          DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)}
                            DorlaVex.C_Data.Table(strProc, pars)
                        End If
                    Next
                End If
            Else
                ' Each HAB row is split across all open details: the first detail keeps the
                ' original row and each further detail gets the ID that Kopie_HAB returns.
                Dim c_Kopie As New c_hab_Kopie
                With DorlaVex.C_Data.Table("SELECT ID,STK,MENGE,KUBATUR,MENGE_RM,MENGE_ATTO,MENGE_SRM,MENGE_MWH,MENGE_TRANSP,MENGE_LUTRO FROM HAB WHERE HAB.ID_HAB_KOPF = " & ID_HAB_KOPF & " ORDER BY HAB.ID")
                    For row As Integer = 0 To .Rows.Count - 1
                        ' The row's current values are the totals; ToString turns NULL columns
                        ' into "", and RowHabs then leaves those columns NULL in every part.
                        Dim rH As New RowHabs(.Rows(row)("STK").ToString, .Rows(row)("MENGE").ToString, .Rows(row)("KUBATUR").ToString, .Rows(row)("MENGE_RM").ToString, .Rows(row)("MENGE_ATTO").ToString, .Rows(row)("MENGE_SRM").ToString, .Rows(row)("MENGE_MWH").ToString, .Rows(row)("MENGE_TRANSP").ToString, .Rows(row)("MENGE_LUTRO").ToString)
                        For i As Integer = 0 To tab_LS.Rows.Count - 1
                            Dim idNew As Integer
                            If i = 0 Then
                                idNew = .Rows(row)("ID")
                            Else
                                ' All copies for a HAB row are requested before the UPDATE batch
                                ' below changes the original row.
                                idNew = c_Kopie.Kopie_HAB(.Rows(row)("ID"))
                            End If
                            rH.Add(idNew, tab_LS.Rows(i)("ANTEIL"))
                        Next
                        ' Corrects the rounding in each column so the parts add up to the original
                        ' totals again.
                        rH.Run()
                        strSql = ""
                        For r As Integer = 0 To rH.Count - 1
                            ' rH(r) pairs with tab_LS.Rows(r) because parts were added in detail
                            ' order. All UPDATEs for one HAB row are joined by newlines and sent
                            ' in one call.
                            strSql = strSql & IIf(strSql = "", "", vbNewLine) &
                                "UPDATE HAB SET ID_LIEFERSCHEIN_DETAIL = " & tab_LS.Rows(r)("ID") &
                                ",STK = " & rH(r).STK &
                                ",MENGE = " & rH(r).MENGE &
                                ",KUBATUR = " & rH(r).KUBATUR &
                                ",MENGE_RM = " & rH(r).MENGE_RM &
                                ",MENGE_ATTO = " & rH(r).MENGE_ATTO &
                                ",MENGE_SRM = " & rH(r).MENGE_SRM &
                                ",MENGE_MWH = " & rH(r).MENGE_MWH &
                                ",MENGE_TRANSP = " & rH(r).MENGE_TRANSP &
                                ",MENGE_LUTRO = " & rH(r).MENGE_LUTRO &
                                " WHERE ID = " & rH(r).ID
                        Next r
                        DorlaVex.C_Data.ExecuteSQL(strSql)
                    Next
                    ' Runs only after every HAB row has been split, so each detail's refresh and
                    ' procedure see all of its parts.
                    For i As Integer = 0 To tab_LS.Rows.Count - 1
                        c_hab.UpdateHabRechdataFromLieferscheinDetail(tab_LS.Rows(i)("ID"), tmpTbl)
                        Dim strProc = "cust_wfp_BRIRIVO_LIEFERSCHEIN_ABGLEICH_UPD"
                        Dim pars() As SqlParameter = {DorlaVex.C_Data.ParBindInt32("pID_LIEFERSCHEIN_DETAIL", tab_LS.Rows(i)("ID")),
                                                      DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User),
                                                      DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)}
                        DorlaVex.C_Data.Table(strProc, pars)
                    Next
                End With
            End If
            ' Lists every open detail, including ones that received no HAB rows in single-trunk
            ' mode.
            Dim strIdsDetail = ""
            For i As Integer = 0 To tab_LS.Rows.Count - 1
                strIdsDetail = strIdsDetail & If(strIdsDetail = "", "", ",") & tab_LS.Rows(i)("ID").ToString
            Next
            If strIdsDetail <> "" Then
                NetLogistikAbgleich(strIdsDetail, ID_HAB_KOPF)
            End If
        End If

    End Function
    ''' <summary>
    ''' Runs in a fixed order: create missing Los and Polter records, link HAB rows to them, copy
    ''' NL_POLTER_ID, then delete Los and Polter records that no HAB row uses.
    ''' </summary>
    Private Sub NetLogistikAbgleich(strIdsDetail As String, ID_HabKopf As Integer)
        '#################################################################################################################
        '#  !!! BITTE BEACHTEN: DIESE FUNKTION MUSS AUCH BEI SI-LG-09 MIT EINGEBAUT WERDEN !!! (cust_HAB_KOPF_COPY_LIEFERSCHEIN)
        '#################################################################################################################
        Dim SqlParam() As SqlParameter

        ' Distinct NL_LOS values of the given details for which the head has no HAB_LOS_KOPF with
        ' that LOSNR yet; the LEFT JOIN with ID IS NULL keeps only the missing ones.
        With DorlaVex.C_Data.Table("SELECT LIEFERSCHEIN_DETAIL.NL_LOS" &
                                     " from LIEFERSCHEIN_DETAIL " &
                                     " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID_HAB_KOPF =0" & ID_HabKopf & " AND LIEFERSCHEIN_DETAIL.NL_LOS = HAB_LOS_KOPF.LOSNR " &
                                     "  WHERE LIEFERSCHEIN_DETAIL.ID IN (0" & Trim(strIdsDetail) & ") AND LIEFERSCHEIN_DETAIL.NL_LOS IS NOT NULL " &
                                     " AND HAB_LOS_KOPF.ID IS NULL " &
                                     " GROUP BY LIEFERSCHEIN_DETAIL.NL_LOS")
            For Ix As Integer = 0 To .Rows.Count - 1
                Dim strNL_LOS = .Rows(Ix)("NL_LOS").ToString
                Dim strProc = "wfp_HAB_LOS_KOPF_INS"
                SqlParam = {DorlaVex.C_Data.ParBindInt32("ID_HAB_KOPF", ID_HabKopf),
                            DorlaVex.C_Data.ParBindNVarCh("LOSNR", 20, strNL_LOS),
                            DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                            DorlaVex.C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User)}
                Dim intNewLosID As Integer
                With DorlaVex.C_Data.Table(strProc, SqlParam)
                    ' The insert procedure returns the new ID in the first cell of its result.
                    intNewLosID = .Rows(0)(0)
                End With
                ' The new Los takes the head's DATUM_HAB, or the current date when that is NULL.
                DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_LOS_KOPF SET DATUM_LOS = ISNULL(HAB_KOPF.DATUM_HAB,GETDATE()) " &
                                             " FROM HAB_LOS_KOPF " &
                                             " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB_LOS_KOPF.ID_HAB_KOPF " &
                                             " WHERE HAB_LOS_KOPF.ID=0" & intNewLosID)
            Next
        End With

        ' Same search as for Los, for Polter numbers that have no POLTER record in this head.
        With DorlaVex.C_Data.Table("SELECT LIEFERSCHEIN_DETAIL.NL_POLTER_NR" &
                                     " from LIEFERSCHEIN_DETAIL " &
                                     " LEFT JOIN POLTER ON POLTER.ID_HAB_KOPF =0" & ID_HabKopf & " AND LIEFERSCHEIN_DETAIL.NL_POLTER_NR = POLTER.NUMMER " &
                                     "  WHERE LIEFERSCHEIN_DETAIL.ID IN (0" & Trim(strIdsDetail) & ") AND LIEFERSCHEIN_DETAIL.NL_POLTER_NR IS NOT NULL " &
                                     " AND POLTER.ID IS NULL " &
                                     " GROUP BY LIEFERSCHEIN_DETAIL.NL_POLTER_NR")
            For Ix As Integer = 0 To .Rows.Count - 1
                Dim strNLPolterNr = .Rows(Ix)("NL_POLTER_NR").ToString
                Dim strProc = "wfp_HAB_POLTER_INS"
                SqlParam = {DorlaVex.C_Data.ParBindNVarCh("NUMMER", 20, strNLPolterNr),
                            DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User),
                            DorlaVex.C_Data.ParBindInt32("ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User),
                            DorlaVex.C_Data.ParBindInt32("ID_HAB_KOPF", ID_HabKopf)}
                Dim intNewPolterID As Integer
                With DorlaVex.C_Data.Table(strProc, SqlParam)
                    ' The insert procedure returns the new Polter ID in the first cell.
                    intNewPolterID = .Rows(0)(0)
                End With
                DorlaVex.C_Data.ExecuteSQL("UPDATE POLTER SET DATUM_POLTER = ISNULL(HAB_KOPF.DATUM_HAB,GETDATE()) " &
                                             " FROM POLTER " &
                                             " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = POLTER.ID_HAB_KOPF " &
                                             " WHERE POLTER.ID=0" & intNewPolterID)
            Next
        End With

        ' Matches on the Polter number within this head and covers every HAB row of the head with
        ' a linked detail, not only the details passed in.
        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB SET ID_POLTER = POLTER.ID " &
                                     " FROM HAB " &
                                     " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
                                     " INNER JOIN LIEFERSCHEIN_DETAIL ON LIEFERSCHEIN_DETAIL.ID = HAB.ID_LIEFERSCHEIN_DETAIL " &
                                     " INNER JOIN POLTER ON POLTER.ID_HAB_KOPF =" & ID_HabKopf & " AND LIEFERSCHEIN_DETAIL.NL_POLTER_NR = POLTER.NUMMER" &
                                     " WHERE LIEFERSCHEIN_DETAIL.NL_POLTER_NR IS NOT NULL AND " &
                                     " HAB.ID_HAB_KOPF=0" & ID_HabKopf)

        ' Links HAB rows to their Los by LOSNR, over the whole head as with the Polter link.
        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB SET ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
                                     " FROM HAB " &
                                     " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
                                     " INNER JOIN LIEFERSCHEIN_DETAIL ON LIEFERSCHEIN_DETAIL.ID = HAB.ID_LIEFERSCHEIN_DETAIL " &
                                     " INNER JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID_HAB_KOPF =" & ID_HabKopf & " AND LIEFERSCHEIN_DETAIL.NL_LOS = HAB_LOS_KOPF.LOSNR" &
                                     " WHERE LIEFERSCHEIN_DETAIL.NL_LOS IS NOT NULL AND " &
                                     " HAB.ID_HAB_KOPF=0" & ID_HabKopf)

        ' Copies NL_POLTER_ID from the detail to each Polter reached through HAB.ID_POLTER, which
        ' the update above has just set.
        DorlaVex.C_Data.ExecuteSQL("UPDATE POLTER SET NL_POLTER_ID = LIEFERSCHEIN_DETAIL.NL_POLTER_ID " &
                                     " FROM POLTER " &
                                     " INNER JOIN HAB ON HAB.ID_POLTER = POLTER.ID " &
                                     " INNER JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
                                     " INNER JOIN LIEFERSCHEIN_DETAIL ON LIEFERSCHEIN_DETAIL.ID = HAB.ID_LIEFERSCHEIN_DETAIL AND LIEFERSCHEIN_DETAIL.NL_POLTER_NR = POLTER.NUMMER" &
                                     " WHERE HAB.ID_HAB_KOPF=0" & ID_HabKopf)

        ' LÖSCHEN KÖNNTE EVTL. ZU FEHLER FÜHREN (LÖSCH-TRIGGERS ?)
        DorlaVex.C_Data.BeginTransaction()
        Try
            ' Los records of this head that no HAB row points to any more, including ones emptied
            ' by the relinking above.
            With DorlaVex.C_Data.Table(" SELECT HAB_LOS_KOPF.ID " &
                                         " FROM HAB_LOS_KOPF " &
                                         " LEFT JOIN HAB ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
                                         " WHERE HAB_LOS_KOPF.ID_HAB_KOPF=0" & ID_HabKopf & " AND HAB.ID IS NULL")
                For Ix As Integer = 0 To .Rows.Count - 1
                    DorlaVex.C_Data.ExecuteSQL("wfp_HAB_LOS_KOPF_DEL", DorlaVex.C_Data.ParBindInt32("ID", .Rows(Ix)("ID")),
                                                                          DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User))
                Next
            End With
            ' The deletes are committed together; a failure in any of them rolls all of them back.
            C_Data.Commit()
        Catch ex As Exception
            C_Data.Rollback()
            ' The error goes to the user as message FE-GL-34 with the exception text; nothing is
            ' rethrown.
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Information, "", "")
            ' Leaving here also skips the Polter cleanup below.
            Exit Sub
        End Try
        C_Data.BeginTransaction()
        Try
            ' Polter records of this head that no HAB row points to, deleted in their own
            ' transaction.
            With DorlaVex.C_Data.Table(" SELECT POLTER.ID " &
                                         " FROM POLTER " &
                                         " LEFT JOIN HAB ON HAB.ID_POLTER = POLTER.ID " &
                                         " WHERE POLTER.ID_HAB_KOPF=0" & ID_HabKopf & " AND HAB.ID IS NULL")
                For Ix As Integer = 0 To .Rows.Count - 1
                    C_Data.ExecuteSQL("wfp_HAB_POLTER_DEL", C_Data.ParBindInt32("ID", .Rows(Ix)("ID")),
                                                                          C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                Next
            End With
            DorlaVex.C_Data.Commit()
        Catch ex As Exception
            DorlaVex.C_Data.Rollback()
            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Returns True unless the option LIEFERSCHEIN_VERM_COPY_NULL is 1, check SI-LG-12 is not
    ''' disabled and the head already has assigned billing data; in that case the user decides.
    ''' </summary>
    Public Function AllowAbgleich(ID_HAB_KOPF As Integer) As Boolean
        If LanviVo.C_Optionen.GetNumber("LIEFERSCHEIN_VERM_COPY_NULL") = 1 Then
            Dim boolOK As Boolean = True
            Dim strHab_Name = ""
            If LanviVo.C_Optionen.GetNumber("DISABLE_SI_LG_12") = 0 Then
                ' Counts HAB_RECH_DATA rows of the head's HAB rows that already carry an address
                ' or a contract head. Because of the inner join and the filter, a row is returned
                ' only when there is at least one match.
                With DorlaVex.C_Data.Table("SELECT HAB_KOPF.NAME, isnull(COUNT(HRD.ID),0) CNT " &
                                             " FROM HAB " &
                                             " INNER JOIN HAB_RECH_DATA HRD ON HRD.ID_HAB= HAB.ID " &
                                             " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID= HAB.ID_HAB_KOPF " &
                                             " WHERE HAB.ID_HAB_KOPF=0" & ID_HAB_KOPF & " AND ( HRD.ID_ADR IS NOT NULL OR HRD.ID_VERTRAG_KOPF IS NOT NULL ) " &
                                             " GROUP BY HAB_KOPF.NAME ")
                    If .Rows.Count > 0 AndAlso .Rows(0)("CNT") > 0 Then
                        strHab_Name = .Rows(0)("NAME").ToString
                        boolOK = False
                    End If
                End With
            End If
            ' The If operator evaluates only the chosen branch, so the Yes/No message SI-LG-12
            ' with the head name appears only when the check failed; Yes returns True.
            Return If(boolOK, boolOK, LanviVo.C_MssgBox.Meldung("SI-LG-12{[" & strHab_Name & "]}",
                                                                    LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes)
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Splits one HAB row's quantities over several target rows by percent share and keeps the
    ''' column totals equal to the original values.
    ''' </summary>
    Private Class RowHabs
        Private listRows As List(Of clr)
        ''' <summary>
        ''' The original totals as strings; an empty string stands for NULL and gives empty parts.
        ''' </summary>
        Private ReadOnly sumRow As clr
        Public Sub New(STK As String, MENGE As String, KUBATUR As String, MENGE_RM As String, MENGE_ATTO As String, MENGE_SRM As String, MENGE_MWH As String, MENGE_TRANSP As String, MENGE_LUTRO As String)
            ' ID and Anteil are 0 here, because only the totals are needed.
            sumRow = New clr(0, 0, STK, MENGE, KUBATUR, MENGE_RM, MENGE_ATTO, MENGE_SRM, MENGE_MWH, MENGE_TRANSP, MENGE_LUTRO)
            listRows = New List(Of clr)
        End Sub
        ''' <summary>
        ''' One target row: HAB ID, percent share and the quantities as strings ready for SQL.
        ''' </summary>
        Public Class clr
            Public ID As Integer
            Public Anteil As Decimal
            Public STK As String
            Public MENGE As String
            Public KUBATUR As String
            Public MENGE_RM As String
            Public MENGE_ATTO As String
            Public MENGE_SRM As String
            Public MENGE_MWH As String
            Public MENGE_TRANSP As String
            Public MENGE_LUTRO As String
            Public Sub New()
            End Sub
            ''' <summary>
            ''' Anteil is taken as Integer here; it is only called with 0 for the totals row.
            ''' </summary>
            Public Sub New(_ID As Integer, _Anteil As Integer, _STK As String, _MENGE As String, _KUBATUR As String, _MENGE_RM As String, _MENGE_ATTO As String, _MENGE_SRM As String, _MENGE_MWH As String, _MENGE_TRANSP As String, _MENGE_LUTRO As String)
                ID = _ID
                Anteil = _Anteil
                STK = _STK
                MENGE = _MENGE
                KUBATUR = _KUBATUR
                MENGE_RM = _MENGE_RM
                MENGE_ATTO = _MENGE_ATTO
                MENGE_SRM = _MENGE_SRM
                MENGE_MWH = _MENGE_MWH
                MENGE_TRANSP = _MENGE_TRANSP
                MENGE_LUTRO = _MENGE_LUTRO
            End Sub
            ''' <summary>
            ''' Index 9 is MENGE_LUTRO and 10 is MENGE_TRANSP, the reverse of the constructor order;
            ''' Run uses the same mapping. Indexes 0 and 1 can be read but not set.
            ''' </summary>
            Default Public Property Item(Index As Integer) As String
                Get
                    Dim t As String = ""
                    Select Case Index
                        Case 0 : t = ID
                        Case 1 : t = Anteil
                        Case 2 : t = STK
                        Case 3 : t = MENGE
                        Case 4 : t = KUBATUR
                        Case 5 : t = MENGE_RM
                        Case 6 : t = MENGE_ATTO
                        Case 7 : t = MENGE_SRM
                        Case 8 : t = MENGE_MWH
                        Case 9 : t = MENGE_LUTRO
                        Case 10 : t = MENGE_TRANSP
                    End Select
                    Return t
                End Get
                Set(value As String)
                    Select Case Index
                        Case 2 : STK = value
                        Case 3 : MENGE = value
                        Case 4 : KUBATUR = value
                        Case 5 : MENGE_RM = value
                        Case 6 : MENGE_ATTO = value
                        Case 7 : MENGE_SRM = value
                        Case 8 : MENGE_MWH = value
                        Case 9 : MENGE_LUTRO = value
                        Case 10 : MENGE_TRANSP = value
                    End Select
                End Set
            End Property
        End Class
        ''' <summary>
        ''' Each quantity is the total times Anteil / 100: STK to whole numbers, the rest to three
        ''' places. Example: KUBATUR 12.5 with Anteil 40 gives 5.000, and STK 10 with 33.34 gives 3.
        ''' </summary>
        Public Sub Add(ID As Integer, Anteil As Decimal)
            Dim habRow As New clr
            habRow.ID = ID
            habRow.Anteil = Anteil
            If sumRow.STK <> "" Then
                habRow.STK = c_format.to_string(CDbl(sumRow.STK) * Anteil / 100, "0")
            Else
                habRow.STK = ""
            End If
            If sumRow.MENGE <> "" Then
                habRow.MENGE = c_format.to_string(CDbl(sumRow.MENGE) * Anteil / 100, "0.000")
            Else
                habRow.MENGE = ""
            End If
            If sumRow.KUBATUR <> "" Then
                habRow.KUBATUR = c_format.to_string(CDbl(sumRow.KUBATUR) * Anteil / 100, "0.000")
            Else
                habRow.KUBATUR = ""
            End If
            If sumRow.MENGE_RM <> "" Then
                habRow.MENGE_RM = c_format.to_string(CDbl(sumRow.MENGE_RM) * Anteil / 100, "0.000")
            Else
                habRow.MENGE_RM = ""
            End If
            If sumRow.MENGE_ATTO <> "" Then
                habRow.MENGE_ATTO = c_format.to_string(CDbl(sumRow.MENGE_ATTO) * Anteil / 100, "0.000")
            Else
                habRow.MENGE_ATTO = ""
            End If
            If sumRow.MENGE_SRM <> "" Then
                habRow.MENGE_SRM = c_format.to_string(CDbl(sumRow.MENGE_SRM) * Anteil / 100, "0.000")
            Else
                habRow.MENGE_SRM = ""
            End If
            If sumRow.MENGE_MWH <> "" Then
                habRow.MENGE_MWH = c_format.to_string(CDbl(sumRow.MENGE_MWH) * Anteil / 100, "0.000")
            Else
                habRow.MENGE_MWH = ""
            End If
            If sumRow.MENGE_TRANSP <> "" Then
                habRow.MENGE_TRANSP = c_format.to_string(CDbl(sumRow.MENGE_TRANSP) * Anteil / 100, "0.000")
            Else
                habRow.MENGE_TRANSP = ""
            End If
            If sumRow.MENGE_LUTRO <> "" Then
                habRow.MENGE_LUTRO = c_format.to_string(CDbl(sumRow.MENGE_LUTRO) * Anteil / 100, "0.000")
            Else
                habRow.MENGE_LUTRO = ""
            End If
            listRows.Add(habRow)
        End Sub
        ''' <summary>
        ''' Must run after every Add and before the parts are read, because Corr turns the values
        ''' into SQL literals.
        ''' </summary>
        Public Sub Run()
            Corr(2, sumRow.STK)
            Corr(3, sumRow.MENGE)
            Corr(4, sumRow.KUBATUR)
            Corr(5, sumRow.MENGE_RM)
            Corr(6, sumRow.MENGE_ATTO)
            Corr(7, sumRow.MENGE_SRM)
            Corr(8, sumRow.MENGE_MWH)
            Corr(9, sumRow.MENGE_LUTRO)
            Corr(10, sumRow.MENGE_TRANSP)
        End Sub
        ''' <summary>
        ''' Corrects one column so the parts add up to the total again. The remainder, rounded to
        ''' three places, goes to the first row with the largest value. Example: STK 10
        ''' split 33.34/33.33/33.33 gives 3/3/3, so the first row becomes 4. Then empty values
        ''' become NULL and decimal commas become points, so the strings can go straight into SQL.
        ''' </summary>
        Private Sub Corr(i As Integer, strVal As String)
            ' An empty total counts as 0, but then every part is empty too, because Add leaves it
            ' empty.
            Dim StkG As Decimal = IIf(strVal = "", 0, strVal)
            Dim decMax As Decimal = 0
            Dim StkMaxRow As Integer = -1
            For row As Integer = 0 To listRows.Count - 1
                If listRows(row).Item(i) <> "" Then
                    ' The remainder is rounded to three places at every step so double conversion
                    ' leaves no tiny residue that would look like a gap.
                    StkG = CDec(c_format.to_string(StkG - listRows(row).Item(i), "0.000"))
                    If StkMaxRow = -1 OrElse CDbl(listRows(row).Item(i)) > decMax Then
                        decMax = listRows(row).Item(i)
                        StkMaxRow = row
                    End If
                End If
            Next
            ' A remainder of 0 leaves every part unchanged.
            If StkMaxRow <> -1 AndAlso StkG <> 0 Then
                listRows(StkMaxRow).Item(i) = CDbl(listRows(StkMaxRow).Item(i)) + StkG
            End If
            For row As Integer = 0 To listRows.Count - 1
                If listRows(row).Item(i) = "" Then
                    listRows(row).Item(i) = "NULL"
                Else
                    listRows(row).Item(i) = listRows(row).Item(i).Replace(",", ".")
                End If
            Next
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return listRows.Count
            End Get
        End Property
        ''' <summary>
        ''' Parts come back in the order of Add, which Abgleich relies on to match them with its
        ''' details.
        ''' </summary>
        Default Public ReadOnly Property Rows(Index As Integer) As clr
            Get
                Return listRows(Index)
            End Get
        End Property
    End Class
End Class
