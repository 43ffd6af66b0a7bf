' Lets the user move, copy or delete the measurement rows (HAB) of one or more selected headers
' (HAB_KOPF), depending on action: 1 moves rows to a target header, 2 copies them there, and 3
' deletes them. AnderungHDS first reports headers with active invoices. It then fills the session
' temp table #tmp_Ander with the editable rows and loops: it shows the ANDERUNG_HDS dialog, locks
' every affected header and runs the chosen action. Every pass releases its locks at Nachlauf, and
' the temp table is dropped on each way out. The Boolean result is True only when a pass finishes
' with flg2 set.
Imports DorlaVex.C_Data
Imports Microsoft.Data.SqlClient
Imports LanreTo.C_AppSettings
Imports System.Text.RegularExpressions
Imports ValvaLia
Imports LanviVo.C_SharedData
Imports DorlaVex
Imports WfpLocCore.C_Loc
Imports LanviVo.C_Lock
Imports LanviVo
Imports LanviVo.C_MssgBox


Imports LanviVo.C_Position
Imports ObraBex
Imports CalbeTra.C_sql
Imports LanreTo
Imports JalviVia

Partial Public Class c_hab

    Public Shared Function AnderungHDS(parentForm As Windows.Forms.Form, SelID As String, action As Integer) As Boolean
        'Konstruktion
        'Aktionen:
        '- Mengen und Stückzahl auf andere pPolternr kopieren
        '- <HAB>.<MENUE_ID_LINIE>   Liniennummer ändern
        'ID aus HAB_KOPF
        'Abweichung zu von F_Menue3_Action ist die Forderung, dass nur einer bearbeitet wird.
        '- "Änderungen" durchzuführen, kann nur an einer Mess-Nr. erfolgen. D. h. wenn mehrere Mess-Nr. in der Verarbeitung liegen (gleiche Bedingung (siehe unten) wie bei Status, Drucken ....), dürfte eine Änderung ebenfalls nur über eine der Mess-Nummern erfolgen, oder?

        Dim flg As Boolean = False
        '************************************************************************************************
        'Prüfung wegen Gesperrt
        '************************************************************************************************
        Dim strmelden As String = ""

        ' An empty selection becomes "0" so that the IN (...) lists built below stay valid SQL.
        If SelID = "" Then
            SelID = 0
        End If
        ' Keeps only digits, commas and whitespace before SelID is pasted into SQL, e.g. "3,4a"
        ' becomes "3,4".
        SelID = Regex.Replace(SelID, "[^0-9,\s]", "")

        'Message für abgerechneten Hieb
        If action <> 2 Then
            ' The invoice notice is skipped for action 2, which only copies rows and leaves the
            ' sources in place.
            Dim xdtX As DataTable
            Dim sql As String

            ' Finds selected headers that have at least one row linked to an invoice that is not
            ' cancelled (DATUM_STORNO Is NULL); GROUP BY gives each name once.
            sql = "Select HAB_KOPF.NAME " _
                        & "FROM HAB_KOPF " _
                        & "INNER JOIN HAB On HAB.ID_HAB_KOPF = HAB_KOPF.ID " _
                        & "INNER JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_HAB = HAB.ID " _
                        & "INNER JOIN RECH_KOPF On RECH_KOPF.ID = RECH_HOLZ_HAB.ID_RECH_KOPF And RECH_KOPF.DATUM_STORNO Is NULL " _
                        & "WHERE HAB_KOPF.ID In (" & SelID & ") " _
                        & "GROUP BY HAB_KOPF.NAME " _
                        & "ORDER BY HAB_KOPF.NAME"
            xdtX = Table(sql)

            ' Builds a comma-separated name list, e.g. rows "A","B" give "A, B".
            For i = 0 To xdtX.Rows.Count - 1
                strmelden = strmelden & IIf(strmelden = "", "", ", ") & xdtX.Rows(i)(0).ToString
            Next

            xdtX = Nothing
        End If

        If strmelden <> "" Then
            ' Caps the text for the message box, e.g. a 130-character list becomes its first 100
            ' characters plus "...".
            If Len(strmelden) > 100 Then
                strmelden = Mid(strmelden, 1, 100) & "..."
            End If
            ' Information only: processing continues, and the invoiced rows are simply left out of
            ' #tmp_Ander below.
            C_MssgBox.ucMssgBox(MeldungText("SI-HE-15{" & strmelden & "}"), ucMssgBoxTyp.Information, "", "")
        End If
        '************************************************************************************************

        '************************************************************************************************
        ' Temporäre, veränderbare Liste erstellen
        '************************************************************************************************
        Dim xsql As String
        ' Local temp table for this SQL Server session; the later Table and ExecuteSQL calls can
        ' see it only when they run on the same session, and it is dropped on every exit path.
        ExecuteSQL("CREATE TABLE #tmp_Ander (ID int PRIMARY KEY)") 'liste der zu ändernden HIEBE
        ' Collects rows of unlocked headers that have no RECH_HOLZ_HAB link at all, cancelled
        ' invoices included; GROUP BY HAB.ID keeps the primary key from receiving duplicates.
        xsql = "INSERT INTO #tmp_Ander (ID) " _
              & " Select HAB.ID " _
              & "FROM HAB_KOPF " _
              & "INNER JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " _
              & "INNER JOIN HAB On HAB.ID_HAB_KOPF = HAB_KOPF.ID " _
              & "LEFT JOIN RECH_HOLZ_HAB On RECH_HOLZ_HAB.ID_HAB = HAB.ID " _
              & "WHERE HAB_KOPF_DEF.DATUM_GESPERRT Is NULL And HAB_KOPF.ID In (" & SelID & ") " _
              & "And RECH_HOLZ_HAB.ID Is NULL  " _
              & "GROUP BY HAB.ID  "
        ExecuteSQL(xsql)

        '************************************************************************************************

        ' SpracheSelect

        Dim loc = LoadColString(2,
                        "2675,2676,2677,2678,431,432,434,573,575,576,723,327",
                        "")

        Dim flg2 As Boolean = False
        ' Each pass shows the dialog again, so a failed lock, a declined question or a cancelled
        ' grid lets the user retry; only a pass ending with flg2 = True leaves the loop.
        Do Until flg2 = True

            Dim F_IZ_AN As New F_IZ_Ribb
            ' Cancelling the dialog drops the temp table and returns False, the default value of
            ' the function result; no locks are held at this point.
            If F_IZ_AN.RunMDI("ANDERUNG_HDS", 0, False, loc("2675")) = False Then
                ExecuteSQL("DROP TABLE #tmp_Ander")
                Exit Function
            End If

            ' Assumed successful until a lock check, a question or an error below resets it.
            flg2 = True
            ' Holds only the headers actually locked in this pass, so Nachlauf releases exactly
            ' those, even when locking stopped halfway.
            Dim listHab_kopf As New ArrayList
            'Lock
            xsql = "Select HAB_KOPF.ID,HAB_KOPF.NAME,HAB_KOPF_DEF.DATUM_GESPERRT " _
                  & "FROM HAB_KOPF " _
                  & "LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " _
                  & "WHERE HAB_KOPF.ID In (Select ID_HAB_KOPF FROM HAB WHERE ID In (Select ID FROM #tmp_Ander)) " _
                  & "ORDER BY HAB_KOPF.NAME"
            ' The lock state is read again on every pass because a header may have been locked
            ' since #tmp_Ander was filled.
            Dim dt As DataTable = Table(xsql)
            For i As Integer = 0 To dt.Rows.Count - 1

                ' One locked header aborts the whole pass; locks already taken earlier in the list
                ' are freed at Nachlauf.
                If Not IsDBNull(dt.Rows(i)("DATUM_GESPERRT")) Then
                    C_MssgBox.ucMssgBox(dt.Rows(i)("NAME") & " ist Gesperrt.$", ucMssgBoxTyp.Stop1, "", "")
                    flg2 = False
                    Exit For
                End If

                ' A header that is open per RunF_HAB_isOpen, or for which LockOn returns False,
                ' also aborts the pass without being added to the list.
                If c_mdiRun.RunF_HAB_isOpen(dt.Rows(i)("ID")) OrElse LockOn("ID_HAB_KOPF", dt.Rows(i)("ID")) = False Then
                    flg2 = False
                    Exit For
                End If

                listHab_kopf.Add(dt.Rows(i)("ID"))
            Next
            dt = Nothing

            'Aufbau 
            If flg2 = True Then

                'prüfen bzw. welche ist vorhanden
                If action <> 2 Then
                    'Prüfung ob Liefcheind generiert wird

                    If GetAppSettings(Of Integer)("DISABLE_SI_HE_04") = 0 Then
                        ' Checks every row of the affected headers, not only the rows in
                        ' #tmp_Ander, for IMPORTIEREN = 1; the question can be switched off
                        ' through DISABLE_SI_HE_04.
                        xsql = "SELECT HAB.NUMMER  " _
                             & "FROM HAB " _
                             & "WHERE ID_HAB_KOPF IN (SELECT DISTINCT ID_HAB_KOPF FROM HAB WHERE ID IN (SELECT ID FROM #tmp_Ander)) " _
                             & "AND HAB.IMPORTIEREN = 1"

                        ' Any other answer than Yes ends the pass with flg2 False, so the dialog
                        ' comes back.
                        If Table(xsql).Rows.Count > 0 Then
                            Dim ret = Meldung("SI-HE-04", ucMssgBoxTyp.Frage, "", "")
                            If ret <> MsgBoxResult.Yes Then
                                flg2 = False
                                GoTo Nachlauf
                            End If
                        End If
                    End If
                End If

                ' strmelden is reused from here on as the target header ID as a string. An action
                ' other than 1, 2 or 3 does nothing, and flg2 stays True.
                Select Case action
                    Case 1, 2
                        strmelden = ""
                        Dim flgNurNeuHIEBE As Boolean = False
                        If action = 1 Then
                            'Abfrage ob alte HIEBE importiert werden dürfen.
                            If Meldung("SI-HE-29", ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes Then
                                Dim by As New c_hab_Kopie
                                Dim dtKopf As DataTable = Table("SELECT HAB.ID_HAB_KOPF " _
                                   & "FROM HAB INNER JOIN #tmp_Ander TMP ON TMP.ID = HAB.ID GROUP BY HAB.ID_HAB_KOPF")

                                ' With exactly one source header that header is passed to
                                ' Kopie_HAB_KOPF_Only; with several it is called with 0 and
                                ' flgNurNeuHIEBE makes the HAB form open at the end.
                                Select Case dtKopf.Rows.Count
                                    Case 0
                                        ' Assigning 0 stores the string "0", which the CDbl check
                                        ' below treats like a failed copy.
                                        strmelden = 0
                                    Case 1
                                        strmelden = by.Kopie_HAB_KOPF_Only(dtKopf.Rows(0)(0))
                                    Case Else
                                        strmelden = by.Kopie_HAB_KOPF_Only(0)
                                        flgNurNeuHIEBE = True
                                End Select
                                dtKopf = Nothing

                                If CDbl(strmelden) = 0 Then
                                    flg2 = False
                                    GoTo Nachlauf
                                End If

                                'SI-HE-29: HIEBE sind noch in Bearbeitung, ältere Hiebe können nicht hinzugefügt werden. Fortfahren ?
                            End If
                        End If

                        ' Still empty for action 2, or when SI-HE-29 was not answered Yes, so the
                        ' user picks the target header in a grid.
                        If strmelden = "" Then
                            Dim Sqlnum = ""
                            ' The first non-null of ID_ACL_0 to ID_ACL_4 in the ACL row for ID_ACL
                            ' decides the filter. ID_ACL_0 limits the grid to headers with
                            ' HAB_KOPF.ID_ACL = ID_ACL; a later level matches that level column of
                            ' the header's ACL row. No row or all nulls leave the grid unfiltered.
                            Dim dtACL = Table("SELECT ID_ACL_0,ID_ACL_1,ID_ACL_2,ID_ACL_3,ID_ACL_4 FROM ACL WHERE ID = " & ID_ACL)
                            If dtACL.Rows.Count <> 0 Then
                                If Not IsDBNull(dtACL.Rows(0)("ID_ACL_0")) Then
                                    Sqlnum = "HAB_KOPF.ID_ACL = " & ID_ACL
                                ElseIf Not IsDBNull(dtACL.Rows(0)("ID_ACL_1")) Then
                                    Sqlnum = "ACL.ID_ACL_1 = " & dtACL.Rows(0)("ID_ACL_1")
                                ElseIf Not IsDBNull(dtACL.Rows(0)("ID_ACL_2")) Then
                                    Sqlnum = "ACL.ID_ACL_2 = " & dtACL.Rows(0)("ID_ACL_2")
                                ElseIf Not IsDBNull(dtACL.Rows(0)("ID_ACL_3")) Then
                                    Sqlnum = "ACL.ID_ACL_3 = " & dtACL.Rows(0)("ID_ACL_3")
                                ElseIf Not IsDBNull(dtACL.Rows(0)("ID_ACL_4")) Then
                                    Sqlnum = "ACL.ID_ACL_4 = " & dtACL.Rows(0)("ID_ACL_4")
                                End If
                            End If
                            dtACL = Nothing

                            ' Lists unlocked headers with summed quantity, pieces and volume per
                            ' type and unit; column captions come from loc, and ID_HAB_KOPF is the
                            ' first column.
                            xsql = "SELECT HAB_KOPF.ID As ID_HAB_KOPF,HAB_KOPF.NAME [" & loc("432") & "], HAB_KOPF.DATUM_HAB [" & loc("434") & "] , " _
                                         & " T_HABART.LANG [" & loc("431") & "],  SUM(HAB.MENGE) [" & loc("575") & "], T_ME.KURZ [" & loc("723") & "] , SUM(HAB.STK) AS [" & loc("573") & "], SUM(HAB.KUBATUR) AS [" & loc("576") & "]" _
                                         & " FROM HAB_KOPF" _
                                         & " LEFT JOIN ACL ON ACL.ID = HAB_KOPF.ID_ACL " _
                                         & " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " _
                                         & " Left Join HAB ON HAB.ID_HAB_KOPF = HAB_KOPF.ID" _
                                         & " Left Join T_HABART ON T_HABART.ID = HAB.ID_T_HABART" _
                                         & " LEFT JOIN T_ME ON T_ME.ID = HAB.ID_T_ME " _
                                         & " WHERE  HAB_KOPF_DEF.DATUM_GESPERRT Is NULL " _
                                         & If(Sqlnum = "", "", "AND ") & Sqlnum _
                                         & " GROUP BY HAB_KOPF.ID, HAB_KOPF.NAME, HAB_KOPF.DATUM_HAB, T_HABART.LANG, T_ME.KURZ " _
                                         & " ORDER BY HAB_KOPF.NAME, HAB_KOPF.DATUM_HAB "


                            ' strmelden is read afterwards as the chosen target ID; a False result
                            ' counts as cancel and repeats the dialog.
                            If C_Position.GridHelp(parentForm, loc("327"), strmelden, xsql) Then
                                ' "0" & "" gives 0 and "0" & "57" gives 57. With no valid ID the
                                ' code jumps to Nachlauf while flg2 is still True, so the loop
                                ' ends after the locks are released.
                                If CInt("0" & strmelden) <= 0 Then GoTo Nachlauf
                            Else
                                flg2 = False
                                GoTo Nachlauf
                            End If
                        End If

                        'Texte
                        Dim Meldtext As String = loc(If(action = 1, "2676", "2677"))
                        ' Closed at the end of the Try or in its Catch, so it never stays open
                        ' after an exception.
                        WaitFormDialog.ShowForm(parentForm, "Bitte warten ...", "Dateninitialisierung...")
                        WaitFormDialog.SetWaitFormDescription(Meldtext)
                        ' Errors here skip Nachlauf and the final drop, so the Catch has to
                        ' release the locks and drop #tmp_Ander itself before rethrowing.
                        Try

                        Dim ListPolter As String = ""

                        If action = 1 Then 'wegen zielnummern die vorhanden und bei Fall bereits gekopiert wurden, gibt es nur bei Fall 1 eine Frage ob der Polter übernommen werden soll
                            ' Selects source piles (POLTER) whose rows in that header are all in
                            ' #tmp_Ander: the HAVING rejects any group containing a row outside
                            ' the temp table. Rows with no pile find no partner in the self-join
                            ' and drop out.
                            xsql = "SELECT HAB_KOPF.NAME,POLTER.NUMMER,HAB.ID_POLTER FROM (SELECT HAB.ID_HAB_KOPF,HAB.ID_POLTER FROM HAB " _
                                    & " INNER JOIN #tmp_Ander TMP ON TMP.ID = HAB.ID GROUP BY HAB.ID_HAB_KOPF,HAB.ID_POLTER) A" _
                                    & " LEFT JOIN HAB ON HAB.ID_HAB_KOPF = A.ID_HAB_KOPF AND HAB.ID_POLTER = A.ID_POLTER" _
                                    & " LEFT JOIN POLTER ON POLTER.ID = HAB.ID_POLTER" _
                                    & " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF" _
                                    & " LEFT JOIN #tmp_Ander TMP ON TMP.ID = HAB.ID" _
                                    & " GROUP BY HAB_KOPF.NAME,POLTER.NUMMER,HAB.ID_POLTER" _
                                    & " HAVING SUM(CASE WHEN TMP.ID IS NULL THEN 1 ELSE 0 END) = 0" _
                                    & " ORDER BY HAB_KOPF.NAME,POLTER.NUMMER"

                            Dim dtZPL = Table(xsql)
                            xsql = ""
                            For i = 0 To dtZPL.Rows.Count - 1
                                ' Starts a new header section whenever the name changes, e.g. rows
                                ' (A,1,10),(A,2,11),(B,5,20) give "A, 1, 2; B, 5" and ListPolter
                                ' "10,11,20".
                                If i = 0 OrElse dtZPL.Rows(i - 1)(0).ToString <> dtZPL.Rows(i)(0).ToString Then xsql = xsql & IIf(xsql = "", "", "; ") & dtZPL.Rows(i)(0).ToString
                                xsql = xsql & ", " & dtZPL.Rows(i)(1).ToString
                                ListPolter &= IIf(ListPolter = "", "", ",") & dtZPL.Rows(i)(2).ToString

                            Next
                            If xsql <> "" Then
                                ' Answering No keeps every source pile: with an empty ListPolter
                                ' the deletion loop below never runs.
                                If Meldung("SI-HE-32{" & xsql & "}", ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.No Then
                                    ListPolter = ""
                                End If
                            End If
                        End If

                        'neue Mess-Nr erstellen
                        Dim dtHIEB = Table("SELECT HAB.ID, POLTER.NUMMER PNR, HAB_LOS_KOPF.LOSNR, HAB.ID_T_HABART,HAB.ID_POLTER, HAB.ID_LOS_KOPF" _
                                          & " FROM HAB " _
                                          & " INNER JOIN #tmp_Ander TMP ON TMP.ID = HAB.ID " _
                                          & " LEFT JOIN POLTER ON POLTER.ID= HAB.ID_POLTER " _
                                          & " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID= HAB.ID_LOS_KOPF")

                        ' Each row in #tmp_Ander is handled with its pile number (PNR) and lot
                        ' number (LOSNR) so both can be mapped to the target header.
                        For i As Integer = 0 To dtHIEB.Rows.Count - 1
                            ' Progress text such as "<text>   ...   3/10".
                            WaitFormDialog.SetWaitFormDescription(String.Format("{0}   ...   {1}/{2}", Meldtext, i + 1, dtHIEB.Rows.Count))

                            'Polter anlegen bzw aus liste holen
                            Dim idPolter As Integer = 0
                            Dim idLos As Integer = 0
                            ' Reuses a pile of the target header with the same number, otherwise
                            ' creates one with Kopie_Polter; rows without a pile number keep 0,
                            ' which the UPDATE writes as NULL.
                            If dtHIEB.Rows(i)("PNR").ToString <> "" Then
                                ' The "0" prefix keeps the SQL valid if strmelden is empty, and
                                ' doubled quotes protect the number literal.
                                Dim dtPolt = Table("SELECT ID FROM POLTER WHERE ID_HAB_KOPF = 0" & strmelden & " AND NUMMER='" & Replace(dtHIEB.Rows(i)("PNR").ToString, "'", "''") & "'")
                                If dtPolt.Rows.Count > 0 Then idPolter = dtPolt.Rows(0)(0)
                                If idPolter = 0 Then
                                    Dim by As New c_hab_Kopie
                                    idPolter = by.Kopie_Polter(strmelden, dtHIEB.Rows(i)("ID_POLTER").ToString)
                                End If
                                dtPolt = Nothing
                            End If

                            ' Same lookup for the lot: an existing lot number in the target header
                            ' is reused, otherwise Kopie_Los creates it.
                            If dtHIEB.Rows(i)("LOSNR").ToString <> "" Then
                                Dim dtLos = Table("SELECT ID FROM HAB_LOS_KOPF WHERE ID_HAB_KOPF = 0" & strmelden & " AND LOSNR='" & Replace(dtHIEB.Rows(i)("LOSNR").ToString, "'", "''") & "'")
                                If dtLos.Rows.Count > 0 Then idLos = dtLos.Rows(0)(0)
                                dtLos = Nothing
                                If idLos = 0 Then
                                    Dim bla As New c_hab_Kopie
                                    idLos = bla.Kopie_Los(strmelden, dtHIEB.Rows(i)("ID_LOS_KOPF").ToString, dtHIEB.Rows(i)("LOSNR").ToString)
                                End If
                            End If

                            ' Action 1 moves the existing row to the target header with the mapped
                            ' lot and pile and stamps user and time; each update runs outside any
                            ' transaction.
                            If action = 1 Then
                                'Fall 1 ' Ist eine vorhandene
                                xsql = "UPDATE HAB SET DATUM_ANDERUNG =GETDATE()  , ID_USERS_ANDERUNG=" & ID_User _
                                & " , ID_LOS_KOPF = " & If(idLos = 0, "NULL", idLos) _
                                & " , ID_POLTER = " & If(idPolter = 0, "NULL", idPolter) _
                                & " , ID_HAB_KOPF = " & strmelden _
                                & " WHERE ID=0" & dtHIEB.Rows(i)("ID").ToString
                                ExecuteSQL(xsql)
                                ' Every moved row gets its own UPDATE log entry.
                                C_hab_Log.LogHds(C_hab_Log.LogAktion.UPDATE, dtHIEB.Rows(i)("ID").ToString)
                            ElseIf action = 2 Then
                                'Fall 2 ' Ist eine neue Nummer
                                Dim aaa = New c_hab_Kopie
                                ' Action 2 leaves the source row as it is and creates a copy under
                                ' the target header; "0" & type yields "0" when the type is null.
                                aaa.Kopie_HAB(dtHIEB.Rows(i)("ID").ToString, strmelden, idLos, idPolter, "0" & dtHIEB.Rows(i)("ID_T_HABART").ToString)

                            End If
                        Next


                        ' Deletes each source pile the user agreed to give up, now that its rows
                        ' have moved.
                        If ListPolter <> "" Then
                            Dim plist = Split(ListPolter, ",")
                            For i = 0 To UBound(plist)
                                ' '  #######################################################################################################
                                'Wenn Polter bis jetzt nicht benötigt wurde, dann löschen
                                'Wenn Löschen nicht geht dann einfach stehen lassen
                                ' '  #######################################################################################################
                                Dim ex As Exception
                                ' Each pile gets its own transaction, so one failed deletion rolls
                                ' back only that pile; the error is shown and the loop goes on
                                ' with the next.
                                BeginTransaction()
                                Try
                                    ExecuteSQL("wfp_HAB_POLTER_DEL",
                                        ParBindInt32("ID", plist(i)),
                                        ParBindInt32("ID_USERS", ID_User))
                                    Commit()
                                Catch ex
                                    Rollback()
                                    Meldung("FE-GL-34{" & ControlChars.CrLf & ex.Message & "}", ucMssgBoxTyp.Stop1, "", "")
                                End Try
                            Next
                        End If

                        Catch
                            ' Cleans up what Nachlauf and the final drop would otherwise do, then
                            ' rethrows to the caller.
                            WaitFormDialog.CloseForm()
                            For i = 0 To listHab_kopf.Count - 1
                                LockOff("ID_HAB_KOPF", listHab_kopf.Item(i))
                            Next
                            ExecuteSQL("DROP TABLE #tmp_Ander")
                            Throw
                        End Try
                        WaitFormDialog.CloseForm()
                        ' Marks the pass successful; Nachlauf then frees the locks and the loop
                        ' ends. When several headers were combined, the HAB form opens for the new
                        ' header.
                        flg2 = True

                        'spezial zusatz Funktion die es nur derzeit gibt
                        If flgNurNeuHIEBE Then OpenHabForm(parentForm, strmelden)

                    Case 3
                        ' Declining the confirmation leaves flg2 True, so the function returns
                        ' True without deleting anything.
                        If Meldung("SI-GL-02", ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes Then
                            Dim dtDel As DataTable = Table("SELECT ID FROM #tmp_Ander ")
                            ' All deletions share one transaction: a failure on any row rolls back
                            ' every row deleted before it.
                            BeginTransaction()
                            WaitFormDialog.ShowForm(parentForm, "Bitte warten ...", "Dateninitialisierung...")
                            WaitFormDialog.SetWaitFormDescription(loc("2678"))
                            Try
                                For i As Integer = 0 To dtDel.Rows.Count - 1
                                    WaitFormDialog.SetWaitFormDescription(String.Format("{0}   ...   {1}/{2}", loc("2678"), i + 1, dtDel.Rows.Count))
                                    ExecuteSQL("wfp_HAB_DEL",
                                        ParBindInt32("ID", dtDel.Rows(i)(0)),
                                        ParBindInt32("ID_USERS", ID_User))
                                Next
                                WaitFormDialog.CloseForm()
                                flg2 = True
                                ' Commits only after all wfp_HAB_DEL calls have succeeded.
                                Commit()
                            Catch ex As Exception
                                Rollback()
                                WaitFormDialog.CloseForm()
                                flg2 = False
                                Meldung("FE-GL-34{" & ControlChars.CrLf & ex.Message & "}", ucMssgBoxTyp.Stop1, "", "")
                                ' flg2 False sends the loop back to the dialog after the locks are
                                ' released.
                                GoTo Nachlauf
                            End Try
                            dtDel = Nothing
                        End If

                End Select

            End If
Nachlauf:
            ' Runs after every pass, successful or not, so no header lock outlives the pass that
            ' took it.
            For i = 0 To listHab_kopf.Count - 1
                LockOff("ID_HAB_KOPF", listHab_kopf.Item(i))
            Next
        Loop
        ' Reached only after a successful pass; flg2 is True here and becomes the result.
        ExecuteSQL("DROP TABLE #tmp_Ander")
        flg = flg2
        Return flg

    End Function

End Class
