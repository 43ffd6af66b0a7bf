' Deletes rows from many tables by ID, with one public Shared function per table that takes a
' comma-separated ID string and reports whether every delete went through. All but
' QUASATOR_PLANUNG first ask the SI-GL-01 Yes/No question through C_MssgBox and return False
' without touching the database unless the answer is Yes. The string is then split on commas, and
' each piece is deleted in its own C_Data transaction: BeginTransaction, a stored procedure run
' through ExecuteSQL with the piece bound by ParBindInt32, then Commit. On any exception the
' method shows FE-GL-34, calls Rollback, sets the result to False and carries on with the next
' piece. Because each piece commits on its own, a False result can still mean that other pieces
' were deleted.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex

Partial Public Class C_Delete

    ''' <summary>
    ''' Unlike its siblings, this method returns as soon as the prompt is refused and skips blank
    ''' pieces, so "3,,5" or "3,5," only sends 3 and 5 to wfp_AI_KNOWLEDGE_DEL.
    ''' </summary>
    Public Shared Function AI_KNOWLEDGE_F_A(IDs As String) As Boolean

        ' Any answer other than Yes, No included, ends the method with False before the ID string
        ' is split.
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then
            Return False
        End If

        Dim blRet As Boolean = True

        ' Splitting an empty IDs string gives one empty element, so the loop runs once and the
        ' blank check drops it. Spaces around an ID survive the split and are trimmed only for
        ' that check, not for the value that is bound.
        Dim StringArray() = Split(IDs, ",")


        For inti = 0 To UBound(StringArray)
            If StringArray(inti).Trim() <> "" Then
                ' The transaction is opened only after the blank check, so skipped pieces never
                ' start one. Every non-blank ID gets its own BeginTransaction, closed by Commit
                ' or, in the handler, by Rollback.
                C_Data.BeginTransaction()
                Try

                    C_Data.ExecuteSQL("wfp_AI_KNOWLEDGE_DEL", C_Data.ParBindInt32("ID", StringArray(inti)))

                    C_Data.Commit()
                Catch ex As Exception
                    ' The message key is followed by the exception text on a new line inside
                    ' braces. The box is shown before Rollback, and every failing ID raises its
                    ' own box, so three failing IDs give three prompts.
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ' A failure only clears the flag and the loop goes on: with "1,2,3" and 2
                    ' failing, 1 and 3 stay deleted and the result is False.
                    blRet = False
                End Try
            End If
        Next
        Return blRet
    End Function
    ''' <summary>
    ''' Deletes each ID in a comma-separated list through wfp_MODELS_DEL after a Yes/No
    ''' confirmation, one transaction per ID. The result is False when the user declines or a
    ''' delete fails; failed IDs are also reported through the message box.
    ''' </summary>
    Public Shared Function MODELS_F_A(IDs As String) As Boolean
        ' ok is both the confirmation gate and the overall result. It starts True, turns False on
        ' a refused prompt or any failed delete, and is never set back to True.
        Dim ok As Boolean = True


        ' ok is still True at this point, so the nested single-line If always shows the prompt. A
        ' non-Yes answer makes both loops below skip, and the method returns False.
        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        ' Pieces are neither trimmed nor filtered, so an empty IDs string still reaches
        ' ParBindInt32 once, with an empty value, inside the Try.
        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                ' Committing per ID makes this delete final whatever happens to the IDs after it.
                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_MODELS_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        ' True only if the user answered Yes and no ID raised an exception.
        Return ok


    End Function

    ''' <summary>
    ''' Same confirm, split and per-ID transaction pattern as MODELS_F_A, with wfp_T_LANDKREIS_DEL
    ''' as the procedure.
    ''' </summary>
    Public Shared Function T_LANDKREIS(IDs As String) As Boolean
        Dim ok As Boolean = True


        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_T_LANDKREIS_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function
    Public Shared Function T_GEMEINDE(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' The ID is bound under the name pId here, while the other methods in this
                    ' class use ID. Renaming it to match them would change the parameter name sent
                    ' to wfp_T_GEMEINDE_DEL.
                    C_Data.ExecuteSQL("wfp_T_GEMEINDE_DEL", C_Data.ParBindInt32("pId", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_RINDENKENNZ(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            ' The upper bound comes from UBound of the split array, so n commas give n+1 passes:
            ' "4,9" runs with indexes 0 and 1.
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_T_RINDENKENNZ_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_STKL(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' Only the record ID is bound; no user ID goes to wfp_T_STKL_DEL, unlike
                    ' T_GEMARKUNG and T_QUASATOR.
                    C_Data.ExecuteSQL("wfp_T_STKL_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function


    Public Shared Function T_BLZ(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' The piece is handed to ParBindInt32 as text, so any conversion to an integer
                    ' happens there, inside the Try. An exception at that point is handled like a
                    ' failed delete.
                    C_Data.ExecuteSQL("wfp_T_BLZ_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_KAT_ADRESS(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_T_KAT_ADRESS_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    ' Rollback comes after the message box, so the transaction for this ID is
                    ' still open while the user reads the error.
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function


    Public Shared Function T_KONTO(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            ' Repeated IDs are not merged: "8,8" calls wfp_T_KONTO_DEL twice, in two separate
            ' transactions.
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_T_KONTO_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function


    ''' <summary>
    ''' Deletes forest sites after confirmation. Besides calling wfp_T_QUASATOR_DEL, it also
    ''' removes the GEO_POSITION rows linked through T_QUASATOR_GEO.
    ''' </summary>
    Public Shared Function T_QUASATOR(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try
                    ' The linked GEO_POSITION IDs are read first, inside the same transaction, so
                    ' the deletes below use the list as it stood before wfp_T_QUASATOR_DEL ran.
                    ' Val and CLng turn the piece into a number and a "0" is put in front of it:
                    ' "42" becomes "=042", and a piece Val cannot read gives "=00".
                    Dim dt As DataTable = C_Data.Table("SELECT ID_GEO_POSITION FROM T_QUASATOR_GEO WHERE ID_T_QUASATOR =0" & CLng(Val(Id2s(inti))))
                    ' Besides the record ID, the current user from C_SharedData is passed as
                    ' ID_USERS.
                    C_Data.ExecuteSQL("wfp_T_QUASATOR_DEL", C_Data.ParBindInt32("ID", Id2s(inti)),
                                                           C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                    ' Each row found above leads to one DELETE on GEO_POSITION, with the value
                    ' again put after "=0": a stored 7 becomes "ID =07". No rows means no extra
                    ' statements.
                    For i = 0 To dt.Rows.Count - 1
                        C_Data.ExecuteSQL(CStr("DELETE FROM GEO_POSITION WHERE ID =0" & dt.Rows(i)(0)))
                    Next

                    ' The procedure call and all GEO_POSITION deletes sit between one
                    ' BeginTransaction and this Commit. An exception in any of them sends this ID
                    ' to the handler and its Rollback.
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_WAEHRUNG(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")



        ' The split array goes straight into the delete loop; the result flag and transaction
        ' handling match the other methods.
        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_T_WAEHRUNG_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function
    ''' <summary>
    ''' Deletes planning records through wfp_QUASATOR_PLANUNG_DEL. No confirmation is asked in
    ''' this method and deleting starts at once, so any prompt is up to the caller.
    ''' </summary>
    Public Shared Function QUASATOR_PLANUNG(IDs As String) As Boolean
        ' Nothing before the loops can clear ok, so the delete loop runs on every call, even for
        ' an empty IDs string.
        Dim ok As Boolean = True

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_QUASATOR_PLANUNG_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_GEMARKUNG(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' ID_User is read from C_SharedData at the moment of each call, so it reflects
                    ' whichever user is set there when the delete runs.
                    C_Data.ExecuteSQL("wfp_T_GEMARKUNG_DEL", C_Data.ParBindInt32("ID", Id2s(inti)), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function
    Public Shared Function T_HOLZART(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            ' A refused prompt skips this loop, so no transaction is begun and False is returned.
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    C_Data.ExecuteSQL("wfp_T_HOLZART_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_HOLZSORTE(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' wfp_T_HOLZSORTE_DEL gets only the ID, bound through ParBindInt32 like the
                    ' other single-parameter deletes.
                    C_Data.ExecuteSQL("wfp_T_HOLZSORTE_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

    Public Shared Function T_RECHNUNGSART(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' A failure here is reported and rolled back for this ID alone; earlier
                    ' commits in the same call stay in place.
                    C_Data.ExecuteSQL("wfp_T_RECHNUNGSART_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function
    Public Shared Function TSM_HAG_FORD(IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try

                    ' Same per-ID pattern, with wfp_TSM_HAG_FORD_DEL as the procedure.
                    C_Data.ExecuteSQL("wfp_TSM_HAG_FORD_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function
    ''' <summary>
    ''' INDEX_FREI picks the procedure used for every ID in the list; the same value applies to all
    ''' pieces.
    ''' </summary>
    Public Shared Function TSM_HAG_FREI(INDEX_FREI As Integer, IDs As String) As Boolean
        Dim ok As Boolean = True

        If ok Then If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") <> MsgBoxResult.Yes Then ok = False

        Dim Id2s() = Split(IDs, ",")

        If ok Then
            For inti = 0 To UBound(Id2s)
            Next
        End If

        If ok Then
            For inti = 0 To UBound(Id2s)

                C_Data.BeginTransaction()

                Try
                    ' Only INDEX_FREI = 1 has a branch. For any other value no statement runs
                    ' inside the transaction, the empty transaction is committed, and after a Yes
                    ' the method returns True.
                    Select Case INDEX_FREI
                        Case = 1
                            C_Data.ExecuteSQL("wfp_TSM_HAG_FREE_1_DEL", C_Data.ParBindInt32("ID", Id2s(inti)))

                    End Select

                    ' Commit runs whether or not the Select matched, so every piece ends its
                    ' transaction the same way on success.
                    C_Data.Commit()
                Catch ex As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.ok_, "", "")
                    C_Data.Rollback()
                    ok = False
                End Try

            Next
        End If

        Return ok


    End Function

End Class
