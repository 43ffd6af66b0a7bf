' Handles HAB records: it opens the HAB editing form (inside the main window or modally) and
' deletes HAB heads, single HAB items and lots. Each delete path first reads one status row. In
' that row, STUFF over FOR XML PATH joins the linked invoice, offer and BM numbers into
' comma-separated lists. Any non-empty list refuses the deletion with a localized message.
' Otherwise the user confirms, and a stored procedure runs between BeginTransaction and Commit,
' with Rollback on error. The batch Delete and the per-head Delete share the flags deleteAll and
' cancelAll: the confirmation dialog sets them, and the batch resets them when it finishes.
#Region "Option/Imports"
Option Explicit On

Imports DorlaVex
Imports LanviVo
Imports MidetorLocCore
Imports ValvaLia
#End Region
Partial Public Class c_hab

    'Declaration
    Private Shared deleteAll As Boolean = False
    ''' <summary>
    ''' deleteAll and cancelAll live for the whole process. They are set only by the per-head
    ''' confirmation dialog (AllYes / AllNo) and cleared only at the end of the batch Delete, so a
    ''' single non-batch call that answers AllYes leaves prompts suppressed until a batch runs.
    ''' </summary>
    Private Shared cancelAll As Boolean = False

    ''' <summary>
    ''' The constructor is private, so the class is used only through its Shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Delegates entirely to c_mdiRun.RunF_Holz and returns the form that call hands back.
    ''' </summary>
    Public Shared Function OpenHabForm(ByRef pMainForm As Object,
                                       ByRef pIdHabKopf As Int32) As System.Windows.Forms.Form
        Return c_mdiRun.RunF_Holz(pMainForm, pIdHabKopf)
    End Function

    Public Shared Function OpenHabFormModal(ByRef pIdHabKopf As Int32,
                                            ByVal pReadOnly As Boolean) As Boolean
        ' The wait cursor is shown before the form is built, so it covers the form's loading time.
        WaitCursor.Show()
        Dim frmToOpen As New F_Holz()
        Dim lResult As Boolean = frmToOpen.RunModal(pIdHabKopf, pReadOnly)
        ' The form is disposed as soon as RunModal has produced its result, so each call works on
        ' a fresh F_Holz instance.
        frmToOpen.Dispose()
        Return lResult
    End Function

    ''' <summary>
    ''' Deletes a comma-separated list of head IDs one by one through the per-head Delete. It
    ''' returns True if at least one head was deleted; for example, with "5,7,9" where 7 is blocked
    ''' by an invoice, the result is True. Every entry must convert with CInt, and an empty string
    ''' becomes one empty entry, which CInt rejects with an exception.
    ''' </summary>
    Public Shared Function Delete(ByVal pIDs As String) As Boolean
        Dim lSuccess As Boolean = False
        Dim lids() As String = Split(pIDs, ",")
        For lIdx As Integer = 0 To UBound(lids)
            ' cancelAll is set by the per-head Delete when the user answers AllNo, so all IDs
            ' after that one are skipped.
            If cancelAll = True Then
                Exit For
            End If
            Dim lid = CInt(lids(lIdx))
            ' The items run non-silently, so the confirmation dialog appears and its AllYes/AllNo
            ' answers can steer the rest of the batch.
            Dim sore As Boolean = False
            Dim lErr As String = ""
            If Delete(lid, sore, lErr) = True Then
                lSuccess = True
            End If
        Next
        ' Both flags are reset here; otherwise an AllYes from this batch would skip the
        ' confirmation in every later deletion.
        deleteAll = False
        cancelAll = False
        Return lSuccess
    End Function

    ''' <summary>
    ''' HAB Löschen
    ''' </summary>
    ''' <param name="pIdHabKopf">ID vom HAB_KOPF</param>
    ''' <param name="pIsSilent">Bei Silent-Modus wird die Löschen-Meldung nicht gezeigt und die Fehlermeldung nicht angezeigt</param>
    ''' <param name="pErrTextByRef">Rückgabe der Fehlermeldung</param>
    ''' <returns>True oder False</returns>
    Public Shared Function Delete(ByVal pIdHabKopf As Integer, ByVal pIsSilent As Boolean, ByRef pErrTextByRef As String) As Boolean

        ' This stays False on every refusal path and becomes True only after Commit succeeds.
        Dim lReturnValue As Boolean = False     'Declaration
        ' The text is cleared first. The open-form, No-answer and lock-failure returns leave it
        ' empty, while the linked-record refusals fill it. The status query below yields one row
        ' per head. Its LEFT JOIN keeps heads without items (HAB_UBERNEHMEN then sums to 0).
        ' STUFF(...,1,2,'') strips the leading ", ", turning ", R1, R2" into "R1, R2". When
        ' nothing is linked, a list comes back NULL and ToString gives "". Rows(0) fails if the
        ' head ID does not exist.
        pErrTextByRef = ""                      'Initialize

        'Status prüfen
        Dim lRowHabKopfStatus As DataRow = C_Data.Table("SELECT " &
                                                        "HAB_KOPF.NAME, " &
                                                        "SUM(CASE WHEN HAB.ID_HAB_UBERNEHMEN IS NULL THEN 0 ELSE 1 END) AS HAB_UBERNEHMEN , " &
                                                        "STUFF((SELECT ', ' + RECH_KOPF.NUMMER FROM RECH_KOPF" &
                                                        " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                                        " INNER JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB" &
                                                        " WHERE HAB.ID_HAB_KOPF = " & pIdHabKopf &
                                                        " GROUP BY RECH_KOPF.NUMMER" &
                                                        " ORDER BY RECH_KOPF.NUMMER" &
                                                        " FOR XML PATH('') ), 1, 2, '') AS RECHNR, " &
                                                        "STUFF((SELECT ', ' + ANGEBOT_KOPF.NUMMER FROM ANGEBOT_KOPF" &
                                                        " INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_KOPF.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF" &
                                                        " INNER JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB" &
                                                        " WHERE HAB.ID_HAB_KOPF = " & pIdHabKopf &
                                                        " GROUP BY ANGEBOT_KOPF.NUMMER" &
                                                        " ORDER BY ANGEBOT_KOPF.NUMMER" &
                                                        " FOR XML PATH('') ), 1, 2, '') AS ANGEBOTNR, " &
                                                        "STUFF((SELECT ', ' + BM_KOPF.NAME FROM BM_KOPF" &
                                                        " INNER JOIN BM_HAB ON BM_KOPF.ID = BM_HAB.ID_BM_KOPF" &
                                                        " INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB" &
                                                        " WHERE HAB.ID_HAB_KOPF = " & pIdHabKopf &
                                                        " GROUP BY BM_KOPF.NAME" &
                                                        " ORDER BY BM_KOPF.NAME" &
                                                        " FOR XML PATH('') ), 1, 2, '') AS BMNR" &
                                                        " FROM HAB_KOPF" &
                                                        " LEFT JOIN HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID" &
                                                        " WHERE HAB_KOPF.ID = " & pIdHabKopf &
                                                        " GROUP BY HAB_KOPF.NAME").Rows(0)


        'Customcode runnen
        If runCustProc(pIdHabKopf, "HAB_KOPF", "LOSCHEN", pIdHabKopf, pIsSilent, pErrTextByRef) = False Then
            ' The custom procedure hook can veto the deletion before any other check. Whatever
            ' text is in pErrTextByRef afterwards is shown only outside silent mode.
            If pIsSilent = False AndAlso pErrTextByRef <> "" Then
                C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
            End If
            ' The veto returns False before any lock is taken.
            Return False
        End If

        'save prüfung gegen Delete
        If Not c_mdiRun.RunF_HAB_isOpen(pIdHabKopf) Then
            ' This point is reached only when no HAB form is open for this head. The Rech_Data
            ' form must also be closed; either open form ends the method with False and no
            ' message.
            If Not c_mdiRun.RunF_HAB_Rech_Data_isOpen(pIdHabKopf) Then
                ' The links are checked in a fixed priority: invoices, offers, BM, then taken-over
                ' items. Only the first match is reported, so a head linked to both an invoice and
                ' an offer shows only the invoice message.
                If lRowHabKopfStatus("RECHNR").ToString <> "" Then
                    ' The message key receives the head name and the joined invoice numbers as
                    ' braced arguments.
                    pErrTextByRef = C_Loc.MeldungText("FE-HE-05{" & lRowHabKopfStatus("NAME") & "}{" & (lRowHabKopfStatus("RECHNR").ToString) & "}")
                    If Not pIsSilent Then
                        C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
                    End If
                    Return lReturnValue
                ElseIf lRowHabKopfStatus("ANGEBOTNR").ToString <> "" Then
                    ' This is the same pattern as the invoice case, with the joined offer numbers.
                    pErrTextByRef = C_Loc.MeldungText("FE-HE-22{" & lRowHabKopfStatus("NAME") & "}{" & (lRowHabKopfStatus("ANGEBOTNR").ToString) & "}")
                    If Not pIsSilent Then
                        C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
                    End If
                    Return lReturnValue
                ElseIf lRowHabKopfStatus("BMNR").ToString <> "" Then
                    ' This is the same pattern again, with the joined BM names.
                    pErrTextByRef = C_Loc.MeldungText("FE-HE-16{" & lRowHabKopfStatus("NAME") & "}{" & (lRowHabKopfStatus("BMNR").ToString) & "}")
                    If Not pIsSilent Then
                        C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
                    End If
                    Return lReturnValue
                ElseIf lRowHabKopfStatus("HAB_UBERNEHMEN") > 0 Then
                    pErrTextByRef = C_Loc.MeldungText("FE-GL-34{[" & lRowHabKopfStatus("NAME") & "  HAB Übernehmen]}")
                    If Not pIsSilent Then
                        C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
                    End If
                    Return lReturnValue
                End If
            Else
                ' Return quietly because the Rech_Data form for this head is open.
                Return lReturnValue
            End If
        Else
            ' Return quietly because the HAB form for this head is open.
            Return lReturnValue
        End If

        ' The result drives two later branches for the same item query: 2 refuses here with the
        ' Lager message, and 1 makes the transaction call DelLagerHAB before the head procedure.
        ' Any other value does neither.
        Dim lHabLagerCount As Integer = DelLagerHAB_Check("SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & pIdHabKopf)
        If lHabLagerCount = 2 Then
            pErrTextByRef = C_Loc.MeldungText("FE-GL-34{[" & lRowHabKopfStatus("NAME") & "  HAB Lager]}")
            ' The message is shown only outside silent mode and only when there is text.
            If Not pIsSilent AndAlso pErrTextByRef <> "" Then
                C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
            End If
            Return lReturnValue
        End If

        'Nachfrage wenn nicht Silentmode
        If Not pIsSilent Then
            ' Outside silent mode, a previous AllYes in this batch skips the dialog. In silent
            ' mode the dialog and both flags are bypassed entirely.
            If Not deleteAll Then
                Dim frm = New F_DeleteExtended
                Dim res As F_DeleteExtended.Answers = frm.Run(C_Loc.MeldungText("SI-GL-11{" & lRowHabKopfStatus("NAME") & "}"))
                ' No rejects only this head; AllNo also sets cancelAll so the batch loop stops.
                ' AllYes sets deleteAll and proceeds, and any other answer falls through to
                ' deletion.
                If res = F_DeleteExtended.Answers.No Then
                    Return lReturnValue
                ElseIf res = F_DeleteExtended.Answers.AllNo Then
                    cancelAll = True
                    Return lReturnValue
                ElseIf res = F_DeleteExtended.Answers.AllYes Then
                    deleteAll = True
                End If
            End If
        End If

        'Sperre HAB_KOPF
        If C_Lock.LockOn("ID_HAB_KOPF", pIdHabKopf) = False Then
            ' If the head lock cannot be taken, the method returns False with no message and no
            ' error text.
            Return lReturnValue
        End If

        'Sperre HAB_KOPF_RECH DATA
        If C_Lock.LockOn("ID_HAB_KOPF_RECH_DATA", pIdHabKopf) = False Then
            ' The second lock failed, so the first lock is released here; otherwise the head would
            ' stay locked after this early return.
            C_Lock.LockOff("ID_HAB_KOPF", pIdHabKopf)
            Return lReturnValue
        End If

        'LöschAblauf
        C_Data.BeginTransaction()
        Try
            ' DelLagerHAB and the head procedure run inside one transaction, so the Rollback below
            ' covers both calls.
            If lHabLagerCount = 1 Then DelLagerHAB("SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & pIdHabKopf)
            ' The stored procedure receives the head ID and the current user's ID.
            C_Data.ExecuteSQL("midetor_HAB_KOPF_DEL", C_Data.ParBindInt32("ID", pIdHabKopf),
                                                  C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
            C_Data.Commit()
            ' This is set only after Commit, so any exception leaves the result False.
            lReturnValue = True
        Catch ex As Exception
            ' The exception text is appended to the generic FE-GL-34 message on a new line.
            C_Data.Rollback()
            pErrTextByRef = C_Loc.MeldungText("FE-GL-34{" & vbNewLine & ex.Message & "}")
        End Try

        'SperreOff
        C_Lock.LockOff("ID_HAB_KOPF", pIdHabKopf)
        ' The Catch does not rethrow, so both locks are released after either a commit or a
        ' rollback.
        C_Lock.LockOff("ID_HAB_KOPF_RECH_DATA", pIdHabKopf)

        'Prompt error
        If Not pIsSilent AndAlso pErrTextByRef <> "" Then
            ' Transaction errors are shown here, after the locks are already released.
            C_MssgBox.ucMssgBox(pErrTextByRef, ucMssgBoxTyp.Achtung, "", "")
        End If

        Return lReturnValue                     'Return
    End Function

    ''' <summary>
    ''' Deletes one HAB item. The refusal checks cover every item in its Höhen group, or else its
    ''' Mantel group, but only pIdItem is passed to midetor_HAB_DEL. No locks are taken, and all
    ''' messages are shown directly.
    ''' </summary>
    Public Shared Function DeleteHDS(ByVal pIdItem As Int32) As Boolean

        'Status prüfenn
        Dim lWhere As String = CStr(pIdItem)

        ' The loaded caption 1179 fills the middle argument of the offer message below.
        Dim lColString As Collection = C_Loc.LoadColString(0, "1842,1179", "")
        Dim lHabKopfId As Integer
        Dim lHabMantelID As Integer
        Dim lHabHoehenHabId As Integer
        ' The LEFT JOIN returns NULL for items without a Höhen link. Rows(0) requires the item to
        ' exist.
        Dim lDataTable As DataTable = C_Data.Table("SELECT HAB.ID_HAB_KOPF , HAB.HAB_MANTEL_ID , HAB_HOEHEN_HAB.ID_HAB_HOEHEN_KOPF" &
                                            " FROM HAB " &
                                            " LEFT JOIN HAB_HOEHEN_HAB ON HAB_HOEHEN_HAB.ID_HAB = HAB.ID " &
                                            " WHERE HAB.ID = " & pIdItem)

        ' This head ID is used later to find items of the same head that point to this one through
        ' ID_HAB_KLST.
        lHabKopfId = CInt(lDataTable.Rows(0).Item("ID_HAB_KOPF"))
        ' Prefixing "0" turns NULL (empty ToString) into 0, and "0" & "15" gives "015", which CInt
        ' reads as 15.
        lHabMantelID = CInt("0" & lDataTable.Rows(0).Item("HAB_MANTEL_ID").ToString)
        lHabHoehenHabId = CInt("0" & lDataTable.Rows(0).Item("ID_HAB_HOEHEN_KOPF").ToString)

        lDataTable = Nothing
        ' A Höhen group takes priority over a Mantel group. With neither, lWhere keeps the plain
        ' item ID, so the IN lists below match only this item.
        If lHabHoehenHabId > 0 Then
            ' Because "0" is placed before the number, ID 15 produces "= 015", which SQL compares
            ' as the number 15.
            lWhere = "SELECT ID_HAB FROM HAB_HOEHEN_HAB WHERE ID_HAB_HOEHEN_KOPF = 0" & lHabHoehenHabId
        ElseIf lHabMantelID > 0 Then
            lWhere = "SELECT ID FROM HAB WHERE HAB_MANTEL_ID = " & lHabMantelID
        End If

        ' The three lists are built over the whole lWhere set, so they are the same on every
        ' returned row; only Rows(0) is examined. IST_KLST is 1 when any item in a group has a
        ' T_KLST with IST_KSTUCK = 1.
        Dim lDataTablestatus As DataTable = C_Data.Table("SELECT HAB.NUMMER," &
                                                     "HAB.ID_HAB_UBERNEHMEN," &
                       "STUFF((SELECT ', ' + RECH_KOPF.NUMMER FROM RECH_KOPF" &
                       " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                       " WHERE RECH_HOLZ_HAB.ID_HAB IN (" & lWhere & ")" &
                       " GROUP BY RECH_KOPF.NUMMER" &
                       " ORDER BY RECH_KOPF.NUMMER" &
                       " FOR XML PATH('')), 1, 2, '') AS RECHNR ," &
                                                    "STUFF((SELECT ', ' + ANGEBOT_KOPF.NUMMER FROM ANGEBOT_KOPF" &
                       " INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_KOPF.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF" &
                       " WHERE ANGEBOT_HOLZ_HAB.ID_HAB IN (" & lWhere & ")" &
                       " GROUP BY ANGEBOT_KOPF.NUMMER" &
                       " ORDER BY ANGEBOT_KOPF.NUMMER" &
                       " FOR XML PATH('')), 1, 2, '') AS ANGEBOTNR ," &
                       "STUFF((SELECT ', ' + BM_KOPF.NAME FROM BM_KOPF" &
                       " INNER JOIN BM_HAB ON BM_KOPF.ID = BM_HAB.ID_BM_KOPF" &
                       " WHERE BM_HAB.ID_HAB IN (" & lWhere & ")" &
                       " GROUP BY BM_KOPF.NAME" &
                       " ORDER BY BM_KOPF.NAME" &
                       " FOR XML PATH('')), 1, 2, '') AS BMNR , MAX(CASE WHEN T_KLST.IST_KSTUCK = 1 THEN 1 ELSE 0 END) AS IST_KLST" &
                       " FROM HAB" & " LEFT Join T_KLST ON T_KLST.ID = HAB.ID_T_KLST" &
                       " WHERE HAB.ID IN (" & lWhere & ")" &
                       " GROUP BY HAB.NUMMER,HAB.ID_HAB_UBERNEHMEN")

        ' If no status row comes back, all checks and confirmations are skipped and deletion runs
        ' directly.
        If lDataTablestatus.Rows.Count <> 0 Then
            If lDataTablestatus.Rows(0).Item("IST_KLST").ToString = "1" Then
                ' Other items of the same head whose ID_HAB_KLST points to this item trigger a
                ' yes/no question. A Yes still goes through the checks and confirmations below.
                If C_Data.Table("SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & lHabKopfId _
                            & " AND ID <> ID_HAB_KLST AND ID_HAB_KLST = " & pIdItem).Rows.Count > 0 Then
                    If C_MssgBox.Meldung("SI-HE-11", ucMssgBoxTyp.Ja_Nein, "", "") = vbNo Then
                        Return False
                    End If
                End If
            End If
            'statusprüfung
            If lDataTablestatus.Rows(0).Item("RECHNR").ToString <> "" Then
                C_MssgBox.Meldung("FE-HE-08{" & lDataTablestatus.Rows(0).Item("NUMMER") & "}{" _
                                  & (lDataTablestatus.Rows(0).Item("RECHNR").ToString) & "}", ucMssgBoxTyp.Achtung, "", "")
                Return False
            ElseIf lDataTablestatus.Rows(0).Item("ANGEBOTNR").ToString <> "" Then
                ' The offer message takes the item number, the 1179 caption and the joined offer
                ' numbers.
                C_MssgBox.Meldung("FE-HE-25{" & lDataTablestatus.Rows(0).Item("NUMMER") & "}{" _
                                 & lColString("1179") & "}{" _
                                 & (lDataTablestatus.Rows(0).Item("ANGEBOTNR").ToString) & "}", ucMssgBoxTyp.Achtung, "", "")
                Return False
            ElseIf lDataTablestatus.Rows(0).Item("BMNR").ToString <> "" Then
                C_MssgBox.Meldung("FE-HE-17{" & lDataTablestatus.Rows(0).Item("NUMMER") & "}{" _
                                  & (lDataTablestatus.Rows(0).Item("BMNR").ToString) & "}", ucMssgBoxTyp.Achtung, "", "")
                Return False
            ElseIf IsDBNull(lDataTablestatus.Rows(0).Item("ID_HAB_UBERNEHMEN")) = False Then
                ' For a taken-over item, only an explicit No aborts. The general confirmation
                ' below aborts on any answer other than Yes.
                If C_MssgBox.Meldung("SI-HE-20", ucMssgBoxTyp.Ja_Nein, "", "") = vbNo Then
                    Return False
                End If
            Else
                If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.Ja_Nein, "", "") <> vbYes Then
                    Return False
                End If
            End If
        End If
        lDataTablestatus = Nothing
        ' Only the chosen item is passed to the procedure, even when the checks covered its whole
        ' group.
        C_Data.BeginTransaction()
        Try
            C_Data.ExecuteSQL("midetor_HAB_DEL", C_Data.ParBindInt32("ID", pIdItem),
                                               C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
            C_Data.Commit()

        Catch ex As Exception
            C_Data.Rollback()
            ' The exception text is shown under FE-GL-34, and the method returns False after the
            ' rollback.
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Achtung, "", "")
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Deletes a lot together with all of its HAB items. It uses the same linked-record checks as
    ''' the other delete paths, keyed by ID_LOS_KOPF. Then all items and the lot head are deleted
    ''' inside one transaction.
    ''' </summary>
    Public Shared Function DeleteLos(ByVal pIdItem As Int32) As Boolean

        ' Caption 1179 goes with the offer case and caption 1842 with the BM case, which both use
        ' message key FE-HE-23.
        Dim lCapColString As Collection = C_Loc.LoadColString(0, "1842,1179", "")
        ' COUNT(HAB.ID) ignores the NULLs from the LEFT JOIN, so a lot without items yields CNT 0
        ' rather than 1. A lot ID that does not exist yields no row, and Rows(0) then fails.
        Dim lDataTable As DataTable = C_Data.Table("SELECT HAB_LOS_KOPF.LOSNR," &
                                                               "COUNT(HAB.ID) As CNT," &
                                                                "STUFF((SELECT ', ' + RECH_KOPF.NUMMER FROM RECH_KOPF" &
                                                                " INNER JOIN RECH_HOLZ_HAB ON RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF" &
                                                                " INNER JOIN HAB ON HAB.ID = RECH_HOLZ_HAB.ID_HAB" &
                                                                " WHERE HAB.ID_LOS_KOPF = " & pIdItem &
                                                                " GROUP BY RECH_KOPF.NUMMER" &
                                                                " ORDER BY RECH_KOPF.NUMMER" &
                                                                " FOR XML PATH('')), 1, 2, '') AS RECHNR," &
                                                                "STUFF((SELECT ', ' + ANGEBOT_KOPF.NUMMER FROM ANGEBOT_KOPF" &
                                                                " INNER JOIN ANGEBOT_HOLZ_HAB ON ANGEBOT_KOPF.ID = ANGEBOT_HOLZ_HAB.ID_ANGEBOT_KOPF" &
                                                                " INNER JOIN HAB ON HAB.ID = ANGEBOT_HOLZ_HAB.ID_HAB" &
                                                                " WHERE HAB.ID_LOS_KOPF = " & pIdItem &
                                                                " GROUP BY ANGEBOT_KOPF.NUMMER" &
                                                                " ORDER BY ANGEBOT_KOPF.NUMMER" &
                                                                " FOR XML PATH('')), 1, 2, '') AS ANGEBOTNR," &
                                                                "STUFF((SELECT ', ' + BM_KOPF.NAME FROM BM_KOPF" &
                                                                " INNER JOIN BM_HAB ON BM_KOPF.ID = BM_HAB.ID_BM_KOPF" &
                                                                " INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB" &
                                                                " WHERE HAB.ID_LOS_KOPF = " & pIdItem &
                                                                " GROUP BY BM_KOPF.NAME" &
                                                                " ORDER BY BM_KOPF.NAME" &
                                                                " FOR XML PATH('')), 1, 2, '') AS BMNR" &
                                                                " FROM HAB_LOS_KOPF" &
                                                                " LEFT JOIN HAB ON HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID" &
                                                                " WHERE HAB_LOS_KOPF.ID = " & pIdItem &
                                                                " GROUP BY HAB_LOS_KOPF.LOSNR")
        If lDataTable.Rows(0).Item("RECHNR").ToString <> "" Then
            C_MssgBox.Meldung("FE-HE-06{" & lDataTable.Rows(0).Item("LOSNR") & "}{" _
                              & (lDataTable.Rows(0).Item("RECHNR").ToString) & "}", ucMssgBoxTyp.Achtung, "", "")
            Return False
        ElseIf lDataTable.Rows(0).Item("ANGEBOTNR").ToString <> "" Then
            C_MssgBox.Meldung("FE-HE-23{" & lDataTable.Rows(0).Item("LOSNR") & "}{" _
                              & lCapColString("1179") & "}{" _
                              & (lDataTable.Rows(0).Item("ANGEBOTNR").ToString) & "}", ucMssgBoxTyp.Achtung, "", "")

            Return False
        ElseIf lDataTable.Rows(0).Item("BMNR").ToString <> "" Then
            ' The same FE-HE-23 key as the offer case is used; only the 1842 caption and the BM
            ' names differ.
            C_MssgBox.Meldung("FE-HE-23{" & lDataTable.Rows(0).Item("LOSNR") & "}{" _
                              & lCapColString("1842") & "}{" _
                              & (lDataTable.Rows(0).Item("BMNR").ToString) & "}", ucMssgBoxTyp.Achtung, "", "")
            Return False
        ElseIf lDataTable.Rows(0).Item("CNT") > 0 Then
            If C_MssgBox.Meldung("SI-HE-01", ucMssgBoxTyp.Ja_Nein, "", "") <> vbYes Then
                Return False
            End If
        ElseIf lDataTable.Rows(0).Item("CNT") = 0 Then
            If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.Ja_Nein, "", "") <> vbYes Then
                Return False
            End If
        End If

        lDataTable = Nothing

        C_Data.BeginTransaction()
        Try
            ' The item IDs are read inside the transaction, just before each item is deleted
            ' through midetor_HAB_DEL.
            Dim lDataTableh As DataTable = C_Data.Table("SELECT ID FROM HAB WHERE ID_LOS_KOPF = " & pIdItem)
            For lIndex As Integer = 0 To lDataTableh.Rows.Count - 1
                C_Data.ExecuteSQL("midetor_HAB_DEL", C_Data.ParBindInt32("ID", lDataTableh.Rows(lIndex).Item("ID")),
                                                      C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
            Next
            lDataTableh = Nothing
            ' The lot head is deleted last, after all of its items.
            C_Data.ExecuteSQL("midetor_HAB_LOS_KOPF_DEL", C_Data.ParBindInt32("ID", pIdItem),
                                               C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
            C_Data.Commit()
        Catch ex As Exception
            ' If any step fails, for example the third of three items, Rollback is called for the
            ' whole sequence and the method returns False.
            C_Data.Rollback()
            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Achtung, "", "")
            Return False
        End Try
        Return True
    End Function

End Class
