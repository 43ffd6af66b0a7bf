' Item-page field logic for lot, pile and several lookup fields. The four help handlers resolve an
' owner ID before opening a lookup: the lot's owner comes first, and the header's default owner is
' the fallback. uctLosKopf.Tag and uctPolter.Tag hold the chosen lot and pile IDs, while Value
' holds the number the user sees. CheckLos and CheckPolter turn a typed number into that ID. When
' the number does not exist yet, they can switch to the lot or pile tab through GoToLosEdit or
' GoToPolterEdit, setting strHabEditMode. After the lot or pile is saved, bbiSpeichern_ItemClick
' uses that mode to return to the item page and fill in the new ID.
Imports LanviVo
Imports DorlaVex
Imports WfpLocCore
Imports ValvaLia
Imports CalneRio

Imports WfpTimber.TimberCalculator, ObneZo.c_hab

Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraScheduler.Service
Imports LanreTo
Imports WfpNGgen


Partial Public Class F_HAB
    Inherits RibbonForm

    ''' <summary>
    ''' Fills the lookup list for the current owner. The same owner query is repeated in the three
    ''' handlers below.
    ''' </summary>
    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        Dim strSQl As String
        Dim VM_ID_ADR_WB As Integer

        ' The "0" prefix turns an empty lot tag into the literal 0. A tag of "12" becomes 012,
        ' which SQL reads as 12. The LEFT JOINs keep the header row even without a lot or default
        ' entry, so ISNULL can fall back.
        strSQl = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF" &
                 " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                 " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag &
                 " WHERE HAB_KOPF.ID = " & IdHabKopf

        Dim VM_tbl_IdWB As DataTable = C_Data.Table(strSQl)

        VM_ID_ADR_WB = 0
        If VM_tbl_IdWB.Rows.Count > 0 Then
            ' A NULL owner reads as an empty string through ToString, so it becomes 0, the same as
            ' when no row is returned.
            VM_ID_ADR_WB = If(VM_tbl_IdWB.Rows(0)(0).ToString = "", 0, VM_tbl_IdWB.Rows(0)(0))
        End If
        VM_tbl_IdWB = Nothing
        C_Comm.uchSQL(uchQuasator, GetQuasatorDatasource(VM_ID_ADR_WB, ucHabKopf.AclID))


    End Sub

    Private Sub uchQuasator_ValuePressCtrl() Handles uchQuasator.ValuePressCtrl
        Dim strSQl As String
        Dim VM_ID_ADR_WB As Integer

        strSQl = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF" &
                 " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                 " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag &
                 " WHERE HAB_KOPF.ID = " & IdHabKopf

        Dim VM_tbl_IdWB As DataTable = C_Data.Table(strSQl)

        VM_ID_ADR_WB = 0
        If VM_tbl_IdWB.Rows.Count > 0 Then
            VM_ID_ADR_WB = If(VM_tbl_IdWB.Rows(0)(0).ToString = "", 0, VM_tbl_IdWB.Rows(0)(0))
        End If
        VM_tbl_IdWB = Nothing

        Using frm As New F_A_T_QUASATOR()
            ' The help starts on the current ValueID. Only a True result sets ValuePressCtrlOK; a
            ' cancelled help leaves the field unchanged.
            If frm.RunHelp(uchQuasator.ValueID, VM_ID_ADR_WB, ucHabKopf.AclID) Then
                uchQuasator.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub

    Private Sub uchGemarkung_ValueDataSource() Handles uchGemarkung.ValueDataSource
        Dim strSQl As String
        Dim VM_ID_ADR_WB As Integer


        strSQl = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF" &
                 " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                 " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag &
                 " WHERE HAB_KOPF.ID = " & IdHabKopf

        Dim VM_tbl_IdWB As DataTable = C_Data.Table(strSQl)

        VM_ID_ADR_WB = 0
        If VM_tbl_IdWB.Rows.Count > 0 Then
            VM_ID_ADR_WB = If(VM_tbl_IdWB.Rows(0)(0).ToString = "", 0, VM_tbl_IdWB.Rows(0)(0))
        End If
        VM_tbl_IdWB = Nothing
        C_Comm.uchSQL(uchGemarkung, GetGemerkungDatasource(VM_ID_ADR_WB))
    End Sub

    Private Sub uchGemarkung_ValuePressCtrl() Handles uchGemarkung.ValuePressCtrl
        Dim strSQl As String
        Dim VM_ID_ADR_WB As Integer

        strSQl = " SELECT ISNULL(HAB_LOS_KOPF.ID_ADR_WB,HAB_KOPF_DEF.ID_ADR_WB) AS ID_ADR FROM HAB_KOPF" &
                 " LEFT JOIN HAB_KOPF_DEF On HAB_KOPF_DEF.ID_HAB_KOPF = HAB_KOPF.ID " &
                 " LEFT JOIN HAB_LOS_KOPF ON  HAB_LOS_KOPF.ID = 0" & uctLosKopf.Tag &
                 " WHERE HAB_KOPF.ID = " & IdHabKopf

        Dim VM_tbl_IdWB As DataTable = C_Data.Table(strSQl)

        VM_ID_ADR_WB = 0
        If VM_tbl_IdWB.Rows.Count > 0 Then
            VM_ID_ADR_WB = If(VM_tbl_IdWB.Rows(0)(0).ToString = "", 0, VM_tbl_IdWB.Rows(0)(0))
        End If
        VM_tbl_IdWB = Nothing
        Using frm As New F_A_T_GEMARKUNG()
            ' Unlike the other help, this one receives the literal "HAB" instead of the header's
            ' ACL ID.
            If frm.RunHelp(uchGemarkung.ValueID, VM_ID_ADR_WB, "HAB") Then
                uchGemarkung.ValuePressCtrlOK = "ID"
            End If
        End Using

    End Sub

    Private Sub uchWaldbesitzerLos_ValueChanged() Handles uchWaldbesitzerLos.ValueChanged
        Dim strSQL As String
        Dim dtAnzahl As DataTable
        ' Runs only for an existing lot (not in NEW mode) with an owner chosen and a focused lot
        ' row. And evaluates all three tests, but none of them can throw.
        If (bbiNeu.Tag <> "NEW" And uchWaldbesitzerLos.ValueID <> "" And gvLosdaten.FocusedRowHandle >= 0) Then
            strSQL = "Select COUNT(T_QUASATOR.ID) FROM HAB_LOS_KOPF " &
                       "INNER JOIN HAB On HAB.ID_LOS_KOPF = HAB_LOS_KOPF.ID " &
                       " INNER JOIN T_QUASATOR On T_QUASATOR.ID = HAB.ID_T_QUASATOR " &
                       " WHERE HAB_LOS_KOPF.ID = " & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString() & " And T_QUASATOR.ID_ADR_WB <> " & uchWaldbesitzerLos.ValueID
            dtAnzahl = C_Data.Table(strSQL)
            ' Counts items in the focused lot whose Quasator record belongs to another owner. Any
            ' count above 0 only shows a message; the new owner is kept.
            If dtAnzahl.Rows(0)(0) > 0 Then
                C_MssgBox.Meldung("In-HE-07")
            End If
        End If
        ' ValueCheck runs first, so a contract the user typed is resolved before testing whether
        ' it is empty.
        ucHabKopf.uchVertrag.ValueCheck()
        If ucHabKopf.uchVertrag.ValueID = "" Then


            ' Lists contracts for the lot owner that are released but not closed, with address
            ' category type WALDB, filtered by the header's ACL. An empty owner ID becomes 0
            ' through the prefix.
            strSQL = "SELECT VERTRAG_KOPF.ID,VERTRAG_KOPF.NUMMER FROM VERTRAG_KOPF " &
                      " LEFT JOIN ADR ON ADR.ID = VERTRAG_KOPF.ID_ADR_KU" &
                      " LEFT JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS" &
                      " WHERE VERTRAG_KOPF.DATUM_ABGESCHLOSSEN IS NULL " &
                      " AND VERTRAG_KOPF.DATUM_FREIGABE IS NOT NULL" &
                      " AND T_KAT_ADRESS.TYP = 'WALDB'" &
                      C_Selection.ACL("VERTRAG_KOPF", "0" & Me.ucHabKopf.AclID) &
                      " AND VERTRAG_KOPF.ID_ADR_KU = 0" & uchWaldbesitzerLos.ValueID
            Dim dtVertrag As DataTable
            dtVertrag = C_Data.Table(strSQL)
            ' A contract is filled in only when exactly one matches. With zero or several matches,
            ' the lot contract stays as it was.
            If dtVertrag.Rows.Count = 1 Then
                uchVertragLos.ValueID = dtVertrag.Rows(0)("ID").ToString()
                uchVertragLos.Value = dtVertrag.Rows(0)("NUMMER").ToString()
            End If
            dtVertrag = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Image and text are set on every call, so hiding and showing again needs no other setup.
    ''' </summary>
    Private Sub MengeManual(ByVal bolValue As Boolean)
        peMengeInfo.Image = System.Drawing.SystemIcons.Exclamation.ToBitmap
        peMengeInfo.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        lcMengeInfo.Text = C_Loc.MeldungText("In-HE-04")
        peMengeInfo.Visible = bolValue
        lcMengeInfo.Visible = bolValue
    End Sub
    ''' <summary>
    ''' Reads the bark flags for the chosen code, clears the bark value when the code does not
    ''' calculate, and recomputes volume only in single-stem calculation mode.
    ''' </summary>
    Private Sub uchRindenkennz_ValueChanged() Handles uchRindenkennz.ValueChanged
        Dim bolCalculation As Boolean
        Dim strRindenkennz As String
        Dim bolRindeProzent As Boolean


        strRindenkennz = uchRindenkennz.ValueID

        If strRindenkennz <> "" Then
            ' The ID is concatenated without a "0" prefix, and Rows(0) is read without a count
            ' check. The code therefore needs an existing numeric ID. ISNULL turns missing flags
            ' into False.
            Dim dt As DataTable = C_Data.Table("Select ISNULL(CALCULATION,0) As CALCULATION,ISNULL(RINDE_PROZENT,0) As RINDE_PROZENT FROM T_RINDENKENNZ WHERE ID = " & strRindenkennz)
            bolCalculation = dt.Rows(0)("CALCULATION")
            bolRindeProzent = dt.Rows(0)("RINDE_PROZENT")
        Else
            bolRindeProzent = False
            bolCalculation = False
        End If

        If bolCalculation = False Then
            ucnRindeWert.Value = ""
        End If
        tsRindeProzent.IsOn = bolRindeProzent
        If Erfassungsart_EINZELSTAMM_CALC = True Then
            cl_HabDll.CalculateRinde(uchRindenkennz.ValueID, ucnRindeWert.Value, uchHolzart.ValueID, tsRindeProzent.IsOn, ucnDm.Value, ucHabKopf.ucdHab.Value)
            ' In the class IdKlstFstuck the volume counts one piece, whatever ucnStk holds. For
            ' any other class the entered piece count is used. The recalculated quantity is then
            ' passed on through ucnMenge_ValueChanged.
            ucnMenge.Value = CalculateRundKubatur(IIf(uchKlst.ValueID = IdKlstFstuck, 1, ucnStk.Value), ucnDm.Value, ucnLaenge.Value, ucnRindeWert.Value, tsRindeProzent.IsOn, MengeRundungEinzel)
            ucnMenge_ValueChanged()
        End If
        ' Runs whether or not the volume was recalculated.
        CalculateStkl()

    End Sub


    ''' <summary>
    ''' Validation shows messages but never sets e.Cancel, so focus can always leave the field.
    ''' </summary>
    Private Sub uctPolter_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles uctPolter.Validating
        Me.CheckPolter(True)
    End Sub

    ''' <summary>
    ''' Offers only the piles of this header, sorted by number.
    ''' </summary>
    Private Sub uctPolter_ValuePressCtrl() Handles uctPolter.ValuePressCtrl
        Dim strSql As String
        Dim VM_IdPopl As String = ""
        strSql = "Select POLTER.ID, POLTER.NUMMER " &
                  " FROM POLTER " &
                  " WHERE ID_HAB_KOPF = 0" & IdHabKopf &
                  " ORDER BY POLTER.NUMMER"
        If C_Position.GridHelp(Me, uctPolter.ValueCaption, VM_IdPopl, strSql) = True Then
            If VM_IdPopl <> "" Then
                ' The number is read back by ID, so Value always matches the picked row.
                Dim dtPoplQuartier As DataTable = C_Data.Table("Select POLTER.NUMMER FROM POLTER WHERE ID =0" & VM_IdPopl)
                uctPolter.Tag = VM_IdPopl
                uctPolter.Value = dtPoplQuartier.Rows(0)(0)
                dtPoplQuartier = Nothing
            End If
        Else
            ' When the help is cancelled, the typed text is checked the normal way.
            Me.CheckPolter(True)
        End If
    End Sub
    ''' <summary>
    ''' Returns True for an empty field (tag and value cleared) or for a number found on this
    ''' header; the tag and value are then taken from the row. An unknown number returns False in
    ''' every branch. Quotes in the number are doubled.
    ''' </summary>
    Private Function CheckPolter(pShowMsg As Boolean) As Boolean
        Dim strSQL As String
        Dim tbl As DataTable
        Dim strMssg As String
        Dim strValue As String
        CheckPolter = False
        strValue = uctPolter.Value
        If strValue <> "" Then
            strSQL = "Select POLTER.ID, POLTER.NUMMER " &
                     " FROM POLTER " &
                     " WHERE ID_HAB_KOPF = 0" & IdHabKopf & " And NUMMER = '" & Replace(strValue, "'", "''") & "'" &
                     " ORDER BY POLTER.NUMMER "

            tbl = C_Data.Table(strSQL)
            If tbl.Rows.Count = 0 Then
                ' With the pile tab hidden or read-only, nothing can be created, so the number is
                ' rejected and cleared.
                If xtpPolterdaten.PageVisible = False OrElse Me.isTabReadOnly(xtpPolterdaten.Name) Then
                    CheckPolter = False
                    If pShowMsg Then
                        C_MssgBox.Meldung("FE-G1-11{" & uctPolter.ValueCaption & "}", ucMssgBoxTyp.Inf)
                    End If
                    uctPolter.Tag = ""
                    uctPolter.Value = ""
                Else
                    ' Yes keeps the typed number and opens the pile tab to create it. No clears
                    ' the field. Without messages, as when saving, the typed text stays and only
                    ' False is returned.
                    If pShowMsg Then
                        strMssg = "SI-HE-02{" & uctPolter.ValueCaption & "}"
                        If C_MssgBox.Meldung(strMssg, ucMssgBoxTyp.ynq) = MsgBoxResult.No Then
                            uctPolter.Tag = ""
                            uctPolter.Value = ""
                        Else
                            CheckPolter = False
                            GoToPolterEdit("")
                        End If
                    Else
                        CheckPolter = False
                    End If
                End If

            Else
                uctPolter.Tag = tbl.Rows(0)("ID").ToString
                uctPolter.Value = tbl.Rows(0)("NUMMER").ToString
                CheckPolter = True
            End If
            tbl = Nothing
        Else
            uctPolter.Tag = ""
            uctPolter.Value = ""

            Return True
        End If


    End Function

    ''' <summary>
    ''' Proposes a pile for non-EINZEL capture types when the pile field is unlocked and empty and a
    ''' capture type is set.
    ''' </summary>
    Private Sub Polter_Erfassungsart(ByVal strErfassung_TYP As String, isFolgeFeld As Boolean)
        If strErfassung_TYP <> "EINZEL" Then

            If uctPolter.ValueLock = False Then

                If uctPolter.Value = "" Then
                    If uchErfassungsart.Value <> "" Then
                        ' Value is already empty here, so this branch runs only when isFolgeFeld
                        ' is False.
                        If isFolgeFeld = False OrElse uctPolter.Value <> "" Then
                            Dim strSQL As String
                            ' The LEFT JOIN with HAB.ID IS NULL keeps the piles of this header
                            ' that no item of the header uses yet. The lowest such number is
                            ' taken.
                            strSQL = "SELECT POLTER.NUMMER FROM POLTER" _
                          & " LEFT JOIN HAB ON HAB.ID_HAB_KOPF = " & IdHabKopf & " AND HAB.ID_POLTER = POLTER.ID" _
                          & " WHERE HAB.ID IS NULL AND POLTER.ID_HAB_KOPF = " & IdHabKopf _
                          & " ORDER BY POLTER.NUMMER"

                            uctPolter.Tag = ""
                            Dim tbl As DataTable = C_Data.Table(strSQL)
                            ' With no free pile, a new number is proposed, but only if the pile
                            ' tab can be edited. Otherwise the field stays empty.
                            If tbl.Rows.Count = 0 OrElse IsDBNull(tbl.Rows(0)(0)) Then
                                If xtpPolterdaten.PageVisible AndAlso Me.isTabReadOnly(xtpPolterdaten.Name) = False Then
                                    uctPolter.Value = GetNewNumber("POLTER", IdHabKopf)
                                End If
                            Else
                                uctPolter.Value = tbl.Rows(0)(0).ToString()
                            End If
                            tbl = Nothing
                            ' A freshly proposed number does not exist yet, so this check asks
                            ' whether to create it.
                            CheckPolter(True)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing on a read-only pile tab. strHabEditMode is set only once. Its value records
    ''' whether the item was new, so that saving the pile can return to that item.
    ''' </summary>
    Private Sub GoToPolterEdit(ByVal pStrIdPolter As String)
        If Me.isTabReadOnly(xtpPolterdaten.Name) = False Then
            If strHabEditMode = "" Then
                strHabEditMode = If(bbiNeu.Tag = "NEW", "NEW", "EDIT")
            End If

            xtpPolterdaten.PageEnabled = True
            Me.xtcHAB.SelectedTabPage = Me.xtpPolterdaten
            xtpHabdaten.PageEnabled = False
            EnableButtons(True)

            ' An empty ID starts a new pile pre-filled with the typed number, and focus moves to
            ' the save button.
            If pStrIdPolter = "" Then
                EnableButtons(False)
                ucTabPolter.OnActionNew(uctPolter.Value)
                C_Focus.SetFocus(Me, bbiSpeichern)
            Else
                ' String + concatenates here, so "12" gives "012", which converts to 12, and an
                ' empty ID gives 0.
                Dim IdPolter As Integer = ("0" + pStrIdPolter)
                If ucTabPolter.FocusedPolterID <> IdPolter Then
                    ucTabPolter.FocusGridRowByID(IdPolter)
                End If
                EnableButtons(False)
                ucTabPolter.OnActionEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors CheckPolter, but the result starts as True. An empty field, a found number and an
    ''' automatically inserted lot all return True.
    ''' </summary>
    Private Function CheckLos(pShowMsg As Boolean) As Boolean
        Dim strSQL As String
        Dim tbl As DataTable
        Dim strValue As String
        CheckLos = True
        strValue = uctLosKopf.Value
        If strValue = "" Then
            uctLosKopf.Tag = ""
            uctLosKopf.Value = ""
            Exit Function
        End If

        strSQL = "SELECT HAB_LOS_KOPF.ID, HAB_LOS_KOPF.LOSNR" _
                 & " FROM HAB_LOS_KOPF" _
                 & " WHERE ID_HAB_KOPF = 0" & IdHabKopf _
                 & " AND LOSNR = '" & Replace(strValue, "'", "''") & "'" _
                 & " ORDER BY HAB_LOS_KOPF.LOSNR "

        tbl = C_Data.Table(strSQL)
        If tbl.Rows.Count = 0 Then
            If xtpLosdaten.PageVisible = False OrElse Me.isTabReadOnly(xtpLosdaten.Name) Then
                CheckLos = False
                If pShowMsg Then
                    C_MssgBox.Meldung("FE-G1-11{" & uctLosKopf.ValueCaption & "}", ucMssgBoxTyp.Inf)
                End If
                uctLosKopf.Tag = ""
                uctLosKopf.Value = ""
            Else
                If pShowMsg Then
                    ' With HAB_LOS_KOPF_AUTO_INS on, the unknown number is inserted at once
                    ' without asking, and the tag takes the new ID from the procedure's first
                    ' cell.
                    If LanreTo.C_AppSettings.GetAppSettings(Of Boolean)("HAB_LOS_KOPF_AUTO_INS") = True Then
                        uctLosKopf.Tag = C_Data.Table("wfp_HAB_LOS_KOPF_INS",
                                                {C_Data.ParBindInt32("ID_HAB_KOPF", IdHabKopf),
                                                 C_Data.ParBindNVarCh("LOSNR", 20, uctLosKopf.Value),
                                                 C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                 C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User)}).Rows(0)(0)
                    ElseIf C_MssgBox.Meldung("SI-HE-30{" & uctLosKopf.ValueCaption & "}", ucMssgBoxTyp.ynq) = MsgBoxResult.No Then
                        uctLosKopf.Tag = ""
                        uctLosKopf.Value = ""
                    Else
                        CheckLos = False
                        uctLosKopf.Value = uctLosKopf.Value
                        GoToLosEdit("")
                    End If
                Else
                    ' Without messages, as on save, the typed number stays and False makes the
                    ' caller stop.
                    CheckLos = False
                End If
            End If
        Else
            ' The tag and value are taken from the found row, so the stored number replaces the
            ' typed text.
            uctLosKopf.Tag = tbl.Rows(0)("ID").ToString
            uctLosKopf.Value = tbl.Rows(0)("LOSNR").ToString
        End If
        tbl = Nothing
    End Function

    ''' <summary>
    ''' Switches to the lot page in edit mode. An empty ID creates a lot through the New button and
    ''' copies the typed number into it. Otherwise the lot's row is focused and editing starts.
    ''' </summary>
    Private Sub GoToLosEdit(ByVal strIDLos As String)
        If Me.isTabReadOnly(xtpLosdaten.Name) Then

            Exit Sub
        End If
        If strHabEditMode = "" Then
            strHabEditMode = If(bbiNeu.Tag = "NEW", "NEW", "EDIT")
        End If
        xtpLosdaten.PageEnabled = True
        Me.xtcHAB.SelectedTabPage = Me.xtpLosdaten
        xtpHabdaten.PageEnabled = False
        xtcLosdaten.SelectedTabPage = xtpLos
        EnableButtons(True)

        Dim RowhandleLos As Integer

        If strIDLos = "" Then
            bbiNeu.PerformClick()
            uctLosNr.Value = uctLosKopf.Value
        Else
            ' The search starts at row handle 0 and matches the ID column's display text.
            ' Integer.MinValue means no row was found; the Edit click below then applies to
            ' whatever row is focused.
            RowhandleLos = gvLosdaten.LocateByDisplayText(RowhandleLos, gvLosdaten.Columns("ID"), strIDLos)
            If RowhandleLos <> Integer.MinValue Then
                gvLosdaten.FocusedRowHandle = RowhandleLos
                ' Called directly so the lot fields load for the newly focused row before editing
                ' starts.
                gvLosdaten_FocusedRowChanged(Nothing, Nothing)
            End If
            bbiBearbeiten.PerformClick()
        End If
        ' Focus moves to the grid and the number field first, and then to the save button.
        gcHABLos.Focus()
        Me.uctLosNr.Focus()

        C_Focus.SetFocus(Me, bbiSpeichern)

    End Sub

End Class
