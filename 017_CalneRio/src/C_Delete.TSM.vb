' Deletes rows by ID for a series of tables. Each public shared function asks the user once with
' C_MssgBox.Meldung code SI-GL-01, splits a comma-separated ID string and, per ID, opens a
' transaction through the WfpData alias for DorlaVex.C_Data, passes a wfp_..._DEL name and an "ID"
' binding (or, in TSM_NAG, a DELETE statement) to ExecuteSQL, and commits. An exception on one ID
' is shown with code FE-GL-34, that ID's transaction is rolled back, and the loop goes on with the
' next ID. BeginTransaction, Commit and Rollback take no handle, so C_Data itself tracks which
' transaction is open between these calls.
Imports WfpData = DorlaVex.C_Data

Partial Public Class C_Delete

    ''' <summary>
    ''' Deletes each ID of the comma-separated IDs through wfp_TSM_GKLG_FORD_DEL after one
    ''' confirmation. Returns False when the answer is not Yes or a delete fails; each failure is
    ''' shown in a message box and rolled back. Example: IDs "4,7,9" with 7 failing leaves 4 and 9
    ''' deleted, reports 7, and returns False.
    ''' </summary>
    Public Shared Function TSM_GKLG_FORD(
    ByVal IDs As String) As Boolean

        ' Starts True and is only cleared by a non-Yes answer or a caught exception, so a True
        ' result means the user confirmed and every ID reached Commit.
        Dim successfull As Boolean = True

        If (successfull) Then

            ' One question covers the whole list; any answer other than Yes skips all database
            ' work, so no transaction is opened and the function returns False.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' Split keeps empty and untrimmed items: "4, ,9" gives "4", " " and "9", and each
                ' item is handed as text to ParBindInt32.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' UBound is the last index, not the count, so "4,7,9" runs idxid from 0 to 2.
                    For idxid As Integer = 0 To UBound(idList)
                        ' A transaction per ID means a failure undoes only that ID; IDs committed
                        ' earlier in the loop stay deleted.
                        WfpData.BeginTransaction()
                        Try
                            ' The ID goes in as the text from the split list; turning it into an
                            ' Int32 is left to ParBindInt32.
                            WfpData.ExecuteSQL("wfp_TSM_GKLG_FORD_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            ' Commit sits inside the Try, so an exception thrown by the commit
                            ' itself also reaches the Catch and is rolled back.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            ' The exception text is placed on a new line inside braces after the
                            ' FE-GL-34 code, so the shown message carries the database error
                            ' verbatim.
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            ' Rollback runs after the message call and ends only the transaction
                            ' opened for this ID.
                            WfpData.Rollback()
                            ' The loop is not left here, so later IDs are still tried and the
                            ' result stays False even if they all commit.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                ' A declined confirmation also yields False, so a caller cannot tell "No" apart
                ' from a failed delete by the return value alone.
                successfull = False

            End If
        End If

        ' Returns False when the user declined or at least one ID failed; True otherwise.
        Return successfull

    End Function

    ''' <summary>
    ''' Only INDEX_FREI = 1 runs a delete, through wfp_TSM_GKLG_FREE_1_DEL. Any other value still
    ''' asks for confirmation and opens and commits one empty transaction per ID.
    ''' </summary>
    Public Shared Function TSM_GKLG_FREI(
        ByVal INDEX_FREI As Integer,
        ByVal IDs As String) As Boolean
        Dim successfull As Boolean = True

        If (successfull) Then

            ' The question comes before INDEX_FREI is looked at, so the user is asked even when
            ' the value leads to no delete at all.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' Each ID still gets its own BeginTransaction and Commit, whatever INDEX_FREI
                    ' holds.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' INDEX_FREI is fixed for the call but tested once per ID. Example:
                            ' INDEX_FREI = 2 with IDs "3,5" gives two begin/commit pairs, no
                            ' ExecuteSQL call, and a result of True.
                            Select Case INDEX_FREI
                                Case 1
                                    ' Only this branch can throw from the database, so only
                                    ' INDEX_FREI = 1 can lead to the FE-GL-34 message.
                                    WfpData.ExecuteSQL("wfp_TSM_GKLG_FREE_1_DEL",
                                        WfpData.ParBindInt32("ID", idList(idxid)))
                                Case Else
                                    'nichts
                            End Select
                            ' Reached for every INDEX_FREI value, after the delete in case 1 and
                            ' directly otherwise.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Once set, no later success turns it back to True.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                ' Declining returns before Split, so a malformed ID string causes no error on this
                ' path.
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_STKLG_FORD_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_STKLG_FORD(
        ByVal IDs As String) As Boolean
        ' Stays True on an empty run only if the loop body completes for each split item; an empty
        ' IDs string still gives one item to process.
        Dim successfull As Boolean = True

        If (successfull) Then

            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' A trailing comma adds an item: "12," splits into "12" and "", so two deletes are
                ' attempted.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' The loop runs for each split item in order, so deletes happen left to right
                    ' as listed in IDs.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' Deletes one ID per call, bound as the "ID" parameter.
                            WfpData.ExecuteSQL("wfp_TSM_STKLG_FORD_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            ' Rollback sits in the Catch, not the Try, so an exception thrown by
                            ' Rollback itself leaves the function and no later ID is tried.
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                ' Cleared on decline, so the caller gets False with nothing changed.
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_STKLG_FREE_1_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_STKLG_FREE_1(
        ByVal IDs As String) As Boolean
        ' Becomes False after the first failing ID and stays so for the rest of the call.
        Dim successfull As Boolean = True

        If (successfull) Then

            ' A single Yes covers all IDs in the string, however many there are.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' Opening per ID keeps each delete independent: with "1,2,3" and 2
                        ' failing, 1 and 3 end committed.
                        WfpData.BeginTransaction()
                        Try
                            ' Bound by name as "ID", one value per call.
                            WfpData.ExecuteSQL("wfp_TSM_STKLG_FREE_1_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            ' Shown once per failing ID, so two bad IDs give two messages.
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        ' True only when confirmed and each of the IDs committed.
        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_STKLG_WPV_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_STKLG_WPV(
        ByVal IDs As String) As Boolean
        Dim successfull As Boolean = True

        If (successfull) Then

            ' Nothing is split or sent to the database until this answer is Yes.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' The order of IDs in the string is the order of deletion.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' A fresh transaction per iteration; the previous one was already ended by
                        ' Commit or Rollback.
                        WfpData.BeginTransaction()
                        Try
                            WfpData.ExecuteSQL("wfp_TSM_STKLG_WPV_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            ' Commits only this ID's delete.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Marks the whole call as failed while leaving other IDs' work in
                            ' place.
                            successfull = False
                        End Try
                    Next
                End If

            Else
                ' No split, no transaction, no message beyond the question itself.
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_HSG_FORD_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_HSG_FORD(
        ByVal IDs As String) As Boolean
        ' Cleared only in the Else of the question or in the Catch below.
        Dim successfull As Boolean = True

        If (successfull) Then

            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' "8" yields one item, so a single delete runs.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' Each ID is isolated in its own transaction, so partial success is
                        ' possible and reported only as False.
                        WfpData.BeginTransaction()
                        Try
                            ' One delete call per ID through the bound "ID" parameter.
                            WfpData.ExecuteSQL("wfp_TSM_HSG_FORD_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            ' Undoes only the current ID; nothing committed in earlier iterations
                            ' is undone.
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Only INDEX_FREI = 1 deletes, through wfp_TSM_HSG_FREE_1_DEL. Other values commit one empty
    ''' transaction per ID.
    ''' </summary>
    Public Shared Function TSM_HSG_FREI(
        ByVal INDEX_FREI As Integer,
        ByVal IDs As String) As Boolean
        ' Remains True for any INDEX_FREI other than 1, since those paths never reach the Catch.
        Dim successfull As Boolean = True

        If (successfull) Then

            ' Asked regardless of INDEX_FREI.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' Example: INDEX_FREI = 1 and IDs "6,9" gives two delete calls;
                            ' INDEX_FREI = 0 gives none but still returns True after a Yes.
                            Select Case INDEX_FREI
                                Case 1
                                    ' The only database call in this function.
                                    WfpData.ExecuteSQL("wfp_TSM_HSG_FREE_1_DEL",
                                        WfpData.ParBindInt32("ID", idList(idxid)))
                                Case Else
                                    'nichts
                            End Select
                            ' Commits either the delete or an empty transaction.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            ' Reached only when case 1 threw or a transaction call failed.
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_HAG_WPV_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_HAG_WPV(
        ByVal IDs As String) As Boolean
        ' True only after a Yes and a commit for every ID.
        Dim successfull As Boolean = True

        If (successfull) Then

            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' Items are not trimmed, so spacing in "1, 2" stays in the text handed to
                ' ParBindInt32.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' Each ID gets its own transaction.
                        WfpData.BeginTransaction()
                        Try
                            ' Deletes one ID, bound as "ID".
                            WfpData.ExecuteSQL("wfp_TSM_HAG_WPV_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' The loop keeps going after this, so every listed ID is tried once.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Same confirm, split and per-ID transaction flow as the other functions, but the DELETE
    ''' statement against TSM_NAG is built as text instead of using a named command with a bound
    ''' parameter.
    ''' </summary>
    Public Shared Function TSM_NAG(
        ByVal IDs As String) As Boolean
        Dim successfull As Boolean = True

        If (successfull) Then

            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' An empty IDs string still gives one item, "", which CInt cannot convert, so the
                ' Catch below runs.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' Runs each item in list order, one transaction each.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' CInt converts the item first and ToString writes it back, so "7"
                            ' yields "DELETE FROM TSM_NAG WHERE ID = 7", and text that is not a
                            ' number throws here inside the Try.
                            WfpData.ExecuteSQL("DELETE FROM TSM_NAG WHERE ID = " & CInt(idList(idxid)).ToString())
                            ' Reached only when CInt and ExecuteSQL both succeeded.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            ' Because the Catch takes any Exception, a CInt conversion error is
                            ' reported the same way as a database error.
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            ' Rolls back this ID's transaction, which holds no change when CInt
                            ' threw before the statement ran.
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        ' False when declined or when any item failed to convert or delete.
        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_GKLG_WPV_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_GKLG_WPV(
        ByVal IDs As String) As Boolean
        Dim successfull As Boolean = True

        If (successfull) Then

            ' Declining leaves the database untouched.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' From 0 to UBound, so an ID string with n commas yields n + 1 deletes.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' Deletes one ID through the bound "ID" parameter.
                            WfpData.ExecuteSQL("wfp_TSM_GKLG_WPV_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Later IDs are still processed after this.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_TSM_HSG_WPV_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function TSM_HSG_WPV(
        ByVal IDs As String) As Boolean
        Dim successfull As Boolean = True

        If (successfull) Then

            ' One Yes applies to every ID in the string.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' The transaction scope is a single ID.
                        WfpData.BeginTransaction()
                        Try
                            WfpData.ExecuteSQL("wfp_TSM_HSG_WPV_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            ' The database message is passed on to the user inside braces after
                            ' the code.
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Makes the whole call report failure.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_ME_DEL in its own transaction. Returns
    ''' False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_ME(
    ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' Any reply other than Yes ends the call with False.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                ' "5,6" gives two items and two deletes.
                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' Opened per ID so that each delete can be undone alone.
                        WfpData.BeginTransaction()
                        Try
                            WfpData.ExecuteSQL("wfp_T_ME_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            ' Once this runs, the ID stays deleted even if a later ID fails.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' The result is False as soon as any one ID fails.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_NA_DEL in its own transaction. Returns
    ''' False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_NA(
    ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' No database work happens before this answer.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' Items are processed in the order given.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' One delete per ID.
                            WfpData.ExecuteSQL("wfp_T_NA_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            ' Ends only the current transaction.
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_TYP_AUTA_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_TYP_AUTA(
    ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' Asked once for the whole list.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' A fresh transaction per ID.
                        WfpData.BeginTransaction()
                        Try
                            WfpData.ExecuteSQL("wfp_T_TYP_AUTA_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            ' Commits this ID alone.
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Other IDs keep their outcome.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_MASSNAHME_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_MASSNAHME(
        ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' Declining returns False with nothing deleted.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' Runs once for each split item, including empty ones.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' Deletes one ID through the bound "ID" parameter.
                            WfpData.ExecuteSQL("wfp_T_MASSNAHME_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Does not stop the loop.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_FWJ_DEL in its own transaction. Returns
    ''' False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_FWJ(
        ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' One confirmation covers every ID in the string.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' Each ID is wrapped in its own transaction.
                        WfpData.BeginTransaction()
                        Try
                            WfpData.ExecuteSQL("wfp_T_FWJ_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            ' One message for each failing ID.
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        ' True only if confirmed and every delete committed.
        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_GR_ADRESS_DEL in its own transaction.
    ''' Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_GR_ADRESS(
        ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' Any answer except Yes leaves the database unchanged.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    For idxid As Integer = 0 To UBound(idList)
                        ' Each delete is isolated in its own transaction.
                        WfpData.BeginTransaction()
                        Try
                            WfpData.ExecuteSQL("wfp_T_GR_ADRESS_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' The remaining IDs are still tried.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        Return successfull
    End Function

    ''' <summary>
    ''' Confirms once, then deletes each ID through wfp_T_GR_ADRESS_UNTERBEREICH_DEL in its own
    ''' transaction. Returns False when the answer is not Yes or a delete fails.
    ''' </summary>
    Public Shared Function T_GR_ADRESS_UNTERBEREICH(
        ByVal IDs As String) As Boolean

        Dim successfull As Boolean = True

        If (successfull) Then

            ' A single question for the whole list.
            If (LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Frage, "", "") = MsgBoxResult.Yes) Then

                Dim idList As String() = Split(IDs, ",")

                For idxid As Integer = 0 To UBound(idList)
                Next

                If (successfull) Then

                    ' One pass per split item, left to right.
                    For idxid As Integer = 0 To UBound(idList)
                        WfpData.BeginTransaction()
                        Try
                            ' Deletes one ID through the bound "ID" parameter.
                            WfpData.ExecuteSQL("wfp_T_GR_ADRESS_UNTERBEREICH_DEL",
                                WfpData.ParBindInt32("ID", idList(idxid)))
                            WfpData.Commit()
                        Catch exSQL As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & exSQL.Message & "}", LanviVo.ucMssgBoxTyp.Fehler, "", "")
                            WfpData.Rollback()
                            ' Once one ID fails, the call returns False even if the rest succeed.
                            successfull = False
                        End Try
                    Next

                End If

            Else
                successfull = False

            End If
        End If

        ' False when declined or when any ID failed; True otherwise.
        Return successfull
    End Function

End Class
