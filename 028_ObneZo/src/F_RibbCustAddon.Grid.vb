' Loads the custom ribbon add-on records into the gvAddon grid, copies the focused row into the
' editor controls, and writes those editors back to CUSTOM_RIBBON_ADDONS on save. RefreshGrid
' fills the grid, and the FocusedRowChanged handler then fills the editors and re-runs the
' routines that set the dependent check boxes. bbiNeu switches to new-record mode through its Tag
' "NEW", which both the save and the test-run handlers read. Saving inserts a bare row in that
' mode, then writes every field with one UPDATE and reloads the grid on the saved ID. The Enabled
' state of the ribbon buttons, switched by EnableButtons, marks an edit in progress: it blocks row
' changes and triggers the save prompt on closing.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports ObraBex
Imports ValvaLia
Imports DevExpress.XtraGrid.Views.Base
Imports System.Diagnostics
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports JalviVia
Imports CalneRio

Partial Public Class F_RibbCustAddon
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Rebuilds the grid from the database and refocuses the row whose ID equals pSelId; a pSelId
    ''' of 0 skips the refocus. Captions come from the matching editor controls so grid and editors
    ''' share labels, and every other field stays in the DataRow for the focus handler but is
    ''' hidden.
    ''' </summary>
    Private Sub RefreshGrid(pSelId As Integer)
        Dim strSQL As String
        Dim intRow As Integer

        ' STRINGS.ID can never equal a null ID_STRINGS, so the INNER JOIN after the LEFT JOIN
        ' drops any add-on without a matching CONTROLS row whose CONTROL is NULL. ISNULL turns
        ' unset flags into 0 for the CBool calls later; IST_BUTTON and the RUN_* columns are read
        ' raw.
        strSQL = "SELECT CRA.ID, STRINGS.STRING_FIX_DE AS FORM_CAPTION, CRA.TEXT,  CRA.GROUP_NAME, CRA.COMMAND, " _
            & "CRA.COMMAND_PARAM, CRA.SQL_COMMAND, CRA.NODE_TAG, CRA.IMG_16, CRA.IMG_32, CONTROLS.FORM_NAME, " _
            & "CRA.ID_CONTROLS, ISNULL(CRA.WAIT_FOR_EXIT,0) WAIT_FOR_EXIT, ISNULL(CRA.IST_REPORT,0) IST_REPORT  " _
            & ",ISNULL(CRA.IST_CONTEXT_MENU,0) IST_CONTEXT_MENU  " _
            & ",ISNULL(CRA.SHOW_MSG_START,0) SHOW_MSG_START  " _
            & ",ISNULL(CRA.REFRESH_DATA,0) REFRESH_DATA, CRA.WORKING_DIRECTORY," _
            & "CRA.TOOLTIP_HEADER ,CRA.TOOLTIP_BODY ,CRA.TOOLTIP_FOOTER  " _
            & ",CRA.IST_BUTTON,CRA.RUN_OPEN,CRA.RUN_EDIT,CRA.RUN_SAVE,CRA.RUN_DELETE,CRA.RUN_CLOSE,CRA.RUN_PRINT " _
            & "FROM CUSTOM_RIBBON_ADDONS CRA " _
            & "LEFT JOIN CONTROLS ON CONTROLS.ID = CRA.ID_CONTROLS AND CONTROLS.CONTROL IS NULL " _
            & "INNER JOIN STRINGS ON STRINGS.ID = CONTROLS.ID_STRINGS "
        gcAddon.DataSource = C_Data.Table(strSQL)
        With gvAddon
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "FORM_CAPTION"
                        .Columns(i).Caption = uchForm.ValueCaption
                    Case "TEXT"
                        .Columns(i).Caption = uctName.ValueCaption
                    Case "GROUP_NAME"
                        .Columns(i).Caption = uctGroupName.ValueCaption
                    Case "COMMAND"
                        .Columns(i).Caption = lcCommand.Text
                    Case "COMMAND_PARAM"
                        .Columns(i).Caption = lcParameter.Text
                    Case "NODE_TAG"
                        .Columns(i).Caption = uchModule.ValueCaption
                    Case "SQL_COMMAND"
                        .Columns(i).Caption = xtpSQL.Text
                    ' Tooltip columns are also taken out of the customization form, so users
                    ' cannot show them again; the other hidden columns stay available there.
                    Case "TOOLTIP_HEADER", "TOOLTIP_BODY", "TOOLTIP_FOOTER"
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With

        gvAddon.ClearGrouping()

        ' Makes the view's rows available right after the DataSource change, so the
        ' LocateByDisplayText search below can find them.
        Me.gcAddon.ForceInitialize()
        gvAddon.OptionsSelection.EnableAppearanceFocusedCell = False
        If pSelId <> 0 Then
            ' intRow is still 0 here, so the search starts at the first row and compares the ID
            ' column's display text, e.g. pSelId 17 matches the row showing "17". A miss returns
            ' Integer.MinValue and leaves focus unchanged.
            intRow = gvAddon.LocateByDisplayText(intRow, gvAddon.Columns("ID"), CType(pSelId, String))
            If intRow <> Integer.MinValue Then gvAddon.FocusedRowHandle = intRow
        End If
    End Sub

    ''' <summary>
    ''' A negative handle (no row or a group row) clears the editors instead of filling them. Cancel
    ''' and RowCountChanged call this directly with Nothing arguments, so it uses neither sender nor
    ''' e.
    ''' </summary>
    Private Sub gvAddon_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvAddon.FocusedRowChanged
        Dim drw As DataRow = gvAddon.GetDataRow(gvAddon.FocusedRowHandle)
        If gvAddon.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
            peImg16.EditValue = Nothing
            peImg32.EditValue = Nothing
            meSQLCommand.Text = ""
            ucrTooltipHeader.Value = ""
            ucrTooltipBody.Value = ""
            ucrTooltipFooter.Value = ""
        Else
            uctName.Value = drw("TEXT").ToString
            uctCommand.Value = drw("COMMAND").ToString
            tbParameter.Text = drw("COMMAND_PARAM").ToString
            uctWorkingDir.Value = drw("WORKING_DIRECTORY").ToString
            uctGroupName.Value = drw("GROUP_NAME").ToString
            meSQLCommand.Text = drw("SQL_COMMAND").ToString
            peImg16.EditValue = drw("IMG_16")
            peImg32.EditValue = drw("IMG_32")
            uchForm.ValueID = drw("ID_CONTROLS").ToString
            uchForm.Value = drw("FORM_NAME").ToString
            uchForm.ValueLong = drw("FORM_CAPTION").ToString
            uchModule.ValueID = drw("NODE_TAG").ToString
            uchModule.Value = drw("NODE_TAG").ToString

            ' CBool needs a non-null value; the query guarantees that only for the flags wrapped
            ' in ISNULL, so IST_BUTTON and the RUN_* columns must hold values in the table.
            uccRefreshData.ValueChecked = CBool(drw("REFRESH_DATA"))
            uccWaitProcess.ValueChecked = CBool(drw("WAIT_FOR_EXIT"))
            uccIsReport.ValueChecked = CBool(drw("IST_REPORT"))
            uccIsContextMenu.ValueChecked = CBool(drw("IST_CONTEXT_MENU"))
            uccShowStartMsg.ValueChecked = CBool(drw("SHOW_MSG_START"))
            uccIsButton.ValueChecked = CBool(drw("IST_BUTTON"))

            uccOnOpen.ValueChecked = CBool(drw("RUN_OPEN"))
            uccOnEdit.ValueChecked = CBool(drw("RUN_EDIT"))
            uccOnSave.ValueChecked = CBool(drw("RUN_SAVE"))
            uccOnDelete.ValueChecked = CBool(drw("RUN_DELETE"))
            uccOnClose.ValueChecked = CBool(drw("RUN_CLOSE"))
            uccOnPrint.ValueChecked = CBool(drw("RUN_PRINT"))

            ucrTooltipHeader.Value = drw("TOOLTIP_HEADER").ToString
            ucrTooltipBody.Value = drw("TOOLTIP_BODY").ToString
            ucrTooltipFooter.Value = drw("TOOLTIP_FOOTER").ToString
        End If
        drw = Nothing

        ' Runs after all values are set, so the enabled states of the dependent controls follow
        ' the flags just loaded.
        uchForm_ValueChanged()
        UccIsReport_ValueChanged()
        AllowCheckBox_RefreshData()
        AllowCheckBox_ExecuteOn()

        ' Any row change ends edit mode and restores the normal button states.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Starts new-record mode; the Tag "NEW" makes save insert first and makes the test run use ID
    ''' 0. Besides the gcMain controls, the editors outside it are cleared one by one, and new
    ''' entries default to being shown as a button.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        JalviVia.C_Layout.ClearGroupBoxControlsValue(gcMain)
        meSQLCommand.Text = ""
        peImg16.EditValue = Nothing
        peImg32.EditValue = Nothing
        tbParameter.Text = ""
        ucrTooltipHeader.Value = ""
        ucrTooltipBody.Value = ""
        ucrTooltipFooter.Value = ""
        uchForm_ValueChanged()
        AllowCheckBox_ExecuteOn()
        UccIsReport_ValueChanged()
        AllowCheckBox_RefreshData()
        uccIsButton.ValueChecked = True

        uctName.Focus()

    End Sub

    'Speichern
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim intID As Integer
        Dim strSql1 As String = ""
        Dim strSql As String

        ' Nothing is saved unless every required control in gcMain passes the check.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' A report entry must name an existing file; an empty or missing path raises FE-GL-47
            ' with the path inside braces.
            If (uccIsReport.ValueChecked AndAlso (uctCommand.Value = "" Or Not IO.File.Exists(uctCommand.Value))) Then
                C_MssgBox.Meldung("FE-GL-47{" & uctCommand.Value & "}", ucMssgBoxTyp.Error_, "", "")
                uctCommand.Focus()
                Exit Sub
            End If

            ' A tooltip body or footer needs a header; the tooltip tab is brought forward so the
            ' empty header field is visible.
            If (ucrTooltipHeader.Value = "" And (ucrTooltipBody.Value <> "" Or ucrTooltipFooter.Value <> "")) Then
                C_MssgBox.Meldung("FE-G1-10{" & ucrTooltipHeader.ValueCaption & "}", ucMssgBoxTyp.Error_, "", "")
                xtcMain.SelectedTabPage = xtpToolTip
                ucrTooltipHeader.Focus()
                Exit Sub
            End If

            intID = 0
            ' For existing rows the ID comes from the focused row; with no focused row it stays 0.
            If gvAddon.FocusedRowHandle >= 0 Then intID = CInt(gvAddon.GetDataRow(gvAddon.FocusedRowHandle)("ID").ToString)

            If bbiNeu.Tag = "NEW" Then 'Neuze Datensatz einfügen
                ' A new entry is inserted with only name and form, and SCOPE_IDENTITY returns its
                ' identity so the UPDATE below writes every other field in the same way for new
                ' and existing rows.
                intID = CInt(C_Data.Table("INSERT INTO CUSTOM_RIBBON_ADDONS (TEXT , ID_CONTROLS )  VALUES" _
                                          & " ('" & Replace(uctName.Value, "'", "''") & "'," & uchForm.ValueID & ")" _
                                          & " " _
                                          & " SELECT SCOPE_IDENTITY() ").Rows(0)(0))
            End If

            ' Each text field is quoted with single quotes doubled (O'Brien becomes 'O''Brien'),
            ' and an empty value is written as NULL; flags are written as 1 or 0. The ID follows a
            ' literal 0, so intID 42 gives "WHERE ID =042", which SQL Server reads as 42.
            strSql = " UPDATE CUSTOM_RIBBON_ADDONS" _
            & " SET " _
            & " TEXT = '" & Replace(uctName.Value, "'", "''") & "' " _
            & ",ID_CONTROLS= " & uchForm.ValueID _
            & " ,NODE_TAG = " _
            & IIf(uchModule.Value = "", "NULL", "'" & Replace(uchModule.Value, "'", "''") & "'") _
            & " ,GROUP_NAME = " _
            & IIf(uctGroupName.Value = "", "NULL", "'" & Replace(uctGroupName.Value, "'", "''") & "'") _
            & " ,COMMAND = " _
            & IIf(uctCommand.Value = "", "NULL", "'" & Replace(uctCommand.Value, "'", "''") & "'") _
            & " ,WORKING_DIRECTORY = " _
            & IIf(uctWorkingDir.Value = "", "NULL", "'" & Replace(uctWorkingDir.Value, "'", "''") & "'") _
            & " ,COMMAND_PARAM = " _
            & IIf(tbParameter.Text = "", "NULL", "'" & Replace(tbParameter.Text, "'", "''") & "'") _
            & " ,SQL_COMMAND = " _
            & IIf(meSQLCommand.Text = "", "NULL", "'" & meSQLCommand.Text.Replace("'", "''") & "'") _
            & " ,WAIT_FOR_EXIT =" & IIf(uccWaitProcess.ValueChecked, 1, 0) _
            & " ,IST_REPORT =" & If(uccIsReport.ValueChecked, 1, 0) _
            & " ,IST_CONTEXT_MENU =" & If(uccIsContextMenu.ValueChecked, 1, 0) _
            & " ,SHOW_MSG_START =" & If(uccShowStartMsg.ValueChecked, 1, 0) _
            & " ,REFRESH_DATA =" & If(uccRefreshData.ValueChecked, 1, 0) _
            & " ,IST_BUTTON =" & If(uccIsButton.ValueChecked, 1, 0) _
            & " ,RUN_OPEN =" & If(uccOnOpen.ValueChecked, 1, 0) _
            & " ,RUN_EDIT =" & If(uccOnEdit.ValueChecked, 1, 0) _
            & " ,RUN_SAVE =" & If(uccOnSave.ValueChecked, 1, 0) _
            & " ,RUN_DELETE =" & If(uccOnDelete.ValueChecked, 1, 0) _
            & " ,RUN_CLOSE =" & If(uccOnClose.ValueChecked, 1, 0) _
            & " ,RUN_PRINT =" & If(uccOnPrint.ValueChecked, 1, 0) _
            & " ,TOOLTIP_HEADER = " & If(ucrTooltipHeader.Value = "", "NULL", "'" & ucrTooltipHeader.Value.Replace("'", "''") & "'") _
            & " ,TOOLTIP_BODY = " & If(ucrTooltipBody.Value = "", "NULL", "'" & ucrTooltipBody.Value.Replace("'", "''") & "'") _
            & " ,TOOLTIP_FOOTER = " & If(ucrTooltipFooter.Value = "", "NULL", "'" & ucrTooltipFooter.Value.Replace("'", "''") & "'") _
            & " ,IMG_16 = @logo16  " _
            & " ,IMG_32 = @logo32 " _
            & " WHERE ID =0" & intID

            ' The images go in as varbinary parameters instead of being concatenated into the
            ' text; an empty picture editor becomes DBNull.
            C_Data.ExecuteSQL(strSql, C_Data.ParBindVarBinary("@logo16", If(peImg16.EditValue Is Nothing, DBNull.Value, peImg16.EditValue)),
                              C_Data.ParBindVarBinary("@logo32", If(peImg32.EditValue IsNot Nothing, peImg32.EditValue, DBNull.Value)))

            bolChange = True
            EnableButtons(True)
            ' Reloading with the saved ID refocuses that row, and the focus handler then refills
            ' the editors from the stored values.
            RefreshGrid(intID)
            EnableButtons(True)
        End If
    End Sub

    'Abbrechen
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards edits by reloading the editors from the row that is still focused, calling the
        ' focus handler directly.
        gvAddon_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)
    End Sub

    'Form schliessen
    Private Sub F_MainMenu_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' An enabled save button means unsaved edits. On Yes, closing is cancelled if the save
        ' button is still enabled afterwards, e.g. because validation stopped the save; No
        ' discards the edits; Cancel keeps the form open. The layout is stored only when the form
        ' really closes.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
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
        C_Position.SaveFormDX(Me, gcAddon)
    End Sub

    Private Sub gvAddon_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvAddon.BeforeLeaveRow
        ' Focus cannot move to another row while bbiClose is disabled, so the editors stay tied to
        ' the row being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvAddon_DoubleClick(sender As Object, e As EventArgs) Handles gvAddon.DoubleClick
        ' Acts like the edit button only when it is enabled and visible, and the hit test ignores
        ' double-clicks on headers or empty grid space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = sender
            If view.CalcHitInfo(view.GridControl.PointToClient(Control.MousePosition)).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvAbfuhr_RowCountChanged(sender As Object, e As EventArgs) Handles gvAddon.RowCountChanged
        ' After rows are added or removed, the editors are refreshed if a data row is still
        ' focused.
        If Not IsNothing(gvAddon.GetDataRow(gvAddon.FocusedRowHandle)) Then gvAddon_FocusedRowChanged(gvAddon, Nothing)
    End Sub

    ''' <summary>
    ''' Starten der Anwendung
    ''' </summary>
    Private Sub bbiCheckAction_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCheckAction.ItemClick
        Dim strParam As String
        Dim intID As Integer

        ' Report entries cannot be run from here, and an empty command does nothing.
        If uccIsReport.ValueChecked Then
            C_MssgBox.ucMssgBox("Für Berichte ist keine Aktion möglich.", ucMssgBoxTyp.Information, "", "")
            Exit Sub
        End If
        If uctCommand.Value = "" Then Exit Sub
        intID = 0
        ' In new-record mode no stored row exists yet, so the parameter text is processed with ID
        ' 0.
        If bbiNeu.Tag <> "NEW" Then
            If gvAddon.FocusedRowHandle >= 0 Then intID = CInt(gvAddon.GetDataRow(gvAddon.FocusedRowHandle)("ID").ToString)
        End If
        ' The parameter text goes through C_Comm.SpecialStrUpd with the entry ID before it is
        ' passed to the process.
        strParam = C_Comm.SpecialStrUpd(intID, tbParameter.Text, 0)
        Try
            Dim proc As New Process()
            proc.StartInfo.FileName = uctCommand.Value
            If strParam <> "" Then proc.StartInfo.Arguments = strParam
            ' Only the file extension decides the branch; if FileInfo throws, e.g. on an invalid
            ' path, isExe stays False and the shell branch runs.
            Dim isExe As Boolean = False
            Try
                ' FileInfo-Objekt erstellen
                Dim fileInfo As New IO.FileInfo(uctCommand.Value)
                ' Überprüfen, ob die Datei existiert
                Dim fileExists As Boolean = fileInfo.Exists
                ' Überprüfen, ob die Datei eine .exe-Datei ist
                isExe = fileInfo.Extension.ToLower() = ".exe"
            Catch ex As Exception
            End Try
            ' Executables start directly, with redirected output and the entered working
            ' directory. With the wait option set, WaitForExit blocks the form until the process
            ' ends; Close then releases the handle without stopping the process.
            If isExe Then
                proc.StartInfo.UseShellExecute = False
                proc.StartInfo.RedirectStandardOutput = True
                proc.StartInfo.WorkingDirectory = uctWorkingDir.Value
                proc.Start()
                proc.BeginOutputReadLine()
                If uccWaitProcess.ValueChecked Then proc.WaitForExit()
                proc.Close()
            Else
                ' Other files open through the shell's "open" verb in their associated
                ' application; the working directory is not applied on this branch.
                Dim startInfo As New ProcessStartInfo With {
                    .FileName = uctCommand.Value,
                    .UseShellExecute = True,
                    .Verb = "open"
                }
                If strParam <> "" Then startInfo.Arguments = strParam
                Process.Start(startInfo)
            End If

        Catch ex As Exception
            ' Formatieren der eingegebenen Werte, sodass sie nicht als Formatstrings interpretiert werden
            Dim formattedCommand As String = Replace(Replace(uctCommand.Value, "{", "["), "}", "]")
            Dim formattedParam As String = Replace(Replace(tbParameter.Text, "{", "["), "}", "]")
            ' The error message shows the command, the parameter only when one is entered, and the
            ' full exception text.
            C_MssgBox.ucMssgBox(lcCommand.Text & ":" & vbCrLf & formattedCommand & vbCrLf _
                      & IIf(formattedParam <> "", lcParameter.Text & ":" & vbCrLf & formattedParam & vbCrLf, "") _
                      & vbCrLf & vbCrLf & ex.ToString, ucMssgBoxTyp.Error_, "", "")
        End Try

    End Sub

End Class
