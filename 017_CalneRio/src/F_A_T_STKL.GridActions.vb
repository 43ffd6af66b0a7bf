' Maintains T_STKL records: a DevExpress grid lists the rows returned by wfp_T_STKL_SEL, and a set
' of editor controls mirrors the focused row. The form switches between browse mode and an edit
' mode entered through new or edit. EnableButtons toggles the buttons, and bbiNeu.Tag ("NEW" or
' empty) tells save and the uniqueness checks whether an insert or an update is under way. Save
' validates the input, writes it, and then calls RefreshGrid, which reloads the list and refocuses
' the saved row so that FocusedRowChanged refills the editors. While edit mode is active, leaving
' the row is blocked and closing the form prompts the user.
Imports LanviVo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports ObraBex
Imports DorlaVex
Imports JalviVia
Imports DevExpress.XtraGrid.Columns
Imports DorlaVex.C_Data

Partial Public Class F_A_T_STKL
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Gives each of the three lookup editors a query that returns ID, KURZ and LANG from its own
    ''' table, sorted by LDNR rather than by ID or text.
    ''' </summary>
    Private Sub ValueData()
        C_Comm.uchSQL(uchTSM_STKLG_FORD, " SELECT " &
                                           "TSM_STKLG_FORD.ID, " &
                                           "TSM_STKLG_FORD.KURZ, " &
                                           "TSM_STKLG_FORD.LANG " &
                                           " FROM TSM_STKLG_FORD  " &
                                           " ORDER BY TSM_STKLG_FORD.LDNR")

        C_Comm.uchSQL(uchTSM_STKLG_FREE1, " SELECT " &
                                           "TSM_STKLG_FREE_1.ID, " &
                                           "TSM_STKLG_FREE_1.KURZ, " &
                                           "TSM_STKLG_FREE_1.LANG " &
                                           " FROM TSM_STKLG_FREE_1  " &
                                           " ORDER BY TSM_STKLG_FREE_1.LDNR")
        C_Comm.uchSQL(uchTSM_STKLG_WPV, " SELECT " &
                                           "TSM_STKLG_WPV.ID, " &
                                           "TSM_STKLG_WPV.KURZ, " &
                                           "TSM_STKLG_WPV.LANG  " &
                                           "FROM TSM_STKLG_WPV  " &
                                           " ORDER BY TSM_STKLG_WPV.LDNR")

    End Sub


    ''' <summary>
    ''' Rebinds the grid to a fresh result set, labels the columns, and refocuses the record pSelID.
    ''' Callers pass 0 when no record should be focused, for example after deleting the last row.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        gcSTKL.DataSource = Table("wfp_T_STKL_SEL")

        With gvSTKL
            ' Visible columns take their caption from the matching editor, so grid and editor
            ' labels stay the same. Every other column is hidden, such as ID_TSM_STKLG_FORD or
            ' TSM_STKLG_FORD_LANG, but it stays in the data because FocusedRowChanged reads it.
            For i As System.Int32 = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "ID"
                        .Columns.Item(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(i).Caption = uctLang.ValueCaption
                    Case "TSM_STKLG_FORD_KURZ"
                        .Columns.Item(i).Caption = uchTSM_STKLG_FORD.ValueCaption
                    Case "TSM_STKLG_FREE_1_KURZ"
                        .Columns.Item(i).Caption = uchTSM_STKLG_FREE1.ValueCaption
                    Case "TSM_STKLG_WPV_KURZ"
                        .Columns.Item(i).Caption = uchTSM_STKLG_WPV.ValueCaption
                    Case "DM_VON"
                        .Columns.Item(i).Caption = ucnDmVon.ValueCaption
                    Case "DM_BIS"
                        .Columns.Item(i).Caption = ucnDmBis.ValueCaption
                    Case "DM_VON_OR"
                        .Columns.Item(i).Caption = ucnDmVonOr.ValueCaption
                    Case "DM_BIS_OR"
                        .Columns.Item(i).Caption = ucnDmBisOr.ValueCaption
                    Case "LDNR"
                        .Columns.Item(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns.Item(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next i

            gvSTKL.ClearGrouping()

            gcSTKL.ForceInitialize()
            gvSTKL.OptionsSelection.EnableAppearanceFocusedCell = False


            'Focus Auf SetzenEinzelner Eintrag!
            Dim rowHandle As Integer
            ' For an Integer, Nothing compares as 0, so pSelID = 0 skips the refocus and the grid
            ' keeps its default focus.
            If pSelID <> Nothing Then
                ' rowHandle is still 0 here, so the search starts at the first row. A missing ID
                ' returns Integer.MinValue, which is the grid's invalid handle.
                rowHandle = .LocateByDisplayText(rowHandle, .Columns("ID"), CStr(pSelID))

                'Testen, ob wir nicht an die erste stelle der Grid navigieren!!
                If rowHandle <> Integer.MinValue Then
                    .FocusedRowHandle = rowHandle
                    ' This is called directly because setting FocusedRowHandle to the handle that
                    ' is already focused raises no event, and the editors would otherwise keep
                    ' stale values.
                    gvSTKL_FocusedRowChanged(Nothing, Nothing)
                End If
            End If

            ' Locks the ID editor again after every refresh. Only the new command unlocks it.
            ucnID.ValueLock = True

        End With

    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors. It must not use sender or e, because RefreshGrid,
    ''' cancel and RowCountChanged call it with Nothing.
    ''' </summary>
    Private Sub gvSTKL_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSTKL.FocusedRowChanged

        Dim drRow As DataRow = gvSTKL.GetDataRow(gvSTKL.FocusedRowHandle)
        ' A negative handle (no data row focused, for example an empty grid) clears every editor
        ' instead of reading a row.
        If gvSTKL.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uchTSM_STKLG_FORD.ValueID = ""
            uchTSM_STKLG_FORD.Value = ""
            uchTSM_STKLG_FORD.ValueLong = ""
            uchTSM_STKLG_FREE1.ValueID = ""
            uchTSM_STKLG_FREE1.Value = ""
            uchTSM_STKLG_FREE1.ValueLong = ""
            uchTSM_STKLG_WPV.ValueID = ""
            uchTSM_STKLG_WPV.Value = ""
            uchTSM_STKLG_WPV.ValueLong = ""
            ucnDmVon.Value = ""
            ucnDmBis.Value = ""
            ucnDmVonOr.Value = ""
            ucnDmBisOr.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = drRow("ID").ToString
            ucnNummer.Value = drRow("NUMMER").ToString
            uctKurz.Value = drRow("KURZ").ToString
            uctLang.Value = drRow("LANG").ToString
            ' Each lookup gets three values from one row: the hidden foreign key, the visible
            ' short text and the hidden long text.
            uchTSM_STKLG_FORD.ValueID = drRow("ID_TSM_STKLG_FORD").ToString
            uchTSM_STKLG_FORD.Value = drRow("TSM_STKLG_FORD_KURZ").ToString
            uchTSM_STKLG_FORD.ValueLong = drRow("TSM_STKLG_FORD_LANG").ToString
            uchTSM_STKLG_FREE1.ValueID = drRow("ID_TSM_STKLG_FREE_1").ToString
            uchTSM_STKLG_FREE1.Value = drRow("TSM_STKLG_FREE_1_KURZ").ToString
            uchTSM_STKLG_FREE1.ValueLong = drRow("TSM_STKLG_FREE_1_LANG").ToString
            uchTSM_STKLG_WPV.ValueID = drRow("ID_TSM_STKLG_WPV").ToString
            uchTSM_STKLG_WPV.Value = drRow("TSM_STKLG_WPV_KURZ").ToString
            uchTSM_STKLG_WPV.ValueLong = drRow("TSM_STKLG_WPV_LANG").ToString
            ucnDmVon.Value = drRow("DM_VON").ToString
            ucnDmBis.Value = drRow("DM_BIS").ToString
            ucnDmVonOr.Value = drRow("DM_VON_OR").ToString
            ucnDmBisOr.Value = drRow("DM_BIS_OR").ToString
            ucnLDNR.Value = drRow("LDNR").ToString
            ' The checkbox columns are assigned as raw values and converted implicitly to Boolean.
            uccUnzulassig.ValueChecked = drRow("UNZULASSIG")
            uccStandart.ValueChecked = drRow("STANDART")
        End If

        ' Any focus change puts the form back into browse mode.
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Enters insert mode. The "NEW" tag makes save call the insert procedure and makes the
    ''' uniqueness checks skip excluding the current row.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)

        bbiNeu.Tag = "NEW"

        ' Proposes the next ID as the largest existing ID plus one, or 1 on an empty table. For
        ' example, a maximum of 41 proposes 42.
        Dim strSEL = " SELECT " &
            "CASE WHEN MAX(T_STKL.ID) IS NULL THEN 1 ELSE MAX(T_STKL.ID) + 1 END AS NEW_ID " &
            "FROM T_STKL "
        Dim tbl As DataTable = C_Data.Table(strSEL)

        ucnID.Value = CStr(tbl.Rows(0)("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uchTSM_STKLG_FORD.ValueID = ""
        uchTSM_STKLG_FORD.Value = ""
        uchTSM_STKLG_FORD.ValueLong = ""
        uchTSM_STKLG_FREE1.ValueID = ""
        uchTSM_STKLG_FREE1.Value = ""
        uchTSM_STKLG_FREE1.ValueLong = ""
        uchTSM_STKLG_WPV.ValueID = ""
        uchTSM_STKLG_WPV.Value = ""
        uchTSM_STKLG_WPV.ValueLong = ""
        ucnDmVon.Value = ""
        ucnDmBis.Value = ""
        ucnDmVonOr.Value = ""
        ucnDmBisOr.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ' Only in insert mode may the user overwrite the proposed ID. The uniqueness check on
        ' ucnID guards that entry.
        ucnID.ValueLock = False

        ucnID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

        ' An empty tag means update. The ID editor stays locked, so the key the record is saved
        ' under comes from the focused row.
        bbiNeu.Tag = ""

        ucnNummer.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Nothing happens unless every required field in gcMain is filled. In that case the
        ' buttons stay in edit mode, which FormClosing relies on to detect a failed save.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' UniqueKurz and UniqueID return True when a conflict exists. Each one stops the save
            ' with its own warning and puts focus on the field at fault.
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Warnung, "", "")
                uctKurz.Focus()
                Exit Sub
            End If

            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Warnung, "", "")
                ucnID.Focus()
                Exit Sub
            End If

            Dim intID As Integer
            If bbiNeu.Tag = "NEW" Then
                Dim strSPName As String = "wfp_T_STKL_INS"

                ' The insert passes the decimal fields with scale 2, NUMMER and LDNR with scale 0,
                ' and LDNR as Nothing when empty. Checkboxes become 1 or 0. The lookup keys are
                ' not part of this parameter list.
                Dim sqlPar() As Microsoft.Data.SqlClient.SqlParameter = New Microsoft.Data.SqlClient.SqlParameter() { _
                ParBindInt32("ID", ucnID.Value), _
                ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value), _
                ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value), _
                ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value), _
                ParBindDec("DM_VON", ucnDmVon.ValueSize, 2, ucnDmVon.Value), _
                ParBindDec("DM_BIS", ucnDmBis.ValueSize, 2, ucnDmBis.Value), _
                ParBindDec("DM_VON_OR", ucnDmVonOr.ValueSize, 2, ucnDmVonOr.Value), _
                ParBindDec("DM_BIS_OR", ucnDmBisOr.ValueSize, 2, ucnDmBisOr.Value), _
                ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)), _
                ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0)), _
                ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))}

                Table(strSPName, sqlPar)
                intID = CInt(ucnID.Value)
            Else
                ' In update mode the key comes from the focused row. BeforeLeaveRow keeps that row
                ' fixed while editing.
                Dim drRow As DataRow = gvSTKL.GetDataRow(gvSTKL.FocusedRowHandle)
                intID = CInt(drRow("ID").ToString)
            End If
            ' Runs for both insert and update, addressed by table T_STKL, key column ID and intID.
            ' This is also where the three lookup keys are written.
            LanviVo.C_Layout.ExecuteFormatSQL("T_STKL", "ID", intID, {
                         {"ID", ucnID}, _
                         {"NUMMER", ucnNummer}, _
                         {"KURZ", uctKurz.Value}, _
                         {"LANG", uctLang}, _
                         {"ID_TSM_STKLG_FORD", uchTSM_STKLG_FORD}, _
                         {"ID_TSM_STKLG_FREE_1", uchTSM_STKLG_FREE1}, _
                         {"ID_TSM_STKLG_WPV", uchTSM_STKLG_WPV}, _
                         {"DM_VON", ucnDmVon}, _
                         {"DM_BIS", ucnDmBis}, _
                         {"DM_VON_OR", ucnDmVonOr}, _
                         {"DM_BIS_OR", ucnDmBisOr}, _
                         {"LDNR", ucnLDNR}, _
                         {"STANDART", uccStandart}, _
                         {"UNZULASSIG", uccUnzulassig}})
            ' Marking a record as standard clears STANDART on every other row, so this save leaves
            ' exactly one flagged row.
            If uccStandart.ValueChecked Then
                Dim strSQL As String = "UPDATE T_STKL SET STANDART = 0 WHERE ID <> " & intID
                ExecuteSQL(strSQL)
            End If

            EnableButtons(True)

            ' RefreshGrid runs after EnableButtons(True), so the row refocused afterwards is shown
            ' in browse mode.
            RefreshGrid(intID)
        End If

    End Sub

    ''' <summary>
    ''' Deletes the focused record once C_Delete.T_STKL returns True, then reloads the grid focused
    ''' on whichever row the grid moves to.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim drRow As DataRow = gvSTKL.GetDataRow(gvSTKL.FocusedRowHandle)
        Dim intNextID As Integer
        Dim intID As Integer = CInt(drRow("ID").ToString)

        If C_Delete.T_STKL(CStr(intID)) Then

            ' Removing the row from the bound data first lets the grid pick the neighbouring row.
            ' DoEvents gives the grid time to update its focus before that row is read.
            gvSTKL.GetFocusedDataRow.Delete()
            Application.DoEvents()

            Dim drRowStandort As DataRow = gvSTKL.GetDataRow(gvSTKL.FocusedRowHandle)
            ' If the grid is now empty, 0 is passed, so RefreshGrid focuses nothing and the
            ' editors are cleared.
            If gvSTKL.FocusedRowHandle < 0 Then
                intNextID = 0
            Else
                intNextID = CInt(drRowStandort("ID").ToString)
            End If

            RefreshGrid(intNextID)
            EnableButtons(True)

        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the focused row. In insert mode that row is the record that was
    ''' focused before new was clicked.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        gvSTKL_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True

        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Uses bbiClose.Enabled as the mode flag. The focused row, which update-mode save and the
    ''' uniqueness checks treat as the record being edited, therefore cannot change in the middle of
    ''' an edit.
    ''' </summary>
    Private Sub gvSTKL_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvSTKL.BeforeLeaveRow

        ' Zeilenwechsel nur erlaubt, wenn bearbeiten/neu nicht aktiv
        e.Allow = bbiClose.Enabled

    End Sub

    ''' <summary>
    ''' The prompt appears only while save is enabled, meaning edit mode is active.
    ''' </summary>
    Private Sub F_A_T_STKL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close abfangen und prüfung ob Speichern oder Verwerfen
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' Save leaves its button enabled when validation fails, so the close is
                    ' cancelled and the user can correct the input.
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is saved only when the close actually goes ahead.
        C_Position.SaveFormDX(Me, {gcSTKL})

    End Sub

    ''' <summary>
    ''' Returns True when another record already uses this KURZ with the same UNZULASSIG flag. The
    ''' same short text may therefore exist once among flagged rows and once among unflagged rows.
    ''' </summary>
    Private Function UniqueKurz() As Boolean
        UniqueKurz = False

        ' The check is skipped for an empty KURZ or when no row is focused, which includes insert
        ' mode on an empty grid.
        If Not (uctKurz.Value = "" Or gvSTKL.FocusedRowHandle < 0) Then
            Dim pk As String
            Dim sql As String
            If bbiNeu.Tag = "NEW" Then
                pk = ""
            Else
                ' In update mode the record's own row is excluded, so saving without changing KURZ
                ' does not count as a conflict.
                pk = " AND T_STKL.ID <> " & gvSTKL.GetDataRow(gvSTKL.FocusedRowHandle)("ID").ToString
            End If
            sql = "SELECT COUNT(T_STKL.KURZ) AS POCET " & _
            " FROM T_STKL " & _
            " WHERE T_STKL.KURZ ='" & Replace(uctKurz.Value, "'", "''") & "'" & " AND T_STKL.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & _
            pk

            ' COUNT converts to Boolean: 0 gives False, and any positive count, for example 2,
            ' gives True.
            UniqueKurz = Table(sql).Rows(0)("POCET")
        End If
    End Function

    ''' <summary>
    ''' Warns while the user types. Save repeats the check, so the warning alone does not stop
    ''' anything.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Warnung, "", "")
            uctKurz.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the entered ID already exists on another record. Like UniqueKurz, it skips
    ''' the check for an empty value or when no row is focused.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False

        If Not (ucnID.Value = "" Or gvSTKL.FocusedRowHandle < 0) Then
            Dim pk As String
            Dim sql As String
            If bbiNeu.Tag = "NEW" Then
                pk = ""
            Else
                pk = " AND T_STKL.ID <> " & gvSTKL.GetDataRow(gvSTKL.FocusedRowHandle)("ID").ToString
            End If
            ' The ID is concatenated directly into the SQL text, which only works if the numeric
            ' editor holds digits.
            sql = "SELECT COUNT(T_STKL.ID) AS POCET " & " FROM T_STKL " & " WHERE T_STKL.ID =" & ucnID.Value & pk

            UniqueID = Table(sql).Rows(0)("POCET")
        End If
    End Function

    ''' <summary>
    ''' Gives the same early warning for the ID as uctKurz_ValueChanged gives for KURZ.
    ''' </summary>
    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Warnung, "", "")
            ucnID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all seven export items. The clicked item is passed on to c_grid.Export.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As System.Object, _
            ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick

        c_grid.Export(gcSTKL, gvSTKL, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcSTKL, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, _
                                            ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' MousePosition is in screen coordinates, so the popup opens where the caption button was
        ' clicked.
        pmExport.ShowPopup(Windows.Forms.Control.MousePosition)

    End Sub

    ''' <summary>
    ''' Opens edit mode on a double-click, but only when the edit command is enabled and visible.
    ''' </summary>
    Private Sub gvSTKL_DoubleClick(sender As Object, e As System.EventArgs) Handles gvSTKL.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim view As GridView = CType(sender, GridView)
            ' The screen mouse position is converted to grid coordinates before hit-testing.
            ' Double-clicks on headers or on empty space below the rows are ignored.
            Dim pt As Point = view.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = view.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is typed as Object, so GetDataRow is called late-bound on the view that raised the
    ''' event.
    ''' </summary>
    Private Sub gvSTKL_RowCountChanged(sender As Object, e As EventArgs) Handles gvSTKL.RowCountChanged
        'Bei einer Reihe und beim ersten mal wird der Row gesetzet! 
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            Call gvSTKL_FocusedRowChanged(gvSTKL, Nothing)
        End If
    End Sub

End Class
