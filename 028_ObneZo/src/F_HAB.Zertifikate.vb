' Handles the ribbon buttons and lookup controls of the F_HAB form for lot presets, mailing and
' printing, EUDR links, certificate rows, stem numbers, alerts and contract lookups. Most edit
' handlers test in the same order: the form-wide bolReadOnly flag, then a focused grid row, then
' AllowEdit or AllowEdit_HDS, then the runCustProc hook, and any of these can stop the action. A
' certificate change that goes through sets the shared bolChange flag and reloads the certificate
' grid through RefreshHabZertificate. The current header ID IdHabKopf is shared by nearly every
' handler and scopes the queries, hooks and mail jobs.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports WfpNGgen

Partial Public Class F_HAB
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Offers a grid lookup of lot presets from LOS_VORGABE that have no lot in the current header
    ''' yet, and writes the chosen lot number into uctLosNr.
    ''' </summary>
    Private Sub uctLosNr_ValuePressCtrl() Handles uctLosNr.ValuePressCtrl
        Dim clString As Collection
        ' Loads the column captions keyed by the listed IDs, and every clString.Item key used in
        ' the query below must be one of them.
        clString = C_Loc.LoadColString(2, "2649" & "," _
                                          & "542" & "," _
                                          & "491" & "," _
                                          & "487" & "," _
                                          & "495" & "," _
                                          & "499" & "," _
                                          & "418" & "," _
                                          & "1625" & "," _
                                          & "571" & "," _
                                          & "515" & "," _
                                          & "728" & "," _
                                          & "340" & "," _
                                          & "949", "")

        Dim StrWhere As String = ""
        Dim strFrom As String = ""
        Dim strSql As String
        ' Fills strFrom and StrWhere by reference for LOSVORGABE and the header's ACL. Only
        ' StrWhere is used, placed right after WHERE and followed by AND, so the query needs a
        ' non-empty condition from this call.
        C_Selection.MainFromWhere("LOSVORGABE", strFrom, StrWhere, ucHabKopf.AclID)
        strSql = "SELECT -1*LOS_VORGABE.ID,CASE WHEN LOS.ID IS NULL THEN 'nein' ELSE 'ja' END AS [" & clString.Item("2649") & "]," _
               & "LOS_VORGABE.LOSNR AS [" & clString.Item("542") & "]," _
               & "T_HOLZSORTE.KURZ AS [" & clString.Item("491") & "]," _
               & "T_HOLZART.KURZ AS [" & clString.Item("487") & "]," _
               & "T_GKL.KURZ AS [" & clString.Item("495") & "]," _
               & "T_STKLVON.KURZ AS [" & clString.Item("499") & " " & clString.Item("418") & "]," _
               & "T_STKLBIS.KURZ AS [" & clString.Item("499") & " " & clString.Item("1625") & "]," _
               & "CAST(LOS_VORGABE.LAENGE_VON as numeric(7," & LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & clString.Item("571") & " " & clString.Item("418") & "]," _
               & "CAST(LOS_VORGABE.LAENGE_BIS as numeric(7," & LanreTo.C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC") & ")) AS [" & clString.Item("571") & " " & clString.Item("1625") & "]," _
               & "T_NA.KURZ AS [" & clString.Item("340") & "]," _
               & "T_KALAMITAET.KURZ AS [" & clString.Item("949") & "]," _
               & "T_RINDENKENNZ.KURZ AS [" & clString.Item("515") & "]," _
               & "ADR.KURZBEZEICHNUNG  AS [" & clString.Item("728") & "]," _
               & "LOS_VORGABE.ORDNUNG" _
               & " FROM LOS_VORGABE" _
               & " LEFT JOIN (Select MIN(HAB_LOS_KOPF.ID) As ID, HAB_LOS_KOPF.LOSNR" _
               & " FROM HAB_LOS_KOPF" _
               & " WHERE HAB_LOS_KOPF.ID_HAB_KOPF = " & IdHabKopf _
               & " GROUP BY HAB_LOS_KOPF.LOSNR) LOS ON LOS.LOSNR = LOS_VORGABE.LOSNR" _
               & " LEFT JOIN ACL ON ACL.ID = LOS_VORGABE.ID_ACL_ORG" _
               & " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = LOS_VORGABE.ID_T_HOLZSORTE" _
               & " LEFT JOIN T_HOLZART ON T_HOLZART.ID = LOS_VORGABE.ID_T_HOLZART" _
               & " LEFT JOIN T_GKL ON T_GKL.ID = LOS_VORGABE.ID_T_GKL" _
               & " LEFT JOIN T_STKL T_STKLVON ON T_STKLVON.ID = LOS_VORGABE.ID_T_STKL_VON" _
               & " LEFT JOIN T_STKL T_STKLBIS ON T_STKLBIS.ID = LOS_VORGABE.ID_T_STKL_BIS" _
               & " LEFT JOIN T_RINDENKENNZ ON T_RINDENKENNZ.ID = LOS_VORGABE.ID_T_RINDENKENNZ" _
               & " LEFT JOIN ADR  ON ADR.ID = LOS_VORGABE.ID_ADR" _
               & " LEFT JOIN T_KALAMITAET On T_KALAMITAET.ID = LOS_VORGABE.ID_T_KALAMITAET" _
               & " LEFT JOIN T_NA ON T_NA.ID = LOS_VORGABE.ID_T_NA" _
               & " WHERE " & StrWhere _
               & " AND LOS.ID IS NULL" _
               & " ORDER BY 3,ORDNUNG"

        Dim ValueId As Integer = 0
        ' GridHelp returns True only when a row was picked, and it fills ValueId by reference with
        ' that row's first column.
        If C_Position.GridHelp(Me, uctLosKopf.ValueCaption, ValueId, strSql) Then
            ' Rows(0) expects the preset to still exist, since it was listed a moment earlier.
            uctLosNr.Value = C_Data.Table("SELECT LOS_VORGABE.LOSNR FROM LOS_VORGABE WHERE ID = " & -1 * ValueId).Rows(0).Item(0).ToString
            ' Moves focus on as if the user had pressed Tab after entering the lot number.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub bciFreigaben_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.CheckedChanged
    End Sub

    Private Sub uchNA_ValueChanged() Handles uchNA.ValueChanged
    End Sub

    ''' <summary>
    ''' Both mail/print buttons share this handler, and only the background button passes True.
    ''' Nothing happens while the header ID is zero or negative.
    ''' </summary>
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        If IdHabKopf > 0 Then
            Dim VersandMailDruck As C_VersandMail

            VersandMailDruck = New C_VersandMail(Me)

            VersandMailDruck.AddDataForSend(IdHabKopf, "F_HAB", If(e.Item Is bbiVersandMailDruckBckg, True, False))

        End If
    End Sub

    ''' <summary>
    ''' Prefixing "0" turns an empty ID into 0 and leaves "123" as 123. ModuleId is set to the
    ''' focused HAB row's ID before the relation call.
    ''' </summary>
    Private Sub bbiEUDR_New_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_New.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
        ElseIf gvHabdaten.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
        ElseIf AllowEdit_HDS() Then
            Dim strModuleId = CType("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString, Integer)
            ucEudrDataEK.ModuleId = strModuleId
            ucEudrDataEK.RelationEUDR_CreateAdd()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same checks and ID handling as creating a relation, but calls the add variant.
    ''' </summary>
    Private Sub bbiEUDR_Add_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Add.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
        ElseIf gvHabdaten.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
        ElseIf AllowEdit_HDS() Then
            Dim strModuleId = CType("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString, Integer)
            ucEudrDataEK.ModuleId = strModuleId
            ucEudrDataEK.RelationEUDR_Add()
        End If
    End Sub

    ''' <summary>
    ''' Unlike create and add, the edit permission is checked here before the focused row.
    ''' </summary>
    Private Sub bbiEUDR_Del_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEUDR_Del.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
        ElseIf AllowEdit_HDS() Then
            If gvHabdaten.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Else
                Dim strModuleId = CType("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString, Integer)

                ucEudrDataEK.ModuleId = strModuleId
                ucEudrDataEK.RelationEUDR_Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one certificate to the focused HAB row. It first loads the candidates for that row and
    ''' stops with a message when there are none. The hook can then cancel, and the user picks one
    ''' certificate in a grid dialog.
    ''' </summary>
    Private Sub bbiHabZertAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabZertAdd.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
        ElseIf gvHabdaten.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
        ElseIf AllowEdit_HDS() Then
            Dim HabDatenId As Integer = CType("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString, Integer)

            Dim tbHabZert = C_Data.Table("wfp_HAB_ZERT_EK_POPUP_SEL", {C_Data.ParBindInt32("pID_HAB", HabDatenId)})
            If tbHabZert.Rows.Count = 0 Then
                C_MssgBox.Meldung("FE-G1-49", ucMssgBoxTyp.OK, "", "")
            Else
                If runCustProc("HAB", "EINFUEGENZERT", HabDatenId) Then
                    Dim winGrid As New CalneRio.F_GridHelp()
                    Dim idZertifikat As Integer = 0
                    If winGrid.Run(tbHabZert, "HAB_ZERT_EK") Then
                        ' SelectedIds is a string, and the "0" prefix maps an empty selection to
                        ' 0, so a cancelled dialog leaves idZertifikat at 0 and nothing is
                        ' inserted.
                        idZertifikat = CType("0" & winGrid.SelectedIds, Integer)
                    End If

                    If idZertifikat > 0 Then
                        bolChange = True

                        Dim strZertifikatProzent As String = ""
                        ' The "0" prefix gives text such as "=042", which SQL reads as 42. Because
                        ' of the IS NOT NULL filter, a certificate without a stored percentage
                        ' returns no rows and leaves the string empty.
                        Dim tbZertifikatProzent = C_Data.Table("SELECT ADR_ZERT.PROZENT FROM ADR_ZERT WHERE ADR_ZERT.PROZENT IS NOT NULL AND ADR_ZERT.ID =0" & idZertifikat)
                        If tbZertifikatProzent.Rows.Count > 0 Then
                            strZertifikatProzent = tbZertifikatProzent.Rows(0)("PROZENT").ToString()
                        End If
                        tbZertifikatProzent = Nothing

                        Dim strProc As String = "wfp_HAB_ZERT_EK_INS"
                        ' The percentage is bound as decimal(5,2), and an empty string becomes
                        ' Nothing. A comma decimal separator from the text is turned into a point,
                        ' so "12,5" becomes "12.5".
                        Dim PrmArray() As SqlParameter = {C_Data.ParBindInt32("pID_HAB", HabDatenId),
                                          C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
                                          C_Data.ParBindInt32("pID_ADR_ZERT", idZertifikat),
                                          C_Data.ParBindDec("pPROZENT", 5, 2, If(strZertifikatProzent = "", Nothing, strZertifikatProzent.Replace(",", ".")))
                                         }
                        ' The procedure's result table must have at least one row, because its
                        ' first cell is read directly.
                        Dim lngID As Integer = CInt(C_Data.Table(strProc, PrmArray).Rows(0).Item(0))

                        RefreshHabZertificate(HabDatenId)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused certificate of the focused HAB row, and both grids need a focused row.
    ''' After the hook, the user must confirm with Yes.
    ''' </summary>
    Private Sub bbiHabZertDelete_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabZertDelete.ItemClick
        If bolReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
        ElseIf AllowEdit_HDS() Then
            If gvHabdaten.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            ElseIf gvHabZertEK.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
            Else
                Dim ID_HAB As Integer = CType("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString, Integer)
                Dim ID As Integer = CType("0" & gvHabZertEK.GetDataRow(gvHabZertEK.FocusedRowHandle)("ID").ToString, Integer)

                Dim Loeschen As Boolean = False
                If runCustProc("HAB", "LOESCHEZERT", ID_HAB) Then
                    If C_MssgBox.Meldung("SI-GL-02", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
                        ' The delete runs in a transaction. On any exception, the error text is
                        ' added to the message in braces, the transaction is rolled back, and
                        ' Loeschen stays False.
                        C_Data.BeginTransaction()
                        Try
                            C_Data.ExecuteSQL("wfp_HAB_ZERT_EK_DEL", C_Data.ParBindInt32("pID", ID),
                                                                    C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User))
                            C_Data.Commit()
                            Loeschen = True
                        Catch ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}", ucMssgBoxTyp.OK, "", "")
                            C_Data.Rollback()
                        End Try
                    End If
                End If
                ' The change flag and the refresh happen only after a committed delete, not when
                ' the hook or the user cancels.
                If Loeschen Then
                    bolChange = True
                    RefreshHabZertificate(ID_HAB)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills certificates for the scope of the selected main tab. Only one of the four IDs is set
    ''' and the others stay 0. For example, on the lot tab with focused lot ID 55, the call passes
    ''' (0, 55, 0, 0).
    ''' </summary>
    Private Sub bbiHabZertFill_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabZertFill.ItemClick
        If IdHabKopf <> 0 Then
            If bolReadOnly Then
                C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.OK, "", "")
            Else

                Dim ID_HAB_KOPF = 0
                Dim ID_HAB_LOS_KOPF = 0
                Dim ID_POLTER = 0
                Dim ID_HAB = 0

                ' The first pass picks the ID and requires a focused row on the lot, polter and
                ' HAB tabs.
                Select Case xtcHAB.SelectedTabPage.Name
                    Case xtpKopfdaten.Name
                        ID_HAB_KOPF = IdHabKopf
                    Case xtpLosdaten.Name
                        If gvLosdaten.FocusedRowHandle < 0 Then
                            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                            Exit Sub
                        End If
                        ID_HAB_LOS_KOPF = CType("0" & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString, Integer)
                    Case xtpPolterdaten.Name
                        If ucTabPolter.FocusedPolterID <= 0 Then
                            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                            Exit Sub
                        End If
                        ID_POLTER = ucTabPolter.FocusedPolterID
                    Case xtpHabdaten.Name
                        If gvHabdaten.FocusedRowHandle < 0 Then
                            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.OK, "", "")
                            Exit Sub
                        End If
                        ID_HAB = CType("0" & gvHabdaten.GetDataRow(gvHabdaten.FocusedRowHandle)("ID").ToString, Integer)
                End Select

                ' The second pass picks the permission check. The header, lot and polter tabs use
                ' AllowEdit, and the HAB data tab uses AllowEdit_HDS.
                Select Case xtcHAB.SelectedTabPage.Name
                    Case xtpKopfdaten.Name, xtpLosdaten.Name, xtpPolterdaten.Name
                        If Not AllowEdit() Then Exit Sub
                    Case xtpHabdaten.Name
                        If Not AllowEdit_HDS() Then Exit Sub
                End Select

                ' The third pass runs the hook with the table name matching the scope. On any
                ' other tab no case matches, so the fill runs with all IDs at zero and with no
                ' edit check or hook.
                Select Case xtcHAB.SelectedTabPage.Name
                    Case xtpKopfdaten.Name
                        If Not runCustProc("HAB_KOPF", "BEFUELLEZERT", ID_HAB_KOPF) Then Exit Sub
                    Case xtpLosdaten.Name
                        If Not runCustProc("HAB_LOS_KOPF", "BEFUELLEZERT", ID_HAB_LOS_KOPF) Then Exit Sub
                    Case xtpPolterdaten.Name
                        If Not runCustProc("POLTER", "BEFUELLEZERT", ID_POLTER) Then Exit Sub
                    Case xtpHabdaten.Name
                        If Not runCustProc("HAB", "BEFUELLEZERT", ID_HAB) Then Exit Sub
                End Select

                c_hab.Fill_HabZertifikateEK(ID_HAB_KOPF, ID_HAB_LOS_KOPF, ID_POLTER, ID_HAB, "HAB")

                C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")

                ' Afterwards the HAB data tab and its certificate page are shown so the result is
                ' visible, and then the buttons are enabled again.
                xtcHAB.SelectedTabPage = xtpHabdaten
                xtcHabdaten.SelectedTabPage = xtpHabZert
                RefreshHabZertificate(0)

                EnableButtons(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the row as changed when any other column is edited. Skipping IS_CHANGED itself matters
    ''' because SetRowCellValue raises CellValueChanged again, and without the check the handler
    ''' would keep calling itself.
    ''' </summary>
    Private Sub gvHabZertEK_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles gvHabZertEK.CellValueChanged
        If e.Column.FieldName <> "IS_CHANGED" Then
            gvHabZertEK.SetRowCellValue(e.RowHandle, "IS_CHANGED", True)
        End If
    End Sub

    ''' <summary>
    ''' Acts only while bbiClose is disabled. Switching on unlocks both fields and generates a new
    ''' stem number, and switching off clears and locks them.
    ''' </summary>
    Private Sub tsStammNr_Toggled(sender As Object, e As EventArgs) Handles tsStammNr.Toggled
        If Not bbiClose.Enabled Then
            If tsStammNr.IsOn Then
                ucnStammNr.ValueLock = False
                uchKlst.ValueLock = False
                GenNewStamNr()
            Else
                ucnStammNr.Value = ""
                ucnStammNr.ValueLock = True
                uchKlst.Value = ""
                uchKlst.ValueLock = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Forwards to c_hab.runCustProc with the current header ID and False. The message it returns
    ''' is thrown away, so callers see only the Boolean result.
    ''' </summary>
    Private Function runCustProc(ByVal pStrTab As String,
                                 ByVal pButton As String,
                                 ByVal pIdItem As Integer) As Boolean
        Dim strMessage As String = ""
        Return c_hab.runCustProc(IdHabKopf, pStrTab, pButton, pIdItem, False, strMessage)
    End Function

    ''' <summary>
    ''' Opens the alert window for this HAB_KOPF record and disposes of it once RunInForm returns.
    ''' </summary>
    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim winAlert As CalneRio.F_Alert
        winAlert = New CalneRio.F_Alert
        winAlert.RunInForm("HAB_KOPF", IdHabKopf)
        winAlert.Dispose()
    End Sub

    ''' <summary>
    ''' Lists contracts that are released but not closed, that have address category type 'WALDB',
    ''' and that pass the ACL. When a forest owner is chosen in uchWaldbesitzerLos, only that
    ''' owner's contracts are listed.
    ''' </summary>
    Private Sub uchVertragLos_ValueDataSource() Handles uchVertragLos.ValueDataSource
        Dim strSql As String
        strSql = "SELECT " _
                     & "VERTRAG_KOPF.ID," _
                     & "VERTRAG_KOPF.NUMMER" _
               & " FROM VERTRAG_KOPF " _
               & " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" _
               & " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" _
               & " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " _
                     & " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" _
                     & " AND T_KAT_ADRESS.TYP = 'WALDB'" _
                     & C_Selection.ACL("VERTRAG_KOPF", ucHabKopf.AclID) _
                     & IIf(uchWaldbesitzerLos.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzerLos.ValueID)

        'Datenbereitstellung
        C_Comm.uchSQL(uchVertragLos, strSql)
    End Sub

    ''' <summary>
    ''' Opens the contract selection dialog with the same filter as the data source above, so both
    ''' ways of choosing offer the same contracts.
    ''' </summary>
    Private Sub uchVertragLos_ValuePressCtrl() Handles uchVertragLos.ValuePressCtrl
        Dim lngValueID As String = uchVertragLos.ValueID
        Dim StrWhere = "VERTRAG_KOPF.DATUM_ABGESCHLOSSEN Is NULL" _
                          & " And VERTRAG_KOPF.DATUM_FREIGABE Is Not NULL" _
                          & " And T_KAT_ADRESS.TYP = 'WALDB'" _
                           & C_Selection.ACL("VERTRAG_KOPF", ucHabKopf.AclID) _
                           & IIf(uchWaldbesitzerLos.ValueID = "", "", " AND VERTRAG_KOPF.ID_ADR_KU = " & uchWaldbesitzerLos.ValueID)

        Dim frmVertragAusw As New F_Vertrag_Auswahl
        ' When Run returns True, lngValueID is used as the chosen contract's ID, so the dialog is
        ' expected to write the selection back into it.
        If frmVertragAusw.Run(lngValueID, _
                              C_GenOld.GetFrom("VERTRAG", 25, C_GenOld.GetFrom("VERTRAG", 22, "")), _
                              StrWhere, _
                              "'WALDB'") Then
            Dim tb As DataTable
            ' Rows(0) expects the chosen contract to exist, and its number is what the field gets
            ' last.
            tb = C_Data.Table("SELECT NUMMER FROM VERTRAG_KOPF WHERE ID = " & lngValueID)
            uchVertragLos.Value = lngValueID
            uchVertragLos.Value = tb.Rows(0)("NUMMER")
            uchVertragLos.ValuePressCtrlOK = "ID"
            tb = Nothing
        End If
        ' The dialog is disposed whether or not a contract was chosen.
        frmVertragAusw.Dispose()
    End Sub


End Class
