' Saves whatever the user is editing on the form. It branches on the selected top-level tab, and
' each branch persists one kind of record: the head record with its assignment grid, a lot record,
' a single detail row, or a record saved by the ucTabPolter control. Each branch runs its
' required-field checks first, then writes through C_Layout.ExecuteFormatSQL, stored procedures or
' built SQL via C_Data. After that it calls the cust_wfp_HAB_PRUF/cust_wfp_HAB_UPD procedures and
' runCustProc, whose text result can show a message and whose False return stops the save. Shared
' form state (IdHabKopf, bbiNeu.Tag, strHabEditMode, bbiSpeichernClose.Tag) decides insert versus
' update and which refreshes and tab switches follow.
Imports System.Data
Imports System.Globalization
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Reflection.Emit
Imports System.Windows
Imports JalviVia.C_modGlDxSource
Imports CalbeTra.C_modGenlookup
Imports GalleZa.C_Globe
Imports LanviVo
Imports WfpAI.C_OpenAI
Imports DorlaVex
Imports WfpLocCore
Imports ValvaLia

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Any Exit Sub skips the final ExecuteCustomAddon("SAVE") call and the closing bolChange flag.
    ''' An exit after a write has run leaves that write in the database, because only the deletion
    ''' loops below use explicit transactions.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Reused for several built statements in the detail-row branch. It is only executed in the
        ' DM check when one of the assignments just before that check has filled it.
        Dim strSql As String = ""
        ' Holds the ID of the lot or detail row being saved. It comes either from the first cell
        ' returned by an insert procedure or from the ID column of the focused grid row.
        Dim IDHab As Integer
        ' Reused for each procedure result. For the check and update procedures, the first cell of
        ' the first row is read as message text, so those procedures must return at least one row
        ' and one column.
        Dim dtSP As DataTable

        ' Deselecting and then reselecting the current inner page of the head tab control runs the
        ' control's page-change handling again before the checks below read any values.
        Dim lucActiveTabPage As DevExpress.XtraTab.XtraTabPage = xtcKopfdaten.SelectedTabPage
        xtcKopfdaten.SelectedTabPage = Nothing
        xtcKopfdaten.SelectedTabPage = lucActiveTabPage
        ' The name of the outer page picks the branch. A page that matches no case writes nothing
        ' and goes straight to the addon call.
        Dim tabName As String = xtcHAB.SelectedTabPage.Name
        Select Case tabName

            Case xtpKopfdaten.Name

                ' The head checks need the xtpKopf page. From the other two pages the code
                ' switches to xtpKopf, checks, and switches back. If a check fails, xtpKopf stays
                ' selected so the user sees the failing field.
                Select Case xtcKopfdaten.SelectedTabPage.Name

                    Case xtpKopf.Name
                        ' Both head controls must pass before anything is written. The first
                        ' failure stops the save.
                        If Not ucHabKopf.CheckData() Then
                            Exit Sub
                        End If
                        If Not ucHabKopfFree.CheckData() Then
                            Exit Sub
                        End If

                    Case xtpKopfDoc.Name
                        ' A failed check below exits while this page is still shown. The switch
                        ' back to the document page only happens after both checks pass.
                        xtcKopfdaten.SelectedTabPage = xtpKopf

                        If Not ucHabKopf.CheckData() Then
                            Exit Sub
                        End If
                        If Not ucHabKopfFree.CheckData() Then
                            Exit Sub
                        End If
                        xtcKopfdaten.SelectedTabPage = xtpKopfDoc

                    Case xtpVermZuord.Name

                        ' Same pattern as the document page: validate on xtpKopf, then return to
                        ' the assignment page.
                        xtcKopfdaten.SelectedTabPage = xtpKopf
                        If Not ucHabKopf.CheckData() Then
                            Exit Sub
                        End If
                        If Not ucHabKopfFree.CheckData() Then
                            Exit Sub
                        End If
                        xtcKopfdaten.SelectedTabPage = xtpVermZuord

                End Select
                ' For a new head this call runs before SaveData, so IdHabKopf is still 0 when it
                ' is passed. For example, a first save calls HabForm_Set_WB_RECH(0, ownerID,
                ' "KOPF", 0).
                If Not ucHabKopf.uchWaldbesitzer.ValueLock Then
                    c_hab.HabForm_Set_WB_RECH(IdHabKopf, ucHabKopf.uchWaldbesitzer.ValueID, "KOPF", 0)
                End If
                ' The assignment page stays disabled until the head has an ID. It is enabled on
                ' the first save, when IdHabKopf is still 0.
                If IdHabKopf = 0 Then
                    xtpVermZuord.PageEnabled = True
                End If
                ' SaveData returns the head ID. Every later step uses IdHabKopf as the parent key,
                ' so this must happen before the assignment rows are written.
                IdHabKopf = ucHabKopf.SaveData()
                ucHabKopfFree.SaveData()

                ' liIDOld starts with every stored assignment ID and works as a pool: IDs updated
                ' in place move to liIDXRef, leftovers are reused for unsaved rows, and whatever
                ' remains is deleted.
                Dim liIDOld As New ArrayList
                Dim liIDXRef As New ArrayList
                Dim i As Integer

                ' Commits any cell still being edited so GetRowCellValue sees the typed value.
                gvVermZuord.CloseEditor()
                For i = 0 To gvVermZuord.RowCount - 1
                    If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID")) Then
                        liIDOld.Add(gvVermZuord.GetRowCellValue(i, "ID"))
                    End If
                Next
                ' First pass: rows that already have an ID and a non-zero ID_T_HABART are
                ' overwritten in place and leave the pool. Rows with an ID but no kind stay in the
                ' pool, to be reused or deleted.
                If liIDOld.Count <> 0 Then
                    For i = 0 To gvVermZuord.RowCount - 1
                        If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID")) AndAlso Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID_T_HABART")) _
                            AndAlso gvVermZuord.GetRowCellValue(i, "ID_T_HABART") <> 0 Then
                            Dim ID As Integer = gvVermZuord.GetRowCellValue(i, "ID")
                            C_Layout.ExecuteFormatSQL("HAB_KOPF_KAT_ADRESS_HABART", "ID", ID, {{"ID_HAB_KOPF", IdHabKopf}, {"ID_T_KAT_ADRESS", gvVermZuord.GetRowCellValue(i, "ID_T_KAT_ADRESS")}, {"ID_T_HABART", gvVermZuord.GetRowCellValue(i, "ID_T_HABART")}})
                            liIDOld.Remove(ID)
                            liIDXRef.Add(ID)
                        End If
                    Next
                End If
                ' Second pass handles rows not yet written. Example: A (ID 5, kind 0), B (ID 7,
                ' kind 3), C (no ID, kind 2). The pool starts as {5,7}, the first pass updates 7,
                ' A is skipped for its zero kind, B is skipped via liIDXRef, and C overwrites
                ' record 5. Nothing is left to delete.
                For i = 0 To gvVermZuord.RowCount - 1
                    If Not IsDBNull(gvVermZuord.GetRowCellValue(i, "ID")) Then
                        If liIDXRef.Contains(gvVermZuord.GetRowCellValue(i, "ID")) Then
                            Continue For
                        End If
                    End If

                    ' Rows without a kind are never stored. If such a row had an ID, that ID stays
                    ' in the pool and is deleted below unless another row reuses it.
                    If IsDBNull(gvVermZuord.GetRowCellValue(i, "ID_T_HABART")) OrElse (gvVermZuord.GetRowCellValue(i, "ID_T_HABART") = 0) Then
                        Continue For
                    End If
                    ' A new database row is inserted only when no stored ID is left to reuse.
                    If liIDOld.Count = 0 Then
                        C_Data.ExecuteSQL("wfp_HAB_KOPF_KAT_ADRESS_HABART_INS",
                                          C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf),
                                          C_Data.ParBindInt32("ID_T_KAT_ADRESS", gvVermZuord.GetRowCellValue(i, "ID_T_KAT_ADRESS")),
                                          C_Data.ParBindInt32("ID_T_HABART", If(IsDBNull(gvVermZuord.GetRowCellValue(i, "ID_T_HABART")), Nothing, gvVermZuord.GetRowCellValue(i, "ID_T_HABART"))))
                    Else
                        ' Reuses the first spare ID by overwriting that record with this row's
                        ' values, then removes the ID from the pool.
                        C_Layout.ExecuteFormatSQL("HAB_KOPF_KAT_ADRESS_HABART", "ID", liIDOld(0), {{"ID_HAB_KOPF", IdHabKopf}, {"ID_T_KAT_ADRESS", gvVermZuord.GetRowCellValue(i, "ID_T_KAT_ADRESS")}, {"ID_T_HABART", gvVermZuord.GetRowCellValue(i, "ID_T_HABART")}})
                        liIDOld.Remove(liIDOld(0))
                    End If

                Next
                ' Each leftover ID is deleted in its own transaction. A failure shows the error,
                ' rolls back only that deletion, and the loop goes on with the next ID.
                For i = 0 To liIDOld.Count - 1
                    C_Data.BeginTransaction()
                    Try
                        C_Data.ExecuteSQL("wfp_HAB_KOPF_KAT_ADRESS_HABART_DEL", C_Data.ParBindInt32("ID", liIDOld(i)))
                        C_Data.Commit()
                    Catch ex As Exception
                        C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Kritisch)
                        C_Data.Rollback()
                    End Try
                Next

                ' Reloads the assignment grid after the inserts, updates and deletions above.
                RefreshVermZuord(0)

                ' Here both the parent key and the target row are the head ID, with the table name
                ' HAB_KOPF. Any non-blank text in the result is shown, but it does not stop the
                ' save.
                dtSP = C_Data.Table("cust_wfp_HAB_UPD",
                            C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                            C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                            C_Data.ParBindNVarCh("pHabTable", 12, "HAB_KOPF"),
                            C_Data.ParBindInt32("pID_HabTable", IdHabKopf))
                If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                    C_MssgBox.ucMssgBox(dtSP.Rows(0)(0).ToString())
                End If

                ' A False result stops the save before the buttons, head data and caption are
                ' refreshed, and before the addon call. The head and assignment writes above stay
                ' in place.
                If Not runCustProc("HAB_KOPF", "SPEICHERN", IdHabKopf) Then
                    Exit Sub
                End If

                EnableButtons(True)
                RefreshHabKopf()

                RefreshCaption()
                ' Set here and again at the end of the method, so the flag is raised even though
                ' runCustProc success is the only way to reach this point.
                bolChange = True
            Case xtpLosdaten.Name

                ' Three grids spread over two pages must pass the required-field check. The page
                ' that holds each grid is selected while it is checked, and on failure that page
                ' stays selected.
                Select Case xtcLosdaten.SelectedTabPage.Name

                    Case xtpLos.Name
                        If Not C_Layout.RequiredCheckDX("", gcHABLos) Then
                            Exit Sub
                        End If
                        xtcLosdaten.SelectedTabPage = xtpLosFrei
                        If Not C_Layout.RequiredCheckDX("", gcLosRel) Then
                            Exit Sub
                        End If
                        If Not C_Layout.RequiredCheckDX("", gcLosFrei) Then
                            Exit Sub
                        End If
                        xtcLosdaten.SelectedTabPage = xtpLos

                    Case xtpLosFrei.Name
                        If Not C_Layout.RequiredCheckDX("", gcLosRel) Then
                            Exit Sub
                        End If
                        If Not C_Layout.RequiredCheckDX("", gcLosFrei) Then
                            Exit Sub
                        End If
                        xtcLosdaten.SelectedTabPage = xtpLos
                        If Not C_Layout.RequiredCheckDX("", gcHABLos) Then
                            Exit Sub
                        End If
                        xtcLosdaten.SelectedTabPage = xtpLosFrei

                End Select

                ' Counts lots under the same head with the same LOSNR, excluding the edited row
                ' unless bbiNeu.Tag is "NEW". The literal 0 in front of each number keeps the SQL
                ' valid: a head ID 12 becomes "=012", and an empty row ID becomes "<> 0". Quotes
                ' in the number are doubled.
                dtSP = C_Data.Table("SELECT COUNT(HAB_LOS_KOPF.LOSNR) CNT FROM HAB_LOS_KOPF " &
                                    " WHERE HAB_LOS_KOPF.ID_HAB_KOPF =0" & IdHabKopf & " AND LOSNR='" & Replace(uctLosNr.Value, "'", "''") & "'" &
                                    If(bbiNeu.Tag = "NEW", "", " AND HAB_LOS_KOPF.ID <> 0" & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString()))

                ' A duplicate number stops the save before anything in this branch is written and
                ' puts focus on the number field.
                If dtSP.Rows.Count > 0 AndAlso dtSP.Rows(0)("CNT") > 0 Then
                    C_MssgBox.Meldung("FE-G1-48{" & uctLosNr.ValueCaption & "}{" & uctLosNr.Value & "}", ucMssgBoxTyp.Kritisch)
                    uctLosNr.Focus()
                    Exit Sub
                End If
                dtSP = Nothing

                ' Only for an existing lot with an unlocked owner field. "0" & strLosID passes "0"
                ' when the focused row has no ID.
                If Not uchWaldbesitzerLos.ValueLock AndAlso bbiNeu.Tag <> "NEW" Then
                    Dim strLosID As String = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString()
                    c_hab.HabForm_Set_WB_RECH(IdHabKopf, uchWaldbesitzerLos.ValueID, "LOS", "0" & strLosID)
                End If

                ' A new lot is inserted first so the checks and the field write below have an ID.
                ' The insert procedure returns the new ID in its first cell.
                If bbiNeu.Tag = "NEW" Then
                    Dim strSqlNeuLos As String = "wfp_HAB_LOS_KOPF_INS"
                    dtSP = C_Data.Table(strSqlNeuLos, C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf), C_Data.ParBindNVarCh("LOSNR", 20, uctLosNr.Value), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User))
                    IDHab = dtSP.Rows(0)(0)
                Else
                    IDHab = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString()
                End If

                ' Runs after the insert, so IDHab is valid. Its result is shown as an information
                ' message and does not block the save.
                dtSP = C_Data.Table("cust_wfp_HAB_PRUF",
                                C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                C_Data.ParBindNVarCh("pHabTable", 12, "HAB_LOS_KOPF"),
                                C_Data.ParBindInt32("pID_HabTable", IDHab))

                If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                    C_MssgBox.Meldung("IN-SP-01{" & dtSP.Rows(0)(0).ToString() & "}", ucMssgBoxTyp.Information)
                End If

                ' Writes every lot field by column name from the matching control, keyed by IDHab.
                ' This covers both new and existing lots, because the insert above only creates
                ' the row.
                C_Layout.ExecuteFormatSQL("HAB_LOS_KOPF", "ID", IDHab, {{"ID_ADR_WB", uchWaldbesitzerLos}, {"ID_VERTRAG_KOPF_WB", uchVertragLos}, {"LOSNR", uctLosNr},
                    {"DATUM_LOS", ucdLos},
                {"BEMERKUNG", ucrBemerkungLos},
                {"ID_T_ZUGANGSART", uchZugangsartLos},
                {"ID_T_LIEFERART_VK", uchLieferartVkLos},
                {"ID_T_LIEFERART_EK", uchLieferartEkLos},
                {"ID_T_EINSCHLAGSART", uchEinschlagsartLos},
                {"ID_T_RUECKEART", uchRueckeartLos},
                {"ID_T_ABFUHR", uchAbfuhrLos},
                {"ID_T_PROJEKT", uchProjektLos},
                {"ID_T_OBJEKT", uchObjektLos},
                {"DATUM_ANDERUNG", "GETDATE()"},
                {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                {"DATUM_FREIGABE", ucdDatumFreigabeLos},
                {"DATUM_GESPERRT", ucdDatumGesperrtLos},
                {"ID_T_RELTABLE1", uchRelTable1Los},
                {"ID_T_RELTABLE2", uchRelTable2Los},
                {"ID_T_RELTABLE3", uchRelTable3Los},
                {"ID_T_RELTABLE4", uchRelTable4Los},
                {"ID_T_RELTABLE5", uchRelTable5Los},
                {"FREIDATUM1", ucdFreiDatum1Los},
                {"FREIDATUM2", ucdFreiDatum2Los},
                {"FREIDATUM3", ucdFreiDatum3Los},
                {"FREIDATUM4", ucdFreiDatum4Los},
                {"FREIDATUM5", ucdFreiDatum5Los},
                {"FREITEXT1", uctFreiText1Los},
                {"FREITEXT2", uctFreiText2Los},
                {"FREITEXT3", uctFreiText3Los},
                {"FREITEXT4", uctFreiText4Los},
                {"FREITEXT5", uctFreiText5Los},
                {"FREINUM1", ucnFreiNum1Los},
                {"FREINUM2", ucnFreiNum2Los},
                {"FREINUM3", ucnFreiNum3Los},
                {"FREINUM4", ucnFreiNum4Los},
                {"FREINUM5", ucnFreiNum5Los},
                {"LAGERORT", uctLagerortLos},
                {"FREIBIT1", uccFreiBit1Los},
                {"FREIBIT2", uccFreiBit2Los},
                {"FREIBIT3", uccFreiBit3Los},
                {"FREIBIT4", uccFreiBit4Los},
                {"FREIBIT5", uccFreiBit5Los},
                {"ABFRACHTUNGS_ORT", uctAbfOrtNameLos}})
                ' The update procedure runs after the field write, so it sees the stored values.
                ' Its text result is shown without stopping the save.
                dtSP = C_Data.Table("cust_wfp_HAB_UPD",
                                C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                C_Data.ParBindNVarCh("pHabTable", 12, "HAB_LOS_KOPF"),
                                C_Data.ParBindInt32("pID_HabTable", IDHab))

                If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                    C_MssgBox.ucMssgBox(dtSP.Rows(0)(0).ToString())
                End If

                If Not runCustProc("HAB_LOS_KOPF", "SPEICHERN", IDHab) Then
                    Exit Sub
                End If


                ' An empty edit mode is the normal case, where the lists are simply refreshed.
                ' Otherwise the lot was opened from detail-row entry, and the new lot is handed
                ' back to the detail page unless bbiSpeichernClose.Tag is set. In that case
                ' nothing further happens here.
                If strHabEditMode = "" Then 'bei Alle Felder
                    EnableButtons(True)
                    RefreshHabLosKopf(IDHab)
                    RefreshHab(IDHab)
                Else
                    If bbiSpeichernClose.Tag = "" Then
                        ' Captured before RefreshHabLosKopf runs, so the number just saved is what
                        ' goes into uctLosKopf.
                        Dim strLOSNR As String = uctLosNr.Value
                        RefreshHabLosKopf(IDHab)
                        ' Enables the detail page, switches to it and disables the lot page, so
                        ' the user continues on the detail row they came from.
                        xtpHabdaten.PageEnabled = True
                        xtcHAB.SelectedTabPage = xtpHabdaten
                        xtpLosdaten.PageEnabled = False
                        gcHab.Focus()
                        ' The lot ID goes into the tag only when the tag holds no "-". A tag that
                        ' already contains "-" is kept as it is.
                        If InStr(uctLosKopf.Tag, "-") = 0 Then
                            uctLosKopf.Tag = IDHab.ToString() 'ID_LosKopf uchLOS_KOPF
                        End If

                        uctLosKopf.Value = strLOSNR
                        ' Clears the tag of the inner text box, and buttons are disabled while the
                        ' detail row is still being entered.
                        uctLosKopf.Controls("txtValue").Tag = ""
                        EnableButtons(False)
                        uctLosKopf.Focus()
                        RefreshEingabePlicht()
                    End If
                End If
            Case xtpHabdaten.Name
                ' Moving focus to the grid and closing the certificate editor commits pending cell
                ' edits, so the IS_CHANGED values read further down are current.
                gcHabdaten.Focus()
                gvHabZertEK.CloseEditor()

                ' When sort, species and length are all set, a replacement sort is looked up. A
                ' match needs the same IST_LNH as the species, a source sort equal to the chosen
                ' sort or to the source of a row whose target is the chosen sort, and a length
                ' range containing the length. The length is written with invariant culture, so
                ' 4,5 typed in a German UI becomes 4.5 in the SQL.
                If uchHolzsorte.Value <> "" AndAlso uchHolzart.Value <> "" AndAlso ucnLaenge.Value <> "" Then
                    Dim dt As DataTable = C_Data.Table("SELECT T_HOLZSORTE.ID,T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " &
                                                       "FROM TSP_LAENGENSORTE LEFT JOIN TSP_LAENGENSORTE A ON A.ID_T_HOLZSORTE_LANGEN = " & CInt(uchHolzsorte.ValueID) & " " &
                                                       "INNER JOIN T_HOLZART ON T_HOLZART.ID = " & CInt(uchHolzart.ValueID) & " " &
                                                       "INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = TSP_LAENGENSORTE.ID_T_HOLZSORTE_LANGEN " &
                                                       "WHERE TSP_LAENGENSORTE.IST_LNH = T_HOLZART.IST_LNH AND TSP_LAENGENSORTE.ID_T_HOLZSORTE_AUSGANG IN (" & CInt(uchHolzsorte.ValueID) & ",A.ID_T_HOLZSORTE_AUSGANG) And " & CDec(ucnLaenge.Value).ToString(CultureInfo.InvariantCulture) & " BETWEEN TSP_LAENGENSORTE.LAENGE_VON And TSP_LAENGENSORTE.LAENGE_BIS")
                    ' Takes the first match and then runs the sort-change handler and the factor
                    ' calculation. With no match, the sort stays as entered.
                    If dt.Rows.Count > 0 Then
                        uchHolzsorte.ValueID = dt.Rows(0)("ID").ToString()
                        uchHolzsorte.Value = dt.Rows(0)("KURZ").ToString()
                        uchHolzsorte.ValueLong = dt.Rows(0)("LANG").ToString()
                        uchHolzsorte_ValueChanged()
                        calcUfakt()
                    End If
                    dt = Nothing
                End If

                ' The lot and pile references are checked before any write. A failure names the
                ' field in the message and focuses it.
                If Not CheckLos(False) Then
                    C_MssgBox.Meldung("FE-G1-11{" & uctLosKopf.ValueCaption & "}", ucMssgBoxTyp.Kritisch)
                    uctLosKopf.Focus()
                    Exit Sub
                End If

                If Not CheckPolter(False) Then
                    C_MssgBox.Meldung("FE-G1-11{" & uctPolter.ValueCaption & "}", ucMssgBoxTyp.Kritisch)
                    uctPolter.Focus()
                    Exit Sub
                End If


                ' In detail entry from another tab, the edit mode decides insert versus update by
                ' setting bbiNeu.Tag. Only "NEW" takes the insert path.
                If strHabEditMode <> "" Then 'bei Alle Felder
                    bbiNeu.Tag = If(strHabEditMode = "NEW", "NEW", "")
                End If

                ' Same cross-page validation as for lots, here over four grids. A failed check
                ' leaves the page with the failing grid selected.
                Select Case xtcHabdaten.SelectedTabPage.Name
                    Case xtpHab.Name
                        If Not C_Layout.RequiredCheckDX("", gcHab) Then
                            Exit Sub
                        End If
                        xtcHabdaten.SelectedTabPage = xtpHabFrei
                        If Not C_Layout.RequiredCheckDX("", gcHabRel) Then
                            Exit Sub
                        End If
                        If Not C_Layout.RequiredCheckDX("", gcHabFrei) Then
                            Exit Sub
                        End If
                        If Not C_Layout.RequiredCheckDX("", gcHabWerkseingang) Then
                            Exit Sub
                        End If
                        xtcHabdaten.SelectedTabPage = xtpHab

                    Case xtpHabFrei.Name
                        If Not C_Layout.RequiredCheckDX("", gcHabRel) Then
                            Exit Sub
                        End If
                        If Not C_Layout.RequiredCheckDX("", gcHabFrei) Then
                            Exit Sub
                        End If
                        If Not C_Layout.RequiredCheckDX("", gcHabWerkseingang) Then
                            Exit Sub
                        End If
                        xtcHabdaten.SelectedTabPage = xtpHab
                        If Not C_Layout.RequiredCheckDX("", gcHab) Then
                            Exit Sub
                        End If
                        xtcHabdaten.SelectedTabPage = xtpHabFrei
                End Select

                ' Counted before any insert, so it is True only when the head has no detail rows
                ' yet. For example, saving the first new row of an empty head gives 0 and later
                ' triggers UpdHabRechDataFromKopf.
                Dim bolUpdateHabRechOK As Boolean = (C_Data.Table("SELECT COUNT(ID) CNT FROM HAB where ID_HAB_KOPF =" & IdHabKopf).Rows(0)(0) = 0)
                Dim blIstKSt As Boolean = False
                Dim blIstFst As Boolean = False
                ' The chosen class supplies two flags from T_KLST. When IST_FSTUCK is set, the
                ' focused grid row must carry an ID_HAB_KLST link, because that link is used
                ' below. Without it the save stops on the class field.
                If uchKlst.ValueID <> "" Then
                    Dim dtKlst As DataTable = C_Data.Table("SELECT IST_KSTUCK, IST_FSTUCK FROM T_KLST WHERE ID = " & CInt(uchKlst.ValueID))
                    blIstKSt = dtKlst.Rows(0)("IST_KSTUCK")
                    blIstFst = dtKlst.Rows(0)("IST_FSTUCK")
                    If blIstFst Then
                        If gvHabdaten.FocusedRowHandle < 0 OrElse gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_HAB_KLST").ToString() = "" Then
                            C_MssgBox.Meldung("FE-GL-35{" & uchKlst.ValueCaption & "}", ucMssgBoxTyp.Kritisch)
                            xtcHabdaten.SelectedTabPage = xtpHab
                            uchKlst.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                ' Builds the DM comparison for linked rows. An edited IST_KSTUCK row looks for
                ' rows linked to it with a larger DM. An IST_FSTUCK row looks for the linked row
                ' or its linked rows with a smaller DM; when editing, only linked rows with a
                ' lower ID count.
                If blIstKSt And bbiNeu.Tag <> "NEW" Then
                    strSql = "SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " AND ID_HAB_KLST = " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString() & " AND ID <> " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString() & " AND DM > " & CalbeTra.c_format.to_decimal(ucnDm.Value).ToString(CultureInfo.InvariantCulture)
                ElseIf blIstFst Then
                    If bbiNeu.Tag = "NEW" Then
                        strSql = "SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " AND (ID = " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_HAB_KLST").ToString() & " OR ID_HAB_KLST = " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_HAB_KLST").ToString() & " )  AND DM < " & CalbeTra.c_format.to_decimal(ucnDm.Value).ToString(CultureInfo.InvariantCulture)
                    Else
                        strSql = "SELECT ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " AND (ID = " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_HAB_KLST").ToString() & " OR (ID_HAB_KLST = " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_HAB_KLST").ToString() & " AND ID < " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString() & "))  AND DM < " & CalbeTra.c_format.to_decimal(ucnDm.Value).ToString(CultureInfo.InvariantCulture)
                    End If
                End If

                ' The query runs only with a DM entered and one of the cases above. Any hit asks
                ' the user, and answering No returns to the DM field without saving.
                If ((blIstKSt And bbiNeu.Tag <> "NEW") Or blIstFst) AndAlso ucnDm.Value <> "" Then
                    Dim dtFST As DataTable
                    dtFST = C_Data.Table(strSql)
                    If dtFST.Rows.Count > 0 Then
                        If C_MssgBox.Meldung("SI-HE-07", ucMssgBoxTyp.Frage) = MsgBoxResult.No Then
                            xtcHabdaten.SelectedTabPage = xtpHab
                            ucnDm.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                ' A DM above 150 is cleared after an information message. The save goes on with an
                ' empty DM, which is stored as DBNull.
                If ucnDm.Value <> "" Then
                    If CDec(ucnDm.Value) > 150 Then
                        C_MssgBox.Meldung("IN-HE-24", ucMssgBoxTyp.Information)
                        ucnDm.Value = ""
                    End If
                End If

                ' Values below 10 or above 120 need confirmation. For example, 8 asks and 130
                ' asks, while 160 was already cleared by the step above and asks nothing.
                If ucnDm.Value <> "" Then
                    If CDec(ucnDm.Value) < 10 OrElse CDec(ucnDm.Value) > 120 Then
                        If C_MssgBox.Meldung("SI-HE-07", ucMssgBoxTyp.Frage) = MsgBoxResult.No Then
                            xtcHabdaten.SelectedTabPage = xtpHab
                            ucnDm.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                If ucnLaenge.Value <> "" Then
                    ' Lengths below 2 or above 25 need confirmation, and answering No returns to
                    ' the length field.
                    If CDec(ucnLaenge.Value) < 2 OrElse CDec(ucnLaenge.Value) > 25 Then
                        If C_MssgBox.Meldung("SI-HE-08", ucMssgBoxTyp.Frage) = MsgBoxResult.No Then
                            xtcHabdaten.SelectedTabPage = xtpHab
                            ucnLaenge.Focus()
                            Exit Sub
                        End If
                    End If
                End If

                ' AndAlso short-circuits, so the question appears only for more than 999 pieces.
                If ucnStk.Value <> "" AndAlso CDec(ucnStk.Value) > 999 AndAlso C_MssgBox.Meldung("SI-HE-09", ucMssgBoxTyp.Frage) = MsgBoxResult.No Then
                    xtcHabdaten.SelectedTabPage = xtpHab
                    ucnStk.Focus()
                    Exit Sub
                End If

                ' When the Mantel button is visible, ID_Mantel must point to an existing
                ' HAB_MANTEL row. Otherwise the button is clicked and this save stops. Without the
                ' button, an empty or zero Kubatur stops the save instead.
                If bbiMantel.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                    If ID_Mantel = "" OrElse C_Data.Table("Select TOP 1 ID FROM HAB_MANTEL WHERE MANTEL_ID = " & ID_Mantel).Rows.Count = 0 Then
                        bbiMantel.PerformClick()
                        Exit Sub
                    End If
                Else
                    ' IIf treats an empty Kubatur as 0, so both empty and 0 fail this check.
                    If IIf(ucnKubatur.Value = "", 0, ucnKubatur.Value) = 0 Then
                        C_MssgBox.ucMssgBox(C_Loc.MeldungText("") & String.Format("  [{0}]", ucnKubatur.ValueCaption), ucMssgBoxTyp.Kritisch)
                        xtcHabdaten.SelectedTabPage = xtpHab
                        ucnMenge.Focus()
                        Exit Sub
                    End If
                End If

                ' Later passed to upd_hab_rech. It stays False for a new row and is True for an
                ' edited row whose lot or pile assignment differs from the stored one.
                Dim bolUpdateHabRechFSTknap As Boolean = False
                Dim blAddBtnLos As Boolean
                ' A new row is created first and its ID is taken from the first cell of the
                ' procedure result. blAddBtnLos is True whenever a lot is set.
                If bbiNeu.Tag = "NEW" Then
                    Dim strSqlNeu As String = "wfp_HAB_INS"
                    dtSP = C_Data.Table(strSqlNeu, C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User), C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User))
                    IDHab = dtSP.Rows(0)(0)
                    bolUpdateHabRechFSTknap = False
                    blAddBtnLos = uctLosKopf.Tag <> ""
                    ' When strfelder contains either control name and a row with an ID is focused,
                    ' the listed columns are copied from that row into the new one. If both names
                    ' are present, strSql becomes the two assignments joined by a comma.
                    If (strfelder.Contains("uchKostentrager") OrElse strfelder.Contains("uchErlossGruppe")) AndAlso
                        gvHabdaten.FocusedRowHandle > -1 AndAlso gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString() <> "" Then
                        strSql = ""
                        If strfelder.Contains("uchKostentrager") Then
                            strSql = "HAB.ID_T_KLR_KOSTENTRAEGER = H.ID_T_KLR_KOSTENTRAEGER"
                        End If
                        If strfelder.Contains("uchErlossGruppe") Then
                            strSql &= IIf(strSql = "", "", ",") & "HAB.ID_T_KLR_ERLOESGRUPPE = H.ID_T_KLR_ERLOESGRUPPE"
                        End If
                        strSql = "UPDATE HAB Set " & strSql &
                            " FROM HAB" &
                            " INNER JOIN HAB H On H.ID = " & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString() &
                            " WHERE HAB.ID = " & IDHab
                        C_Data.ExecuteSQL(strSql)
                    End If
                Else
                    IDHab = gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString()
                    ' Looks for the row with its stored lot and pile equal to the current tags,
                    ' where an empty tag compares with IS NULL. For example, a row stored with lot
                    ' 5 while the tag is now "7" finds nothing, giving True.
                    bolUpdateHabRechFSTknap = C_Data.Table(
                        "Select ID FROM HAB WHERE ID = " & IDHab &
                        " And ID_LOS_KOPF" & If(uctLosKopf.Tag = "", " Is NULL", " = " & CInt(uctLosKopf.Tag)) &
                        " And ID_POLTER" & If(uctPolter.Tag = "", " Is NULL", " = " & CInt(uctPolter.Tag))).Rows.Count = 0

                    ' True when a lot is set and it differs from the lot ID in the focused grid
                    ' row, so a newly assigned lot can be handled after the write.
                    blAddBtnLos = (uctLosKopf.Tag <> "" AndAlso gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_LOS_KOPF").ToString() <> uctLosKopf.Tag)

                    ' The row was IST_KSTUCK in the grid but its new class has neither flag. If
                    ' other rows still link to it, the user must agree to delete them. No aborts
                    ' the save.
                    If Not blIstKSt AndAlso Not blIstFst AndAlso gvHabdaten.FocusedRowHandle >= 0 AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK").ToString() <> "" AndAlso gvHabdaten.GetFocusedRowCellValue("IST_KSTUCK") Then
                        If C_Data.Table("Select ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " And ID<>ID_HAB_KLST And ID_HAB_KLST = " & gvHabdaten.GetFocusedRowCellValue("ID").ToString()).Rows.Count > 0 Then
                            If C_MssgBox.Meldung("SI-HE-11", ucMssgBoxTyp.Frage) = MsgBoxResult.No Then
                                xtcHabdaten.SelectedTabPage = xtpHab
                                uchKlst.Focus()
                                Exit Sub
                            Else
                                ' Queries the same set again and deletes every linked row in one
                                ' transaction. Any failure rolls back all of those deletions and
                                ' stops the save.
                                Dim dtKST As DataTable = C_Data.Table("Select ID FROM HAB WHERE ID_HAB_KOPF = " & IdHabKopf & " And ID<>ID_HAB_KLST And ID_HAB_KLST = " & gvHabdaten.GetFocusedRowCellValue("ID").ToString())
                                C_Data.BeginTransaction()
                                Try
                                    For i As Integer = 0 To dtKST.Rows.Count - 1
                                        C_Data.ExecuteSQL("wfp_HAB_DEL", C_Data.ParBindInt32("ID", dtKST.Rows(i)("ID")), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))

                                    Next
                                    C_Data.Commit()
                                Catch ex As Exception
                                    C_Data.Rollback()
                                    C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.Kritisch)
                                    Exit Sub
                                End Try
                                dtKST = Nothing
                            End If
                        End If
                    End If
                End If
                ' Only when ImportRow is 0 does the main HAB write with its follow-ups run. The
                ' HAB_ZUSATZ write, certificates and recalculation further down run either way.
                If ImportRow = 0 Then
                    dtSP = C_Data.Table("cust_wfp_HAB_PRUF",
                                C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                C_Data.ParBindNVarCh("pHabTable", 12, "HAB"),
                                C_Data.ParBindInt32("pID_HabTable", IDHab))
                    If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                        C_MssgBox.Meldung("In-SP-01{" & dtSP.Rows(0)(0).ToString() & "}", ucMssgBoxTyp.Information)
                    End If

                    ' Empty lot and pile tags are passed as "". DM goes through CInt, which rounds
                    ' halves to even, so 32.5 becomes 32 and 33.5 becomes 34. ID_HAB_KLST links an
                    ' IST_KSTUCK row to itself, an IST_FSTUCK row to the focused row's link, and
                    ' otherwise stores DBNull.
                    C_Layout.ExecuteFormatSQL("HAB", "ID", IDHab, {{"IMPORTIEREN", CInt("0")},
                        {"ID_T_HABART", uchHabart},
                        {"ID_T_ERFASSUNGSART", uchErfassungsart},
                        {"ERFASSUNGSART_GR", uctErfassungsgruppe},
                        {"ID_LOS_KOPF", If(uctLosKopf.Tag = "", "", CInt(uctLosKopf.Tag))},
                        {"ID_POLTER", If(uctPolter.Tag = "", "", CInt(uctPolter.Tag))},
                        {"NUMMER", ucnStammNr},
                        {"ID_T_HOLZART", uchHolzart},
                        {"ID_T_HOLZSORTE", uchHolzsorte},
                        {"ID_T_GKL", uchGkl},
                        {"TROCKEN", ucnTrocken},
                        {"ZOPFDURCHMESSER", ucnZopfdurchmesser},
                        {"ID_T_STKL", uchStkl},
                        {"RINDE_WERT", ucnRindeWert},
                        {"RINDE_PROZENT", If(tsRindeProzent.IsOn, 1, 0)},
                        {"LAENGE", ucnLaenge},
                        {"DM", If(ucnDm.Value = "", DBNull.Value, CInt(ucnDm.Value))},
                        {"STK", ucnStk},
                        {"UFAKT", ucnUFakt},
                        {"MANUEL_KUBATUR_UFAKT", If(tsUFakt.IsOn, 1, 0)},
                        {"MENGE", ucnMenge},
                        {"ID_T_KLST", uchKlst},
                        {"ID_T_NA", uchNA},
                        {"ID_T_KALAMITAET", uchKalamitat},
                        {"ID_T_QUASATOR", uchQuasator},
                        {"ID_T_GEMARKUNG", uchGemarkung},
                        {"ABFRACHTUNGS_ORT", uctAbfOrtNameHAB},
                        {"KUBATUR", ucnKubatur},
                        {"ID_T_FARBE", uchFarbe},
                        {"ID_T_ME", uchMe},
                        {"ID_T_RINDENKENNZ", uchRindenkennz},
                        {"ID_OBRINO_KOPF", uchObrinoMassnahme},
                        {"ID_T_KLR_BETRIEBSNR", uchBetriebsNrHab},
                        {"ID_T_KLR_PROJEKT", uchProjektHab},
                        {"ID_T_KLR_KOSTENTRAEGER", uchKostentragerHab},
                        {"ID_T_KLR_ERLOESGRUPPE", uchErlossGruppeHab},
                        {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
                        {"BEMERKUNG", ucRTFBemerkungHab},
                        {"DATUM_ANDERUNG", "GETDATE()"},
                        {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                        {"MENGE_RM", If(cl_Menge.RM.Menge = "", "", CDec(cl_Menge.RM.Menge))},
                        {"MENGE_ATTO", If(cl_Menge.ATTO.Menge = "", "", CDec(cl_Menge.ATTO.Menge))},
                        {"MENGE_SRM", If(cl_Menge.SRM.Menge = "", "", CDec(cl_Menge.SRM.Menge))},
                        {"MENGE_MWH", If(cl_Menge.MWH.Menge = "", "", CDec(cl_Menge.MWH.Menge))},
                        {"MENGE_TRANSP", If(cl_Menge.TRANSP.Menge = "", "", CDec(cl_Menge.TRANSP.Menge))},
                        {"MENGE_LUTRO", If(cl_Menge.LUTRO.Menge = "", "", CDec(cl_Menge.LUTRO.Menge))},
                        {"UFAKT_RM", If(cl_Menge.RM.Ufakt = "", "", CDec(cl_Menge.RM.Ufakt))},
                        {"UFAKT_ATTO", If(cl_Menge.ATTO.Ufakt = "", "", CDec(cl_Menge.ATTO.Ufakt))},
                        {"UFAKT_SRM", If(cl_Menge.SRM.Ufakt = "", "", CDec(cl_Menge.SRM.Ufakt))},
                        {"UFAKT_MWH", If(cl_Menge.MWH.Ufakt = "", "", CDec(cl_Menge.MWH.Ufakt))},
                        {"UFAKT_TRANSP", If(cl_Menge.TRANSP.Ufakt = "", "", CDec(cl_Menge.TRANSP.Ufakt))},
                        {"UFAKT_LUTRO", If(cl_Menge.LUTRO.Ufakt = "", "", CDec(cl_Menge.LUTRO.Ufakt))},
                        {"MANUEL_RM_UFAKT", If(cl_Menge.RM.Manual, 1, 0)},
                        {"MANUEL_ATTO_UFAKT", If(cl_Menge.ATTO.Manual, 1, 0)},
                        {"MANUEL_SRM_UFAKT", If(cl_Menge.SRM.Manual, 1, 0)},
                        {"MANUEL_MWH_UFAKT", If(cl_Menge.MWH.Manual, 1, 0)},
                        {"MANUEL_TRANSP_UFAKT", If(cl_Menge.TRANSP.Manual, 1, 0)},
                        {"MANUEL_LUTRO_UFAKT", If(cl_Menge.LUTRO.Manual, 1, 0)},
                        {"LKW_BRUTTO_TO", ucnLKW_Brutto},
                        {"LKW_TARA_TO", ucnLKW_Tara},
                        {"SCHALE_BRUTTO_G", ucnSchale_Brutto},
                        {"SCHALE_NETTO_G", ucnSchale_Netto},
                        {"HAB_MANTEL_ID", ID_Mantel},
                        {"ID_HAB_KLST", IIf(blIstKSt, IDHab, If(blIstFst, gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID_HAB_KLST"), DBNull.Value))}})
                    ' Only for a new row with an order set while bolHAB_NEU_AUFTRAG_KOPIE is on,
                    ' and only after the user answers Yes. Here the result is checked for a row
                    ' and a column before its first cell is read.
                    If bolHAB_NEU_AUFTRAG_KOPIE AndAlso bbiNeu.Tag = "NEW" AndAlso uchAuftrag_Kopf.ValueID <> "" Then
                        If C_MssgBox.Meldung("SI-HE-18", ucMssgBoxTyp.Frage) = MsgBoxResult.Yes Then
                            dtSP = C_Data.Table("cust_wfp_AUFTRAG_HAB",
                                                   C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                                   C_Data.ParBindInt32("pID_AUFTRAG_KOPF", 0),
                                                   C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                                   C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL))
                            If dtSP.Rows.Count > 0 AndAlso dtSP.Columns.Count > 0 Then
                                If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                                    C_MssgBox.ucMssgBox(dtSP.Rows(0)(0).ToString())
                                End If
                            End If
                            dtSP = Nothing
                            ' Applies the order data to this single row through the HAB.ID filter.
                            c_hab.UpdateHabRechdataFromAuftrag(uchAuftrag_Kopf.ValueID, "HAB.ID = " & IDHab)
                        End If
                    End If

                    ' HRDLosvorgabe runs only when a lot was newly set or changed and the
                    ' lot-rebuild button is visible.
                    If blAddBtnLos AndAlso bbiLosNeubildung.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                        HRDLosvorgabe(IDHab)
                    End If

                    ' drVarHoehen holds the edited height header. With the heights button visible,
                    ' the header and its height rows are written. Otherwise any stored header is
                    ' removed with its rows.
                    If Not drVarHoehen Is Nothing Then
                        If bbiHoehen.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then 'Höhen
                            ' "0" & ID turns a missing header ID into 0.
                            Dim idHOEHEN_KOPFDeleted As Integer = CInt("0" & drVarHoehen("ID").ToString())

                            C_Layout.ExecuteFormatSQL("HAB_HOEHEN_KOPF", "ID", idHOEHEN_KOPFDeleted, {{"LANG_V", drVarHoehen("LANG_V")},
                                              {"LANG_A_V", drVarHoehen("LANG_A_V")},
                                              {"LANG_B_V", drVarHoehen("LANG_B_V")},
                                              {"HOEHE_B_V", drVarHoehen("HOEHE_B_V")},
                                              {"LANG_H", drVarHoehen("LANG_H")},
                                              {"LANG_A_H", drVarHoehen("LANG_A_H")},
                                              {"LANG_B_H", drVarHoehen("LANG_B_H")},
                                              {"HOEHE_B_H", drVarHoehen("HOEHE_B_H")},
                                              {"VOL_C", drVarHoehen("VOL_C")},
                                              {"REDFAKTOR", drVarHoehen("REDFAKTOR")},
                                              {"SEKT_LANG_V", drVarHoehen("SEKT_LANG_V")},
                                              {"SEKT_LANG_H", drVarHoehen("SEKT_LANG_H")}})

                            ' Stored height IDs are reused in ID order. Example: stored {11,12,13}
                            ' with heights {2.1, 0, 1.8} updates 11 to 2.1 and 12 to 1.8, skips
                            ' the zero height, and deletes 13 in the loop below.
                            Dim liID As New ArrayList
                            Dim dt As DataTable = C_Data.Table("Select ID FROM HAB_HOEHEN WHERE ID_HAB_HOEHEN_KOPF = " & idHOEHEN_KOPFDeleted & " ORDER BY ID")
                            For i As Integer = 0 To dt.Rows.Count - 1
                                liID.Add(dt.Rows(i)("ID"))
                            Next
                            dt = Nothing
                            For i As Integer = 0 To dtHoehen.Rows.Count - 1
                                ' Blank and zero heights are never written. Their slots go to
                                ' later rows or are deleted.
                                If dtHoehen.Rows(i)("HEIGHT").ToString() <> "" AndAlso dtHoehen.Rows(i)("HEIGHT") <> 0 Then
                                    If liID.Count > 0 Then
                                        strSql = "UPDATE HAB_HOEHEN Set HEIGHT = " & CDec(dtHoehen.Rows(i)("HEIGHT")).ToString(CultureInfo.InvariantCulture) & ",IST_HINTEN = " & IIf(dtHoehen.Rows(i)("IST_HINTEN"), 1, 0) & " WHERE ID = " & liID(0)
                                        liID.Remove(liID(0))
                                    Else
                                        strSql = "INSERT INTO HAB_HOEHEN (ID_HAB_HOEHEN_KOPF,HEIGHT,IST_HINTEN) VALUES (" & idHOEHEN_KOPFDeleted & "," & CDec(dtHoehen.Rows(i)("HEIGHT")).ToString(CultureInfo.InvariantCulture) & "," & IIf(dtHoehen.Rows(i)("IST_HINTEN"), 1, 0) & ")"
                                    End If
                                    C_Data.ExecuteSQL(strSql)
                                End If
                            Next

                            For i As Integer = 0 To liID.Count - 1
                                strSql = "DELETE FROM HAB_HOEHEN WHERE ID = " & liID(i)
                                C_Data.ExecuteSQL(strSql)
                            Next

                            ' Called only after the height rows are in their final state.
                            WriteHoehen(idHOEHEN_KOPFDeleted, IDHab)

                        Else
                            If Not IsDBNull(drVarHoehen("ID")) Then
                                ' Rows are deleted children first, and the header last, so no
                                ' remaining row refers to a removed header.
                                C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_HAB  WHERE ID_HAB_HOEHEN_KOPF = " & drVarHoehen("ID"))
                                C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN      WHERE ID_HAB_HOEHEN_KOPF = " & drVarHoehen("ID"))
                                C_Data.ExecuteSQL("DELETE FROM HAB_HOEHEN_KOPF WHERE ID = " & drVarHoehen("ID"))
                            End If
                        End If
                    End If

                    ' For an IST_KSTUCK row, the shared fields are copied to every row whose
                    ' ID_HAB_KLST is this row, including the row itself.
                    If blIstKSt Then
                        C_Layout.ExecuteFormatSQL("HAB", "ID_HAB_KLST", IDHab, {{"ID_T_HABART", uchHabart},
                         {"ID_T_ERFASSUNGSART", uchErfassungsart},
                         {"ID_LOS_KOPF", If(uctLosKopf.Tag = "", "", CInt(uctLosKopf.Tag))},
                         {"ID_POLTER", If(uctPolter.Tag = "", "", CInt(uctPolter.Tag))},
                         {"NUMMER", ucnStammNr},
                         {"ID_T_HOLZART", uchHolzart},
                         {"ID_T_HOLZSORTE", uchHolzsorte},
                         {"ID_T_QUASATOR", uchQuasator},
                         {"ID_T_GEMARKUNG", uchGemarkung},
                         {"ID_T_FARBE", uchFarbe},
                         {"ID_T_KLR_PROJEKT", uchProjektHab},
                         {"ID_T_KLR_BETRIEBSNR", uchBetriebsNrHab},
                         {"ID_OBRINO_KOPF", uchObrinoMassnahme},
                         {"ID_T_KLR_KOSTENTRAEGER", uchKostentragerHab},
                         {"ID_T_KLR_ERLOESGRUPPE", uchErlossGruppeHab},
                         {"ID_AUFTRAG_KOPF", uchAuftrag_Kopf},
                         {"DATUM_ANDERUNG", "GETDATE()"},
                         {"ID_USERS_ANDERUNG", C_SharedData.ID_User}})

                    End If

                End If
                ' Keyed by ID_HAB rather than ID, and written for both imported and normal rows.
                C_Layout.ExecuteFormatSQL("HAB_ZUSATZ", "ID_HAB", IDHab,
                                              {{"ID_T_RELTABLE1", uchRelTable1Hab},
                                               {"ID_T_RELTABLE2", uchRelTable2Hab},
                                               {"ID_T_RELTABLE3", uchRelTable3Hab},
                                               {"ID_T_RELTABLE4", uchRelTable4Hab},
                                               {"ID_T_RELTABLE5", uchRelTable5Hab},
                                               {"FREIDATUM1", ucdFreiDatum1Hab},
                                               {"FREIDATUM2", ucdFreiDatum2Hab},
                                               {"FREIDATUM3", ucdFreiDatum3Hab},
                                               {"FREIDATUM4", ucdFreiDatum4Hab},
                                               {"FREIDATUM5", ucdFreiDatum5Hab},
                                               {"FREINUM1", ucnFreiNum1Hab},
                                               {"FREINUM2", ucnFreiNum2Hab},
                                               {"FREINUM3", ucnFreiNum3Hab},
                                               {"FREINUM4", ucnFreiNum4Hab},
                                               {"FREINUM5", ucnFreiNum5Hab},
                                               {"FREITEXT1", uctFreiText1Hab},
                                               {"FREITEXT2", uctFreiText2Hab},
                                               {"FREITEXT3", uctFreiText3Hab},
                                               {"FREITEXT4", uctFreiText4Hab},
                                               {"FREITEXT5", uctFreiText5Hab},
                                               {"FREIBIT1", uccFreiBit1Hab},
                                               {"FREIBIT2", uccFreiBit2Hab},
                                               {"FREIBIT3", uccFreiBit3Hab},
                                               {"FREIBIT4", uccFreiBit4Hab},
                                               {"FREIBIT5", uccFreiBit5Hab}})

                ucEudrDataEK.ModuleId = IDHab
                Dim bolUpdatedVK As Boolean = False
                ' Writes only certificate rows flagged IS_CHANGED. A blank percentage becomes
                ' NULL, and other values are written with invariant culture. The leading 0 keeps
                ' the WHERE clause valid when the ID is empty.
                For i As Integer = 0 To gvHabZertEK.RowCount - 1
                    Dim rh = gvHabZertEK.GetRowHandle(i)
                    If Not gvHabZertEK.GetDataRow(rh) Is Nothing AndAlso CBool(gvHabZertEK.GetRowCellValue(rh, "IS_CHANGED")) Then
                        bolUpdatedVK = True
                        C_Data.ExecuteSQL("UPDATE HAB_ZERT_EK SET  DATUM_ANDERUNG= GETDATE(), ID_USERS_ANDERUNG=" & C_SharedData.ID_User & " ,PROZENT = " & If(gvHabZertEK.GetRowCellValue(rh, "PROZENT").ToString() = "", "NULL", CDec(gvHabZertEK.GetRowCellValue(rh, "PROZENT")).ToString(CultureInfo.InvariantCulture)) & " WHERE ID = 0" & gvHabZertEK.GetRowCellValue(rh, "ID").ToString())
                    End If
                Next
                ' The VK certificates are refilled once, and only when at least one row changed.
                If bolUpdatedVK Then
                    c_hab.Fill_HabZertifikateVK("", "", "", IDHab, "HAB")
                End If
                If bbiMantel.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
                    c_hab.MantelWriteGroups(ID_Mantel, IDHab, ucnTrocken.Value, Mantel_GesamntStk, MengeRundungEinzel)
                End If


                ' Uses the flag counted before the insert, so the head's data is pushed only onto
                ' the head's first detail row.
                If bolUpdateHabRechOK Then
                    c_hab.UpdHabRechDataFromKopf(IdHabKopf, IDHab)
                End If

                ' "0" & ID_Mantel compares as a number. An empty ID gives 0, so only this row is
                ' selected, while "015" gives 15, so every row of that Mantel is recalculated.
                strSql = "SELECT ID FROM HAB WHERE "
                If "0" & ID_Mantel = 0 Then
                    strSql &= "ID = " & IDHab
                Else
                    strSql &= "HAB_MANTEL_ID = " & ID_Mantel
                End If

                Dim dtHAB As DataTable = C_Data.Table(strSql)
                ' Each selected row is recalculated, then passed to the update procedure and
                ' runCustProc. A False return stops the remaining rows, the refreshes and the
                ' reset of the edit mode.
                For i As Integer = 0 To dtHAB.Rows.Count - 1
                    c_hab.upd_hab_rech(dtHAB.Rows(i)("ID"), bolUpdateHabRechFSTknap)
                    dtSP = C_Data.Table("cust_wfp_HAB_UPD",
                                    C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                                    C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                    C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                                    C_Data.ParBindNVarCh("pHabTable", 12, "HAB"),
                                    C_Data.ParBindInt32("pID_HabTable", dtHAB.Rows(i)("ID")))
                    If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                        C_MssgBox.ucMssgBox(dtSP.Rows(0)(0).ToString())
                    End If

                    If Not runCustProc("HAB", "SPEICHERN", dtHAB.Rows(i)("ID")) Then
                        Exit Sub
                    End If

                Next
                dtHAB = Nothing
                EnableButtons(True)
                If uchHabart.ValueID <> "" Then
                    ' Checks exactly the kind menu items whose Tag equals the saved kind and
                    ' unchecks the others. Nothing changes when no kind is chosen.
                    For i As Integer = 0 To lHabArt.Count - 1
                        lHabArt(i).Checked = uchHabart.ValueID = lHabArt(i).Tag
                    Next
                End If
                RefreshHab(IDHab)
                RefreshHabLosKopf(IDHab)
                RefreshPolter(IDHab)
                RefreshHabZertificate(IDHab)
                RefreshHabEUDR(IDHab)
                ' Clearing the edit mode ends any detail entry started from the lot or pile tab.
                strHabEditMode = ""


            Case xtpPolterdaten.Name
                ' The pile control saves its own fields and returns the saved ID. A return of 0
                ' stops the save with nothing else done.
                Dim IDPolter As Integer = ucTabPolter.OnActionSave()
                If IDPolter = 0 Then
                    Exit Sub
                End If

                ' Both procedures get the table name POLTER. Their non-blank text is shown but
                ' does not block the save.
                dtSP = C_Data.Table("cust_wfp_HAB_PRUF",
                C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                C_Data.ParBindNVarCh("pHabTable", 12, "POLTER"),
                C_Data.ParBindInt32("pID_HabTable", IDPolter))
                If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                    C_MssgBox.ucMssgBox(dtSP.Rows(0)(0).ToString())
                End If

                dtSP = C_Data.Table("cust_wfp_HAB_UPD",
                            C_Data.ParBindInt32("pID_HAB_KOPF", IdHabKopf),
                            C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                            C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL),
                            C_Data.ParBindNVarCh("pHabTable", 12, "POLTER"),
                            C_Data.ParBindInt32("pID_HabTable", IDPolter))
                If dtSP.Rows(0)(0).ToString.Trim() <> "" Then
                    C_MssgBox.ucMssgBox(dtSP.Rows(0)(0).ToString())
                End If

                If Not runCustProc("POLTER", "SPEICHERN", IDPolter) Then
                    Exit Sub
                End If

                ' In normal mode bolMapLoad is off during the two refreshes, then turned on before
                ' the map refresh runs.
                If strHabEditMode = "" Then 'bei Alle Felder
                    EnableButtons(True)
                    bolMapLoad = False
                    RefreshPolter(IDPolter)
                    RefreshHab(IDPolter)
                    bolMapLoad = True
                    RefreshPolter_Gmap()
                Else
                    ' When the pile was opened from detail entry and bbiSpeichernClose.Tag is
                    ' empty, the new pile ID and number go back to the detail page, which takes
                    ' over from the pile page.
                    If bbiSpeichernClose.Tag = "" Then
                        Dim strPolterNummer = ucTabPolter.PolterNummer
                        RefreshPolter(IDPolter)
                        xtpHabdaten.PageEnabled = True
                        xtcHAB.SelectedTabPage = xtpHabdaten
                        xtpPolterdaten.PageEnabled = False
                        gcHab.Focus()
                        uctPolter.Tag = IDPolter.ToString()
                        uctPolter.Value = strPolterNummer
                        EnableButtons(False)
                        C_Focus.SetFocus(Me, uctPolter)
                        RefreshEingabePlicht()
                    End If
                End If

        End Select
        ' Reached only when no branch exited early, including for a tab that matched no case.
        ExecuteCustomAddon("SAVE")
        bolChange = True
    End Sub

End Class
