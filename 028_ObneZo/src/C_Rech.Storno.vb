' Cancels a released invoice and either deletes it or replaces it with a correction, depending on
' the flags. The invoice must not be open in a form, must be released and must not already be
' cancelled, and a row lock is held while the database work runs. When a cancellation document is
' requested, the code builds and finalizes a new invoice. It parks that invoice's detail rows in
' #ZALST1 to #ZALST7 and cancels the new invoice through a recursive call with the document flag
' off. It then reinserts the parked rows under fresh identities, parents before children. Every
' failure path clears the storno fields on the original again.
Imports ObneZo.commen.WF
Imports LanviVo
Imports WfpLocCore
Imports Microsoft.Data.SqlClient
Imports ValvaLia
Imports CalbeTra
Imports DorlaVex
Imports JalviVia
Imports LanreTo

Partial Public Class C_Rech

    ''' <summary>
    ''' Returns True only when the cancellation ran without an exception. When pIstNew is set,
    ''' pIdRechKopfByRef comes back holding the id of the new invoice. alPar(0) and alPar(1) hold
    ''' SQL assignment lists that start with one separator character, for RECH_KOPF and
    ''' RECH_KOPF_FREE.
    ''' </summary>
    Shared Function Storno(ByRef pParentFrm As Form, ByRef pIdRechKopfByRef As Integer, pIstNew As Boolean, pQuestion As Boolean, alPar As ArrayList, bolBeleg_fur_storno As Boolean, bolFromStorno As Boolean) As Boolean
        Storno = False
        Dim NewIdRechKopf As Integer = 0
        Dim cFDR As New C_Dok_File_Rech
        ' Rows(0) throws if no RECH_KOPF row has this id.
        Dim rowRechKopf As DataRow = C_Data.Table _
                       (" SELECT RECH_KOPF.NUMMER, RECH_KOPF.DATUM_FREIGABE, DATUM_STORNO" &
                        " FROM RECH_KOPF" &
                        " WHERE RECH_KOPF.ID = " & pIdRechKopfByRef).Rows(0)
        Dim reportVorlage As String = getReportVorlage(pIdRechKopfByRef)
        ' An invoice that is open in an editor form is left untouched, and only the lock release
        ' at the end runs.
        If Not C_MdiRun.RunF_Rech_isOpen(pIdRechKopfByRef) Then

            If IsDBNull(rowRechKopf.Item("DATUM_FREIGABE")) Then
                C_MssgBox.Meldung("FE-GL-32{" & C_Loc.MeldungText("FE-RE-11") & "}")
            ElseIf Not IsDBNull(rowRechKopf.Item("DATUM_STORNO")) Then
                C_MssgBox.Meldung("FE-GL-32{" & C_Loc.MeldungText("FE-RE-13") & "}")
            ElseIf bolBeleg_fur_storno AndAlso reportVorlage = "" Then
                C_MssgBox.Meldung("FE-RE-24", ucMssgBoxTyp.Critical)
            ElseIf cFDR.CheckAllPath Then
                If Not pQuestion OrElse CustStornoPrufung(pIdRechKopfByRef) Then
                ' With pQuestion set, both the custom check and the confirmation dialog must pass.
                ' The dialog mode is 3 for a correction invoice and 2 for a plain cancellation.
                If Not pQuestion OrElse StornoMessage(IIf(pIstNew, 3, 2), pParentFrm, pIdRechKopfByRef, alPar) Then

                    ' If the lock cannot be taken, nothing is changed, and the LockOff at the end
                    ' still runs.
                    If C_Lock.LockOn("ID_RECH_KOPF", pIdRechKopfByRef) Then
                        If bolBeleg_fur_storno Then
                            ' The printed invoice document is generated first if none exists yet.
                            If cFDR.ExistRechDokument(pIdRechKopfByRef) = False Then
                                ReportAktualize(pIdRechKopfByRef, ReportTyp.Ausdruck)
                            End If
                            ' The storno date and user are written before the custom check, so the
                            ' check sees the invoice as cancelled. A negative result reverts the
                            ' fields.
                            C_Data.ExecuteSQL($"UPDATE RECH_KOPF SET DATUM_STORNO = GETDATE(), ID_USERS_STORNO = {C_SharedData.ID_User} WHERE ID = {pIdRechKopfByRef}")
                            If CustPrufungBeforePrint(pIdRechKopfByRef, "S") < 0 Then
                                C_Data.ExecuteSQL($"UPDATE RECH_KOPF SET BEMERKUNG_STORNO =NULL,DATUM_STORNO=NULL,ID_USERS_STORNO=NULL WHERE ID = {pIdRechKopfByRef}")
                                C_Lock.LockOff("ID_RECH_KOPF", pIdRechKopfByRef)
                                Fill_HabZertifikate(pIdRechKopfByRef)
                                Exit Function
                            Else
                                ' alPar(0) is expected to hold a quoted date after its first "="
                                ' and a day count after its second "=". For example, a segment
                                ' like DATUM='dd.mm.yyyy',NETTOTAGE=30 gives the date string and
                                ' 30.
                                Dim tmp() As String = Split(alPar(0), "=")
                                Dim tmp2 As String = Split(tmp(1), "'")(1)
                                ' The date text is read as day in characters 1-2, month in 4-5 and
                                ' year in 7-10.
                                Dim DatumStorno As Date = DateSerial(Mid(tmp2, 7, 4), Mid(tmp2, 4, 2), Mid(tmp2, 1, 2))
                                Dim nettoTag As Integer = Split(tmp(2), ",")(0)
                                ' Completed later with the new invoice id, so the new invoice
                                ' copies the original's storno date.
                                Dim sqlcmd As String = $"UPDATE RECH_KOPF SET DATUM_STORNO = (SELECT DATUM_STORNO FROM RECH_KOPF WHERE ID = {pIdRechKopfByRef}) WHERE ID = "
                                Try
                                    WaitCursor.Show(pParentFrm)
                                    ' Cost allocation rows of the original are removed before the
                                    ' stored procedure records the cancellation.
                                    C_Data.ExecuteSQL($"DELETE FROM RECH_KLR WHERE ID_RECH_KOPF = {pIdRechKopfByRef}")

                                    Dim tbl As DataTable = C_Data.Table($"SELECT ID,NUMMER FROM RECH_KOPF WHERE ID = {pIdRechKopfByRef}")
                                    C_Data.Table("cust_wfp_RECH_KOPF_STORNO",
                                                           New SqlParameter() {C_Data.ParBindInt32("pID_RECH_KOPF", tbl.Rows(0)("ID")),
                                                                               C_Data.ParBindNVarCh("pNUMMER", 20, tbl.Rows(0)("NUMMER").ToString),
                                                                               C_Data.ParBindBit("pIST_KORREKTUR", pIstNew),
                                                                               C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                                               C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                                                               C_Data.ParBindDate("pNEW_DATUM", DatumStorno),
                                                                               C_Data.ParBindDate("pNEW_NETTO_DATUM", DatumStorno.AddDays(nettoTag))})
                                    tbl = Nothing
                                    ' Creates the new invoice and returns its id in NewIdRechKopf.
                                    StornoNewRech(True, pIdRechKopfByRef, NewIdRechKopf)
                                    ' alPar(0) starts with a separator, so its assignments are
                                    ' appended right after the reference id in the same SET list.
                                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET ID_RECH_KOPF_STORNO_REF = " & pIdRechKopfByRef & alPar(0) & " WHERE ID = " & NewIdRechKopf)
                                    If alPar(0) <> "" Then
                                        ' Mid(..., 2) drops the leading separator so the list can
                                        ' stand alone after SET.
                                        C_Data.ExecuteSQL("UPDATE RECH_KOPF SET " & Mid(alPar(0), 2) & " WHERE ID = " & NewIdRechKopf)
                                    End If
                                    If alPar(1) <> "" Then
                                        C_Data.ExecuteSQL("UPDATE RECH_KOPF_FREE SET " & Mid(alPar(1), 2) & " WHERE ID_RECH_KOPF = " & NewIdRechKopf)
                                    End If
                                    ' The remaining steps run only if the new invoice was
                                    ' finalized. Otherwise the method still returns True.
                                    If Abschliessen(pParentFrm, NewIdRechKopf, reportVorlage, True) Then
                                        ' With BELEG_STORNO_MINUS set to a nonzero value, the
                                        ' copied wood prices and goods quantities are negated
                                        ' before reinsertion.
                                        Dim bolBELEG_STORNO_MINUS As Boolean = C_Optionen.GetNumber("BELEG_STORNO_MINUS") <> 0
                                        ' Built now, before the recursive call can change
                                        ' NewIdRechKopf. The temp rows are retargeted to the id
                                        ' whose rows were parked.
                                        sqlcmd &= NewIdRechKopf & vbCrLf &
                                                  "UPDATE #ZALST1 SET ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                                  "UPDATE #ZALST3 SET ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                                  "UPDATE #ZALST4 SET ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                                  "UPDATE #ZALST5 SET ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                                  "UPDATE #ZALST6 SET ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                                  "UPDATE #ZALST7 SET ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                                  "UPDATE RECH_KOPF_DOKUMENTE SET RECH_DOKUMENT = NULL,RECH_DOKUMENT_FILE = NULL WHERE ID_RECH_KOPF = " & NewIdRechKopf
                                        ' The new invoice's detail rows are parked in session temp
                                        ' tables, so the #ZALST names must stay in the same
                                        ' connection across these C_Data calls. #ZALST2 picks up
                                        ' the deduction lines through their headers.
                                        C_Data.ExecuteSQL("SELECT * INTO #ZALST1 FROM RECH_HOLZ_ABSCHLAG_KOPF WHERE ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                               "SELECT * INTO #ZALST2 FROM RECH_HOLZ_ABSCHLAG WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF IN (SELECT ID FROM RECH_HOLZ_ABSCHLAG_KOPF WHERE ID_RECH_KOPF = " & NewIdRechKopf & ")" & vbCrLf &
                                               "SELECT * INTO #ZALST3 FROM RECH_HOLZ_COLUMN_NAMES WHERE ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                               "SELECT * INTO #ZALST4 FROM RECH_HOLZ WHERE ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                               "SELECT * INTO #ZALST5 FROM RECH_WAREN WHERE ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                               "SELECT * INTO #ZALST6 FROM RECH_MWST WHERE ID_RECH_KOPF = " & NewIdRechKopf & vbCrLf &
                                               "SELECT * INTO #ZALST7 FROM RECH_ABSCHLAG WHERE ID_RECH_KOPF = " & NewIdRechKopf)
                                        WaitCursor.Close()

                                        ' The inner call skips the prompts and takes the branch
                                        ' without a cancellation document. bolFromStorno skips the
                                        ' custom print check there. When pIstNew is set, it
                                        ' overwrites NewIdRechKopf with the id it creates.
                                        If Storno(pParentFrm, NewIdRechKopf, pIstNew, False, New ArrayList, False, True) Then
                                            WaitCursor.Show(pParentFrm)
                                            ' Applies the prepared statements. They copy the
                                            ' storno date, point all parked rows at the parked
                                            ' invoice id and clear its stored document.
                                            C_Data.ExecuteSQL(sqlcmd)
                                            If pIstNew Then
                                                ' NewIdRechKopf here can already be the id returned
                                                ' by the inner call.
                                                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET AUS_RECH_KOPF_STORNO_NEU = 1,ID_RECH_KOPF_STORNO_REF = " & pIdRechKopfByRef & " WHERE ID = " & NewIdRechKopf)
                                            End If
                                            ' Each table is copied by listing every column except
                                            ' ID, so the database assigns new identities.
                                            Dim colList As String = ""
                                            Dim tabl As DataTable = C_Data.Table("SELECT * FROM #ZALST1")
                                            For columnIndex = 0 To tabl.Columns.Count - 1
                                                If tabl.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & tabl.Columns(columnIndex).ColumnName
                                                End If
                                            Next
                                            ' Deduction headers go in one at a time so that
                                            ' SCOPE_IDENTITY gives each new id. Their child rows
                                            ' in #ZALST2 are remapped to it before #ZALST2 is
                                            ' inserted.
                                            For rowIndex As Integer = 0 To tabl.Rows.Count - 1
                                                Dim NewIDHolzAbschlagKopf As Integer = C_Data.Table("INSERT INTO RECH_HOLZ_ABSCHLAG_KOPF (" & colList & ") SELECT " & colList & " FROM #ZALST1 WHERE ID = " & tabl.Rows(rowIndex).Item("ID") & "  SELECT SCOPE_IDENTITY()").Rows(0)(0)
                                                C_Data.ExecuteSQL("UPDATE #ZALST2 SET ID_RECH_HOLZ_ABSCHLAG_KOPF = " & NewIDHolzAbschlagKopf & " WHERE ID_RECH_HOLZ_ABSCHLAG_KOPF = " & tabl.Rows(rowIndex).Item("ID"))
                                            Next
                                            tabl = Nothing

                                            Dim tbl2 As DataTable = C_Data.Table("SELECT * FROM #ZALST2")
                                            colList = ""
                                            For columnIndex = 0 To tbl2.Columns.Count - 1
                                                If tbl2.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & tbl2.Columns(columnIndex).ColumnName
                                                End If
                                            Next
                                            ' The same remapping passes each new deduction line id
                                            ' on to the wood rows in #ZALST4. So #ZALST4 must be
                                            ' inserted after this loop.
                                            For rowIndex As Integer = 0 To tbl2.Rows.Count - 1
                                                Dim NewIDHolzAbschlag As Integer = C_Data.Table("INSERT INTO RECH_HOLZ_ABSCHLAG (" & colList & ") SELECT " & colList & " FROM #ZALST2 WHERE ID = " & tbl2.Rows(rowIndex).Item("ID") & " SELECT SCOPE_IDENTITY()").Rows(0)(0)
                                                C_Data.ExecuteSQL("UPDATE #ZALST4 SET ID_RECH_HOLZ_ABSCHLAG = " & NewIDHolzAbschlag & " WHERE ID_RECH_HOLZ_ABSCHLAG = " & tbl2.Rows(rowIndex).Item("ID"))
                                            Next
                                            tbl2 = Nothing

                                            Dim tabl3 As DataTable = C_Data.Table("SELECT * FROM #ZALST3")
                                            colList = ""
                                            For columnIndex = 0 To tabl3.Columns.Count - 1
                                                If tabl3.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & tabl3.Columns(columnIndex).ColumnName
                                                End If
                                            Next
                                            For rowIndex As Integer = 0 To tabl3.Rows.Count - 1
                                                C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ_COLUMN_NAMES (" & colList & ") SELECT " & colList & " FROM #ZALST3 WHERE ID = " & tabl3.Rows(rowIndex).Item("ID"))
                                            Next
                                            tabl3 = Nothing

                                            ' Negation happens in the temp table, so the inserted
                                            ' rows carry the sign change.
                                            If bolBELEG_STORNO_MINUS Then
                                                C_Data.ExecuteSQL("UPDATE #ZALST4 SET PREIS_EINH = -1*PREIS_EINH, PREIS = -1*PREIS")
                                            End If
                                            Dim tbl4 As DataTable = C_Data.Table("SELECT * FROM #ZALST4")
                                            colList = ""
                                            For columnIndex = 0 To tbl4.Columns.Count - 1
                                                If tbl4.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & tbl4.Columns(columnIndex).ColumnName
                                                End If
                                            Next
                                            For rowIndex As Integer = 0 To tbl4.Rows.Count - 1
                                                C_Data.ExecuteSQL("INSERT INTO RECH_HOLZ (" & colList & ") SELECT " & colList & " FROM #ZALST4 WHERE ID = " & tbl4.Rows(rowIndex).Item("ID"))
                                            Next
                                            tbl4 = Nothing

                                            If bolBELEG_STORNO_MINUS Then
                                                C_Data.ExecuteSQL("UPDATE #ZALST5 SET MENGE = -1*MENGE")
                                            End If
                                            Dim tbl5 As DataTable = C_Data.Table("SELECT * FROM #ZALST5")
                                            colList = ""
                                            For columnIndex = 0 To tbl5.Columns.Count - 1
                                                If tbl5.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & (tbl5.Columns(columnIndex).ColumnName)
                                                End If
                                            Next
                                            For rowIndex As Integer = 0 To tbl5.Rows.Count - 1
                                                C_Data.ExecuteSQL("INSERT INTO RECH_WAREN (" & colList & ") SELECT " & colList & " FROM #ZALST5 WHERE ID = " & tbl5.Rows(rowIndex).Item("ID"))
                                            Next
                                            tbl5 = Nothing

                                            Dim tbl6 As DataTable = C_Data.Table("SELECT * FROM #ZALST6")
                                            colList = ""
                                            For columnIndex = 0 To tbl6.Columns.Count - 1
                                                If tbl6.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & tbl6.Columns(columnIndex).ColumnName
                                                End If
                                            Next
                                            For rowIndex As Integer = 0 To tbl6.Rows.Count - 1
                                                C_Data.ExecuteSQL("INSERT INTO RECH_MWST (" & colList & ") SELECT " & colList & " FROM #ZALST6 WHERE ID = " & tbl6.Rows(rowIndex).Item("ID"))
                                            Next
                                            tbl6 = Nothing

                                            Dim tbl7 As DataTable = C_Data.Table("SELECT * FROM #ZALST7")
                                            colList = ""
                                            For columnIndex = 0 To tbl7.Columns.Count - 1
                                                If tbl7.Columns(columnIndex).ColumnName <> "ID" Then
                                                    colList &= IIf(colList = "", "", ",") & tbl7.Columns(columnIndex).ColumnName
                                                End If
                                            Next
                                            For rowIndex As Integer = 0 To tbl7.Rows.Count - 1
                                                C_Data.ExecuteSQL("INSERT INTO RECH_ABSCHLAG (" & colList & ") SELECT " & colList & " FROM #ZALST7 WHERE ID = " & tbl7.Rows(rowIndex).Item("ID"))
                                            Next
                                            tbl7 = Nothing

                                            ' All seven tables exist on this path, so they can be
                                            ' dropped without checking.
                                            C_Data.ExecuteSQL("DROP TABLE #ZALST1" & vbCrLf &
                                                              "DROP TABLE #ZALST2" & vbCrLf &
                                                              "DROP TABLE #ZALST3" & vbCrLf &
                                                              "DROP TABLE #ZALST4" & vbCrLf &
                                                              "DROP TABLE #ZALST5" & vbCrLf &
                                                              "DROP TABLE #ZALST6" & vbCrLf &
                                                              "DROP TABLE #ZALST7")

                                            WaitCursor.Close()
                                        Else
                                            ' The inner cancellation failed. The parked rows are
                                            ' discarded and nothing is reinserted.
                                            DropStornoTempTables()
                                        End If
                                    End If
                                    ' Reached whenever no exception occurred, whether or not the
                                    ' new invoice was finalized.
                                    Storno = True
                                Catch ex As Exception
                                    WaitCursor.Close()
                                    Storno = False
                                    ' The "0" prefix only adds a leading zero to the id. The
                                    ' original's storno fields are cleared so it counts as not
                                    ' cancelled again.
                                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET BEMERKUNG_STORNO = NULL, DATUM_STORNO = NULL, ID_USERS_STORNO =  NULL WHERE ID = 0" & pIdRechKopfByRef)
                                    C_MssgBox.Meldung("FE-GL-32{" & ex.Message & "}", ucMssgBoxTyp.Critical)
                                    ' Uses the guarded drop, because the failure may have happened
                                    ' before some of the temp tables were created.
                                    DropStornoTempTables()
                                End Try
                            End If
                        Else
                            ' Without a stored invoice document, one is generated and the custom
                            ' print add-on runs before cancelling.
                            If cFDR.ExistRechDokument(pIdRechKopfByRef) = False Then
                                ReportAktualize(pIdRechKopfByRef, ReportTyp.Ausdruck)
                                ExecuteCustomAddOnDruck(pParentFrm, pIdRechKopfByRef)
                            End If
                            C_Data.ExecuteSQL($"UPDATE RECH_KOPF SET DATUM_STORNO = GETDATE(), ID_USERS_STORNO = {C_SharedData.ID_User} WHERE ID = {pIdRechKopfByRef}")
                            ' When called from the outer cancellation, the custom print check is
                            ' skipped. That check already ran for the original.
                            If Not bolFromStorno Then
                                If CustPrufungBeforePrint(pIdRechKopfByRef, "S") < 0 Then
                                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET BEMERKUNG_STORNO = NULL, DATUM_STORNO = NULL, ID_USERS_STORNO =  NULL WHERE ID = 0" & pIdRechKopfByRef)
                                    C_Lock.LockOff("ID_RECH_KOPF", pIdRechKopfByRef)
                                    Fill_HabZertifikate(pIdRechKopfByRef)
                                    Exit Function
                                End If
                            End If
                            ' An empty result means no cancellation document was produced. The
                            ' storno fields are reset and the process stops.
                            If ReportAktualize(pIdRechKopfByRef, ReportTyp.Storno) = "" Then
                                C_Data.ExecuteSQL("UPDATE RECH_KOPF SET BEMERKUNG_STORNO = NULL, DATUM_STORNO = NULL, ID_USERS_STORNO =  NULL WHERE ID = 0" & pIdRechKopfByRef)
                                C_MssgBox.Meldung("FE-GL-32{Stornodokument existiert nicht.}")
                                C_Lock.LockOff("ID_RECH_KOPF", pIdRechKopfByRef)
                                Exit Function
                            Else
                                Try
                                    WaitCursor.Show(pParentFrm)
                                    C_Data.ExecuteSQL("DELETE FROM RECH_KLR WHERE ID_RECH_KOPF = " & pIdRechKopfByRef)

                                    Dim tbl As DataTable = C_Data.Table($"SELECT ID,NUMMER,DATUM_RECH,NETTOTAGE FROM RECH_KOPF WHERE ID = {pIdRechKopfByRef}")

                                    Dim DatumRech As Date = tbl.Rows(0)("DATUM_RECH")
                                    ' Prefixing "0" turns an empty NETTOTAGE into 0. A value of 14
                                    ' becomes "014", which converts to 14.
                                    Dim nettoTage As Integer = "0" & tbl.Rows(0)("NETTOTAGE").ToString
                                    C_Data.Table("cust_wfp_RECH_KOPF_STORNO",
                                                           New SqlParameter() {C_Data.ParBindInt32("pID_RECH_KOPF", tbl.Rows(0)("ID")),
                                                                               C_Data.ParBindNVarCh("pNUMMER", 20, tbl.Rows(0)("NUMMER").ToString),
                                                                               C_Data.ParBindBit("pIST_KORREKTUR", pIstNew),
                                                                               C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                                               C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                                                               C_Data.ParBindDate("pNEW_DATUM", DatumRech),
                                                                               C_Data.ParBindDate("pNEW_NETTO_DATUM", DatumRech.AddDays(nettoTage))})
                                    tbl = Nothing
                                    ' A correction creates a new invoice whose id is returned
                                    ' through NewIdRechKopf. Otherwise the invoice goes through
                                    ' the delete procedure in cancellation mode.
                                    If pIstNew Then
                                        StornoNewRech(False, pIdRechKopfByRef, NewIdRechKopf)
                                    Else
                                        C_Data.ExecuteSQL("wfp_RECH_KOPF_DEL",
                                                              New SqlParameter() {C_Data.ParBindInt32("pIdRechKopf", pIdRechKopfByRef),
                                                                                  C_Data.ParBindInt32("pStorno", 1)})
                                    End If
                                    Storno = True
                                    WaitCursor.Close()
                                Catch ex As Exception
                                    WaitCursor.Close()
                                    Storno = False
                                    C_Data.ExecuteSQL("UPDATE RECH_KOPF SET BEMERKUNG_STORNO = NULL, DATUM_STORNO = NULL, ID_USERS_STORNO =  NULL WHERE ID = 0" & pIdRechKopfByRef)
                                    C_MssgBox.Meldung("FE-GL-32{" & ex.Message & "}", ucMssgBoxTyp.Critical)
                                    ' The generated cancellation document is removed again, so no
                                    ' document remains for an invoice that was reverted.
                                    cFDR.DeleteStornoDokument(CInt("0" & pIdRechKopfByRef))
                                End Try
                            End If
                        End If
                    End If

                End If
                End If
            End If
        End If

        C_Lock.LockOff("ID_RECH_KOPF", pIdRechKopfByRef)
        ' If no invoice was created, NewIdRechKopf is still 0. In that case the caller's id
        ' becomes 0 when pIstNew is set.
        If pIstNew Then pIdRechKopfByRef = NewIdRechKopf
    End Function

    ''' <summary>
    ''' Drops whichever of #ZALST1 to #ZALST7 exist. The OBJECT_ID check in tempdb lets it run after
    ''' a partial setup.
    ''' </summary>
    Private Shared Sub DropStornoTempTables()
        For i As Integer = 1 To 7
            C_Data.ExecuteSQL("IF OBJECT_ID('tempdb..#ZALST" & i & "') IS NOT NULL DROP TABLE #ZALST" & i)
        Next
    End Sub

End Class
