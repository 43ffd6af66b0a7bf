''' <summary>
''' Holds Shared methods that delete BELEGE_KOPF records and single BELEGE rows, and that build the
''' input-field list for a structure form. Both deletes follow the same order: lock the header id,
''' refuse with a critical message if an invoice header (RECH_KOPF) is linked through RECH_WAREN,
''' ask for confirmation, then run a stored procedure in a transaction. The transaction is committed
''' on success and rolled back after an error message. Each delete returns True only when the
''' procedure and the commit both completed.
''' </summary>
Public Class c_belege

    ''' <summary>
    ''' The private constructor blocks instantiation, since every member is Shared.
    ''' </summary>
    Private Sub New()

    End Sub

    Public Shared Function delete(ByVal SelID As Integer) As Boolean

        ' Stays False on every early exit: the header is open in a form, the lock is not obtained,
        ' an invoice link is found, the user answers No, or the procedure fails.
        Dim bolBack As Boolean = False

        ' Deletion is skipped while c_mdiRun reports header SelID as open.
        If Not c_mdiRun.RunF_Belege_isOpen(SelID) Then
            If LanviVo.C_Lock.LockOn("ID_BELEGE_KOPF", SelID) Then
                ' The LEFT JOINs plus RECH_KOPF.ID IS NOT NULL keep only lines whose RECH_WAREN
                ' row leads to an existing RECH_KOPF, so any returned row means the header is tied
                ' to an invoice.
                Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT BELEGE_KOPF.NUMMER , RECH_KOPF.NUMMER AS RK_NUMMER , RECH_KOPF.DATUM_RECH
                                        FROM BELEGE_KOPF
                                            LEFT JOIN BELEGE ON BELEGE.ID_BELEGE_KOPF = BELEGE_KOPF.ID
                                            LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = BELEGE.ID_RECH_WAREN
                                            LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF
                                        WHERE  RECH_KOPF.ID IS NOT NULL AND BELEGE_KOPF.ID = " & SelID)
                If dt.Rows.Count > 0 Then
                    ' Only the first linked invoice is reported; header number, invoice number and
                    ' invoice date fill the three placeholders.
                    LanviVo.C_MssgBox.Meldung("FE-BE-03{" & dt.Rows(0)("NUMMER") & "}{" & dt.Rows(0)("RK_NUMMER") & "}{" & dt.Rows(0)("DATUM_RECH") & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                Else
                    dt = Nothing
                    If LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                        ' The transaction starts only after confirmation, so none is open while
                        ' the dialog waits.
                        DorlaVex.C_Data.BeginTransaction()
                        Try

                            DorlaVex.C_Data.ExecuteSQL("wfp_BELEGE_KOPF_DEL", DorlaVex.C_Data.ParBindInt32("pIdBELEGEKopf", SelID))

                            DorlaVex.C_Data.Commit()
                            bolBack = True
                        Catch ex As Exception
                            LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                            ' Rollback discards whatever the procedure did inside the transaction
                            ' before it failed.
                            DorlaVex.C_Data.Rollback()
                        End Try
                    End If

                End If
            End If
        End If

        Return bolBack
    End Function

    Public Shared Function deleteBelege(ByVal SelID As Integer) As Boolean
        ' This overload always shows the confirmation dialog.
        Return deleteBelege(SelID, True)
    End Function

    Public Shared Function deleteBelege(ByVal SelID As Integer, ByVal bolShowQuestion As Boolean) As Boolean

        Dim bolBack As Boolean = False

        ' The outer SELECT always returns exactly one row. If no BELEGE row has ID SelID, the
        ' subquery yields NULL, ToString gives "", and "0" & "" converts to 0, so the lock is
        ' taken on header 0. For a header id of 42, "042" converts to 42.
        If LanviVo.C_Lock.LockOn("ID_BELEGE_KOPF", CInt("0" & DorlaVex.C_Data.Table("SELECT (SELECT ID_BELEGE_KOPF FROM BELEGE WHERE ID = @ID)", DorlaVex.C_Data.ParBindInt32("@ID", SelID)).Rows(0)(0).ToString)) Then
            ' This is the same invoice check as in delete, filtered on this single BELEGE row, so
            ' other lines of the same header do not block the deletion.
            Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT  RECH_KOPF.NUMMER AS RK_NUMMER , RECH_KOPF.DATUM_RECH
                                        FROM BELEGE_KOPF
                                            LEFT JOIN BELEGE ON BELEGE.ID_BELEGE_KOPF = BELEGE_KOPF.ID
                                            LEFT JOIN RECH_WAREN ON RECH_WAREN.ID = BELEGE.ID_RECH_WAREN
                                            LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = RECH_WAREN.ID_RECH_KOPF
                                        WHERE  RECH_KOPF.ID IS NOT NULL AND BELEGE.ID = " & SelID)
            If dt.Rows.Count > 0 Then
                LanviVo.C_MssgBox.Meldung("FE-BE-05{" & dt.Rows(0)("RK_NUMMER") & "}{" & dt.Rows(0)("DATUM_RECH") & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
            Else
                dt = Nothing
                ' When bolShowQuestion is False, OrElse short-circuits and no dialog appears,
                ' which lets callers delete without confirmation.
                If Not bolShowQuestion OrElse LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                    DorlaVex.C_Data.BeginTransaction()
                    Try

                        DorlaVex.C_Data.ExecuteSQL("wfp_BELEGE_DEL", DorlaVex.C_Data.ParBindInt32("pIdBELEGE", SelID))

                        DorlaVex.C_Data.Commit()
                        bolBack = True
                    Catch ex As Exception
                        LanviVo.C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", LanviVo.ucMssgBoxTyp.Critical, "", "")
                        DorlaVex.C_Data.Rollback()
                    End Try
                End If

            End If
        End If

        Return bolBack
    End Function

    ''' <summary>
    ''' Each entry is an Object array of localized label, control name and group postfix; the first
    ''' seven entries are tagged "KOPF" and the remaining twelve "KLR".
    ''' </summary>
    Public Shared Function Eingabe_Feld() As ArrayList
        'Liste von Spalten im Strukturfomular zur Eingabe zurückgeben
        Dim dctLoc As Collection = WfpLocCore.C_Loc.LoadColString(0, "1686,1692,1688,1557,1546,1547,1525,1527,1528,1647,1550,1530,735,1687,1697,1696,1654,1693,1694,1685,1691,1689", "")

        Dim arBack As New ArrayList

        Dim strPostfix As String = "KOPF"
        arBack.Add(New Object() {dctLoc("1687"), "uchZahlart", strPostfix})
        arBack.Add(New Object() {dctLoc("1688"), "uchAdrZahlungsPartner", strPostfix})
        arBack.Add(New Object() {dctLoc("1689"), "uctZahlungsGrund", strPostfix})
        arBack.Add(New Object() {dctLoc("1691"), "uctRechnungNr", strPostfix})
        arBack.Add(New Object() {dctLoc("1694"), "ucrBemerkung", strPostfix})
        arBack.Add(New Object() {dctLoc("1693"), "ucnRechnungsBetrag", strPostfix})
        arBack.Add(New Object() {dctLoc("1692"), "ucdRechnungsDatum", strPostfix})

        strPostfix = "KLR"
        ' Label 1694 is reused here, so two entries share a caption and differ only by control
        ' name and postfix.
        arBack.Add(New Object() {dctLoc("1694"), "ucrBemerkungKLR", strPostfix})
        arBack.Add(New Object() {dctLoc("1546"), "uchBetriebsNr", strPostfix})
        arBack.Add(New Object() {dctLoc("1697"), "ucnErlos", strPostfix})
        arBack.Add(New Object() {dctLoc("1525"), "uchErlosArt", strPostfix})
        arBack.Add(New Object() {dctLoc("1547"), "uchErloesGruppe", strPostfix})
        arBack.Add(New Object() {dctLoc("1696"), "ucnKostenArt", strPostfix})
        arBack.Add(New Object() {dctLoc("1527"), "uchKostenArt", strPostfix})
        arBack.Add(New Object() {dctLoc("1528"), "uchKostenTraeger", strPostfix})
        arBack.Add(New Object() {dctLoc("1647"), "uchMaschinenbuch", strPostfix})
        arBack.Add(New Object() {dctLoc("1550"), "uchProjekt", strPostfix})
        arBack.Add(New Object() {dctLoc("1530"), "uchTaetigKeit", strPostfix})
        arBack.Add(New Object() {dctLoc("735"), "uchWarenkatalog", strPostfix})

        Return arBack
    End Function

End Class
