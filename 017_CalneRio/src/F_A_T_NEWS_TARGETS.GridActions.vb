' Runs a DevExpress ribbon form for maintaining rows of the T_NEWS_TARGETS table: a grid lists the
' rows, and a group box of editors shows the focused row and is used to create or change one. The
' form switches between browse mode and edit mode through EnableButtons. bbiNeu.Tag records
' whether an edit is an insert ("NEW") or an update (""), and the save handler and both duplicate
' checks read it. Focus changes copy the row into the editors and decrypt the service account ID
' and credential file path; saving encrypts them again, writes the row, reloads the grid and
' refocuses the saved row. A chosen JSON credential file is kept as its file name in
' uctConfigPath.Value and as its full path in uctConfigPath.Tag.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO
Imports ObraBex
Imports DorlaVex
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports LanreTo

Partial Public Class F_A_T_NEWS_TARGETS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Variables and Properties "

#End Region

#Region " Form "

    ''' <summary>
    ''' pValue True means browse mode, with the grid active and the editors locked. False means edit
    ''' mode, with the editors enabled and only Save, Cancel and the config file buttons active.
    ''' Edit and Delete also need a focused data row and bolReadOnly False.
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcMain)
        bbiNeu.Enabled = Not (bolReadOnly) And pValue
        bbiBearbeiten.Enabled = Not (bolReadOnly) And pValue And gvData.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not (pValue)
        bbiAbbrechen.Enabled = Not (pValue)
        bbiLoschen.Enabled = Not (bolReadOnly) And pValue And gvData.FocusedRowHandle >= 0
        bbiConfigFileAdd.Enabled = bbiSpeichern.Enabled
        bbiConfigFileDel.Enabled = bbiSpeichern.Enabled
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        gvMem.SetValue(pValue)
        If pValue Then gvData.Focus()
    End Sub

    ''' <summary>
    ''' Reloads the whole table into the grid. When pSelID is nonzero, it focuses the row whose ID
    ''' text matches and copies that row into the editors; 0 leaves the grid's default focus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        Dim strSQL As String
        Dim intHandle As Integer

        strSQL = " SELECT T_NEWS_TARGETS.ID  " &
                 ",T_NEWS_TARGETS.NUMMER  " &
                 ",T_NEWS_TARGETS.KURZ  " &
                 ",T_NEWS_TARGETS.LANG  " &
                 ",T_NEWS_TARGETS.TYP  " &
                 ",T_NEWS_TARGETS.LDNR  " &
                 ",T_NEWS_TARGETS.STANDART  " &
                 ",T_NEWS_TARGETS.UNZULASSIG  " &
                 ",T_NEWS_TARGETS.PROJECT_ID  " &
                 ",T_NEWS_TARGETS.SERVICE_ACCOUNT_ID  " &
                 ",T_NEWS_TARGETS.CREDENTIAL_CONFIG_PATH  " &
                 " FROM T_NEWS_TARGETS  " &
                 " ORDER BY T_NEWS_TARGETS.ID "

        gcData.DataSource = DorlaVex.C_Data.Table(strSQL)
        With gvData
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnTabelleID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = uctTabelleNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctTabelleKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctTabelleLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnTabelleLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccTabelleStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccTabelleUnzulassig.ValueCaption
                    Case "TYP" : .Columns(i).Caption = uctTyp.ValueCaption
                    Case "PROJECT_ID" : .Columns(i).Caption = uctProjectID.ValueCaption
                    ' The encrypted columns are hidden and also removed from the column
                    ' customization list, so the user cannot show them; any other unlisted column
                    ' is only hidden.
                    Case "SERVICE_ACCOUNT_ID", "CREDENTIAL_CONFIG_PATH"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
        gvData.ClearGrouping()
        gcData.ForceInitialize()
        gvData.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelID <> 0 Then
            ' intHandle is still 0 here, so the search starts at the first row; Integer.MinValue
            ' is the invalid row handle returned when no row matches.
            intHandle = gvData.LocateByDisplayText(intHandle, gvData.Columns("ID"), CStr(pSelID))
            If intHandle <> Integer.MinValue Then
                gvData.FocusedRowHandle = intHandle
                ' Called directly so the editors are refreshed even when the focused row did not
                ' change.
                gvGrid_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID editor stays locked outside insert mode; only bbiNeu_ItemClick unlocks it.
        ucnTabelleID.ValueLock = True
    End Sub

#End Region

#Region " Grid "

    ''' <summary>
    ''' Fills the editors from the focused row, or clears them when the handle is negative and
    ''' GetDataRow yields no data row. It then returns to browse mode.
    ''' </summary>
    Private Sub gvGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvData.FocusedRowChanged
        Dim gvRow As DataRow
        gvRow = gvData.GetDataRow(gvData.FocusedRowHandle)
        If gvData.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
            uctConfigPath.Value = ""
            uctConfigPath.Tag = ""
        Else
            ucnTabelleID.Value = gvRow.Item("ID").ToString
            uctTabelleNummer.Value = gvRow.Item("NUMMER").ToString
            uctTabelleKurz.Value = gvRow.Item("KURZ").ToString
            uctTabelleLang.Value = gvRow.Item("LANG").ToString
            ucnTabelleLDNR.Value = gvRow.Item("LDNR").ToString
            ' CBool throws on DBNull, so these bit columns must hold a value in the focused row.
            uccTabelleUnzulassig.ValueChecked = CBool(gvRow.Item("UNZULASSIG"))
            uccTabelleStandart.ValueChecked = CBool(gvRow.Item("STANDART"))
            uctTyp.Value = gvRow.Item("TYP").ToString
            uctProjectID.Value = gvRow.Item("PROJECT_ID").ToString

            ' ToString turns a DBNull column into an empty string before it is decrypted.
            Dim serviceAccountIDDecrypted = C_Password.PasswordDecryptGet(gvRow.Item("SERVICE_ACCOUNT_ID").ToString, "<password-key>", "<password-iv>")
            uctServiceAccountID.Value = serviceAccountIDDecrypted

            Dim pathDecrypted = C_Password.PasswordDecryptGet(gvRow.Item("CREDENTIAL_CONFIG_PATH").ToString, "<password-key>", "<password-iv>")
            ' The editor shows only the file name while Tag keeps the full decrypted path, which
            ' the save handler checks and re-encrypts; C:\cfg\svc.json shows as svc.json.
            uctConfigPath.Value = Path.GetFileName(pathDecrypted)
            uctConfigPath.Tag = pathDecrypted
        End If
        gvRow = Nothing
        EnableButtons(True)
    End Sub

#End Region

#Region " Data "

#Region " Neu - Bearbeiten - Löschen - Sichern - Abbrechen "

    ''' <summary>
    ''' Starts an insert: clears the editors, proposes the next ID and unlocks the ID editor so the
    ''' user may change it.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strSQL As String
        Dim dtTEMP As DataTable
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        uctConfigPath.Value = ""
        uctConfigPath.Tag = ""
        ' The proposed ID is one above the current maximum, or 1 for an empty table; with IDs 3
        ' and 7 the query returns 8.
        strSQL = " SELECT  " &
                 " CASE WHEN  " &
                 " MAX(T_NEWS_TARGETS.ID) IS NULL " &
                 " THEN 1 " &
                 " ELSE " &
                 " MAX(T_NEWS_TARGETS.ID)+1 " &
                 " END AS NEW_ID  " &
                 " FROM T_NEWS_TARGETS "
        dtTEMP = DorlaVex.C_Data.Table(strSQL)
        ucnTabelleID.Value = dtTEMP.Rows(0).Item("NEW_ID")
        ucnTabelleID.ValueLock = False
        ucnTabelleID.Focus()
    End Sub

    ''' <summary>
    ''' Starts an update of the focused row; the empty Tag makes the save and the duplicate checks
    ''' exclude the row's own ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        uctTabelleNummer.Focus()
    End Sub

    ''' <summary>
    ''' Saves only after the required-field check on gcMain passes. Each failed check shows a
    ''' message, focuses the offending editor where there is one and leaves the form in edit mode.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' UniqueValue is True when another row already has the same KURZ with the same
            ' UNZULASSIG flag; UniqueID is True when the entered ID is already used.
            If UniqueValue() Then
                C_MssgBox.Meldung("FE-SD-01{" & uctTabelleKurz.ValueCaption & "}", ucMssgBoxTyp.Exclamation, "", "")
                uctTabelleKurz.Focus()
                Exit Sub
            ElseIf UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Exclamation, "", "")
                ucnTabelleID.Focus()
                Exit Sub
            End If
            ' A selected credential file must still exist on disk at save time; an empty Tag,
            ' meaning no file, passes.
            If Not IsNothing(uctConfigPath.Tag) AndAlso uctConfigPath.Tag <> "" AndAlso Not File.Exists(uctConfigPath.Tag) Then
                C_MssgBox.Meldung("IN-GL-40{" & uctConfigPath.ValueCaption & "}", ucMssgBoxTyp.Exclamation, "", "")
                Exit Sub
            End If
            Dim intID As Integer
            If bbiNeu.Tag = "NEW" Then
                ' The insert writes only the ID and three columns. The other columns, including
                ' the encrypted ones, are passed to the ExecuteFormatSQL call below with the same
                ' intID.
                C_Data.ExecuteSQL("INSERT INTO T_NEWS_TARGETS " &
                                  "(ID,KURZ,TYP,UNZULASSIG) " &
                                  "VALUES " &
                                  "(@ID,@KURZ , @TYP,@UNZULASSIG) " &
                                  "",
                                  DorlaVex.C_Data.ParBindInt32("ID", ucnTabelleID.Value),
                                  DorlaVex.C_Data.ParBindNVarCh("KURZ", uctTabelleKurz.ValueMaxLenght, uctTabelleKurz.Value),
                                  DorlaVex.C_Data.ParBindNVarCh("TYP", uctTyp.ValueMaxLenght, uctTyp.Value),
                                  DorlaVex.C_Data.ParBindBit("UNZULASSIG", uccTabelleUnzulassig.ValueChecked))
                intID = ucnTabelleID.Value
            Else
                Dim gvRow As DataRow
                ' For an update, intID comes from the focused row's stored ID, not from the ID
                ' editor, and it is the key passed to ExecuteFormatSQL and used to reselect the
                ' row.
                gvRow = gvData.GetDataRow(gvData.FocusedRowHandle) : intID = gvRow.Item("ID").ToString()
                gvRow = Nothing
            End If

            ' Empty editors give empty strings. Otherwise the service account ID and the full
            ' config path from Tag are encrypted with the same key and IV that
            ' gvGrid_FocusedRowChanged uses to decrypt them.
            Dim serviceAccountID = ""
            If uctServiceAccountID.Value <> "" Then
                serviceAccountID = LanreTo.C_Password.PasswordEncryptSet(uctServiceAccountID.Value, "<password-key>", "<password-iv>")
            End If
            Dim configPath = ""
            If uctConfigPath.Value <> "" Then
                configPath = LanreTo.C_Password.PasswordEncryptSet(uctConfigPath.Tag, "<password-key>", "<password-iv>")
            End If

            LanviVo.C_Layout.ExecuteFormatSQL("T_NEWS_TARGETS", "ID", intID, New Object(,) {
                                                                                             {"ID", ucnTabelleID},
                                                                                             {"NUMMER", uctTabelleNummer},
                                                                                             {"KURZ", uctTabelleKurz},
                                                                                             {"LANG", uctTabelleLang},
                                                                                             {"LDNR", ucnTabelleLDNR},
                                                                                             {"TYP", uctTyp},
                                                                                             {"STANDART", uccTabelleStandart},
                                                                                             {"PROJECT_ID", uctProjectID},
                                                                                             {"SERVICE_ACCOUNT_ID", serviceAccountID},
                                                                                             {"CREDENTIAL_CONFIG_PATH", configPath},
                                                                                             {"UNZULASSIG", uccTabelleUnzulassig}})
            ' When the saved row has STANDART set, the flag is cleared on every other row, leaving
            ' this one as the single default.
            If uccTabelleStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_NEWS_TARGETS SET STANDART = 0 WHERE ID <> " & intID)
            End If
            ' Browse mode is restored before the reload because gv_BeforeLeaveRow allows row
            ' changes only while bbiClose is enabled.
            EnableButtons(True)
            RefreshGrid(intID)

            bolChange = True
        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused row after confirmation, removes it from the grid's data, then reselects
    ''' the row the grid focuses next. An empty grid gives Val 0, which makes RefreshGrid skip the
    ''' locate.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim gvRow As DataRow
        Dim Val As Integer
        gvRow = gvData.GetDataRow(gvData.FocusedRowHandle) : Val = gvRow.Item("ID").ToString()
        gvRow = Nothing
        If Delete(CStr(Val)) Then
            bolChange = True
            gvData.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid settle its focus on a remaining row before the new focused ID
            ' is read.
            Application.DoEvents()
            gvRow = gvData.GetDataRow(gvData.FocusedRowHandle)
            If gvData.FocusedRowHandle < 0 Then
                Val = 0
            Else
                Val = gvRow.Item("ID").ToString
            End If
            gvRow = Nothing
            RefreshGrid(Val)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' pIDs may hold several comma-separated IDs, each deleted in its own transaction. bolDelete is
    ''' overwritten per ID, so the result reflects the last one: with "3,9", a failure on 3 and
    ''' success on 9 returns True. Declining the question returns False.
    ''' </summary>
    Private Function Delete(ByVal pIDs As String) As Boolean
        Dim bolDelete As Boolean = True
        Dim strDelete As String
        Dim Ids() As String
        If bolDelete Then
            If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.Question, "", "") = MsgBoxResult.Yes Then
                Ids = Split(pIDs, ",")
                For i As Integer = 0 To UBound(Ids)
                Next
                If bolDelete Then
                    For i As Integer = 0 To UBound(Ids)
                        C_Data.BeginTransaction()
                        Try
                            ' The ID text follows a literal 0, so ID 7 produces ID=07, which
                            ' compares numerically as 7.
                            strDelete = "DELETE FROM T_NEWS_TARGETS WHERE ID=0" & Ids(i)
                            C_Data.ExecuteSQL(strDelete)
                            bolDelete = True
                            C_Data.Commit()
                        Catch _ex As Exception
                            C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & _ex.Message & "}", ucMssgBoxTyp.Exclamation, "", "")               'Fehler beim Löschen der Daten
                            C_Data.Rollback()
                            bolDelete = False
                        End Try
                    Next
                End If
            Else
                bolDelete = False
            End If
        End If
        Return bolDelete
    End Function

    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards edits by reloading the editors from the focused row, relocking the ID editor
        ' and returning to browse mode.
        Call gvGrid_FocusedRowChanged(Nothing, Nothing) : ucnTabelleID.ValueLock = True : EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Row changes are allowed only in browse mode, where bbiClose is enabled, so focus stays on
    ''' the row being edited or inserted.
    ''' </summary>
    Private Sub gv_BeforeLeaveRow(sender As Object, ByVal e As RowAllowEventArgs) Handles gvData.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled save button means edit mode. Yes tries to save and keeps the form open if the
    ''' form is still in edit mode afterwards, as after a failed check; No discards the edits;
    ''' Cancel keeps the form open. C_Position.SaveFormDX runs only when closing goes ahead.
    ''' </summary>
    Private Sub F_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    Call bbiSpeichern.PerformClick() : If bbiSpeichern.Enabled Then e.Cancel = True : Exit Sub
                Case MsgBoxResult.No
                    Call bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel : e.Cancel = True : Exit Sub
            End Select
        End If
        C_Position.SaveFormDX(Me, gcData)
    End Sub

    ''' <summary>
    ''' Returns True when a duplicate exists, because the COUNT is converted to Boolean and any
    ''' nonzero count is True. The check returns False without querying when KURZ is empty or no row
    ''' is focused. In update mode the focused row's own ID is excluded, and quotes in KURZ are
    ''' doubled before being embedded.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        Dim dtTable As DataTable
        Dim strSql As String
        Dim strCheckSQL As String
        UniqueValue = False
        If Not (uctTabelleKurz.Value = "" Or gvData.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                strCheckSQL = ""
            Else
                Dim gvRow As DataRow
                gvRow = gvData.GetDataRow(gvData.FocusedRowHandle)
                strCheckSQL = " AND TBL.ID <> " & gvRow.Item("ID").ToString
                gvRow = Nothing
            End If
            strSql = "SELECT COUNT(TBL.KURZ) AS POCET " &
                     " FROM T_NEWS_TARGETS " &
                     " TBL WHERE TBL.KURZ ='" & Replace(uctTabelleKurz.Value, "'", "''") & "' AND TBL.UNZULASSIG = " & CStr(IIf(uccTabelleUnzulassig.ValueChecked, 1, 0)) & strCheckSQL
            dtTable = DorlaVex.C_Data.Table(strSql)
            UniqueValue = dtTable.Rows(0).Item("POCET")
        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern for the ID: True when the entered ID is found. In insert mode
    ''' nothing is excluded, so any existing row with that ID counts.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim dtTable As DataTable
        Dim strSql As String
        Dim strCheckSQL As String
        UniqueID = False
        If Not (ucnTabelleID.Value = "" Or gvData.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                strCheckSQL = ""
            Else
                Dim gvRow As DataRow
                gvRow = gvData.GetDataRow(gvData.FocusedRowHandle)
                strCheckSQL = " AND TBL.ID <> " & gvRow.Item("ID").ToString
                gvRow = Nothing
            End If
            strSql = "SELECT COUNT(TBL.ID) AS POCET " &
                     " FROM T_NEWS_TARGETS TBL " &
                     " WHERE TBL.ID =" & ucnTabelleID.Value & strCheckSQL
            dtTable = DorlaVex.C_Data.Table(strSql)
            UniqueID = dtTable.Rows(0).Item("POCET")
        End If
    End Function

#End Region

#Region " Druck - Export "

    ''' <summary>
    ''' One handler serves every export button; the clicked item is passed to c_grid.Export together
    ''' with the grid.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLS.ItemClick
        LanviVo.c_grid.Export(gcData, gvData, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcData, Text, 1)
    End Sub

    ''' <summary>
    ''' The group's caption button opens the export popup menu at the mouse position.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

#End Region

#Region " ucNumber "

    ''' <summary>
    ''' Only the digits 0 to 9 reach the number editor; every other key character is marked handled
    ''' and dropped.
    ''' </summary>
    Private Sub uctNummer_ValueKeyPress(ByRef e As System.Windows.Forms.KeyPressEventArgs) Handles uctTabelleNummer.ValueKeyPress
        Select Case e.KeyChar
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
            Case Else : e.Handled = True
        End Select
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' Double-clicking starts editing only when the edit button is enabled and visible and the
    ''' click hit a row rather than a header or an empty area.
    ''' </summary>
    Private Sub gvAbfuhrStatus_DoubleClick(sender As Object, e As EventArgs) Handles gvData.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim gv As GridView = CType(sender, GridView)
            Dim p As Point = gv.GridControl.PointToClient(MousePosition)
            If gv.CalcHitInfo(p).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is used late bound. When the row count changes and the focused handle still has a
    ''' data row, the editors are refreshed from it.
    ''' </summary>
    Private Sub gvAbfuhrStatus_RowCountChanged(sender As Object, e As EventArgs) Handles gvData.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvGrid_FocusedRowChanged(gvData, Nothing)
        End If
    End Sub

#End Region

#Region " Config Json "

    ''' <summary>
    ''' Lets the user pick one JSON file. As with loaded rows, the editor shows the file name and
    ''' Tag holds the full path that is checked and encrypted on save; cancelling leaves both
    ''' unchanged.
    ''' </summary>
    Private Sub bbiConfigFileAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiConfigFileAdd.ItemClick
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = "Bitte wählen Sie  Konfig Json-Datei"
        openFileDialog.Filter = "Json Files (*.json)|*.json"
        openFileDialog.Multiselect = False

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            uctConfigPath.Value = Path.GetFileName(openFileDialog.FileName)
            uctConfigPath.Tag = openFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Clearing both Value and Tag makes the save store an empty credential path and skip the file
    ''' existence check.
    ''' </summary>
    Private Sub bbiConfigFileDel_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiConfigFileDel.ItemClick
        uctConfigPath.Value = ""
        uctConfigPath.Tag = ""
    End Sub

#End Region

End Class
