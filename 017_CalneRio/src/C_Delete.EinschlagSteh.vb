' Confirms with the user and then removes database rows by ID, with one stored procedure for each
' method of the partial class C_Delete. Every method takes the same path. C_MssgBox.Meldung asks a
' Yes/No question, the IDs string is split on commas, and each item goes to the method's own
' procedure through C_Data.ExecuteSQL inside its own transaction. The transaction is opened,
' committed and rolled back by calls on C_Data that pass no handle, so each BeginTransaction must
' be closed by Commit or Rollback before the next one starts. The Boolean result is True only when
' the user chose Yes and no item raised an exception.
Imports Microsoft.Data.SqlClient

Imports LanviVo
Imports DorlaVex

Partial Public Class C_Delete

    ''' <summary>
    ''' Asks once for confirmation, then deletes every comma-separated ID through
    ''' wfp_T_STEH_HS_GR_DEL. Each method below repeats this flow with its own procedure.
    ''' </summary>
    Public Shared Function T_STEH_HS_GR(IDs As String) As Boolean
        ' bl is the method's result. It starts True and is only set to False by a No answer or by
        ' a caught exception for some ID. Nothing sets it back to True.
        Dim bl As Boolean = True
        ' bl was set to True on the line above, so this branch is entered on every call. Only the
        ' confirmation dialog decides whether anything is deleted.
        If bl = True Then
            ' Nothing is deleted unless the answer is Yes. Any other answer returns False without
            ' touching the database.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ' Items are neither trimmed nor checked, so "1, 2" passes " 2" to the Int32
                ' binding. An empty IDs string still gives one empty item and one pass of the
                ' loop. Duplicate IDs each get their own delete call.
                Dim sValue As String() = Split(IDs, ",")
                ' Nothing between the dialog and this test changes bl, so it is still True here
                ' and the loop runs whenever the user answered Yes.
                If bl = True Then
                    ' UBound returns the last index, so "4,7,9" gives indices 0 to 2 and three
                    ' passes. A single "12" gives index 0 and one pass.
                    For ii As Integer = 0 To UBound(sValue)
                        ' BeginTransaction is outside the Try, so an exception from it is not
                        ' reported here; it leaves the whole call, and the remaining IDs are not
                        ' processed.
                        C_Data.BeginTransaction()
                        ' Each ID gets its own transaction. A failing ID is rolled back on its
                        ' own, IDs committed before it stay deleted, and the loop goes on with the
                        ' next ID.
                        Try
                            ' ParBindInt32 is called inside the Try, so an exception from building
                            ' the parameter is caught and rolled back the same way as a failure in
                            ' the procedure itself.
                            C_Data.ExecuteSQL("wfp_T_STEH_HS_GR_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            ' Commit sits inside the Try, so an exception from the commit also
                            ' goes to the Catch. That Catch then calls Rollback for the same ID.
                            C_Data.Commit()
                        Catch ex As Exception
                            ' The exception text goes after the message key, on a new line and
                            ' inside braces. The rollback runs only once this call returns.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            ' Rollback is outside any Try. An exception it raises leaves the
                            ' method, so the remaining IDs are skipped and no Boolean is returned.
                            C_Data.Rollback()
                            ' Later IDs can still succeed, but the result stays False. For "3,5,8"
                            ' where 5 fails, rows 3 and 8 are deleted, 5 is rolled back, and the
                            ' method returns False.
                            bl = False
                        End Try
                    Next
                End If
            Else
                ' A No answer returns False, the same as a failed delete, so a caller cannot tell
                ' a refusal from an error by the result alone.
                bl = False
            End If
        End If
        ' True here means the user confirmed and every item of IDs went through ExecuteSQL and
        ' Commit without an exception.
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_STEH_WUCHSREGION_DEL.
    ''' </summary>
    Public Shared Function T_STEH_WUCHSREGION(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            ' Only MsgBoxResult.Yes starts the deletes. A closed or cancelled dialog returns some
            ' other value and ends in the Else branch.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        ' Each pass opens a new transaction on C_Data. The Commit or Rollback in
                        ' the Try below closes it before the next pass starts.
                        C_Data.BeginTransaction()
                        Try
                            ' The ID is bound under the name "ID", which has to match the
                            ' parameter declared by wfp_T_STEH_WUCHSREGION_DEL.
                            C_Data.ExecuteSQL("wfp_T_STEH_WUCHSREGION_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        ' If the user confirms and IDs holds three items of which only the first fails, the last
        ' two are still deleted and False is returned here.
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_STEH_BHD_STUFEN_DEL.
    ''' </summary>
    Public Shared Function T_STEH_BHD_STUFEN(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                If bl = True Then
                    ' The loop walks the split items in their given order, so deletes happen left
                    ' to right as they appear in IDs.
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' Each call removes at most what wfp_T_STEH_BHD_STUFEN_DEL removes for
                            ' one ID. Earlier passes are already committed when this one runs.
                            C_Data.ExecuteSQL("wfp_T_STEH_BHD_STUFEN_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            ' With an exception message of "timeout", the key passed is
                            ' "FE-GL-34{", a line break, then "timeout}", so the message text
                            ' stays inside the braces.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        ' The return value is the only sign of success the caller gets, because successful deletes
        ' show no message of their own.
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_EINSCHLAGSART_DEL.
    ''' </summary>
    Public Shared Function T_EINSCHLAGSART(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        ' BeginTransaction comes before the Try, so the Catch below only ever
                        ' handles work done after the transaction was opened.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_EINSCHLAGSART_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' Setting bl to False does not leave the loop, so every remaining item
                            ' of IDs is still processed.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_FARBE_DEL.
    ''' </summary>
    Public Shared Function T_FARBE(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' A single ID per procedure call means one rejected ID cannot undo the
                            ' IDs already committed by earlier passes.
                            C_Data.ExecuteSQL("wfp_T_FARBE_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' After a failed FARBE item the result is False even when all other
                            ' items were deleted.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_KALAMITAET_DEL.
    ''' </summary>
    Public Shared Function T_KALAMITAET(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            ' The confirmation is asked once per call, before the split, so a list of many IDs
            ' needs only one Yes.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' An item that the procedure accepts but that matches no row raises no
                            ' exception here, so it counts as a success.
                            C_Data.ExecuteSQL("wfp_T_KALAMITAET_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' bl stays False from here on, even when the items after this one
                            ' succeed.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, through wfp_T_NATIONEN_DEL, but with a
    ''' differently named parameter.
    ''' </summary>
    Public Shared Function T_NATIONEN(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            ' The dialog and the split happen exactly as in the other methods. Only the bound
            ' parameter name inside the loop differs.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' This procedure's ID parameter is bound as "pId", not "ID" as in the
                            ' other methods, so the name must stay in step with
                            ' wfp_T_NATIONEN_DEL's own parameter.
                            C_Data.ExecuteSQL("wfp_T_NATIONEN_DEL", C_Data.ParBindInt32("pId", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            bl = False
                        End Try
                    Next
                End If
            Else
                ' As in the other methods, a refused confirmation returns False without opening
                ' any transaction.
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_HABART_DEL.
    ''' </summary>
    Public Shared Function T_HABART(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' The item is bound as it came from Split, so any spaces around it
                            ' reach ParBindInt32 unchanged.
                            C_Data.ExecuteSQL("wfp_T_HABART_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' The error dialog has already been closed by this point, because
                            ' Meldung returns only after the user dismisses it.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_KLST_DEL.
    ''' </summary>
    Public Shared Function T_KLST(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' For "4,5," the split yields three items, the last one empty, so a
                            ' third pass runs with an empty item. If binding or executing it
                            ' throws, the Catch reports it and the method returns False.
                            C_Data.ExecuteSQL("wfp_T_KLST_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' A failing item still gets its own error dialog, so a list with
                            ' several bad IDs shows one dialog per failure.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_RUECKEART_DEL.
    ''' </summary>
    Public Shared Function T_RUECKEART(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        ' One BeginTransaction per item keeps the open transaction short: it never
                        ' spans more than one call to wfp_T_RUECKEART_DEL.
                        C_Data.BeginTransaction()
                        Try
                            ' The procedure name is passed as a string, so it has to match the
                            ' name of the procedure in the database exactly.
                            C_Data.ExecuteSQL("wfp_T_RUECKEART_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_ZUGANGSART_DEL.
    ''' </summary>
    Public Shared Function T_ZUGANGSART(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ZUGANGSART_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            ' Duplicate items such as "6,6" call wfp_T_ZUGANGSART_DEL twice with
                            ' the same ID. Whether the second call raises depends on the
                            ' procedure.
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' The failed item is rolled back after its dialog closes, and bl
                            ' records that not every item was deleted.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_OBJEKT_DEL.
    ''' </summary>
    Public Shared Function T_OBJEKT(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        ' The transaction covers only the OBJEKT delete for the current item.
                        ' Nothing else runs between Begin and Commit.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_OBJEKT_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' After a failure, the loop continues with the next index, and the
                            ' final result is False.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_PROJEKT_DEL.
    ''' </summary>
    Public Shared Function T_PROJEKT(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        ' A new transaction is started even after an earlier item failed, because
                        ' the Rollback in the Catch has already closed the failed one.
                        C_Data.BeginTransaction()
                        Try
                            ' The result of ExecuteSQL is not read. Success is judged only by the
                            ' absence of an exception.
                            C_Data.ExecuteSQL("wfp_T_PROJEKT_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            bl = False
                        End Try
                    Next
                End If
            Else
                ' Answering No leaves the database untouched and returns False at once.
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_BUNDESLAND_DEL.
    ''' </summary>
    Public Shared Function T_BUNDESLAND(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' Each BUNDESLAND ID is deleted and committed on its own. A later
                            ' failure in the list does not affect the rows already committed.
                            C_Data.ExecuteSQL("wfp_T_BUNDESLAND_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' The result becomes False while deletes of later items can still go
                            ' ahead.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_VERFAHREN_DEL.
    ''' </summary>
    Public Shared Function T_VERFAHREN(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' Any exception raised by wfp_T_VERFAHREN_DEL, such as a constraint
                            ' error, ends up in the Catch below with its message shown to the
                            ' user.
                            C_Data.ExecuteSQL("wfp_T_VERFAHREN_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' After the rollback, bl is False and the method will return False at
                            ' the end.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_ERFASSUNGSART_DEL.
    ''' </summary>
    Public Shared Function T_ERFASSUNGSART(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' The ID goes to wfp_T_ERFASSUNGSART_DEL under the name "ID", like
                            ' every other method except T_NATIONEN.
                            C_Data.ExecuteSQL("wfp_T_ERFASSUNGSART_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' As elsewhere, a False result can mean a partial delete: items before
                            ' and after this one may already be committed.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_RELTABLE_TYP_DEL.
    ''' </summary>
    Public Shared Function T_RELTABLE_TYP(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' A failure for one RELTABLE_TYP item is reported with the same
                            ' FE-GL-34 key as in every other method, so the message body comes
                            ' only from the exception text.
                            C_Data.ExecuteSQL("wfp_T_RELTABLE_TYP_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        Return bl
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_STEH_HS_GR, one transaction per ID, through
    ''' wfp_T_RELTABLE_DEL. A failing ID does not stop the IDs after it.
    ''' </summary>
    Public Shared Function T_RELTABLE(IDs As String) As Boolean
        Dim bl As Boolean = True
        If bl = True Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim sValue As String() = Split(IDs, ",")
                For ii As Integer = 0 To UBound(sValue)
                Next
                If bl = True Then
                    For ii As Integer = 0 To UBound(sValue)
                        C_Data.BeginTransaction()
                        Try
                            ' The items are deleted in the order given. For "10,20", ID 10 is
                            ' committed before the procedure runs for ID 20.
                            C_Data.ExecuteSQL("wfp_T_RELTABLE_DEL", C_Data.ParBindInt32("ID", sValue(ii)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ErrOk, "", "")
                            C_Data.Rollback()
                            ' bl turns False, but the loop goes on, so the return value tells only
                            ' that at least one item failed, not which one.
                            bl = False
                        End Try
                    Next
                End If
            Else
                bl = False
            End If
        End If
        ' Returns True only if the user confirmed and no item's bind, execute or commit raised an
        ' exception.
        Return bl
    End Function

End Class
