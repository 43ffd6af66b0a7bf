' Removes lookup and master-data rows after the user confirms, one public shared function per
' table, using the shared C_Data object for transactions and SQL and Meldung for dialogs keyed by
' message codes. Nearly every function accepts a comma-separated ID string and hands each element
' to a table-specific wfp_..._DEL stored procedure. The loop keeps going after a failed element,
' so a False result can sit beside rows that were already committed. T_AUFTRAGSART is the
' exception: it takes one Integer, runs a literal DELETE statement and starts from False instead
' of True.
Imports LanviVo.C_MssgBox

Imports DorlaVex
Imports Microsoft.Data.SqlClient

Partial Public Class C_Delete

#Region "Methods"

    ''' <summary>
    ''' Each IDs-based delete in this class follows one pattern. It asks once for confirmation,
    ''' splits IDs on commas and deletes each entry through its own stored procedure in its own
    ''' transaction. It returns False when the user declines or a single delete fails; each failure
    ''' is shown and rolled back on its own.
    ''' </summary>
    Public Shared Function T_BEITRAGTYP(IDs As String) As Boolean
        ' The result starts as True. Only a declined dialog or a caught failure sets it to False,
        ' and no later success sets it back, so one bad ID makes the whole call return False.
        T_BEITRAGTYP = True
        If T_BEITRAGTYP Then
            ' The dialog appears once for the whole batch. Any answer other than Yes skips every
            ' delete, and no transaction is opened.
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                ' With IDs "4,9,15", Split gives three elements at indexes 0 to 2. UBound is then
                ' 2, and the loop below runs three times.
                strArr = Split(IDs, ",")
                If (T_BEITRAGTYP) Then
                    For i As Integer = 0 To UBound(strArr)
                        ' A new transaction opens for each element. If "9" fails in the example
                        ' above, 4 stays deleted because it was already committed, 15 is still
                        ' attempted, and the function returns False.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_BEITRAGTYP_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            ' Commit sits inside the Try, so a failing commit also reaches the
                            ' Catch and is rolled back like a failed procedure call.
                            C_Data.Commit()
                        Catch ex As Exception
                            ' The exception text follows the FE-GL-34 code inside braces, after a
                            ' line break. The dialog is shown while the transaction is still open,
                            ' and the rollback runs after Meldung returns.
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' There is no Exit For, so the remaining IDs are still deleted after a
                            ' failure. Only the return value records that something went wrong.
                            T_BEITRAGTYP = False
                        End Try
                    Next
                End If
            Else
                ' A declined confirmation also returns False, so a caller cannot tell "nothing
                ' deleted on purpose" apart from "a delete failed".
                T_BEITRAGTYP = False
            End If
        End If
    End Function

    ''' <summary>
    ''' This follows the same per-ID commit cycle. With IDs "2,5", if the first delete fails, row 5
    ''' is still removed and the result is False, so False here does not mean nothing changed.
    ''' </summary>
    Public Shared Function T_AUFTRAG_STATUS(IDs As String) As Boolean
        T_AUFTRAG_STATUS = True
        If T_AUFTRAG_STATUS Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_AUFTRAG_STATUS) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            ' Each element reaches ParBindInt32 still as text, straight from
                            ' Split. Turning it into an Int32 is that helper's job, and any
                            ' exception it raises is caught below like a database error.
                            C_Data.ExecuteSQL("wfp_T_AUFTRAG_STATUS_DEL", _
                                C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            ' Rollback runs only after the user has dismissed the error dialog.
                            ' Until then, the failed element's transaction on C_Data stays open.
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            T_AUFTRAG_STATUS = False
                        End Try
                    Next
                End If
            Else
                T_AUFTRAG_STATUS = False
            End If
        End If

    End Function

    ''' <summary>
    ''' The confirmation and the loop match the methods above. The stored procedure named below is
    ''' the only thing that sets this method apart from its siblings.
    ''' </summary>
    Public Shared Function T_AUFTRAG_PRIORITAT(IDs As String) As Boolean
        T_AUFTRAG_PRIORITAT = True
        If T_AUFTRAG_PRIORITAT Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_AUFTRAG_PRIORITAT) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_AUFTRAG_PRIORITAT_DEL", _
                                C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            ' Only the current element's transaction is rolled back. Elements
                            ' committed in earlier iterations are not affected.
                            C_Data.Rollback()
                            T_AUFTRAG_PRIORITAT = False
                        End Try
                    Next
                End If
            Else
                T_AUFTRAG_PRIORITAT = False
            End If
        End If
    End Function

    ''' <summary>
    ''' The per-element transaction means a list of N IDs opens and closes N transactions, one after
    ''' another, on the shared C_Data object.
    ''' </summary>
    Public Shared Function T_KAT_WPV(IDs As String) As Boolean
        T_KAT_WPV = True
        If T_KAT_WPV Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_KAT_WPV) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_KAT_WPV_DEL", _
                                C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            ' The same FE-GL-34 format is used for every table here, so the dialog
                            ' shows the raw exception message without naming which table or ID
                            ' failed.
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            T_KAT_WPV = False
                        End Try
                    Next
                End If
            Else
                T_KAT_WPV = False
            End If
        End If

    End Function


    ''' <summary>
    ''' If IDs has no comma, Split returns a one-element array. UBound is then 0, and the loop runs
    ''' exactly once.
    ''' </summary>
    Public Shared Function T_MITGLIEDSART(IDs As String) As Boolean
        T_MITGLIEDSART = True
        If T_MITGLIEDSART Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_MITGLIEDSART) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_MITGLIEDSART_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            ' Keep Meldung ahead of Rollback if this is changed, so that every
                            ' method shows the failure in the same order.
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            T_MITGLIEDSART = False
                        End Try
                    Next
                End If
            Else
                T_MITGLIEDSART = False
            End If

        End If
    End Function

    ''' <summary>
    ''' The method keeps the batch semantics of its siblings. Every element is attempted, each one
    ''' commits on its own, and the return value is the AND of all outcomes.
    ''' </summary>
    Public Shared Function T_STEUERART(IDs As String) As Boolean
        T_STEUERART = True
        If T_STEUERART Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_STEUERART) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_STEUERART_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' Setting the result to False here is the only way a failure is
                            ' reported back to the caller. The loop itself goes on to the next
                            ' element.
                            T_STEUERART = False
                        End Try
                    Next
                End If
            Else
                T_STEUERART = False
            End If
        End If
    End Function

    ''' <summary>
    ''' The pattern matches the other functions, except for the parameter name passed to the stored
    ''' procedure.
    ''' </summary>
    Public Shared Function T_WEGEZUSTAND(IDs As String) As Boolean
        T_WEGEZUSTAND = True
        If T_WEGEZUSTAND Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_WEGEZUSTAND) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            ' The value is bound under the name "pID", not the "ID" that most
                            ' sibling methods use. The name has to match the parameter of
                            ' wfp_T_WEGEZUSTAND_DEL, so copying a sibling's binding here would
                            ' send a parameter the procedure does not declare.
                            C_Data.ExecuteSQL("wfp_T_WEGEZUSTAND_DEL", _
                              C_Data.ParBindInt32("pID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            T_WEGEZUSTAND = False
                        End Try
                    Next
                End If
            Else
                T_WEGEZUSTAND = False
            End If
        End If
    End Function

    ''' <summary>
    ''' This function behaves like the others. One Yes covers the whole list, and each ID is
    ''' committed or rolled back on its own.
    ''' </summary>
    Public Shared Function T_EIGENTUMSART(IDs As String) As Boolean
        T_EIGENTUMSART = True
        If T_EIGENTUMSART Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_EIGENTUMSART) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_EIGENTUMSART_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' A failed ID leaves the result False, but earlier and later IDs in
                            ' the same call may still be deleted and committed.
                            T_EIGENTUMSART = False
                        End Try
                    Next
                End If
            Else
                T_EIGENTUMSART = False
            End If

        End If
    End Function

    ''' <summary>
    ''' The ID elements are taken as they stand after Split. No trimming or filtering happens before
    ''' they are bound.
    ''' </summary>
    Public Shared Function T_ZERT_ART(IDs As String) As Boolean
        T_ZERT_ART = True
        If T_ZERT_ART Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_ZERT_ART) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ZERT_ART_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            ' The rollback affects only the transaction opened at the top of this
                            ' iteration.
                            C_Data.Rollback()
                            T_ZERT_ART = False
                        End Try
                    Next
                End If
            Else
                T_ZERT_ART = False
            End If
        End If
    End Function

    ''' <summary>
    ''' A list such as "1,2,3" produces three separate commits. If the third fails, rows 1 and 2 are
    ''' already permanently deleted.
    ''' </summary>
    Public Shared Function T_KAT_JOURNAL(IDs As String) As Boolean
        T_KAT_JOURNAL = True
        If T_KAT_JOURNAL Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_KAT_JOURNAL) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_KAT_JOURNAL_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' Returning False after a partial success mirrors the sibling
                            ' functions. Callers get no count of how many rows were removed.
                            T_KAT_JOURNAL = False
                        End Try
                    Next
                End If
            Else
                T_KAT_JOURNAL = False
            End If
        End If

    End Function


    ''' <summary>
    ''' This function is one of the two in this class whose stored procedure parameter is bound as
    ''' "pID".
    ''' </summary>
    Public Shared Function T_GESCHAEFTSFALL(IDs As String) As Boolean
        T_GESCHAEFTSFALL = True
        If T_GESCHAEFTSFALL Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_GESCHAEFTSFALL) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            ' The name "pID" is kept here as for wfp_T_WEGEZUSTAND_DEL. Renaming
                            ' it to "ID" would change the parameter that wfp_T_GESCHAEFTSFALL_DEL
                            ' receives.
                            C_Data.ExecuteSQL("wfp_T_GESCHAEFTSFALL_DEL", _
                              C_Data.ParBindInt32("pID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            T_GESCHAEFTSFALL = False
                        End Try
                    Next
                End If
            Else
                T_GESCHAEFTSFALL = False
            End If
        End If
    End Function


    ''' <summary>
    ''' The confirmation, split and per-element transaction work exactly as in T_BEITRAGTYP. Only
    ''' the stored procedure differs.
    ''' </summary>
    Public Shared Function T_GKL(IDs As String) As Boolean
        T_GKL = True
        If T_GKL Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_GKL) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_GKL_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' The False result stays in place for the rest of the loop, even if
                            ' later elements delete successfully.
                            T_GKL = False
                        End Try
                    Next
                End If
            Else
                T_GKL = False
            End If
        End If
    End Function

    ''' <summary>
    ''' One confirmation covers every listed ID. Declining returns False before any transaction is
    ''' started.
    ''' </summary>
    Public Shared Function T_MONAT(IDs As String) As Boolean
        T_MONAT = True
        If T_MONAT Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_MONAT) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_MONAT_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' The loop goes on after this assignment, so later IDs in the list are
                            ' still attempted.
                            T_MONAT = False
                        End Try
                    Next
                End If
            Else
                T_MONAT = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Unlike its siblings, this takes a single Integer rather than a list and issues a plain
    ''' DELETE statement instead of a stored procedure.
    ''' </summary>
    Public Shared Function T_AUFTRAGSART(ID As Integer) As Boolean

        ' Here the result starts False and becomes True only after a successful commit. Declining
        ' the dialog or any failure leaves it False.
        T_AUFTRAGSART = False
        If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
            ' The transaction opens only after the user confirms. A declined dialog never touches
            ' C_Data.
            C_Data.BeginTransaction()
            Try
                ' With ID = 12, the statement sent is "DELETE FROM T_AUFTRAGSART WHERE ID = 12".
                ' Because ID is an Integer, the concatenated text can hold only its decimal digits
                ' and, when negative, a sign.
                C_Data.ExecuteSQL("DELETE FROM T_AUFTRAGSART WHERE ID = " & ID)
                C_Data.Commit()
                ' This line is reached only when both ExecuteSQL and Commit have finished without
                ' throwing.
                T_AUFTRAGSART = True
            Catch ex As Exception
                Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                ' After the rollback, the result stays at its initial False.
                C_Data.Rollback()
            End Try
        End If
    End Function


    ''' <summary>
    ''' The list is processed the same way: one transaction per element, and failures are shown and
    ''' rolled back without stopping the loop.
    ''' </summary>
    Public Shared Function T_NETTOTAGE(IDs As String) As Boolean
        T_NETTOTAGE = True
        If T_NETTOTAGE Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_NETTOTAGE) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_NETTOTAGE_DEL", _
                             C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' False here means at least one element failed. It says nothing about
                            ' the other elements, which may already be committed.
                            T_NETTOTAGE = False
                        End Try
                    Next
                End If
            Else
                T_NETTOTAGE = False
            End If
        End If
    End Function


    ''' <summary>
    ''' A single Yes applies to every ID in the list, so the user sees no per-row confirmation.
    ''' </summary>
    Public Shared Function T_LIEFERART(IDs As String) As Boolean
        T_LIEFERART = True
        If T_LIEFERART Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_LIEFERART) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_LIEFERART_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' As in the other list functions, the failure is recorded, and the
                            ' next iteration opens a new transaction.
                            T_LIEFERART = False
                        End Try
                    Next
                End If
            Else
                T_LIEFERART = False
            End If
        End If
    End Function

    ''' <summary>
    ''' If a list contains the same ID twice, that ID is handed to the procedure twice, each time in
    ''' its own transaction. How the second call behaves depends on the stored procedure.
    ''' </summary>
    Public Shared Function T_TEXTBAUSTEIN(IDs As String) As Boolean
        T_TEXTBAUSTEIN = True
        If T_TEXTBAUSTEIN Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_TEXTBAUSTEIN) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_TEXTBAUSTEIN_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' Failures on individual elements accumulate into this single Boolean.
                            ' The dialog already shown is the only per-element report.
                            T_TEXTBAUSTEIN = False
                        End Try
                    Next
                End If
            Else
                T_TEXTBAUSTEIN = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Control flow matches the other list-based functions: confirm once, split, then commit or
    ''' roll back each element.
    ''' </summary>
    Public Shared Function T_ABFUHR(IDs As String) As Boolean
        T_ABFUHR = True
        If T_ABFUHR Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_ABFUHR) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ABFUHR_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' A False return here can follow a mix of deleted and surviving rows
                            ' from the same IDs string.
                            T_ABFUHR = False
                        End Try
                    Next
                End If
            Else
                T_ABFUHR = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Each element is sent to the stored procedure below in its own transaction. No outer
    ''' transaction spans the whole list.
    ''' </summary>
    Public Shared Function T_ORTSVERBAND_WBV(IDs As String) As Boolean
        T_ORTSVERBAND_WBV = True
        If T_ORTSVERBAND_WBV Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_ORTSVERBAND_WBV) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ORTSVERBAND_WBV_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' The loop does not stop here. Later IDs still run through
                            ' BeginTransaction, ExecuteSQL and Commit.
                            T_ORTSVERBAND_WBV = False
                        End Try
                    Next
                End If
            Else
                T_ORTSVERBAND_WBV = False
            End If
        End If
    End Function

    ''' <summary>
    ''' This last list function keeps the same contract: True only if the user confirmed and every
    ''' element committed.
    ''' </summary>
    Public Shared Function T_ABFUHRSTATUS(IDs As String) As Boolean
        T_ABFUHRSTATUS = True
        If T_ABFUHRSTATUS Then
            If Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.Abfrage) = MsgBoxResult.Yes Then
                Dim strArr As String()
                strArr = Split(IDs, ",")
                If (T_ABFUHRSTATUS) Then
                    For i As Integer = 0 To UBound(strArr)
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_T_ABFUHRSTATUS_DEL", _
                              C_Data.ParBindInt32("ID", strArr(i)))
                            C_Data.Commit()
                        Catch ex As Exception
                            Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", LanviVo.ucMssgBoxTyp.Abbruch)
                            C_Data.Rollback()
                            ' Once set to False, the result cannot return to True for the rest of
                            ' this call.
                            T_ABFUHRSTATUS = False
                        End Try
                    Next
                End If
            Else
                ' Declining the dialog returns False without splitting IDs or opening a
                ' transaction.
                T_ABFUHRSTATUS = False
            End If
        End If
    End Function


#End Region


End Class
