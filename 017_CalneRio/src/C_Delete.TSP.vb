' Deletes records from a set of lookup tables after one Yes/No confirmation, with one static
' function per table. Each function splits its comma-separated ID string and handles each piece in
' turn: it opens a transaction on C_Data, runs a table-specific delete with the ID as a parameter,
' and commits. If anything throws, a critical dialog shows the exception text and only that
' piece's transaction is rolled back. Because each ID has its own transaction, IDs deleted before
' a failure stay deleted, and the loop goes on with the remaining ones. Most functions return True
' only when the user confirmed and no delete threw; TSP_UFAKT_TRANSP instead returns True when at
' least one delete committed.
Imports LanviVo
Imports DorlaVex

Partial Public Class C_Delete

    ''' <summary>
    ''' Asks once for confirmation, then deletes each comma-separated ID through
    ''' wfp_T_GR_ADRESS_BEREICH_DEL in its own transaction. Returns False when the user answers No
    ''' or a delete fails; failures are also reported in a dialog.
    ''' </summary>
    Public Shared Function T_GR_ADRESS_BEREICH(IDs As String) As Boolean
        ' Erg starts True and is only ever cleared after this, so one declined prompt or one
        ' failed ID is enough to make the function return False.
        Dim Erg As Boolean = True
        If Erg Then
            ' The prompt is shown once per call, before any ID is inspected, so a caller passing
            ' an empty string is still asked. Any result other than Yes goes to the Else branch,
            ' and nothing is deleted.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ' VB Split keeps empty pieces: "4,,9" gives three elements with an empty middle
                ' one, and "" gives a single empty element. Each element is still passed to the
                ' delete below.
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' The transaction begins outside the Try, so the Catch only rolls back a
                        ' transaction that was actually opened.
                        C_Data.BeginTransaction()
                        Try
                            ' ParBindInt32 receives the raw string piece under the parameter name
                            ' "ID". With IDs "4,9", UBound is 1, so the loop runs for i = 0 and i
                            ' = 1 and binds "4" and then "9".
                            C_Data.ExecuteSQL("wfp_T_GR_ADRESS_BEREICH_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            ' Commit sits inside the Try, so an exception thrown by the commit
                            ' itself is also reported and followed by Rollback.
                            C_Data.Commit()
                        Catch Exp As Exception
                            ' The message code is followed by the exception text inside braces,
                            ' placed on its own line by vbCrLf.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            ' The rollback only happens after Meldung returns, so this ID's
                            ' transaction is still open while the dialog is up.
                            C_Data.Rollback()
                            ' No Exit For follows. With "4,9,12" and a failure on 9, ID 4 stays
                            ' committed, 12 is still attempted, and the function returns False.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                ' Declining is reported exactly like a failed delete, so a False result alone does
                ' not tell a refusal apart from a database error.
                Erg = False
            End If
        End If
        Return Erg
    End Function


    ''' <summary>
    ''' Same confirm-then-delete flow as T_GR_ADRESS_BEREICH, using wfp_T_MWST_DEL. Returns False
    ''' when the user declines or a delete fails.
    ''' </summary>
    Public Shared Function T_MWST(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            ' This is the same single confirmation; nothing touches the database until Meldung
            ' returns Yes.
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' Each piece gets a fresh transaction, so the deletes for separate IDs are
                        ' never committed or undone together.
                        C_Data.BeginTransaction()
                        Try
                            ' Only the procedure name differs from T_GR_ADRESS_BEREICH; the bound
                            ' parameter is again named "ID" and typed Int32.
                            C_Data.ExecuteSQL("wfp_T_MWST_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Once cleared, Erg stays False, and later IDs that delete
                            ' successfully do not set it back.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                ' The user answered something other than Yes, so the function returns False with
                ' no ID processed.
                Erg = False
            End If
        End If
        Return Erg
    End Function


    ''' <summary>
    ''' Confirms once, then deletes each comma-separated ID through wfp_T_KUBATURA_AUTA_MAREK_DEL in
    ''' its own transaction. It reports each failure in a dialog and continues with the remaining
    ''' IDs. It returns False when the user declines or any delete throws.
    ''' </summary>
    Public Shared Function T_KUBATURA_AUTA_MAREK(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' Begin and commit wrap exactly one delete, so the transaction scope is
                        ' one ID.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_KUBATURA_AUTA_MAREK_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' A failure here is remembered in Erg but does not stop the loop over
                            ' the remaining IDs.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function


    ''' <summary>
    ''' Same flow, using wfp_T_ABSCHLAG_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function T_ABSCHLAG(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' A separate transaction per ID means a failure on a later piece cannot
                        ' undo earlier deletes.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ABSCHLAG_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' After a failure the remaining IDs are still processed, and the
                            ' result is False.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_T_ABSCHLAG_TYP_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function T_ABSCHLAG_TYP(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' The transaction is opened before the Try, so the Rollback in the Catch
                        ' always has an open transaction to undo.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ABSCHLAG_TYP_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            ' The dialog shows the exception message from ExecuteSQL or Commit for
                            ' this one ID only; other IDs may already have been committed.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function


    ''' <summary>
    ''' Same flow, using wfp_TSP_RINDENABZUG_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_RINDENABZUG(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                ' Each iteration covers one piece of the split string, including any empty piece
                ' left by a doubled or trailing comma.
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_TSP_RINDENABZUG_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            ' The same message code is used for every table, so only the appended
                            ' exception text distinguishes the cause.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_ERFASSART_ME_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_ERFASSART_ME(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' As in the other functions, this begin pairs with the Commit on success
                        ' or the Rollback on any exception.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_TSP_ERFASSART_ME_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            ' The dialog appears once for each failing ID, so a batch with several
                            ' bad pieces shows several dialogs in a row.
                            C_Data.Rollback()
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_UFAKT_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_UFAKT(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' The delete for this piece runs alone in its transaction; success is not
                        ' reported back except through Erg staying True.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_TSP_UFAKT_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Erg is cleared but the loop continues, matching the
                            ' report-and-continue handling of the other functions.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_UFAKT_MWH_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_UFAKT_MWH(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' The ID string piece is handed to ParBindInt32 unchanged; only the
                            ' procedure name sets this function apart.
                            C_Data.ExecuteSQL("wfp_TSP_UFAKT_MWH_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Unlike the procedure-based functions, this one deletes with a direct DELETE on
    ''' TSP_UFAKT_TRANSP. It returns True if at least one ID was deleted, even when others failed.
    ''' False means the user declined or every ID failed.
    ''' </summary>
    Public Shared Function TSP_UFAKT_TRANSP(IDs As String) As Boolean
        ' Erg starts False and is raised by any successful commit. This is the reverse of the
        ' other functions, which start True and are lowered by any failure.
        Dim Erg As Boolean = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            Dim myIDs As String() = Split(IDs, ",")
            ' There is no separate pass and no Erg check; the loop starts straight after the
            ' split.
            For i = 0 To UBound(myIDs)
                ' The transaction opens before the Try, so a parse failure for this piece is also
                ' followed by Rollback.
                C_Data.BeginTransaction()
                Try
                    ' Integer.Parse runs inside the Try, so a non-numeric piece raises a
                    ' FormatException that is reported and rolled back like a database error. A
                    ' piece such as " 7", left by a space after a comma, still parses because
                    ' surrounding whitespace is accepted. Re-formatting turns "007" into 7 in the
                    ' statement.
                    C_Data.ExecuteSQL("DELETE FROM TSP_UFAKT_TRANSP WHERE ID = " & Integer.Parse(myIDs(i)).ToString())
                    C_Data.Commit()
                    ' With "3,x,7", ID 3 commits and sets Erg, x fails to parse and shows the
                    ' dialog, and ID 7 commits too, so the call returns True. With "x" alone it
                    ' returns False.
                    Erg = True
                Catch Exp As Exception
                    C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                    ' Erg is left untouched here, so any earlier success still decides the result.
                    C_Data.Rollback()
                End Try
            Next
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_PLZ_ORT_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_PLZ_ORT(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        ' The per-ID transaction scope means a failed piece leaves the other IDs'
                        ' deletes unaffected.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_TSP_PLZ_ORT_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Erg is cleared, and it stays False for the rest of the loop.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_ERFASSART_RINDENKZ_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_ERFASSART_RINDENKZ(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' Only the procedure name differs; the ID piece is bound as an Int32
                            ' parameter named "ID".
                            C_Data.ExecuteSQL("wfp_TSP_ERFASSART_RINDENKZ_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' The failure is recorded, and deletion continues with the next piece.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_ERFASSART_HS_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_ERFASSART_HS(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' Each ID is deleted and committed before the next one starts, so the
                            ' IDs are handled strictly in the order they appear in the string.
                            C_Data.ExecuteSQL("wfp_TSP_ERFASSART_HS_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' A failing ID is reported and rolled back alone, and the function
                            ' returns False at the end.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_HS_HA_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_HS_HA(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' As elsewhere, an exception from either the delete or the commit
                            ' reaches the Catch below.
                            C_Data.ExecuteSQL("wfp_TSP_HS_HA_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Earlier committed IDs stay deleted even though the function now
                            ' returns False.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_HS_GKL_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_HS_GKL(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' The single bound parameter is the current piece of the split string;
                            ' nothing else is passed to the procedure.
                            C_Data.ExecuteSQL("wfp_TSP_HS_GKL_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Cleared once, Erg cannot become True again in this call.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_STEH_HS_VERTEILUNG_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_STEH_HS_VERTEILUNG(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' One transaction covers exactly this delete and its commit.
                            C_Data.ExecuteSQL("wfp_TSP_STEH_HS_VERTEILUNG_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Remaining IDs are still attempted after this failure.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_LAENGENSORTE_DEL. Returns False if declined or a delete fails.
    ''' </summary>
    Public Shared Function TSP_LAENGENSORTE(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' The string piece is passed as is, so its handling of empty or padded
                            ' text is left to ParBindInt32.
                            C_Data.ExecuteSQL("wfp_TSP_LAENGENSORTE_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' The loop keeps going, and the caller only sees False, not which IDs
                            ' failed.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                Erg = False
            End If
        End If
        Return Erg
    End Function

    ''' <summary>
    ''' Same flow, using wfp_TSP_KURS_WAEHRUNG_DEL. Returns False if declined or a delete fails, and a
    ''' failed ID does not stop the remaining ones.
    ''' </summary>
    Public Shared Function TSP_KURS_WAEHRUNG(IDs As String) As Boolean
        Dim Erg As Boolean = True
        If Erg Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                Dim myIDs As String() = Split(IDs, ",")
                For i = 0 To UBound(myIDs)
                Next
                If Erg Then
                    For i = 0 To UBound(myIDs)
                        C_Data.BeginTransaction()
                        Try
                            ' This follows the same per-ID begin, delete and commit order as every
                            ' procedure-based function here.
                            C_Data.ExecuteSQL("wfp_TSP_KURS_WAEHRUNG_DEL", {C_Data.ParBindInt32("ID", myIDs(i))})
                            C_Data.Commit()
                        Catch Exp As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & Exp.Message & "}", ucMssgBoxTyp.Critical, "", "")
                            C_Data.Rollback()
                            ' Erg is cleared here, and later successful IDs do not set it back.
                            Erg = False
                        End Try
                    Next
                End If
            Else
                ' Answering anything other than Yes skips the deletes and returns False, the same
                ' result as a failed delete.
                Erg = False
            End If
        End If
        Return Erg
    End Function


End Class
