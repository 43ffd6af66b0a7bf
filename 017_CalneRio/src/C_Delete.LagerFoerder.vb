' Deletes records only after the user answers Yes to a prompt, with one shared function per table,
' all on the partial class C_Delete. Each function shows the prompt through C_MssgBox.Meldung and
' touches the database through C_Data only when the answer is Yes. Every database call sits
' between BeginTransaction and either Commit, or Rollback plus an error message when an exception
' is caught. The single-ID functions send DELETE text, while the list functions split a
' comma-separated ID string and run a stored procedure once per ID, each in its own transaction.
' Every function returns True only when the user confirmed and no caught exception occurred.
Imports LanviVo
Imports DorlaVex

Partial Public Class C_Delete
    ''' <summary>
    ''' The function's own name is the result variable. It first holds whether the user answered Yes
    ''' and is cleared again only if the delete throws, so a caller sees True only for a confirmed
    ''' delete that reached Commit without an exception.
    ''' </summary>
    Public Shared Function T_LAGER(ByVal ID As Integer) As Boolean
        T_LAGER = C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes
        If T_LAGER Then
            C_Data.BeginTransaction()
            Try
                ' Sends three statements as one batch separated by line breaks: first the linking
                ' rows that point to this storage record through ID_T_LAGER_ZU, then its article
                ' rows, then the T_LAGER row itself. Rows that reference the ID are removed before
                ' the row. Because all three run inside one transaction, a failure in any of them
                ' rolls back the others. The integer is appended as text, so ID 42 yields WHERE ID
                ' = 42.
                C_Data.ExecuteSQL("DELETE FROM TSP_LAGER_VERBINDUNG WHERE ID_T_LAGER_ZU = " & ID & vbCrLf & _
                                    "DELETE FROM TSP_LAGER_ARTIKEL WHERE ID_T_LAGER = " & ID & vbCrLf & _
                                    "DELETE FROM T_LAGER WHERE ID = " & ID)
                C_Data.Commit()
            Catch ex As Exception
                ' Rollback comes before the error box here, so the transaction is already closed
                ' while the message is shown. The exception text is placed between the braces
                ' after the message key handed to Meldung.
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                ' Overrides the earlier Yes so the result is False after a confirmed but failed
                ' delete. A No answer already left the value False.
                T_LAGER = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Same confirm-then-delete flow as T_LAGER, but for a single table, and no other rows are
    ''' removed first. If the database rejects the delete, the exception is caught below and the
    ''' result turns False.
    ''' </summary>
    Public Shared Function T_LAGERGRUPPE(ByVal ID As Integer) As Boolean
        T_LAGERGRUPPE = C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes
        If T_LAGERGRUPPE Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("DELETE FROM T_LAGERGRUPPE WHERE ID = " & ID)
                C_Data.Commit()
            Catch ex As Exception
                ' Rolls back the single DELETE, reports the exception text, and then clears the
                ' result that the Yes answer had set.
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                T_LAGERGRUPPE = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Identical in flow to T_LAGERGRUPPE and differs only in the table. A No answer gives False
    ''' without a transaction ever being opened.
    ''' </summary>
    Public Shared Function T_LAGERBEREICH(ByVal ID As Integer) As Boolean
        T_LAGERBEREICH = C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes
        If T_LAGERBEREICH Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("DELETE FROM T_LAGERBEREICH WHERE ID = " & ID)
                C_Data.Commit()
            Catch ex As Exception
                C_Data.Rollback()
                ' The exception message is shown inside the error box, so the user sees the
                ' database's own reason for the failure.
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                T_LAGERBEREICH = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Builds its result the other way round from the functions above. It starts False and becomes
    ''' True only after Commit returns, so both a No answer and any caught exception leave it False
    ''' without a separate reset.
    ''' </summary>
    Public Shared Function T_HOLZLAGERBEREICH(ByVal ID As Integer) As Boolean
        T_HOLZLAGERBEREICH = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("DELETE FROM T_HOLZLAGERBEREICH WHERE ID = " & ID)
                C_Data.Commit()
                ' Set after Commit rather than before it, so an exception thrown by Commit itself
                ' still leaves the result False.
                T_HOLZLAGERBEREICH = True
            Catch ex As Exception
                ' Rolls back and reports. No assignment is needed because the result was never set
                ' to True on this path.
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Same start-False, set-True-after-Commit pattern as T_HOLZLAGERBEREICH, targeting
    ''' T_HOLZLAGERGRUPPE.
    ''' </summary>
    Public Shared Function T_HOLZLAGERGRUPPE(ByVal ID As Integer) As Boolean
        T_HOLZLAGERGRUPPE = False
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
            C_Data.BeginTransaction()
            Try
                C_Data.ExecuteSQL("DELETE FROM T_HOLZLAGERGRUPPE WHERE ID = " & ID)
                C_Data.Commit()
                T_HOLZLAGERGRUPPE = True
            Catch ex As Exception
                C_Data.Rollback()
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
            End Try
        End If
    End Function

    ''' <summary>
    ''' Takes several IDs as one comma-separated string and asks once for all of them. It then
    ''' deletes them one at a time through wfp_T_GEO_TABELLE_DEL and binds each ID to the parameter
    ''' pId; the other list functions in this class bind to ID instead.
    ''' </summary>
    Public Shared Function T_GEO_TABELLE(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                ' Splitting on commas gives one string per ID. For example, "3,7,12" gives three
                ' elements with UBound 2, so the loops below run i = 0 to 2.
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        ' Each ID gets its own transaction, so IDs deleted before a failure stay
                        ' committed and the loop goes on to the rest. With "3,7,12" and a failure
                        ' on 7, rows 3 and 12 can still be removed while the function returns
                        ' False.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_GEO_TABELLE_DEL", _
                                                C_Data.ParBindInt32("pId", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            ' Shows the error before rolling back, then records the failure in
                            ' Success. The loop is not left, so each bad ID produces its own
                            ' message and later IDs are still tried.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                ' A No answer returns False without touching the database. That is the same result
                ' as a failed delete, so the return value alone does not tell the two apart.
                Success = False
            End If
        End If
        ' Assigned once at the end from Success rather than through the function name along the
        ' way.
        T_GEO_TABELLE = Success
    End Function

    ''' <summary>
    ''' Same list-delete flow as T_GEO_TABELLE, calling wfp_T_FOERDER_LEISTUNGEN_DEL with the
    ''' parameter named ID.
    ''' </summary>
    Public Shared Function T_FOERDER_LEISTUNGEN(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                ' Duplicate IDs are not merged. For example, "5,5" calls the procedure twice for
                ' 5, and what the second call does depends on the procedure.
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        ' The transaction is opened inside the loop, so each iteration closes its
                        ' own transaction with Commit or Rollback before the next one begins.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_FOERDER_LEISTUNGEN_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_FOERDER_LEISTUNGEN = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_FOERDER_MASSNAHME_DEL. Confirmation is asked once per call, not
    ''' once per ID, so a single Yes covers the whole list.
    ''' </summary>
    Public Shared Function T_FOERDER_MASSNAHME(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_FOERDER_MASSNAHME_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            ' Success only ever moves from True to False, so one failing ID among
                            ' many is enough for the function to report failure.
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_FOERDER_MASSNAHME = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_UNZULASSIG_GRUND_DEL, following the shared per-ID transaction
    ''' pattern.
    ''' </summary>
    Public Shared Function T_UNZULASSIG_GRUND(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            ' Executes a stored procedure by name with a bound parameter, unlike
                            ' the single-ID functions above, which send DELETE text.
                            C_Data.ExecuteSQL("wfp_T_UNZULASSIG_GRUND_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_UNZULASSIG_GRUND = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_FOERDER_KATEGORIE_DEL. The caller passes the IDs already joined
    ''' with commas, for example "1,2".
    ''' </summary>
    Public Shared Function T_FOERDER_KATEGORIE(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_FOERDER_KATEGORIE_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            ' Each failing ID raises its own error box, so three failures in one
                            ' list mean three messages in a row.
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_FOERDER_KATEGORIE = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_FOERDER_LEISTUNGSBEREICH_DEL, with the same confirmation,
    ''' splitting and per-ID commit as the functions above.
    ''' </summary>
    Public Shared Function T_FOERDER_LEISTUNGSBEREICH(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_FOERDER_LEISTUNGSBEREICH_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_FOERDER_LEISTUNGSBEREICH = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_FOERDER_BEREICH_DEL. Deletes happen in the order the IDs appear in
    ''' the string.
    ''' </summary>
    Public Shared Function T_FOERDER_BEREICH(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_FOERDER_BEREICH_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_FOERDER_BEREICH = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_ZAHLART_DEL. A partly failed list leaves the earlier IDs deleted
    ''' and returns False.
    ''' </summary>
    Public Shared Function T_ZAHLART(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ZAHLART_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                ' Declining the prompt ends the call here, before the string is split.
                Success = False
            End If
        End If
        T_ZAHLART = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_WAREN_GR_DEL, with one prompt for the whole list and one
    ''' transaction per ID.
    ''' </summary>
    Public Shared Function T_WAREN_GR(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")

                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_WAREN_GR_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        ' True only if the user confirmed and every ID in the list went through without a caught
        ' exception.
        T_WAREN_GR = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_GEO_TYP_RELTABLE_DEL, binding to ID rather than the pId used by
    ''' T_GEO_TABELLE.
    ''' </summary>
    Public Shared Function T_GEO_TYP_RELTABLE(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_GEO_TYP_RELTABLE_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_GEO_TYP_RELTABLE = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_ZUSTEXTE_DEL, with the same per-ID commit and error reporting as
    ''' the other list functions.
    ''' </summary>
    Public Shared Function T_ZUSTEXTE(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ZUSTEXTE_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        ' False after a No answer or after any failed ID, even if the other IDs were deleted.
        T_ZUSTEXTE = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_EINST_REL_POS_DEL, taking the comma-separated IDs in the same form
    ''' as the T_ functions.
    ''' </summary>
    Public Shared Function EINST_REL_POS(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_EINST_REL_POS_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        EINST_REL_POS = Success
    End Function

    ''' <summary>
    ''' List delete through wfp_T_WAREN_EINH_DEL. An error on one ID is shown, rolled back and
    ''' counted, and the next ID is still processed.
    ''' </summary>
    Public Shared Function T_WAREN_EINH(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_WAREN_EINH_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_WAREN_EINH = Success
    End Function

    ''' <summary>
    ''' Last of the list deletes. It calls wfp_T_ACL_DEL once per ID in its own transaction and
    ''' reports False if the user declines or any ID fails.
    ''' </summary>
    Public Shared Function T_ACL(ByVal IDs As String) As Boolean
        Dim Success As Boolean = True
        If Success Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Abfrage, "", "") = MsgBoxResult.Yes Then
                Dim IDStrings() As String = Split(IDs, ",")
                For i As Integer = 0 To UBound(IDStrings)
                Next
                If Success Then
                    For i As Integer = 0 To UBound(IDStrings)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ACL_DEL", _
                                                C_Data.ParBindInt32("ID", IDStrings(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Abbruch, "", "")
                            C_Data.Rollback()
                            Success = False
                        End Try
                    Next
                End If
            Else
                Success = False
            End If
        End If
        T_ACL = Success
    End Function
End Class
