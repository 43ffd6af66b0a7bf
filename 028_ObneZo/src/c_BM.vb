' Manages BM_KOPF header records: custom stored-procedure checks, deletion under record locks,
' customer and contract selection, wood-list grouping, map points, PDF report generation, export
' and e-mail. Most writes go to BM_KOPF and are then copied into HAB_RECH_DATA. That copy covers
' only HABs not on a non-cancelled invoice of the outgoing-invoice category, which is the smallest
' T_KAT_ADRESS.ID flagged IST_AUSGANGSRECHNUNG. A contract change runs SaveHAB_RECH_DATA before
' UpdateVertrag, so the rows exist before prices and quantity configurations are set. CONFIG_HOLZ
' stores the wood-list layout as "column ids;...|grouping flag|group count" and is read by
' SaveCol, UpdateVertrag and GenTabrowHolz.
Imports System.IO
Imports DevExpress.XtraReports.UI
Public Class c_BM
    ''' <summary>
    ''' Private constructor keeps code outside the class from creating instances; the shared members
    ''' are called on the class itself.
    ''' </summary>
    Private Sub New()
    End Sub
    ''' <summary>
    ''' Selects which of the two documents a call works on; CustPrufungBeforePrint maps Kunde to
    ''' type code "K" and Spediteur to "F" for its stored procedure.
    ''' </summary>
    Public Enum ReportTyp
        Kunde = 1
        Spediteur = 2
    End Enum
    ''' <summary>
    ''' Runs the custom print check procedure and returns 1 to continue or -1 to stop. Only the
    ''' first result row is read: column 0 is the message type and column 1 the text, with a
    ''' fallback text naming the procedure if the text is blank. An empty result, or one with fewer
    ''' than two columns, leaves the default 1. SetAbschliessen calls this for both report types and
    ''' stops on any negative value.
    ''' </summary>
    Public Shared Function CustPrufungBeforePrint(ByVal pIdBM_Kopf As Integer, pReportDruck As c_BM.ReportTyp) As Integer
        Dim intReturn As Integer = 1
        ' Stays empty if pReportDruck holds a value other than the two enum members, and is then
        ' sent as the type parameter unchanged.
        Dim strArt As String = ""
        If pReportDruck = ReportTyp.Spediteur Then
            strArt = "F"
        ElseIf pReportDruck = ReportTyp.Kunde Then
            strArt = "K"
        End If
        Dim strProc As String = "cust_wfp_BM_DRUCK_PRUF"
        ' The array bound 3 gives four slots, filled below with header ID, user, ACL and type
        ' code.
        Dim sqlPar(3) As Microsoft.Data.SqlClient.SqlParameter
        sqlPar(0) = DorlaVex.C_Data.ParBindInt32("pID_KOPF", pIdBM_Kopf)
        sqlPar(1) = DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)
        sqlPar(2) = DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)
        sqlPar(3) = DorlaVex.C_Data.ParBindNVarCh("pTYPE", 12, strArt)
        Dim dtProcResult As DataTable = DorlaVex.C_Data.Table(strProc, sqlPar)
        ' The guard keeps the Rows(0).Item(1) reads below from failing on an empty or too narrow
        ' result.
        If dtProcResult.Rows.Count <> 0 AndAlso dtProcResult.Columns.Count >= 2 Then
            Dim strMsgType As String = dtProcResult.Rows(0).Item(0).ToString
            Dim strMessage As String = dtProcResult.Rows(0).Item(1).ToString
            If Trim(dtProcResult.Rows(0).Item(1).ToString) = "" Then
                strMessage = "leer sp ( " & strProc & "  )"
            End If
            ' INFO only informs and falls through to return 1; FEHLER always blocks; SICHER lets
            ' the user decide, Yes continuing with 1 and No stopping with -1; any other type
            ' continues with 1.
            Select Case strMsgType
                Case "INFO"
                    LanviVo.C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.Info)
                Case "FEHLER"
                    LanviVo.C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.cancel)
                    intReturn = -1
                    ' Jumps straight to the single return; intReturn already holds the outcome.
                    GoTo End_Rtn
                Case "SICHER"
                    If LanviVo.C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                        intReturn = 1
                        GoTo End_Rtn
                    Else
                        intReturn = -1
                        GoTo End_Rtn
                    End If
                Case Else
                    intReturn = 1
            End Select
        End If
End_Rtn:
        Return intReturn
    End Function
    ''' <summary>
    ''' Runs the custom delete check procedure over every result row in order and returns False as
    ''' soon as a row blocks. INFO rows are shown and the loop goes on; FEHLER shows the text and
    ''' stops with False; SICHER asks Yes/No and stops with False on anything but Yes, while Yes
    ''' goes on to the next row. Rows with other types are skipped, and with no rows at all the
    ''' result stays True.
    ''' </summary>
    Private Shared Function CustPrufungBeforeDelete(ByVal pIdBM_Kopf As Integer) As Boolean
        Dim bolRetrun As Boolean = True
        Dim strProc As String = "cust_wfp_BM_KOPF_DEL_PRUF"
        Dim sqlPar(2) As Microsoft.Data.SqlClient.SqlParameter
        sqlPar(0) = DorlaVex.C_Data.ParBindInt32("pID_BM_KOPF", pIdBM_Kopf)
        sqlPar(1) = DorlaVex.C_Data.ParBindInt32("pID_USERS", LanviVo.C_SharedData.ID_User)
        sqlPar(2) = DorlaVex.C_Data.ParBindInt32("pID_ACL", LanviVo.C_SharedData.ID_ACL)

        Dim dtProcResult As DataTable = DorlaVex.C_Data.Table(strProc, sqlPar)
        If dtProcResult.Rows.Count <> 0 AndAlso dtProcResult.Columns.Count >= 2 Then
            For i As Integer = 0 To dtProcResult.Rows.Count - 1
                ' A blank text column is replaced by a diagnostic string listing the procedure
                ' name and the three values sent, so the user still sees which check produced the
                ' row.
                Dim strMessage As String = IIf(Trim(dtProcResult.Rows(i).Item(1).ToString) = "", "leer sp ( " & strProc & " pID_RECH_KOPF =" & pIdBM_Kopf & ", " & "pID_USERS=" & LanviVo.C_SharedData.ID_User & ", " & "pID_ACL=" & LanviVo.C_SharedData.ID_ACL & " )", dtProcResult.Rows(i).Item(1).ToString)
                Dim strMSGType As String = dtProcResult.Rows(i).Item(0).ToString
                Select Case strMSGType
                    Case "INFO"
                        LanviVo.C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.Info)
                        Continue For
                    Case "FEHLER"
                        LanviVo.C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.cancel)
                        bolRetrun = False
                        Exit For
                    Case "SICHER"
                        If LanviVo.C_MssgBox.ucMssgBox(strMessage, LanviVo.ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                            bolRetrun = False
                            Exit For
                        End If
                End Select
            Next
        End If
        Return bolRetrun
    End Function
    ''' <summary>
    ''' Checks whether the header is complete enough to keep: a customer address must be set and at
    ''' least one BM_HAB row must exist. Missing items are collected as localized texts into one
    ''' message, and the user is asked whether to delete the header. Yes deletes it through delete
    ''' without a second confirmation and still returns True; No returns False. A complete header
    ''' returns True without any prompt.
    ''' </summary>
    Public Shared Function CheckDokument(ByVal pIdBM_Kopf As Integer) As Boolean
        Dim bolRetrun As Boolean = True
        Dim strMsg As String = ""
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM BM_KOPF WHERE ID=" & pIdBM_Kopf)
        ' A NULL customer column becomes an empty string through ToString, which marks the
        ' customer as missing; when no header row matches, this test is skipped.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)("ID_ADR_KU").ToString = "" Then
            ' Messages are joined with line breaks: the first is added alone, each later one gets
            ' a vbCrLf in front.
            strMsg += IIf(strMsg = "", "", vbCrLf) & WfpLocCore.C_Loc.MeldungText("FE-HV-06")
        End If
        dt = Nothing
        ' COUNT always yields exactly one row, so Rows(0) below exists; the "0" prefix keeps the
        ' literal numeric, e.g. ID 42 becomes 042, which SQL reads as 42.
        dt = DorlaVex.C_Data.Table("SELECT ISNULL(A.CNT,0) AS CNT FROM (SELECT COUNT(ID) AS CNT FROM BM_HAB WHERE ID_BM_KOPF =0" & pIdBM_Kopf & ") A")
        If dt.Rows(0)("CNT") = 0 Then
            strMsg += IIf(strMsg = "", "", vbCrLf) & WfpLocCore.C_Loc.MeldungText("FE-HV-07")
        End If
        If strMsg <> "" Then
            ' The collected texts are placed inside the braces after the SI-BM-01 key as the
            ' content shown with that message.
            If LanviVo.C_MssgBox.Meldung("SI-BM-01{" & strMsg & vbCrLf & "}", LanviVo.ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
                c_BM.delete(pIdBM_Kopf, False)
            Else
                bolRetrun = False
            End If
        End If
        Return bolRetrun
    End Function
    ''' <summary>
    ''' Deletes one or more headers given as a comma-separated ID string and returns True if at
    ''' least one was deleted. With bolQuestion it first refuses when any header is open in its
    ''' form, then asks for confirmation. All headers are locked before anything is deleted, and if
    ''' one lock fails nothing is deleted. Each header then passes the custom delete check and is
    ''' deleted in its own transaction, so one failure does not undo the others. Locks are released
    ''' for all IDs at the end.
    ''' </summary>
    Public Shared Function delete(IDs As String, bolQuestion As Boolean) As Boolean

        Dim delOK As Boolean = False
        ' Split yields one text entry per ID, e.g. "5,8" gives {"5","8"}; entries are passed as
        ' text for locking and converted implicitly where an Integer parameter is expected.
        Dim lID As String() = Split(IDs, ",")
        If bolQuestion Then
            For i As Integer = 0 To UBound(lID)
                If c_mdiRun.RunF_BM_isOpen(lID(i)) Then
                    ' Leaving through Fin skips both lock and unlock steps, since nothing is
                    ' locked yet, and returns False.
                    GoTo Fin
                End If
            Next
            ' Anything but Yes ends the method before locking and returns False.
            If LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo) <> MsgBoxResult.Yes Then
                GoTo Fin
            End If
        End If

        ' Locks are taken in ID order and the loop stops at the first failure, so later IDs stay
        ' unlocked.
        Dim IsLocked As Boolean = True
        For i As Integer = 0 To UBound(lID)
            If Not LanviVo.C_Lock.LockOn("ID_BM_KOPF", lID(i)) Then
                IsLocked = False
                Exit For
            End If
        Next

        If Not IsLocked Then
            ' Skips creating #HRD and deleting, but still runs the unlock loop over every ID,
            ' including IDs that were never locked.
            GoTo Delete_Lock_off
        End If

        ' #HRD collects the HAB_RECH_DATA IDs of deleted headers; as a # table it lives in the
        ' current database session, so the later SELECT and DROP depend on running on the same
        ' connection.
        DorlaVex.C_Data.ExecuteSQL("CREATE TABLE #HRD (ID int)")

        'Vor Löschen Habzertifikat Kunde aktualisieren
        For i As Integer = 0 To UBound(lID)
            ' Headers rejected by the custom check are skipped here; any message comes from the
            ' check itself.
            If CustPrufungBeforeDelete(lID(i)) Then
                DorlaVex.C_Data.BeginTransaction()
                Try
                    ' Collects this header's HAB_RECH_DATA rows of the outgoing-invoice category
                    ' whose HAB is not on a non-cancelled invoice of that category. It runs before
                    ' the delete procedure, so the join still sees the header's rows as they were,
                    ' and inside the transaction, so a rollback also discards these collected IDs.
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO #HRD (ID) SELECT HAB_RECH_DATA.ID FROM BM_KOPF LEFT JOIN (Select MIN(ID) As ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A On 1=1 INNER JOIN BM_HAB On BM_HAB.ID_BM_KOPF = BM_KOPF.ID LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID) RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS And BM_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND BM_KOPF.ID = " & lID(i))
                    DorlaVex.C_Data.ExecuteSQL("wfp_BM_KOPF_DEL", DorlaVex.C_Data.ParBindInt32("pIdKopf", lID(i)))
                    ' delOK becomes True once any header's delete procedure has run, which decides
                    ' whether the collected IDs are processed after the loop.
                    delOK = True
                    DorlaVex.C_Data.Commit()
                Catch ex As Exception
                    ' The error is shown and the transaction rolled back, then the loop continues
                    ' with the next ID.
                    LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.cancel)
                    DorlaVex.C_Data.Rollback()
                End Try
            End If
        Next

        If delOK Then
            ' Passes a subquery text rather than an ID list, so the IN clause of
            ' LoschenHAB_RECH_DATA reads #HRD directly; whether rows change there depends on an
            ' option and a user prompt.
            c_BM.LoschenHAB_RECH_DATA("SELECT ID FROM #HRD")
        End If
        ' Dropped before the unlock loop; the lock-failure path never created the table and jumps
        ' past this line.
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #HRD")

Delete_Lock_off:
        ' Runs on both the normal path and the lock-failure path.
        For i As Integer = 0 To UBound(lID)
            LanviVo.C_Lock.LockOff("ID_BM_KOPF", lID(i))
        Next

Fin:
        Return delOK
    End Function
    ''' <summary>
    ''' Opens the wood-list form for the header in "BM_HDS" mode, returns its RunMDI result and
    ''' disposes the form afterwards.
    ''' </summary>
    Public Shared Function ShowHolz(ByVal pIdBM_Kopf As Integer, pAddCaption As String) As Boolean
        Dim retVal As Boolean
        Dim fFolder As New F_IZ_Ribb
        retVal = fFolder.RunMDI("BM_HDS", pIdBM_Kopf, False, pAddCaption)
        fFolder.Dispose()
        Return retVal
    End Function

    ''' <summary>
    ''' Overload with no address filter.
    ''' </summary>
    Public Shared Function AuswahlAdr(ByVal pReadOnly As Boolean, ByVal pIdBM_Kopf As Integer, pAddCaption As String) As Integer
        Return c_BM.AuswahlAdr(pReadOnly, pIdBM_Kopf, pAddCaption, "")
    End Function
    ''' <summary>
    ''' Lets the user pick the customer address and returns the resulting address ID, 0 if none. The
    ''' current customer is read first and handed to the search, and each confirmed search stores
    ''' the choice through UpdateAdrKunde. The loop ends once adrKundeID is non-zero at the check;
    ''' while it is zero and a caption is given, the user may confirm leaving without a customer,
    ''' and with an empty caption the search reopens.
    ''' </summary>
    Public Shared Function AuswahlAdr(ByVal pReadOnly As Boolean, ByVal pIdBM_Kopf As Integer, pAddCaption As String, pWhere_Ids As String) As Integer
        Dim AdrSearch As New CalneRio.F_Adresse_Suchen With {
             .WhereIDsAdr = pWhere_Ids
        }

        Dim adrKundeID As Integer = 0
        Dim dtFill As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM BM_KOPF WHERE BM_KOPF.ID = " & pIdBM_Kopf)
        If dtFill.Rows.Count > 0 Then
            ' A NULL customer leaves adrKundeID at 0, which the loop condition treats as not yet
            ' chosen.
            If Not IsDBNull(dtFill.Rows(0).Item(0)) Then
                adrKundeID = dtFill.Rows(0).Item(0)
            End If
        End If
        dtFill = Nothing

        'Bestimmung des Art der AUSGANGS RECHNUNG zur unterscheidung Kunde/Lieferant
        Dim strTyp As String = DorlaVex.C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE ID IN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1)").Rows(0).Item(0).ToString
        Do

            If AdrSearch.Run(pReadOnly, adrKundeID, "ADR_" & strTyp & "_HELP", pAddCaption, LanviVo.C_SharedData.ID_ACL) Then

                ' Stores the address on the header and on the non-invoiced HAB_RECH_DATA rows; if
                ' the customer changed, UpdateAdrKunde also clears the contract.
                UpdateAdrKunde(pIdBM_Kopf, adrKundeID)
            End If
        Loop Until adrKundeID <> 0 OrElse (pAddCaption <> "" AndAlso LanviVo.C_MssgBox.Meldung("SI-BM-01{" & WfpLocCore.C_Loc.MeldungText("FE-HV-06") & vbCrLf & "}", LanviVo.ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes)

        AdrSearch.Dispose()

        Return adrKundeID
    End Function
    ''' <summary>
    ''' Returns the header's customer address ID or 0. Prefixing "0" lets CInt convert both a NULL
    ''' column ("" to "0", i.e. 0) and a value ("17" to "017", i.e. 17); a missing header also gives
    ''' 0.
    ''' </summary>
    Public Shared Function GetAdrKundeID(ByVal pIdBM_Kopf As Integer) As Integer
        Dim retVal As Integer
        Dim dtAdrFill As DataTable = DorlaVex.C_Data.Table("SELECT BM_KOPF.ID_ADR_KU   FROM BM_KOPF WHERE BM_KOPF.ID = 0" & pIdBM_Kopf)
        If dtAdrFill.Rows.Count > 0 Then
            retVal = CInt("0" & dtAdrFill.Rows(0).Item("ID_ADR_KU").ToString)
        Else
            retVal = 0
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Same pattern as GetAdrKundeID for the contract ID: a NULL column or a missing header yields
    ''' 0.
    ''' </summary>
    Public Shared Function GetVertragID(ByVal pIdBM_Kopf As Integer) As Integer
        Dim retVal As Integer
        Dim dtAdrFill As DataTable = DorlaVex.C_Data.Table("SELECT BM_KOPF.ID_VERTRAG_KOPF   FROM BM_KOPF WHERE BM_KOPF.ID = 0" & pIdBM_Kopf)
        If dtAdrFill.Rows.Count > 0 Then
            retVal = CInt("0" & dtAdrFill.Rows(0).Item("ID_VERTRAG_KOPF").ToString)
        Else
            retVal = 0
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Lets the user choose a contract for the header and returns whether the assignment changed.
    ''' Candidates must match the outgoing-invoice category type, be released and not closed, and
    ''' belong to no customer or to the header's customer. They must also pass the ACL filter built
    ''' for the header's ACL. With no candidate the dialog is skipped and True is returned, after an
    ''' error message when pShowMessage is set. After a change, HAB_RECH_DATA rows are created and
    ''' the contract, quantities and prices are applied to them.
    ''' </summary>
    Public Shared Function AuswahlVertrag(ByRef pParentFormByRef As Object, ByVal pIdBM_Kopf As Integer, pAddCaption As String, pShowMessage As Boolean) As Boolean

        Dim strTabNummern As String
        Dim bolModified As Boolean = False
        Dim bolShowAuswahlFrm As Boolean = True
        Dim intIDAuswahl As Integer
        Dim intIDAclBM As Integer = 0
        Dim strTypAusgangRechnung As String = ""
        Dim intIDAdr As Integer = 0

        Dim dtFill As DataTable = DorlaVex.C_Data.Table("SELECT BM_KOPF.ID_VERTRAG_KOPF,BM_KOPF.ID_ACL, BM_KOPF.ID_ADR_KU  FROM BM_KOPF  WHERE BM_KOPF.ID = " & pIdBM_Kopf)
        ' Only an exact single match fills the values; otherwise ACL and customer stay 0, and the
        ' customer filter below compares against 0.
        If dtFill.Rows.Count = 1 Then
            Dim intKorrektur As Integer = CInt("0" & dtFill.Rows(0).Item("ID_VERTRAG_KOPF").ToString)
            intIDAclBM = CInt("0" & dtFill.Rows(0).Item("ID_ACL").ToString)
            intIDAdr = CInt("0" & dtFill.Rows(0).Item("ID_ADR_KU").ToString)

        End If
        dtFill = Nothing

        'Bestimmung des Art der AUSGANGS RECHNUNG zur unterscheidung Kunde/Lieferant
        dtFill = DorlaVex.C_Data.Table("SELECT TOP 1 TYP FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1")
        If dtFill.Rows.Count > 0 Then
            strTypAusgangRechnung = dtFill.Rows(0).Item("TYP").ToString
        End If
        dtFill = Nothing

        ' The FROM text for generator entry 22 is handed as the third argument to the call for
        ' entry 25, and the result is the table text used for the existence check and the dialog.
        strTabNummern = WfpNGgen.C_GenOld.GetFrom("VERTRAG", 25, WfpNGgen.C_GenOld.GetFrom("VERTRAG", 22, ""))

        ' The ACL fragment is appended directly after the closing bracket, so it has to carry its
        ' own leading operator or be empty.
        Dim strWhere As String = " T_KAT_ADRESS.TYP= '" & strTypAusgangRechnung & "'  AND VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL AND (ID_ADR_KU IS NULL OR ID_ADR_KU = " & intIDAdr & ")" &
                WfpNGgen.C_Selection.ACL("VERTRAG_KOPF", intIDAclBM)

        ' Only tests that at least one candidate exists; the same table text and filter are then
        ' passed to the dialog.
        bolShowAuswahlFrm = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.ID FROM  " & strTabNummern & "WHERE " & strWhere).Rows.Count > 0

        If pShowMessage And Not bolShowAuswahlFrm Then
            LanviVo.C_MssgBox.Meldung("FE-G1-07", LanviVo.ucMssgBoxTyp.cancel)
        End If

        ' True here means no block for the caller, although nothing was changed.
        If Not bolShowAuswahlFrm Then
            Return True
        End If


        Dim fAuswahl As New F_Vertrag_Auswahl
        ' intIDAuswahl is read afterwards as the chosen contract: with a change, 0 clears the
        ' contract and a positive ID sets it; without a change nothing is written.
        bolModified = fAuswahl.Run(intIDAuswahl, strTabNummern, strWhere, "'" & strTypAusgangRechnung & "'", True, pAddCaption)
        fAuswahl.Dispose()

        If bolModified And intIDAuswahl = 0 Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", ID_VERTRAG_KOPF = NULL WHERE ID = " & pIdBM_Kopf)
        ElseIf bolModified And intIDAuswahl > 0 Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User & ", ID_VERTRAG_KOPF = " & intIDAuswahl & " WHERE ID = " & pIdBM_Kopf)
        End If

        ' Order matters: SaveHAB_RECH_DATA first inserts missing HAB_RECH_DATA rows and copies the
        ' new contract, then UpdateVertrag recomputes quantity configurations and prices on those
        ' rows.
        If bolModified Then
            c_BM.SaveHAB_RECH_DATA(pIdBM_Kopf)
            c_BM.UpdateVertrag(pParentFormByRef, pIdBM_Kopf)
        End If
        Return bolModified
    End Function
    Public Shared Function AuswahlVertrag(ByRef pParentFormByRef As Object, ByVal pIdBM_Kopf As Integer, pAddCaption As String) As Boolean

        Return AuswahlVertrag(pParentFormByRef, pIdBM_Kopf, pAddCaption, False)
    End Function
    ''' <summary>
    ''' True when the single header passes, i.e. has at least one BM_HAB row.
    ''' </summary>
    Public Shared Function EnableDruck(ByVal pIdBM_Kopf As Integer) As Boolean
        Return EnableDruck(New List(Of Integer) From {pIdBM_Kopf}).Count > 0
    End Function
    ''' <summary>
    ''' Returns the subset of header IDs that have at least one BM_HAB row and so can be printed.
    ''' Headers without rows are named together in one FE-BM-09 message; IDs without a BM_KOPF row
    ''' appear in neither group.
    ''' </summary>
    Public Shared Function EnableDruck(ByVal pListIds As List(Of Integer)) As List(Of Integer)
        Dim listPid As New List(Of Integer)
        Dim pListIdsSelected As String = ""
        For i As Integer = 0 To pListIds.Count - 1
            ' Builds "5,8" from {5, 8}; the query writes "0" in front, giving IN (05,8), which SQL
            ' reads as 5 and 8, and an empty list yields IN (0).
            pListIdsSelected += IIf(pListIdsSelected = "", "", ",") & pListIds(i)
        Next

        Dim listName As String = ""
        ' The LEFT JOIN with ISNULL turns headers without BM_HAB rows into H_CNT 0 instead of
        ' dropping them from the result.
        Dim dtBM_Kopf As DataTable = DorlaVex.C_Data.Table(" Select BM_KOPF.ID, BM_KOPF.ID_ADR_KU,ISNULL(HOLZ.H_CNT,0) H_CNT , BM_KOPF.NAME " &
                                                             " FROM BM_KOPF  " &
                                                             " LEFT JOIN (Select COUNT(ID) As H_CNT ,ID_BM_KOPF FROM BM_HAB WHERE ID_BM_KOPF IN (0" & pListIdsSelected & ") GROUP BY ID_BM_KOPF ) As HOLZ On HOLZ.ID_BM_KOPF = BM_KOPF.ID " &
                                                             " WHERE BM_KOPF.ID IN (0" & pListIdsSelected & ") ")
        For i As Integer = 0 To dtBM_Kopf.Rows.Count - 1
            If dtBM_Kopf.Rows(i)("H_CNT") = 0 Then
                listName += IIf(listName = "", "", ",") & dtBM_Kopf.Rows(i)("NAME").ToString
            Else
                listPid.Add(CInt(dtBM_Kopf.Rows(i)("ID").ToString))
            End If
        Next
        dtBM_Kopf = Nothing
        If listName <> "" Then
            LanviVo.C_MssgBox.Meldung("FE-BM-09{" & listName & "}", LanviVo.ucMssgBoxTyp.cancel)
        End If
        Return listPid
    End Function
    ''' <summary>
    ''' Reports whether the stored document of the given type exists for the header; any other enum
    ''' value returns False.
    ''' </summary>
    Public Shared Function ExistDocument(ByVal pIdBM_Kopf As Integer, pTypeDocument As ReportTyp) As Boolean
        Dim fileExist As Boolean = False
        Dim cFileSystem As New LanreTo.C_Dok_File_BM
        Select Case pTypeDocument
            Case ReportTyp.Kunde
                fileExist = cFileSystem.ExistKundeDokument(pIdBM_Kopf)
            Case ReportTyp.Spediteur
                fileExist = cFileSystem.ExistSpediteurDokument(pIdBM_Kopf)
        End Select
        Return fileExist
    End Function
    ''' <summary>
    ''' Makes sure each HAB of the header that is not on a non-cancelled outgoing-category invoice
    ''' has a HAB_RECH_DATA row for that category. It then copies the header's contract and customer
    ''' into those rows and refreshes the certificates of all the header's HABs. The insert only
    ''' adds rows that do not exist yet, so repeated calls do not duplicate them.
    ''' </summary>
    Public Shared Sub SaveHAB_RECH_DATA(ByVal pIdBM_Kopf As Integer)

        ' Subquery A is one row with the smallest category ID flagged IST_AUSGANGSRECHNUNG;
        ' RECH_HOLZ_TMP lists HABs on non-cancelled invoices of that category, and
        ' "RECH_HOLZ_TMP.ID_HAB IS NULL" keeps only the other HABs. The LEFT JOIN to HAB_RECH_DATA
        ' with "ID IS NULL" keeps only HABs still without a row. Creator and last editor are both
        ' the current user.
        DorlaVex.C_Data.ExecuteSQL("INSERT INTO HAB_RECH_DATA (ID_HAB,ID_USERS,ID_USERS_ANDERUNG,ID_T_KAT_ADRESS) " &
                                     "Select BM_HAB.ID_HAB," & LanviVo.C_SharedData.ID_User & "," & LanviVo.C_SharedData.ID_User & ",A.ID_T_KAT_ADRESS " &
                                     "FROM BM_KOPF   " &
                                     "LEFT JOIN (Select MIN(ID) As ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A On 1=1 " &
                                     "INNER JOIN BM_HAB On BM_HAB.ID_BM_KOPF = BM_KOPF.ID " &
                                     "LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                     " FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                     " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL " &
                                     " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                     ") RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB " &
                                     "LEFT JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS And BM_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                                     "WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND HAB_RECH_DATA.ID Is NULL And BM_KOPF.ID = " & pIdBM_Kopf)
        ' Same row selection as the insert but with an INNER JOIN, so only existing rows are
        ' updated, including those just inserted; NULL values in the header are copied as NULL.
        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA Set ID_VERTRAG_KOPF= BM_KOPF.ID_VERTRAG_KOPF,ID_ADR         = BM_KOPF.ID_ADR_KU " &
                                     "FROM BM_KOPF " &
                                     "LEFT JOIN (Select MIN(ID) As ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A On 1=1 " &
                                     "INNER JOIN BM_HAB On BM_HAB.ID_BM_KOPF = BM_KOPF.ID " &
                                     "LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                     " FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                     " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL " &
                                     " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                     ") RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB " &
                                     "INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS And BM_HAB.ID_HAB = HAB_RECH_DATA.ID_HAB " &
                                     "WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND BM_KOPF.ID = " & pIdBM_Kopf)

        ' Certificates are refreshed for every HAB linked to the header, invoiced or not; the "0"
        ' prefix keeps the number a valid numeric literal.
        c_hab.Fill_HabZertifikate($" HAB.ID IN ( SELECT ID_HAB FROM BM_HAB WHERE BM_HAB.ID_BM_KOPF=0{pIdBM_Kopf}  )", "BM_KOPF")
    End Sub
    ''' <summary>
    ''' Clears contract and customer on the HAB_RECH_DATA rows whose IDs the given SQL text yields,
    ''' stamping change date and user. It acts only when the LOSCHEN_BMREGS option equals 1 and the
    ''' user confirms SI-BM-07; otherwise the rows stay untouched. The argument is placed inside IN
    ''' ( ), so it may be an ID list or a subquery such as "SELECT ID FROM #HRD".
    ''' </summary>
    Public Shared Sub LoschenHAB_RECH_DATA(ByVal SQLid_HAB As String)
        If LanviVo.C_Optionen.GetNumber("LOSCHEN_BMREGS") = 1 AndAlso LanviVo.C_MssgBox.Meldung("SI-BM-07", LanviVo.ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then
            DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA Set ID_VERTRAG_KOPF= NULL,ID_ADR         = NULL,DATUM_ANDERUNG = GETDATE(),ID_USERS_ANDERUNG = " & LanviVo.C_SharedData.ID_User & " WHERE ID IN (" & SQLid_HAB & ")")
        End If
    End Sub
    ''' <summary>
    ''' Builds a header's wood-list table from the chosen column IDs, optionally collapsing rows
    ''' with equal group values and adding subtotal rows per group level plus a final total row. The
    ''' SQL orders by the grouping columns so equal groups are adjacent. One pass over the rows sums
    ''' non-group columns into accumulator rows and writes a row whenever the next row starts a new
    ''' group. alFormat returns each column's display format in alID order, and the last column
    ''' SUBTOTAL marks total rows.
    ''' </summary>
    Public Shared Function GenHolzBMDt(ByVal pIdBM_Kopf As Integer, ByVal alID As ArrayList, ByVal pIstGrouping As Boolean, ByVal pNumberOfGroups As Integer, ByRef alFormat As ArrayList, ByVal pTypGenDt As String) As DataTable
        Dim dtreturn As DataTable = Nothing

        ' Entry 39 is the base FROM text of the BM_HDS generator; each column below may extend it,
        ' and the base part is later replaced by a join limited to this header.
        Dim strTab As String = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("BM_HDS"), 39, "")

        Dim strColumns As String = ""
        Dim strOrder As String = ""

        Dim alIstGrouping As New ArrayList
        alFormat = New ArrayList
        Dim strCheckGroupByColName As String = ""
        For i As Integer = 0 To alID.Count - 1
            Dim strFormat As String = ""
            ' Columns are aliased COL1, COL2, ... by position, so result column i belongs to
            ' alID(i), and the other lists built here share that index.
            Dim strColname As String = "COL" & i + 1
            strColumns += IIf(strColumns = "", "", ",") & WfpNGgen.C_Gen.GetColumn(WfpNGgen.C_Gen.TypGen("BM_HDS"), alID(i), False, False, strFormat) & " as " & strColname

            ' Column 256 is remembered so its output columns are created without a type below,
            ' which makes them string columns able to hold a "min-max" range text.
            If alID(i) = 256 Then
                strCheckGroupByColName = strColname
            End If

            alFormat.Add(strFormat)


            strTab = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("BM_HDS"), alID(i), strTab)

            ' A column counts as grouping when the generator returns a non-empty grouping
            ' expression for it; its 1-based position goes into ORDER BY, e.g. grouping at
            ' positions 1 and 3 gives "ORDER BY 1,3".
            alIstGrouping.Add(WfpNGgen.C_Gen.GetColumn(WfpNGgen.C_Gen.TypGen("BM_HDS"), alID(i), True, True) <> "")
            If alIstGrouping(alIstGrouping.Count - 1) Then
                strOrder += IIf(strOrder = "", "", ",") & i + 1
            End If
        Next

        ' The base FROM text is swapped for the HAB_KOPF-HAB-BM_HAB join filtered on this header,
        ' so the extensions added by the columns stay attached.
        strTab = Replace(strTab, WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("BM_HDS"), 39, ""), $"HAB_KOPF INNER JOIN HAB On HAB.ID_HAB_KOPF = HAB_KOPF.ID INNER JOIN BM_HAB On BM_HAB.ID_HAB = HAB.ID And BM_HAB.ID_BM_KOPF = {pIdBM_Kopf}")

        ' SUBTOTAL is always 0 from SQL; only the total rows added in code set it to True.
        strColumns += IIf(strColumns = "", "", ",") & "CAST(0 As bit) As SUBTOTAL"

        Dim strSQL As String = "Select " & strColumns & " FROM " & strTab & IIf(strOrder = "", "", " ORDER BY " & strOrder)

        Dim dtGroup As New DataTable
        ' dtGroup receives the output rows. dtFuellSum holds running totals, one row per level:
        ' row 0 for the current collapsed detail row, rows 1 to pNumberOfGroups for the group
        ' levels, and the last row for the grand total.
        Dim dtFuellSum As New DataTable

        Dim dtBm As DataTable = DorlaVex.C_Data.Table(strSQL)
        For i As Integer = 0 To dtBm.Columns.Count - 1
            If dtBm.Columns(i).ColumnName = strCheckGroupByColName Then
                dtGroup.Columns.Add(dtBm.Columns(i).ColumnName)
                dtFuellSum.Columns.Add(dtBm.Columns(i).ColumnName)
            Else
                dtGroup.Columns.Add(dtBm.Columns(i).ColumnName, dtBm.Columns(i).DataType)
                dtFuellSum.Columns.Add(dtBm.Columns(i).ColumnName, dtBm.Columns(i).DataType)
            End If

        Next

        ' Adds pNumberOfGroups + 2 accumulator rows, e.g. 4 rows for 2 group levels.
        For i As Integer = 0 To pNumberOfGroups + 1
            dtFuellSum.Rows.Add(dtFuellSum.NewRow)
        Next

        Dim drGroup As DataRow

        For i As Integer = 0 To dtBm.Rows.Count - 1
            ' Index of the first grouping column whose value changes after this row, or -1 when
            ' this row and the next share all grouping values.
            Dim intGroupBy As Integer = -1


            For col As Integer = 0 To alIstGrouping.Count - 1

                ' Non-grouping columns feed every accumulator row; row 0 is left out when
                ' pIstGrouping is False because detail rows are then copied raw. NULL values are
                ' ignored, and an empty accumulator takes the first value as it is.
                If alIstGrouping(col) = False Then
                    If Not IsDBNull(dtBm.Rows(i).Item(col)) Then
                        For c As Integer = IIf(pIstGrouping, 0, 1) To dtFuellSum.Rows.Count - 1
                            If IsDBNull(dtFuellSum.Rows(c).Item(col)) Then
                                dtFuellSum.Rows(c).Item(col) = dtBm.Rows(i).Item(col)
                            Else
                                ' Columns 248 to 256 keep a "min-max" range text instead of a sum.
                                ' Example: stored "3", new value 5 gives "3-5"; a later 2 gives
                                ' "2-5"; equal ends collapse to one value, so "4" with 4 stays
                                ' "4". All other columns are added up with +=.
                                Select Case alID(col)
                                    Case 248, 249, 250, 251, 252, 253, 254, 255
                                        Dim arArr() = Split(dtFuellSum.Rows(c).Item(col), "-")
                                        If UBound(arArr) = 0 Then
                                            ReDim Preserve arArr(1)
                                            arArr(1) = arArr(0)
                                        End If
                                        arArr(0) = IIf(arArr(0) > dtBm.Rows(i).Item(col), dtBm.Rows(i).Item(col), arArr(0))
                                        arArr(1) = IIf(arArr(1) < dtBm.Rows(i).Item(col), dtBm.Rows(i).Item(col), arArr(1))
                                        dtFuellSum.Rows(c).Item(col) = arArr(0) & IIf(arArr(0) = arArr(1), "", "-" & arArr(1))

                                    Case 256 ' 31.10.2022
                                        Dim arArr() = Split(dtFuellSum.Rows(c).Item(col), "-")
                                        If UBound(arArr) = 0 Then
                                            ReDim Preserve arArr(1)
                                            arArr(1) = arArr(0)
                                        End If
                                        arArr(0) = IIf(arArr(0) > dtBm.Rows(i).Item(col), dtBm.Rows(i).Item(col), arArr(0))
                                        arArr(1) = IIf(arArr(1) < dtBm.Rows(i).Item(col), dtBm.Rows(i).Item(col), arArr(1))
                                        dtFuellSum.Rows(c).Item(col) = arArr(0) & IIf(arArr(0) = arArr(1), "", "-" & arArr(1))

                                    Case Else
                                        dtFuellSum.Rows(c).Item(col) += dtBm.Rows(i).Item(col)
                                End Select
                            End If
                        Next
                    End If
                ElseIf intGroupBy = -1 Then
                    ' For grouping columns only the first change is recorded: on the last data row
                    ' the first grouping column always closes, otherwise a change is a switch
                    ' between NULL and non-NULL or two different non-NULL values in this row and
                    ' the next.
                    If i = dtBm.Rows.Count - 1 Then
                        intGroupBy = col
                    ElseIf Not IsDBNull(dtBm.Rows(i).Item(col)) And IsDBNull(dtBm.Rows(i + 1).Item(col)) Then
                        intGroupBy = col
                    ElseIf IsDBNull(dtBm.Rows(i).Item(col)) And Not IsDBNull(dtBm.Rows(i + 1).Item(col)) Then
                        intGroupBy = col
                    ElseIf Not IsDBNull(dtBm.Rows(i).Item(col)) AndAlso Not IsDBNull(dtBm.Rows(i + 1).Item(col)) AndAlso dtBm.Rows(i).Item(col) <> dtBm.Rows(i + 1).Item(col) Then
                        intGroupBy = col
                    End If
                End If

            Next

            ' A row is written for every source row when not grouping; when grouping, only at the
            ' last row of each run of equal grouping values.
            If Not pIstGrouping OrElse intGroupBy >= 0 Then
                '<== Data row 1


                drGroup = dtGroup.NewRow()

                For col As Integer = 0 To alIstGrouping.Count - 1
                    ' While grouping, grouping columns come from the current row and the others
                    ' take the collapsed totals from accumulator row 0, which is then reset for
                    ' the next run; without grouping every value is copied from the source row.
                    If Not pIstGrouping OrElse alIstGrouping(col) = True Then
                        drGroup(col) = dtBm.Rows(i).Item(col)
                    Else
                        drGroup(col) = dtFuellSum.Rows(0).Item(col)
                        dtFuellSum.Rows(0).Item(col) = DBNull.Value
                    End If
                Next
                drGroup("SUBTOTAL") = False
                dtGroup.Rows.Add(drGroup)

                '<===Data row 2.. (Gruppierungen)
                If intGroupBy <> -1 And intGroupBy <= pNumberOfGroups Then
                    ' Subtotal rows run from the innermost level outwards down to the level that
                    ' changed. With pNumberOfGroups = 2, a change at column 1 adds one level-1 row
                    ' from accumulator row 2; a change at column 0 adds level 1 then level 0 from
                    ' rows 2 and 1; a change at column 2 adds none. These rows are produced even
                    ' when pIstGrouping is False.
                    For g As Integer = pNumberOfGroups - 1 To intGroupBy Step -1
                        drGroup = dtGroup.NewRow()
                        For col As Integer = 0 To alIstGrouping.Count - 1
                            If alIstGrouping(col) = True Then
                                ' Level g keeps the grouping values of columns 0 to g and leaves
                                ' later grouping columns empty, so levels are matched to grouping
                                ' columns by their position.
                                If col <= g Then
                                    drGroup(col) = dtBm.Rows(i).Item(col)
                                End If
                            Else
                                drGroup(col) = dtFuellSum.Rows(g + 1).Item(col)
                                dtFuellSum.Rows(g + 1).Item(col) = DBNull.Value
                            End If
                        Next
                        drGroup("SUBTOTAL") = True
                        dtGroup.Rows.Add(drGroup)
                    Next

                End If
            End If
        Next
        ' The grand total comes from the last accumulator row and is added only when at least one
        ' row was written.
        If dtGroup.Rows.Count <> 0 Then
            drGroup = dtGroup.NewRow()
            For col As Integer = 0 To alIstGrouping.Count - 1
                If alIstGrouping(col) <> True Then
                    drGroup(col) = dtFuellSum.Rows(pNumberOfGroups + 1).Item(col)
                    dtFuellSum.Rows(pNumberOfGroups + 1).Item(col) = DBNull.Value
                End If
            Next
            drGroup("SUBTOTAL") = True
            dtGroup.Rows.Add(drGroup)
        End If

        dtBm = Nothing
        dtreturn = dtGroup
        Return dtreturn
    End Function

    ''' <summary>
    ''' Stores a new column list in CONFIG_HOLZ, keeps the stored grouping flag and replaces the
    ''' group count. Example: stored "12;15|0|2", alID {12, 20} and 3 groups give "12;20|0|3".
    ''' </summary>
    Public Shared Sub SaveCol(ByVal pIdBM_Kopf As Integer, ByVal alID As ArrayList, ByVal pNumberOfGroups As Integer)
        Dim pIstGrouping As Boolean = True
        Dim dtBM_Daten As DataTable = DorlaVex.C_Data.Table("Select CONFIG_HOLZ FROM BM_KOPF WHERE ID = " & pIdBM_Kopf)
        Dim strSaveCol As String = ""
        For i As Integer = 0 To alID.Count - 1
            strSaveCol += IIf(strSaveCol = "", "", ";") & alID(i)
        Next
        ' Rows(0) expects the header to exist. ReDim Preserve pads the split to three parts,
        ' missing ones being Nothing, so a stored value without a flag part keeps grouping at its
        ' True default.
        Dim arHolz() As String = dtBM_Daten.Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
        ReDim Preserve arHolz(2)
        If Not IsNothing(arHolz(1)) Then
            pIstGrouping = (arHolz(1).ToString() = "1")
        End If
        ' The flag is written as 1 or 0, keeping the three-part layout the readers split on "|".
        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF Set CONFIG_HOLZ = '" & strSaveCol & "|" & IIf(pIstGrouping, 1, 0) & "|" & pNumberOfGroups & "' WHERE ID = " & pIdBM_Kopf)
        dtBM_Daten = Nothing
    End Sub
    ''' <summary>
    ''' Rewrites only the grouping flag and group count of CONFIG_HOLZ and keeps its column list; a
    ''' missing list part is written as an empty string.
    ''' </summary>
    Public Shared Sub SaveCol(ByVal pIdBM_Kopf As Integer, ByVal pIstGrouping As Boolean, ByVal pNumberOfGroups As Integer)
        Dim alID As New ArrayList
        Dim dtBM_Daten As DataTable = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM BM_KOPF WHERE ID = " & pIdBM_Kopf)
        Dim arHolz() As String = dtBM_Daten.Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
        ReDim Preserve arHolz(2)
        Dim arID() As String = Split(arHolz(0), ";")
        For i As Integer = 0 To UBound(arID)
            alID.Add(arID(i))
        Next
        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET CONFIG_HOLZ = '" & arHolz(0) & "|" & IIf(pIstGrouping, 1, 0) & "|" & pNumberOfGroups & "' WHERE ID = " & pIdBM_Kopf)

    End Sub
    ''' <summary>
    ''' Returns map points for the POLTER rows holding the header's HABs. The query sums pieces,
    ''' quantity and volume per POLTER, HAB header name, lot and unit, and keeps only POLTER rows
    ''' with a position geometry, so one POLTER can yield several points. Each geometry is converted
    ''' from its SRID to WGS84 with the STANDART_SRID option handed to the converter, and only POINT
    ''' geometries become points; a second geometry, when set, places the tooltip.
    ''' </summary>
    Public Shared Function GetPolterPOI(ByVal pIdBM_Kopf As Integer) As List(Of ZenroRa.C_GmapPoint)
        Dim lPPoS As New List(Of ZenroRa.C_GmapPoint)

        Dim locValue As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(0, "567,432,563,2106")
        Dim sql As String = " SELECT POLTER.ID, POLTER.NUMMER as POLTER_NR , GEO_POS_POLTER.GEO.STAsText() as GEO_TEXT, GEO_POS_POLTER.GEO.STSrid as  SRID, " &
                            "  GEO_POS_POLTER_TT.GEO.STAsText() as TT_GEO_TEXT, GEO_POS_POLTER_TT.GEO.STSrid as  TT_SRID, POLTER.ID_GEO_POSITION_TOOLTIP, " &
                            "  POL_HAB.STK , POL_HAB.MENGE, POL_HAB.KUBATUR, POL_HAB.HAB_NAME, POL_HAB.LOSNR as LOS_NR , POL_HAB.T_ME_KURZ ,POLTER.BM_KARTE " &
                            " , dbo.cust_f_wfp_GetPolterToolTip( POLTER.ID,'BM') CUST_TEXT1 " &
                            " FROM POLTER LEFT JOIN GEO_POSITION GEO_POS_POLTER On GEO_POS_POLTER.ID = POLTER.ID_GEO_POSITION  " &
                            "  LEFT JOIN GEO_POSITION GEO_POS_POLTER_TT On GEO_POS_POLTER_TT.ID = POLTER.ID_GEO_POSITION_TOOLTIP " &
                            "  INNER JOIN ( " &
                            " SELECT POLTER.ID, BM_HAB.ID_BM_KOPF , SUM(HAB.STK) AS STK,SUM(HAB.KUBATUR) AS KUBATUR, SUM(HAB.MENGE) AS MENGE, HAB_KOPF.NAME AS HAB_NAME, HAB_LOS_KOPF.LOSNR, T_ME.KURZ T_ME_KURZ " &
                            " FROM BM_HAB " &
                            " INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB " &
                            " LEFT JOIN HAB_KOPF ON HAB_KOPF.ID = HAB.ID_HAB_KOPF " &
                            " LEFT JOIN HAB_LOS_KOPF ON HAB_LOS_KOPF.ID = HAB.ID_LOS_KOPF " &
                            " INNER JOIN POLTER ON POLTER.ID = HAB.ID_POLTER " &
                            " LEFT JOIN T_ME ON T_me.ID = HAB.ID_T_ME  WHERE BM_HAB.ID_BM_KOPF = " & pIdBM_Kopf & " GROUP BY POLTER.ID, BM_HAB.ID_BM_KOPF, HAB_KOPF.NAME,HAB_LOS_KOPF.LOSNR,T_ME.KURZ " &
                            " ) POL_HAB on POL_HAB.ID = POLTER.ID  " &
                            " LEFT JOIN  BM_KOPF ON BM_KOPF.ID= POL_HAB.ID_BM_KOPF  " &
                            " WHERE GEO_POS_POLTER.GEO IS NOT NULL AND BM_KOPF.ID = " & pIdBM_Kopf

        Dim dt_Poi As DataTable = DorlaVex.C_Data.Table(sql)

        Dim standartSRID As Integer = LanviVo.C_Optionen.GetNumber("STANDART_SRID")
        Dim listPoints As New List(Of ZenroRa.C_GmapPoint)

        ' The tooltip field list is read once and reused for every point.
        Dim listFieldsTooltip = c_hab.GetTooltipFields()

        For i As Integer = 0 To dt_Poi.Rows.Count - 1
            Dim dr As DataRow = dt_Poi.Rows(i)
            Dim cgData As New GalleZa.C_GeoData(standartSRID)
            Dim geoObj As GalleZa.GeoObject = cgData.ConvertToWGS84(dr("GEO_TEXT").ToString, dr("SRID").ToString)
            Dim geoObjTooltip As GalleZa.GeoObject = Nothing
            ' The tooltip geometry is converted only when its ID column is filled; otherwise the
            ' point gets no separate tooltip position.
            If dr("ID_GEO_POSITION_TOOLTIP").ToString <> "" Then
                geoObjTooltip = cgData.ConvertToWGS84(dr("TT_GEO_TEXT").ToString, dr("TT_SRID").ToString)
            End If

            ' Empty geometries and types other than POINT are skipped; only the first point of the
            ' first element supplies the coordinates.
            If Not geoObj.IsEmpty AndAlso geoObj.GeoTyp = "POINT" Then
                ' Tooltip and InfoPoi come from the same row and field list, differing only in the
                ' Boolean flag; a NULL BM_KARTE leaves MapImage as Nothing.
                Dim gP As New ZenroRa.C_GmapPoint With {
                    .ID = CInt(dr("ID").ToString),
                    .Name = dr("POLTER_NR").ToString,
                    .Latitude = geoObj.GeoElements(0).geoPoints(0).Wgs84_Latit,
                    .Longtitude = geoObj.GeoElements(0).geoPoints(0).Wgs84_Longit,
                    .Tooltip = c_hab.GetPolterTooltip(dr, True, listFieldsTooltip),
                    .InfoPoi = c_hab.GetPolterTooltip(dr, False, listFieldsTooltip),
                    .MapImage = If(IsDBNull(dr("BM_KARTE")), Nothing, dr("BM_KARTE"))
                }
                If geoObjTooltip IsNot Nothing AndAlso Not geoObjTooltip.IsEmpty Then gP.TooltipPosition = New GMap.NET.PointLatLng(geoObjTooltip.GeoElements(0).geoPoints(0).Wgs84_Latit, geoObjTooltip.GeoElements(0).geoPoints(0).Wgs84_Longit)
                listPoints.Add(gP)
            End If
        Next

        Return listPoints
    End Function
    ''' <summary>
    ''' Single-header overload; returns the merged PDF path or an empty string.
    ''' </summary>
    Public Shared Function ExportDokument(pIdKopf As Integer, pReportTyp As c_BM.ReportTyp) As String
        Dim strfr As String = c_BM.ExportDokument(New List(Of Integer) From {pIdKopf}, pReportTyp)
        Return strfr
    End Function
    ''' <summary>
    ''' Merges the stored documents of the given type for all listed headers into one new PDF in the
    ''' Windows temp folder and returns its path. Headers without a stored document are skipped, so
    ''' the file may hold fewer documents than IDs, or none. An exception shows its message and
    ''' yields an empty string; otherwise the path is returned only if the file exists afterwards.
    ''' </summary>
    Public Shared Function ExportDokument(lIDsBMKopf As List(Of Integer), rTyp As ReportTyp) As String
        Dim res As String = ""

        Dim pdfPathOut As String = LanviVo.C_SharedData.WindowsTempPath
        ' The timestamp down to ten-thousandths of a second gives each export its own file name.
        pdfPathOut = System.IO.Path.Combine(pdfPathOut, "Export_" & Date.Now.ToString("yyyyMMdd_HHmmss_ffff") & ".pdf")

        Dim c_Doccument As New LanreTo.C_Dok_File_BM
        Try
            ' The document is created at the target path, the files are appended in list order and
            ' the result is saved to the same path; Using disposes the processor even when an
            ' exception occurs.
            Using documentProcessor As New DevExpress.Pdf.PdfDocumentProcessor()
            documentProcessor.CreateEmptyDocument(pdfPathOut)
            For i As Integer = 0 To lIDsBMKopf.Count - 1
                Dim pDokFileName As String = ""
                If rTyp = ReportTyp.Kunde Then
                    pDokFileName = c_Doccument.GetKundeDocument(lIDsBMKopf(i))
                ElseIf rTyp = ReportTyp.Spediteur Then
                    pDokFileName = c_Doccument.GetSpediteurDocument(lIDsBMKopf(i))
                End If
                ' An empty name means the header has no stored document of this type.
                If pDokFileName <> "" Then
                    documentProcessor.AppendDocument(pDokFileName)
                End If
            Next
            documentProcessor.SaveDocument(pdfPathOut)
            documentProcessor.CloseDocument()
            End Using
        Catch ex As Exception
            pdfPathOut = ""
            LanviVo.C_MssgBox.ucMssgBox("Fehler: " & ex.Message, LanviVo.ucMssgBoxTyp.cancel)
            GoTo Fin
        End Try

        If IO.File.Exists(pdfPathOut) Then
            res = pdfPathOut
        End If
Fin:
        Return res
    End Function

    ''' <summary>
    ''' Returns the customer report for the comma-separated header IDs. Without a usable template
    ''' file the built-in report runs with an empty template path. A template whose file name starts
    ''' with CUST_BMKAUFER_ (any case) loads as a custom add-on report that receives only the first
    ''' ID, e.g. "5,8" passes 5; if that fails the error is shown and Nothing is returned. Any other
    ''' existing template is handed to the built-in report.
    ''' </summary>
    Public Shared Function GenerateReportKunde(ByVal pIDsKopf As String, ByVal pReportTemplatePath As String) As XtraReport
        If pReportTemplatePath = "" OrElse Not IO.File.Exists(pReportTemplatePath) Then
            Return CylaRa.C_Reports.Get_R_BmKaufer("", pIDsKopf)
        Else
            If New IO.FileInfo(pReportTemplatePath).Name.ToUpper.StartsWith("CUST_BMKAUFER_", StringComparison.CurrentCultureIgnoreCase) Then
                Dim p_brID As Integer = 0
                Dim pIds() As String = Split(pIDsKopf, ",")
                If pIds.Length > 0 Then
                    p_brID = CInt("0" & pIds(0))
                End If
                Try
                    Dim repcust As XtraReport = CylaRa.C_Reports.Get_R_CustAddon(pReportTemplatePath, p_brID, 0)
                    repcust.DisplayName = System.IO.Path.GetFileName(pReportTemplatePath)
                    Return repcust
                Catch ex As Exception

                    LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "Custom Report aus Vorlage, Vorlage Pfad [" & pReportTemplatePath & "]" & vbCrLf & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.cancel)
                    Return Nothing
                End Try
            End If
            Return CylaRa.C_Reports.Get_R_BmKaufer(pReportTemplatePath, pIDsKopf)
        End If


    End Function
    ''' <summary>
    ''' Carrier counterpart of GenerateReportKunde with the same template rules: the CUST_BMSPEDIT_
    ''' prefix selects a custom add-on report, otherwise the freight report is used.
    ''' </summary>
    Public Shared Function GenerateReportSpediteur(ByVal pIDsKopf As String, ByVal pReportTemplatePath As String) As XtraReport
        If pReportTemplatePath = "" OrElse Not IO.File.Exists(pReportTemplatePath) Then
            Return CylaRa.C_Reports.Get_R_BmFrachter("", pIDsKopf)
        Else
            If New IO.FileInfo(pReportTemplatePath).Name.ToUpper.StartsWith("CUST_BMSPEDIT_", StringComparison.CurrentCultureIgnoreCase) Then
                Dim p_brID As Integer = 0
                Dim pIds() As String = Split(pIDsKopf, ",")
                If pIds.Length > 0 Then
                    p_brID = CInt("0" & pIds(0))
                End If
                Try
                    Dim repcust As XtraReport = CylaRa.C_Reports.Get_R_CustAddon(pReportTemplatePath, p_brID, 0)
                    repcust.DisplayName = System.IO.Path.GetFileName(pReportTemplatePath)
                    Return repcust
                Catch ex As Exception
                    LanviVo.C_MssgBox.Meldung("FE-G1-14{" & vbCrLf & "Custom Report aus Vorlage, Vorlage Pfad [" & pReportTemplatePath & "]" & vbCrLf & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.cancel)
                    Return Nothing
                End Try
            End If
            Return CylaRa.C_Reports.Get_R_BmFrachter(pReportTemplatePath, pIDsKopf)
        End If
    End Function
    ''' <summary>
    ''' Regenerates the header's customer or carrier PDF at the path the document store supplies,
    ''' records it in BM_KOPF_DOKUMENTE and returns the file path, or an empty string on failure. An
    ''' existing file is deleted first, so a failed generation leaves no old file behind and returns
    ''' empty. When the store is not file-system based, the Windows temp path must exist and the PDF
    ''' bytes are also saved in the database. Every early exit happens before the wait cursor is
    ''' shown, so each path that shows it also closes it.
    ''' </summary>
    Public Shared Function ReportAktualize(pParentFrm As System.Windows.Forms.Form, ByVal pIdBM_Kopf As Integer, pReportTyp As c_BM.ReportTyp, pRepTemplatePath As String) As String
        Dim fileName As String = ""
        Dim cFileSystem As New LanreTo.C_Dok_File_BM

        Dim pathDokuemnt As String = ""
        ' The temp path is only validated here; the file path used later comes from the document
        ' store.
        If Not cFileSystem.IsFileSystem Then
            pathDokuemnt = LanviVo.C_SharedData.WindowsTempPath
            If pathDokuemnt = "" Or Not Directory.Exists(pathDokuemnt) Then
                LanviVo.C_MssgBox.Meldung("FE-GL-47{" & pathDokuemnt & "}", LanviVo.ucMssgBoxTyp.cancel)
                GoTo FIn
            End If
            If Right(pathDokuemnt, 1) <> "\" Then pathDokuemnt += "\"
        End If

        Dim filePath As String = ""

        If pReportTyp = ReportTyp.Kunde Then
            filePath = cFileSystem.GetKundeFilePath(pIdBM_Kopf)
        ElseIf pReportTyp = ReportTyp.Spediteur Then
            filePath = cFileSystem.GetSpediteurFilePath(pIdBM_Kopf)
        Else
            ' Any other report type returns an empty string.
            GoTo FIn
        End If


        If File.Exists(filePath) Then
            Try
                File.Delete(filePath)
            Catch ex As Exception
                LanviVo.C_MssgBox.ucMssgBox("Fehler: " & vbCrLf & vbCrLf & "Path: " & filePath & vbCrLf & vbCrLf & ex.Message, LanviVo.ucMssgBoxTyp.cancel)
                GoTo FIn
            End Try
        End If


        ValvaLia.WaitCursor.Show(pParentFrm)

        Select Case pReportTyp
            Case ReportTyp.Kunde
                ' The Integer header ID is converted implicitly to the ID string the generator
                ' expects. Exit Select on Nothing writes no file, which the File.Exists check
                ' below turns into an empty result.
                Using report_Warenbegleitschein As XtraReport = c_BM.GenerateReportKunde(pIdBM_Kopf, pRepTemplatePath)

                    If report_Warenbegleitschein Is Nothing Then Exit Select
                    ' The PDF gets a document description built from the file name, the label
                    ' "Bereitstellung", the user language and the PDFQUALITY option.
                    report_Warenbegleitschein.ExportToPdf(filePath, JalviVia.C_PrintXtra.AddPdfDocumentDescription(System.IO.Path.GetFileName(filePath), "Bereitstellung", LanviVo.C_SharedData.User_Lang, LanviVo.C_Optionen.GetNumber("PDFQUALITY")))
                End Using
            Case ReportTyp.Spediteur
                Using report_Warenbegleitschein As XtraReport = c_BM.GenerateReportSpediteur(pIdBM_Kopf, pRepTemplatePath)

                    If report_Warenbegleitschein Is Nothing Then Exit Select
                    report_Warenbegleitschein.ExportToPdf(filePath, JalviVia.C_PrintXtra.AddPdfDocumentDescription(System.IO.Path.GetFileName(filePath), "Bereitstellung", LanviVo.C_SharedData.User_Lang, LanviVo.C_Optionen.GetNumber("PDFQUALITY")))
                End Using
        End Select
        ' Only a file actually written leads to database updates; otherwise the method returns an
        ' empty string.
        If File.Exists(filePath) Then
            Dim strSQLupdBM_Kopf As String = ""
            Select Case pReportTyp
                Case ReportTyp.Kunde
                    ' Stamps date, user, template path (NULL when none) and file name; single
                    ' quotes in path and name are doubled so they stay inside the SQL literals.
                    strSQLupdBM_Kopf = "UPDATE BM_KOPF_DOKUMENTE SET" & " DATUM_KUNDE_DOKUMENT = GETDATE() , ID_USERS_KUNDE_DOKUMENT =" & LanviVo.C_SharedData.ID_User & ", KUNDE_LAST_TEMPLATE_PATH = " & IIf(pRepTemplatePath = "", "NULL", "'" & Replace(pRepTemplatePath, "'", "''") & "'") & "," & " KUNDE_DOKUMENT =" & "'" & System.IO.Path.GetFileName(filePath).Replace("'", "''") & "' " & " WHERE ID_BM_KOPF =0" & pIdBM_Kopf
                Case ReportTyp.Spediteur
                    strSQLupdBM_Kopf = "UPDATE BM_KOPF_DOKUMENTE SET" & " DATUM_SPEDITEUR_DOKUMENT = GETDATE() , ID_USERS_SPEDITEUR_DOKUMENT =" & LanviVo.C_SharedData.ID_User & ", SPEDITEUR_LAST_TEMPLATE_PATH = " & IIf(pRepTemplatePath = "", "NULL", "'" & Replace(pRepTemplatePath, "'", "''") & "'") & "," & " SPEDITEUR_DOKUMENT =" & "'" & System.IO.Path.GetFileName(filePath).Replace("'", "''") & "' " & " WHERE ID_BM_KOPF =0" & pIdBM_Kopf

            End Select

            If strSQLupdBM_Kopf <> "" Then
                ' Creates the BM_KOPF_DOKUMENTE row on first use so the UPDATE has a row to
                ' change.
                If DorlaVex.C_Data.Table("SELECT COUNT(ID) as CNT FROM BM_KOPF_DOKUMENTE WHERE ID_BM_KOPF =0" & pIdBM_Kopf).Rows(0).Item(0) = 0 Then
                    DorlaVex.C_Data.ExecuteSQL("INSERT INTO BM_KOPF_DOKUMENTE( ID_BM_KOPF )  VALUES (" & pIdBM_Kopf & ") ")
                End If
                DorlaVex.C_Data.ExecuteSQL(strSQLupdBM_Kopf)
                If Not cFileSystem.IsFileSystem Then
                    ' The whole file is read into a byte array of its length and stored through a
                    ' binary parameter into the column for the report type.
                    Dim fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                    Dim f_i As New System.IO.FileInfo(filePath)

                    Dim contents(fs.Length - 1) As Byte
                    fs.ReadExactly(contents, 0, fs.Length)
                    fs.Close()
                    Select Case pReportTyp
                        Case ReportTyp.Kunde
                            strSQLupdBM_Kopf = "UPDATE BM_KOPF_DOKUMENTE Set KUNDE_DOKUMENT_FILE = @DOKUMENT_FILE WHERE  ID_BM_KOPF =0" & pIdBM_Kopf
                        Case ReportTyp.Spediteur
                            strSQLupdBM_Kopf = "UPDATE BM_KOPF_DOKUMENTE SET SPEDITEUR_DOKUMENT_FILE = @DOKUMENT_FILE WHERE ID_BM_KOPF =0" & pIdBM_Kopf
                    End Select
                    DorlaVex.C_Data.ExecuteSQL(strSQLupdBM_Kopf, DorlaVex.C_Data.ParBindVarBinary("@DOKUMENT_FILE", contents))
                End If
            Else
                filePath = ""
            End If
        Else
            filePath = ""
        End If
        ValvaLia.WaitCursor.Close()
        fileName = filePath
FIn:
        Return fileName
    End Function
    Public Shared Function ReportAktualize(pParentFrm As System.Windows.Forms.Form, ByVal pIdBM_Kopf As Integer, pReportTyp As c_BM.ReportTyp) As String
        Return ReportAktualize(pParentFrm, pIdBM_Kopf, pReportTyp, "")
    End Function

    ''' <summary>
    ''' Builds the report table rows of the header's wood list: element 0 is the caption row, later
    ''' elements are data rows from RECH_HOLZ. Captions come from RECH_HOLZ_COLUMN_NAMES and column
    ''' definitions from the CONFIG_HOLZ list resolved through the RECH_HDS generator. Fixed columns
    ''' for quantity, unit, unit price (left out for delivery notes) and price follow. Subtotal rows
    ''' are bold and get dotted top borders.
    ''' </summary>
    Public Function GenTabrowHolz(ByVal pIdBM_Kopf As Integer, ByVal pIstLieferschein As Boolean) As DevExpress.XtraReports.UI.XRTableRow()

        Dim strTmp As String
        Dim dtBmHolz = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM BM_KOPF WHERE ID  = " & pIdBM_Kopf)
        Dim listID() As String = Split(dtBmHolz.Rows(0).Item(0).ToString, "|")
        ReDim Preserve listID(2)
        ' The column list is the first part of CONFIG_HOLZ, e.g. "12;15|1|2" gives {"12","15"}; an
        ' empty configuration gives {""}, which returns only the blank caption row.
        Dim listArtikelID() As String = Split(IIf(IsNothing(listID(0)), "", listID(0)), ";")

        Dim MyTrOut(0) As DevExpress.XtraReports.UI.XRTableRow
        MyTrOut(0) = New DevExpress.XtraReports.UI.XRTableRow
        If listArtikelID.Length = 1 AndAlso listArtikelID(0) = "" Then
            Return MyTrOut
        End If
        strTmp = "SELECT " &
                    "COLUMN_NAME1," &
                    "COLUMN_NAME2," &
                    "COLUMN_NAME3," &
                    "COLUMN_NAME4," &
                    "COLUMN_NAME5," &
                    "COLUMN_NAME6," &
                    "COLUMN_NAME7," &
                    "COLUMN_NAME8," &
                    "COLUMN_NAME9," &
                    "COLUMN_NAME10," &
                    "COLUMN_NAME11," &
                    "COLUMN_NAME12 " &
                    " FROM RECH_HOLZ_COLUMN_NAMES " &
                    " WHERE ID_BM_KOPF=" & pIdBM_Kopf

        ' Rows(0) below requires a RECH_HOLZ_COLUMN_NAMES row for the header; its twelve name
        ' columns set the limit of twelve configurable columns.
        Dim dt_HolzCol As New DataTable
        dt_HolzCol = DorlaVex.C_Data.Table(strTmp)

        Dim alFormats As New ArrayList

        strTmp = ""

        ' More than twelve IDs are cut to the first twelve to match COLUMN_NAME1 to COLUMN_NAME12.
        If UBound(listArtikelID) > 11 Then
            ReDim Preserve listArtikelID(11)
        End If

        For i As Integer = 0 To UBound(listArtikelID)
            Dim strFormat As String = ""
            ' The list stops at the first ID the generator cannot resolve, so later IDs are
            ' dropped; kept IDs map to RECH_HOLZ.COL1, COL2, ... by position.
            If WfpNGgen.C_Gen.GetColumn(WfpNGgen.C_Gen.TypGen("RECH_HDS"), listArtikelID(i), False, False, strFormat) = "" Then
                Exit For
            End If
            strTmp += "RECH_HOLZ.COL" & i + 1 & ","
            alFormats.Add(strFormat)
            MyTrOut(UBound(MyTrOut)).Cells.Add(c_BM.GenTabHeaderCell(dt_HolzCol.Rows(0).Item(i).ToString, strFormat))
        Next

        Dim col_24 As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(2, "575,723,724,725")

        ' Fixed columns follow the configurable ones; alFormats gets one entry per column, so its
        ' index matches the data columns of the query below.
        MyTrOut(UBound(MyTrOut)).Cells.Add(c_BM.GenTabHeaderCell(col_24("575"), "0.000"))
        alFormats.Add("#,##0.000")

        MyTrOut(UBound(MyTrOut)).Cells.Add(c_BM.GenTabHeaderCell(col_24("723"), ""))
        alFormats.Add("")

        If Not pIstLieferschein Then
            MyTrOut(UBound(MyTrOut)).Cells.Add(c_BM.GenTabHeaderCell(col_24("724"), "0.00"))
            alFormats.Add("#,##0.00")
        End If

        MyTrOut(UBound(MyTrOut)).Cells.Add(c_BM.GenTabHeaderCell(col_24("725"), "0.00"))
        alFormats.Add("#,##0.00")


        ' Column order mirrors alFormats with SUBTOTAL last; SUBTOTAL is read for styling and not
        ' rendered as a cell.
        strTmp = "SELECT " & strTmp & "RECH_HOLZ.MENGE,T_ME.KURZ," & IIf(Not pIstLieferschein, "RECH_HOLZ.PREIS_EINH,", "") & "RECH_HOLZ.PREIS,RECH_HOLZ.SUBTOTAL" &
                                                 " FROM RECH_HOLZ " &
                                                 " LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME" &
                                                 " WHERE RECH_HOLZ.ID_BM_KOPF = " & pIdBM_Kopf &
                                                 " ORDER BY RECH_HOLZ.ID"
        Dim intFuellSumCnt As Integer = 0
        Dim dtFill As DataTable = DorlaVex.C_Data.Table(strTmp)
        ' Stops at Count - 2, so the last row by RECH_HOLZ.ID is not added to the table.
        For i As Integer = 0 To dtFill.Rows.Count - 2
            ReDim Preserve MyTrOut(UBound(MyTrOut) + 1)
            MyTrOut(UBound(MyTrOut)) = New DevExpress.XtraReports.UI.XRTableRow
            Dim styleBoldItalic As System.Drawing.FontStyle
            ' intFuellSumCnt counts consecutive subtotal rows and resets on each regular row.
            Select Case CInt(dtFill.Rows(i).Item(dtFill.Columns.Count - 1))
                Case 0
                    styleBoldItalic = FontStyle.Regular
                    intFuellSumCnt = 0
                Case Else
                    styleBoldItalic = FontStyle.Bold
                    intFuellSumCnt += 1
            End Select
            MyTrOut(UBound(MyTrOut)).Font = New System.Drawing.Font(MyTrOut(UBound(MyTrOut)).Font.Name, MyTrOut(UBound(MyTrOut)).Font.Size, styleBoldItalic)
            For ii As Integer = 0 To dtFill.Columns.Count - 2
                Dim R_Column As New DevExpress.XtraReports.UI.XRTableCell
                Dim value As String = ""
                If alFormats(ii) = "" Then
                    R_Column.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
                    value = dtFill.Rows(i).Item(ii).ToString
                Else
                    R_Column.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
                    ' Generator columns, named COLn at index n-1, are shown as returned; the fixed
                    ' numeric columns are formatted with their format string.
                    If dtFill.Columns(ii).ColumnName = "COL" & CStr(ii + 1) Then
                        value = dtFill.Rows(i).Item(ii).ToString
                    Else
                        value = CalbeTra.c_format.to_string(dtFill.Rows(i).Item(ii), alFormats(ii))
                    End If
                End If
                R_Column.Text = value
                ' Dotted top borders start after column intFuellSumCnt - 1: the first subtotal row
                ' after detail rows gets them from index 1 on, the second consecutive one from
                ' index 2, the third from index 3, so nested totals step inwards.
                If intFuellSumCnt <> 0 And intFuellSumCnt - 1 < ii Then
                    R_Column.BorderWidth = 1
                    R_Column.BorderDashStyle = DevExpress.XtraPrinting.BorderDashStyle.Dot
                    R_Column.Borders = DevExpress.XtraPrinting.BorderSide.Top
                End If
                R_Column.WidthF = 1

                MyTrOut(UBound(MyTrOut)).Cells.Add(R_Column)
            Next
        Next

        dtFill = Nothing

        Return MyTrOut
    End Function
    ''' <summary>
    ''' Creates a caption cell: no format means left-aligned, any format right-aligned; the width is
    ''' always 50.
    ''' </summary>
    Private Shared Function GenTabHeaderCell(ByVal Cap As String, ByVal strFormat As String) As DevExpress.XtraReports.UI.XRTableCell
        Dim r_Header_BM_Positions As New DevExpress.XtraReports.UI.XRTableCell()
        r_Header_BM_Positions.Text = Cap
        With r_Header_BM_Positions
            If strFormat = "" Then
                .TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
            Else
                .TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
            End If
            .WidthF = 50
        End With
        Return r_Header_BM_Positions
    End Function
    ''' <summary>
    ''' Returns the input-field list as pairs of localized caption and control name, 35 entries in
    ''' fixed order; the caption keys loaded here must cover every key read below.
    ''' </summary>
    Public Shared Function Eingabe_Feld() As ArrayList
        Dim cCol As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(0, "1853,1854,431,1855,1856,1857,1858,1859,1860,1861,2052,2053,2054,2055,2056,2057,2058,2059,2060,2061,2062,2063,2064,2065,2066,2067,2068,2069,2070,2071,2072,2073,2074,2075,2076")
        Dim alInputFields As New ArrayList
        alInputFields.Add(New Object() {cCol("1853"), "uchAdrTransponter"})
        alInputFields.Add(New Object() {cCol("1854"), "uchLieferart"})
        alInputFields.Add(New Object() {cCol("431"), "uchHabart"})

        alInputFields.Add(New Object() {cCol("1855"), "ucdAbfuhrVon"})
        alInputFields.Add(New Object() {cCol("1856"), "ucdAbfuhrBIS"})
        alInputFields.Add(New Object() {cCol("1857"), "uchAdrAnsprechPartner"})
        alInputFields.Add(New Object() {cCol("1858"), "uctKaufnummer"})

        alInputFields.Add(New Object() {cCol("1859"), "uchAdrAnsppLiefer"})
        alInputFields.Add(New Object() {cCol("1860"), "ucrBemerkungExtern"})
        alInputFields.Add(New Object() {cCol("1861"), "ucrBemerkungIntern"})

        alInputFields.Add(New Object() {cCol("2052"), "uchRelTable1"})
        alInputFields.Add(New Object() {cCol("2053"), "uchRelTable2"})
        alInputFields.Add(New Object() {cCol("2054"), "uchRelTable3"})
        alInputFields.Add(New Object() {cCol("2055"), "uchRelTable4"})
        alInputFields.Add(New Object() {cCol("2056"), "uchRelTable5"})

        alInputFields.Add(New Object() {cCol("2057"), "ucdFreiDatum1"})
        alInputFields.Add(New Object() {cCol("2058"), "ucdFreiDatum2"})
        alInputFields.Add(New Object() {cCol("2059"), "ucdFreiDatum3"})
        alInputFields.Add(New Object() {cCol("2060"), "ucdFreiDatum4"})
        alInputFields.Add(New Object() {cCol("2061"), "ucdFreiDatum5"})
        alInputFields.Add(New Object() {cCol("2062"), "ucnFreiNum1"})
        alInputFields.Add(New Object() {cCol("2063"), "ucnFreiNum2"})
        alInputFields.Add(New Object() {cCol("2064"), "ucnFreiNum3"})
        alInputFields.Add(New Object() {cCol("2065"), "ucnFreiNum4"})
        alInputFields.Add(New Object() {cCol("2066"), "ucnFreiNum5"})
        alInputFields.Add(New Object() {cCol("2067"), "uctFreiText1"})
        alInputFields.Add(New Object() {cCol("2068"), "uctFreiText2"})
        alInputFields.Add(New Object() {cCol("2069"), "uctFreiText3"})
        alInputFields.Add(New Object() {cCol("2070"), "uctFreiText4"})
        alInputFields.Add(New Object() {cCol("2071"), "uctFreiText5"})
        alInputFields.Add(New Object() {cCol("2072"), "uccFreiCheck1"})
        alInputFields.Add(New Object() {cCol("2073"), "uccFreiCheck2"})
        alInputFields.Add(New Object() {cCol("2074"), "uccFreiCheck3"})
        alInputFields.Add(New Object() {cCol("2075"), "uccFreiCheck4"})
        alInputFields.Add(New Object() {cCol("2076"), "uccFreiCheck5"})
        Return alInputFields
    End Function
    ''' <summary>
    ''' Opens the e-mail dialog for the header's customer, carrier or both, and stamps the send date
    ''' on BM_KOPF once the dialog reports the mail as sent. Addresses prefer BM_EMAIL over EMAIL
    ''' and are validated; problems are shown but, for a single recipient type, do not stop the
    ''' dialog. "KUNDE" or "SPEDITEUR" picks one recipient; any other pTypDoc sends to both and
    ''' stops only if neither address is valid. Attachments are the stored document of that type and
    ''' optionally an Eldat export file.
    ''' </summary>
    Public Shared Sub Email(ByVal pIstAttachment As Boolean, ByVal pIstAttachmentEldat As Boolean, ByVal pIdBM_Kopf As Integer, ByVal pTypDoc As String)

        Dim r_Kunde As String = ""
        Dim r_Transpo As String = ""
        Dim errMessage_Kunde As String = ""
        Dim errMessage_Trans As String = ""
        Dim bolDocExist As Boolean = False
        Dim strSubject As String = "Bereitstellungsmeldung "
        Dim dt_BM_KOPF = DorlaVex.C_Data.Table("SELECT ISNULL(ADR_KU.BM_EMAIL,ADR_KU.EMAIL) AS KUNDE_EMAIL, " &
                                                 "ISNULL(ADR_TRANS.BM_EMAIL,ADR_TRANS.EMAIL) as TRANSP_EMAIL ," &
                                                 "BM_KOPF.ID_ADR_KU, " &
                                                 "BM_KOPF.ID_ADR_TRANS  , BM_KOPF.NAME  " &
                                                 "FROM BM_KOPF " &
                                                 "LEFT JOIN ADR ADR_KU ON ADR_KU.ID = BM_KOPF.ID_ADR_KU " &
                                                 "LEFT JOIN ADR ADR_TRANS ON ADR_TRANS.ID = BM_KOPF.ID_ADR_TRANS " &
                                                 "WHERE BM_KOPF.ID = " & pIdBM_Kopf)

        If dt_BM_KOPF.Rows.Count > 0 Then
            ' The header name replaces the default subject text.
            strSubject = dt_BM_KOPF.Rows(0)("NAME").ToString
            r_Kunde = CalbeTra.C_MailChecking.ValidEmailAddress(dt_BM_KOPF.Rows(0)("KUNDE_EMAIL").ToString, errMessage_Kunde)
            r_Transpo = CalbeTra.C_MailChecking.ValidEmailAddress(dt_BM_KOPF.Rows(0)("TRANSP_EMAIL").ToString, errMessage_Trans)
            Dim kundeAdrId As String = dt_BM_KOPF.Rows(0)("ID_ADR_KU").ToString
            Dim transpoAdrId As String = dt_BM_KOPF.Rows(0)("ID_ADR_TRANS").ToString
        End If
        dt_BM_KOPF = Nothing
        Dim sendTo As String = ""
        Dim strUpdDatumEmailBM_Kopf As String = ""
        Select Case pTypDoc
            Case "KUNDE"
                If errMessage_Kunde <> "" Then
                    LanviVo.C_MssgBox.Meldung("FE-AD-04{" & errMessage_Kunde & "}", LanviVo.ucMssgBoxTyp.cancel)
                End If
                If r_Kunde = "" Then LanviVo.C_MssgBox.Meldung("FE-AD-05", LanviVo.ucMssgBoxTyp.cancel)
                sendTo = r_Kunde

                ' The date statement is only built here; the EmailSendet handler executes it, and
                ' only after a successful send.
                strUpdDatumEmailBM_Kopf = " UPDATE BM_KOPF SET DATUM_EMAIL_KUNDE= " & CalbeTra.c_format.TransDateTime_toSQL("") & " WHERE ID =0" & pIdBM_Kopf
            Case "SPEDITEUR"
                If errMessage_Trans <> "" Then
                    LanviVo.C_MssgBox.Meldung("FE-AD-04{" & errMessage_Trans & "}", LanviVo.ucMssgBoxTyp.cancel)

                End If
                If r_Transpo = "" Then
                    LanviVo.C_MssgBox.Meldung("FE-AD-05", LanviVo.ucMssgBoxTyp.cancel)
                End If
                sendTo = r_Transpo
                strUpdDatumEmailBM_Kopf = " UPDATE BM_KOPF SET DATUM_EMAIL_SPEDITEUR= " & CalbeTra.c_format.TransDateTime_toSQL("") & " WHERE ID =0" & pIdBM_Kopf

            Case Else
                If errMessage_Kunde <> "" OrElse errMessage_Trans <> "" Then
                    LanviVo.C_MssgBox.Meldung("FE-AD-04{" & errMessage_Kunde & IIf(errMessage_Kunde <> "" And errMessage_Trans <> "", "; ", "") & errMessage_Trans & "}", LanviVo.ucMssgBoxTyp.cancel)

                End If
                If r_Kunde = "" AndAlso r_Transpo = "" Then LanviVo.C_MssgBox.Meldung("FE-AD-05", LanviVo.ucMssgBoxTyp.cancel) : Exit Sub
                ' Both valid addresses are joined with ";"; when one is empty no separator is
                ' added.
                sendTo = r_Kunde & IIf(r_Kunde <> "" And r_Transpo <> "", ";", "") & r_Transpo

                strUpdDatumEmailBM_Kopf = ""
                ' Only the date columns of recipients with a valid address are stamped, joined
                ' with commas; the statement stays empty when neither applies.
                strUpdDatumEmailBM_Kopf += IIf(r_Kunde <> "", IIf(strUpdDatumEmailBM_Kopf = "", "", " , ") & " DATUM_EMAIL_KUNDE= " & CalbeTra.c_format.TransDateTime_toSQL(""), "")
                strUpdDatumEmailBM_Kopf += IIf(r_Transpo <> "", IIf(strUpdDatumEmailBM_Kopf = "", "", " , ") & " DATUM_EMAIL_SPEDITEUR= " & CalbeTra.c_format.TransDateTime_toSQL(""), "")
                If strUpdDatumEmailBM_Kopf <> "" Then
                    strUpdDatumEmailBM_Kopf = " UPDATE BM_KOPF SET " & strUpdDatumEmailBM_Kopf & " WHERE ID =0" & pIdBM_Kopf
                End If
        End Select

        Dim pathEldat As String = ""
        If pIstAttachmentEldat Then
            ' The Eldat export is written to the temp folder; a missing result file stops the
            ' method before any dialog opens.
            Dim c_El As New C_EldatExport(pIdBM_Kopf)
            c_El.PathExport = LanviVo.C_SharedData.WindowsTempPath
            pathEldat = c_El.Create_Holzbereitstellung()
            If Not File.Exists(pathEldat) Then
                LanviVo.C_MssgBox.Meldung("FE-GL-61{" & "Eldat" & "}", LanviVo.ucMssgBoxTyp.cancel)
                Exit Sub
            End If
        End If

        Dim c_Doccument As New LanreTo.C_Dok_File_BM

        If pIstAttachment Then
            Select Case pTypDoc
                Case "KUNDE"
                    bolDocExist = c_Doccument.ExistKundeDokument(pIdBM_Kopf)
                Case "SPEDITEUR"
                    bolDocExist = c_Doccument.ExistSpediteurDokument(pIdBM_Kopf)
            End Select
        End If
        ' With a requested document attachment, a missing document stops the method; for pTypDoc
        ' values other than KUNDE and SPEDITEUR bolDocExist stays False, so requesting an
        ' attachment then always stops here.
        If Not bolDocExist And pIstAttachment Then LanviVo.C_MssgBox.Meldung("FE-BM-11", LanviVo.ucMssgBoxTyp.cancel) : Exit Sub

        Dim sMail As New CalbeTra.C_MailData(sendTo)
        sMail.MailSubject = strSubject


        If pIstAttachment Or pIstAttachmentEldat Then

            Dim strAtachement As String = ""
            If pIstAttachment Then
                pIstAttachment = False
                Select Case pTypDoc
                    Case "KUNDE"
                        strAtachement = c_Doccument.GetKundeDocument(pIdBM_Kopf)
                    Case "SPEDITEUR"
                        strAtachement = c_Doccument.GetSpediteurDocument(pIdBM_Kopf)
                End Select
            End If

            ' A trailing ";" from the store is removed before the Eldat path is appended with ";"
            ' as separator.
            If Right(strAtachement, 1) = ";" Then strAtachement = strAtachement.Substring(0, strAtachement.Length - 1)
            If pathEldat <> "" Then
                strAtachement += IIf(strAtachement = "", "", ";") & pathEldat
            End If

            ' When attachments were requested but none resulted, no dialog is shown.
            If strAtachement <> "" Then

                pIstAttachment = True
                sMail.AddAttachemnt(strAtachement)
                Dim cF = New CalneRio.c_eMail
                ' The handler gets whether the mail was sent and runs the date update only in that
                ' case.
                AddHandler cF.EmailSendet, Function(eValues As Object, sended As Boolean, retErr As String)

                                               If sended And strUpdDatumEmailBM_Kopf <> "" Then DorlaVex.C_Data.ExecuteSQL(strUpdDatumEmailBM_Kopf)
                                               cF = Nothing
                                               Return 1
                                           End Function

                cF.ShowEmail(sMail)

            End If
        Else
            Dim cF = New CalneRio.c_eMail
            AddHandler cF.EmailSendet, Function(eValues As Object, sended As Boolean, retErr As String)

                                           If sended And strUpdDatumEmailBM_Kopf <> "" Then DorlaVex.C_Data.ExecuteSQL(strUpdDatumEmailBM_Kopf)
                                           Return 1
                                       End Function
            cF.ShowEmail(sMail)
        End If


    End Sub
    ''' <summary>
    ''' Shows the header editor control in a fixed-size modal dialog titled with a localized
    ''' caption, ten spaces and pAaddCaption, and returns the control's IsWeiter value read after
    ''' the dialog closes.
    ''' </summary>
    Public Function ShowKopf(ByVal pIdBM_Kopf As Integer, pAaddCaption As String) As Boolean
        Dim y As New DevExpress.XtraEditors.XtraForm
        y.StartPosition = FormStartPosition.CenterScreen
        y.Icon = F_BM.Icon
        y.MinimizeBox = False
        y.MaximizeBox = False

        Dim ucBmKopf As New ucKopfBM_edit
        ucBmKopf.Run(pIdBM_Kopf, False, True, True)
        y.Controls.Add(ucBmKopf)

        Dim lloc As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(0, "697")
        y.Text = lloc("697") & StrDup(10, " ") & pAaddCaption

        ' The form takes the control's size plus 30 pixels in height, fixes that as its minimum
        ' and only then docks the control to fill it.
        Dim x As Control = y.Controls(0)
        y.Width = x.Width
        y.Height = x.Height + 30
        y.MinimumSize = y.Size
        y.FormBorderStyle = FormBorderStyle.FixedDialog
        x.Dock = DockStyle.Fill
        x = Nothing
        y.ShowDialog()

        Dim bolChanged As Boolean = ucBmKopf.IsWeiter
        y.Dispose()

        Return bolChanged
    End Function
    ''' <summary>
    ''' Copies the standard supplementary text for slot pZusTextIndex into the header, e.g. index 2
    ''' fills ZUS_TEXT_RTF2 and ID_T_ZUSTEXTE2; when the lookup returns no row the header stays
    ''' unchanged.
    ''' </summary>
    Public Shared Sub SetZusTextStandard(ByVal pIdBM_Kopf As Integer, ByVal pZusTextIndex As Integer)
        Dim dtZText_kat = DorlaVex.C_Data.Table(c_verm.SQL_ZustexfRTF(pZusTextIndex, True, "BM_KOPF", pIdBM_Kopf, 0))
        If dtZText_kat.Rows.Count > 0 Then
            DorlaVex.C_Data.ExecuteSQL(" UPDATE BM_KOPF" &
                                         " SET ZUS_TEXT_RTF" & pZusTextIndex & " = T_ZUSTEXTE.ZUSTEXT_RICH" &
                                         " , ID_T_ZUSTEXTE" & pZusTextIndex & " = T_ZUSTEXTE.ID " &
                                         " FROM BM_KOPF" &
                                         " LEFT JOIN T_ZUSTEXTE ON T_ZUSTEXTE.ID = " & dtZText_kat.Rows(0).Item("ID") &
                                         " WHERE BM_KOPF.ID = " & pIdBM_Kopf)
        End If
        dtZText_kat = Nothing
    End Sub

    ''' <summary>
    ''' Releases the header by assigning its number: both print checks must pass, the BM number
    ''' generator must be usable and the number must pass the generator's check. An editable
    ''' proposal is shown in an input box until the check passes or the user cancels; a locked
    ''' number is checked once. On success NAME, release date and releasing user are written and
    ''' True is returned.
    ''' </summary>
    Public Shared Function SetAbschliessen(ByVal pIdBM_Kopf As Integer) As Boolean
        ' The customer check runs first; a -1 from it skips the carrier check.
        If CustPrufungBeforePrint(pIdBM_Kopf, ReportTyp.Kunde) < 0 Then Return False
        If CustPrufungBeforePrint(pIdBM_Kopf, ReportTyp.Spediteur) < 0 Then Return False

        Dim cGenNr As New C_GenNr("BM")
        If Not cGenNr.isPossibleGen Then
            LanviVo.C_MssgBox.Meldung("FE-BM-01", LanviVo.ucMssgBoxTyp.cancel)
            Return False
        End If
        Dim ucNummer As New ObraBex.ucText

        Dim locValue As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(0, "1851")

        ucNummer.ValueCaption = locValue("1851")
        ucNummer.ValueMaxLenght = 20
        ' gen fills the text control for the user's ACL; its Value and ValueLock are read right
        ' after.
        cGenNr.gen(ucNummer, LanviVo.C_SharedData.ID_ACL)
        Dim strKopfNummer As String = ucNummer.Value
        If Not ucNummer.ValueLock Then
            Using frmInputBox As New CalneRio.F_InputBox
                Do
                    ' Each accepted input is written back into the control before Check runs;
                    ' cancelling returns False with nothing saved.
                    If frmInputBox.Run("", ucNummer.ValueCaption, strKopfNummer, "", 20) = False Then Return False
                    ucNummer.Value = strKopfNummer
                Loop Until cGenNr.Check()
            End Using
        Else
            If Not cGenNr.Check() Then Return False
        End If
        ' Quotes in the number are doubled for the SQL literal.
        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF" &
                                     " SET NAME = '" & Replace(strKopfNummer, "'", "''") & "',DATUM_FREIGABE = GETDATE(),ID_USERS_FREIGABE = " & LanviVo.C_SharedData.ID_User &
                                     " WHERE ID = " & pIdBM_Kopf)
        Return True
    End Function

    ''' <summary>
    ''' Sets DRUCK_NUR_UBERSICH to 1 or 0; clearing it also resets DATUM_GESPERRT but leaves
    ''' ID_USERS_GESPERRT as it is.
    ''' </summary>
    Public Shared Sub SetBitUbersichtskarte(ByVal pIdBM_Kopf As Integer, ByVal bolValue As Boolean)
        Dim strSQL As String
        If bolValue Then
            strSQL = "UPDATE BM_KOPF SET DRUCK_NUR_UBERSICH =1 WHERE BM_KOPF.ID = " & pIdBM_Kopf
        Else
            strSQL = "UPDATE BM_KOPF SET DRUCK_NUR_UBERSICH =0, DATUM_GESPERRT = NULL WHERE BM_KOPF.ID = " & pIdBM_Kopf
        End If
        DorlaVex.C_Data.ExecuteSQL(strSQL)
    End Sub
    ''' <summary>
    ''' Sets or clears the lock user and lock date together, the user being the current one.
    ''' </summary>
    Public Shared Sub SetBitGesperrt(ByVal pIdBM_Kopf As Integer, ByVal pValue As Boolean)
        Dim strSQL As String
        If pValue Then
            strSQL = "UPDATE BM_KOPF SET ID_USERS_GESPERRT = " & LanviVo.C_SharedData.ID_User & ", DATUM_GESPERRT = GETDATE() WHERE BM_KOPF.ID = " & pIdBM_Kopf
        Else
            strSQL = "UPDATE BM_KOPF SET ID_USERS_GESPERRT = NULL, DATUM_GESPERRT = NULL WHERE BM_KOPF.ID = " & pIdBM_Kopf
        End If
        DorlaVex.C_Data.ExecuteSQL(strSQL)
    End Sub
    ''' <summary>
    ''' Turns the contract's VERTRAG_MENGEN rows, in ORDNUNG order, into a SQL CASE expression
    ''' returned through pMengeByRef; an empty input returns at once, so callers pass a non-empty
    ''' placeholder. Rows without selection add "When 1=1 Then ID", matching every HAB; rows with
    ''' one add an EXISTS test. CASE takes the first true branch, so order sets priority. Example:
    ''' ID 7 with a selection, then ID 9 without, gives "(Case When EXISTS(...) Then 7 When 1=1 Then
    ''' 9 Else NULL End)"; no rows give "NULL".
    ''' </summary>
    Private Shared Sub UpdateVertrag_Menge(ByVal pIdVertragKopf As Integer, ByVal pWhere As String, ByRef pMengeByRef As String)
        If pMengeByRef = "" Then Exit Sub
        pMengeByRef = ""
        Dim strColtmp As String
        Dim dtVMenge = DorlaVex.C_Data.Table("Select ID,SELEKTION_NG FROM VERTRAG_MENGEN WHERE ID_VERTRAG = " & pIdVertragKopf & " ORDER BY ORDNUNG")
        For i As Integer = 0 To dtVMenge.Rows.Count - 1
            strColtmp = dtVMenge.Rows(i).Item("SELEKTION_NG").ToString
            If strColtmp = "" Then
                pMengeByRef += " When 1=1 Then " & dtVMenge.Rows(i).Item("ID")
            Else
                Dim strSelectionTmp As String = WfpNGgen.C_Gen.GetFrom("HAB", 39, "")
                Dim strWhere As String = pWhere
                ' The FROM and WHERE texts used next are those after KonvToSQL has processed the
                ' selection for RECH_HDS; the WHERE starts from pWhere, which ties the EXISTS to
                ' the row of the outer statement.
                WfpNGgen.C_Sel.KonvToSQL(strColtmp, "RECH_HDS", strSelectionTmp, strWhere)
                pMengeByRef += " When EXISTS(Select HAB.ID " &
                               " FROM " & strSelectionTmp & " WHERE " & strWhere & ") Then " & dtVMenge.Rows(i).Item("ID")
            End If
        Next
        dtVMenge = Nothing
        If pMengeByRef = "" Then
            pMengeByRef = "NULL"
        Else
            pMengeByRef = "(Case " & pMengeByRef & " Else NULL End)"
        End If
    End Sub
    ''' <summary>
    ''' Stores a customer address on the header and on its non-invoiced HAB_RECH_DATA rows, 0
    ''' meaning none (NULL). Returns True only if the address differs from the stored one. In that
    ''' case contract and quantity configuration are cleared on those rows and on the header, and
    ''' IST_ELDAT_ERHALTEN is taken from the new address's BM_ELDAT_ERHALTEN, 0 when none. Setting
    ''' the same address again returns False and keeps the contract.
    ''' </summary>
    Public Shared Function UpdateAdrKunde(ByVal pIdBM_Kopf As Integer, ByVal pIdAdrKU As Integer) As Boolean
        Dim bolRetAdrKunde As Boolean = False


        Dim intAdrKunde As Integer = 0
        Dim intAdrKundeNeu As Integer = pIdAdrKU
        Dim dtAdrFill As DataTable = DorlaVex.C_Data.Table("SELECT ID_ADR_KU FROM BM_KOPF WHERE BM_KOPF.ID = " & pIdBM_Kopf)
        If dtAdrFill.Rows.Count > 0 Then
            ' A NULL stored address counts as 0, so changing from none to none returns False.
            If Not IsDBNull(dtAdrFill.Rows(0).Item(0)) Then
                intAdrKunde = dtAdrFill.Rows(0).Item(0)
            End If
        End If
        dtAdrFill = Nothing
        DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET " &
                                     " DATUM_ANDERUNG=GETDATE()" &
                                     ", ID_USERS_ANDERUNG=" & LanviVo.C_SharedData.ID_User &
                                     ", ID_ADR_KU = " & If(pIdAdrKU = 0, " NULL ", pIdAdrKU) &
                                     " WHERE BM_KOPF.ID =0" & pIdBM_Kopf)

        DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET ID_ADR = " & If(pIdAdrKU = 0, " NULL ", pIdAdrKU) & " FROM BM_KOPF" &
                                     " LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1" &
                                     " INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID" &
                                     " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                     " FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                     " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                     " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                     ") RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB" &
                                     " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB" &
                                     " WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND BM_KOPF.ID = " & pIdBM_Kopf)

        If intAdrKunde <> intAdrKundeNeu Then

            ' The filter on the new address selects the rows just updated above, i.e. all
            ' non-invoiced rows of this header in the outgoing category.
            bolRetAdrKunde = True : DorlaVex.C_Data.ExecuteSQL("UPDATE HAB_RECH_DATA SET ID_VERTRAG_KOPF = NULL, ID_VERTRAG_MENGEN = NULL    " &
                                                                "FROM BM_KOPF" &
                                                                " LEFT JOIN (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A ON 1=1" &
                                                                " INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID" &
                                                                " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB" &
                                                                " FROM (SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1) A" &
                                                                " INNER JOIN RECH_KOPF ON RECH_KOPF.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND RECH_KOPF.DATUM_STORNO IS NULL" &
                                                                " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID" &
                                                                ") RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB" &
                                                                " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = A.ID_T_KAT_ADRESS AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB" &
                                                                " WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND HAB_RECH_DATA.ID_ADR" & If(intAdrKundeNeu = 0, " IS NULL", " = " & intAdrKundeNeu) & " AND BM_KOPF.ID = " & pIdBM_Kopf)

            ' The LEFT JOIN reads the new customer already written at the start of this method.
            DorlaVex.C_Data.ExecuteSQL("UPDATE BM_KOPF SET ID_VERTRAG_KOPF = NULL  " &
                                         ",IST_ELDAT_ERHALTEN =  ISNULL(ADR.BM_ELDAT_ERHALTEN,0)  " &
                                         " FROM BM_KOPF  " &
                                         "LEFT JOIN ADR on ADR.ID = BM_KOPF.ID_ADR_KU  " &
                                         " WHERE BM_KOPF.ID = " & pIdBM_Kopf)
        End If
        Return bolRetAdrKunde

    End Function
    ''' <summary>
    ''' Overload passing -1, which makes the main method ask whether all prices or only missing ones
    ''' are recalculated.
    ''' </summary>
    Public Shared Sub UpdateVertrag(ByRef pParentFormByRef As Object, ByVal pIdBM_Kopf As Integer)
        Call UpdateVertrag(pParentFormByRef, pIdBM_Kopf, -1)
    End Sub
    ''' <summary>
    ''' Copies the header's contract into its non-invoiced HAB_RECH_DATA rows of the outgoing
    ''' category, assigns quantity configurations and recalculates unit prices. #HAB_ID holds the
    ''' affected rows with working columns for price match, price and unit. pIntAllPreisUpdate 1
    ''' updates all rows, 0 only rows whose price is NULL or 0, and -1 asks the user. Without a
    ''' contract only the contract and quantity IDs are cleared; the temp table is dropped at the
    ''' end in both cases.
    ''' </summary>
    Public Shared Sub UpdateVertrag(ByRef pParentFormByRef As Object, ByVal pIdBM_Kopf As Integer, pIntAllPreisUpdate As Integer)
        Dim intIdAusgangsRechnungAdr As Integer = 0
        Dim intHabColumnIdVertrag As Integer
        'Bestimmung des Art der AUSGANGS RECHNUNG zur unterscheidung Kunde/Lieferant

        Dim dtFill As DataTable = DorlaVex.C_Data.Table("SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1")
        ' Without an outgoing category the ID stays 0, and the joins below then match no rows.
        If dtFill.Rows.Count > 0 Then
            If Not IsDBNull(dtFill.Rows(0).Item(0)) Then
                intIdAusgangsRechnungAdr = dtFill.Rows(0).Item(0)
            End If

        End If
        dtFill = Nothing

        ' Prefixing "0" turns a NULL contract into 0, and the string is converted implicitly to
        ' Integer; Rows(0) requires the header to exist.
        intHabColumnIdVertrag = "0" & DorlaVex.C_Data.Table("Select ID_VERTRAG_KOPF FROM BM_KOPF WHERE ID = " & pIdBM_Kopf).Rows(0).Item("ID_VERTRAG_KOPF").ToString

        ' SELECT INTO creates #HAB_ID; the CASTs give the NULL working columns fixed types so
        ' later updates can write price IDs, prices and units into them.
        Dim strSQL As String = "SELECT HAB_RECH_DATA.ID ID_HAB_RECH_DATA,HAB_RECH_DATA.ID_HAB,CAST(NULL as int) ID_VERTRAG_PREIS,CAST(NULL as numeric(8,2)) PREIS_EINH,CAST(NULL as int) ID_T_ME " &
                               " INTO #HAB_ID " &
                               " FROM BM_KOPF " &
                               " INNER JOIN BM_HAB ON BM_HAB.ID_BM_KOPF = BM_KOPF.ID " &
                               " LEFT JOIN (SELECT RECH_HOLZ_HAB.ID_HAB " &
                               " FROM RECH_KOPF " &
                               " INNER JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_RECH_KOPF = RECH_KOPF.ID AND RECH_KOPF.ID_T_KAT_ADRESS = " & intIdAusgangsRechnungAdr & " AND RECH_KOPF.DATUM_STORNO IS NULL)" &
                               " RECH_HOLZ_TMP ON RECH_HOLZ_TMP.ID_HAB = BM_HAB.ID_HAB " &
                               " INNER JOIN HAB_RECH_DATA ON HAB_RECH_DATA.ID_T_KAT_ADRESS = " & intIdAusgangsRechnungAdr & " AND HAB_RECH_DATA.ID_HAB = BM_HAB.ID_HAB " &
                               " WHERE RECH_HOLZ_TMP.ID_HAB IS NULL AND BM_KOPF.ID = " & pIdBM_Kopf
        DorlaVex.C_Data.ExecuteSQL(strSQL)

        ' Sets the contract, or NULL, on every collected row and resets the quantity configuration
        ' before it is recomputed.
        strSQL = "UPDATE HAB_RECH_DATA SET ID_VERTRAG_KOPF = " & IIf(intHabColumnIdVertrag = 0, "NULL", intHabColumnIdVertrag) & ", ID_VERTRAG_MENGEN = NULL" &
                " WHERE ID IN (SELECT ID_HAB_RECH_DATA FROM #HAB_ID)"

        DorlaVex.C_Data.ExecuteSQL(strSQL)

        If intHabColumnIdVertrag <> 0 Then ' mind. eine Vertragconfig
            ' The initial "1" is a placeholder: UpdateVertrag_Menge returns early on an empty
            ' string and otherwise replaces the value with its CASE expression.
            Dim vMenge As String = 1
            UpdateVertrag_Menge(intHabColumnIdVertrag, "HAB.ID = HAB_RECH_DATA.ID_HAB", vMenge)
            strSQL = "UPDATE HAB_RECH_DATA Set HAB_RECH_DATA.ID_VERTRAG_MENGEN = " & vMenge &
                     " FROM #HAB_ID" &
                     " INNER JOIN HAB_RECH_DATA On HAB_RECH_DATA.ID = #HAB_ID.ID_HAB_RECH_DATA"

            DorlaVex.C_Data.ExecuteSQL(strSQL)

            ' The question uses custom button texts; only No limits the update to unpriced rows,
            ' while Yes and Cancel both keep 1.
            If pIntAllPreisUpdate = -1 Then
                pIntAllPreisUpdate = 1
                Dim locVal As Microsoft.VisualBasic.Collection = WfpLocCore.C_Loc.LoadColString(2, "927,928")
                LanviVo.C_MssgBox.textYes = locVal("927")
                LanviVo.C_MssgBox.textNo = locVal("928")
                If LanviVo.C_MssgBox.Meldung("SI-GL-21", LanviVo.ucMssgBoxTyp.YesNoCancel) = MsgBoxResult.No Then
                    pIntAllPreisUpdate = 0
                End If
            End If

            If pIntAllPreisUpdate = 0 Then
                ' Keeps only rows whose current PREIS_EINH is NULL or 0 by deleting every #HAB_ID
                ' row not found in that subset.
                strSQL = "DELETE FROM #HAB_ID " &
                         "FROM #HAB_ID" &
                         " LEFT JOIN (SELECT HAB_RECH_DATA.ID FROM HAB_RECH_DATA WHERE ID IN (SELECT ID_HAB_RECH_DATA FROM #HAB_ID) AND ISNULL(HAB_RECH_DATA.PREIS_EINH,0) = 0) A ON A.ID = #HAB_ID.ID_HAB_RECH_DATA" &
                         " WHERE A.ID IS NULL"
                DorlaVex.C_Data.ExecuteSQL(strSQL)

            End If

            ' Prices are computed only if rows remain in #HAB_ID.
            Dim listKondHav = DorlaVex.C_Data.Table("SELECT TOP 1 ID_HAB_RECH_DATA FROM #HAB_ID")
            If listKondHav.Rows.Count <> 0 Then

                Dim istGrouping As Boolean = True
                Dim colNumberOfGroup As Integer = 0
                ValvaLia.WaitCursor.Show(pParentFormByRef)

                ' Grouping flag and group count are read before SaveCol sets them to False and 0,
                ' and are written back with the same values after the price update.
                Dim dtBM_Daten As DataTable = DorlaVex.C_Data.Table("SELECT CONFIG_HOLZ FROM BM_KOPF WHERE ID = " & pIdBM_Kopf)
                Dim arHolz() As String = dtBM_Daten.Rows(0).Item("CONFIG_HOLZ").ToString.Split("|")
                ReDim Preserve arHolz(2)
                If Not IsNothing(arHolz(1)) Then
                    istGrouping = (arHolz(1).ToString() = "1")
                End If
                If Not IsNothing(arHolz(2)) Then
                    colNumberOfGroup = CInt("0" & arHolz(2).ToString())
                End If


                c_BM.SaveCol(pIdBM_Kopf, False, 0)

                Dim ArtikelCalulate As New ArrayList
                dtFill = DorlaVex.C_Data.Table("Select VERTRAG_PREIS.ID,VERTRAG_PREIS.SELEKTION_NG,VERTRAG_PREIS.ID_T_ME,VERTRAG_KOPF.IST_EINHEIT_ALS_VERRECH,VERTRAG_PREIS.IST_ZU_ABSCHLAG,VERTRAG_PREIS.SUMPREIS AS PREIS" &
                                        " FROM VERTRAG_KOPF" &
                                        " INNER JOIN VERTRAG_PREIS ON VERTRAG_KOPF.ID = VERTRAG_PREIS.ID_VERTRAG" &
                                        " WHERE VERTRAG_KOPF.ID = " & intHabColumnIdVertrag & " ORDER BY VERTRAG_PREIS.ORDNUNG ")

                For i As Integer = 0 To dtFill.Rows.Count - 1
                    Dim strSelection As String = dtFill.Rows(i).Item("SELEKTION_NG").ToString
                    Dim strTable_Selection As String = WfpNGgen.C_Gen.GetFrom(WfpNGgen.C_Gen.TypGen("RECH_HDS"), 39, "")
                    Dim strWhere_Selection As String = ""
                    If strSelection <> "" Then
                        WfpNGgen.C_Sel.KonvToSQL(strSelection, "RECH_HDS", strTable_Selection, strWhere_Selection)
                    End If
                    ' When IST_EINHEIT_ALS_VERRECH is False and the price row has a unit, the
                    ' selection is restricted to HABs of that unit.
                    If Not dtFill.Rows(i).Item("IST_EINHEIT_ALS_VERRECH") AndAlso dtFill.Rows(i).Item("ID_T_ME").ToString <> "" Then
                        strWhere_Selection += IIf(strWhere_Selection = "", "", " AND ") & "HAB.ID_T_ME = " & dtFill.Rows(i).Item("ID_T_ME").ToString
                    End If
                    ' Each entry holds, by index: 0 price ID, 1 FROM text, 2 WHERE text, 3
                    ' IST_ZU_ABSCHLAG, 4 price, 5 unit ID.
                    ArtikelCalulate.Add(New Object() {dtFill.Rows(i).Item("ID"), strTable_Selection, strWhere_Selection, dtFill.Rows(i).Item("IST_ZU_ABSCHLAG"), dtFill.Rows(i).Item("PREIS"), dtFill.Rows(i).Item("ID_T_ME")})
                Next
                dtFill = Nothing
                Dim IsKalkulationInMathMeinheit As Boolean = DorlaVex.C_Data.Table("SELECT VERTRAG_KOPF.IST_EINHEIT_ALS_VERRECH FROM VERTRAG_KOPF WHERE VERTRAG_KOPF.ID = " & intHabColumnIdVertrag).Rows(0).Item("IST_EINHEIT_ALS_VERRECH")
                strSQL = ""
                For i As Integer = 0 To ArtikelCalulate.Count - 1
                    ' Entries with IST_ZU_ABSCHLAG True produce no statement here.
                    If ArtikelCalulate(i)(3) = True Then
                    Else
                        ' Each statement fills only rows without a price match yet, so with price
                        ' rows in ORDNUNG order the first matching one wins. A decimal comma in
                        ' the price becomes a point for the SQL literal, e.g. "12,5" turns into
                        ' "12.5". When IST_EINHEIT_ALS_VERRECH is set, the unit is written too,
                        ' NULL when price or unit is NULL.
                        strSQL = strSQL & Chr(13) & Chr(10) & "UPDATE #HAB_ID SET ID_VERTRAG_PREIS = " & ArtikelCalulate(i)(0) & ",PREIS_EINH = " & If(IsDBNull(ArtikelCalulate(i)(4)), "NULL", ArtikelCalulate(i)(4).ToString.Replace(",", ".")) & IIf(IsKalkulationInMathMeinheit, ",ID_T_ME = " & IIf(IsDBNull(ArtikelCalulate(i)(4)) Or IsDBNull(ArtikelCalulate(i)(5)), "NULL", ArtikelCalulate(i)(5)), "") & " FROM " & ArtikelCalulate(i)(1) & " INNER JOIN #HAB_ID ON #HAB_ID.ID_HAB = HAB.ID AND #HAB_ID.ID_VERTRAG_PREIS IS NULL" & IIf(ArtikelCalulate(i)(2) = "", "", " WHERE " & ArtikelCalulate(i)(2))
                    End If

                Next
                ' Only PREIS_EINH is copied back to HAB_RECH_DATA; all statements run as one batch
                ' separated by line breaks.
                strSQL = strSQL & " " & Chr(13) & Chr(10) & "UPDATE HAB_RECH_DATA Set HAB_RECH_DATA.PREIS_EINH = #HAB_ID.PREIS_EINH FROM HAB_RECH_DATA INNER JOIN #HAB_ID ON #HAB_ID.ID_HAB_RECH_DATA = HAB_RECH_DATA.ID"
                DorlaVex.C_Data.ExecuteSQL(strSQL)
                c_BM.SaveCol(pIdBM_Kopf, istGrouping, colNumberOfGroup)
                ValvaLia.WaitCursor.Close()
            End If
        End If

        ' Runs on every path, since #HAB_ID is created unconditionally above.
        DorlaVex.C_Data.ExecuteSQL("DROP TABLE #HAB_ID")
    End Sub

End Class
