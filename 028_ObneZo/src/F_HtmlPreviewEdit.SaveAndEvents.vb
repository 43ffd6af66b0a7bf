' Lets the user edit an ordered list of preview sections kept in the in-memory DataTable
' _sections, and stores it in the header table EINST_HTML_PREVIEW and the child table
' EINST_HTML_PREVIEW_SECTION. PopulateSectionsFromConfig fills the grid, numbering LDNR in steps
' of 10. Ribbon buttons switch between view and edit mode through EnableButtons, whose
' bbiSpeichern.Enabled value is the edit-mode flag that the rest of the form reads. Saving posts
' the grid editor, then SaveAll validates, renumbers, creates the header if needed, runs queued
' deletes, inserts or updates each row and stamps the header. The move handlers reorder sections
' by swapping LDNR values, and reorder fields by swapping entries in a section's comma-separated
' COLUMN_IDS.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars
Imports CalbeTra.CommExtensions
Imports LanviVo
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports JaldeRio.GenDataPreview

Partial Public Class F_HtmlPreviewEdit
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Function SaveAll() As Boolean

        ' With no rows, the method returns before any SQL runs, so queued deletes are not executed
        ' either and a configuration cannot be saved empty from here.
        If _sections.Rows.Count = 0 Then
            C_MssgBox.ucMssgBox("Keine Daten zum Speichern$", ucMssgBoxTyp.ucError, "", "")
            Return False
        End If

        ' Every row is checked before the first write, so one invalid section cancels the whole
        ' save and the database stays untouched.
        For Each row As DataRow In _sections.Rows
            If Not IsSectionValid(row) Then Return False
        Next

        NormalizeLdnr()

        ' A negative id is treated as "no header row yet". InsertConfigHeader returns 0 on
        ' failure, and the save then stops before any section is written.
        Dim configId = getConfigId()
        If configId < 0 Then
            configId = InsertConfigHeader()
            If configId = 0 Then Return False
        End If

        ' Deletes run before the inserts and updates, using ids queued earlier in _pendingDeletes.
        For Each id As Integer In _pendingDeletes
            C_Data.ExecuteSQL("DELETE FROM EINST_HTML_PREVIEW_SECTION WHERE Id = " & id)
        Next

        For Each row As DataRow In _sections.Rows
            ' An ID of 0 marks a row that has no database record yet, so it is inserted under
            ' configId. Any other ID is updated in place.
            If CInt(row("ID")) = 0 Then
                InsertSection(row, configId)
            Else
                UpdateSection(row)
            End If
        Next

        ' The header is stamped with the current time and user only after all section writes have
        ' run, using the id that was found or just created.
        C_Data.ExecuteSQL("UPDATE EINST_HTML_PREVIEW " &
                      $"SET DATUM_ANDERUNG=GETDATE(), ID_USERS_ANDERUNG={C_SharedData.ID_User} " &
                      $"WHERE ID={configId}")

        _changed = True
        Return True

    End Function

    ''' <summary>
    ''' OUTPUT INSERTED.Id returns the new key from the same statement. IST_GLOBAL is 1 only when
    ''' getConfigType() equals configGlobal. The result is 0 when no row comes back, which SaveAll
    ''' treats as failure.
    ''' </summary>
    Private Function InsertConfigHeader() As Integer

        Dim dt As DataTable = C_Data.Table(
        "INSERT INTO EINST_HTML_PREVIEW (NODE_TAG, ID_USERS, ID_USERS_ANDERUNG , IST_GLOBAL) " &
        $" OUTPUT INSERTED.Id VALUES ({_moduleType.ToSQL()}, {C_SharedData.ID_User},{C_SharedData.ID_User}, {If(getConfigType() = configGlobal, 1, 0)})")

        If Not dt Is Nothing AndAlso dt.Rows.Count() > 0 Then
            Return CInt(dt.Rows(0)(0))
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' All values are bound as parameters. A null column arrives as DBNull, and its ToString()
    ''' gives an empty string, so the stored text is "" rather than NULL.
    ''' </summary>
    Private Sub InsertSection(row As DataRow, configId As Integer)
        C_Data.ExecuteSQL("INSERT INTO EINST_HTML_PREVIEW_SECTION (ID_EINST_HTML_PREVIEW, TYPE, NAME, COLUMN_IDS, LDNR, SQL_COMMAND) VALUES (@CFG, @TYP, @NAM, @COL, @LDN, @SQL)",
                      C_Data.ParBindInt32("@CFG", configId),
                      C_Data.ParBindNVarCh("@TYP", 100, row("TYPE")?.ToString()),
                      C_Data.ParBindNVarCh("@NAM", 100, row("NAME")?.ToString()),
                      C_Data.ParBindNVarCh("@COL", 100, row("COLUMN_IDS")?.ToString()),
                      C_Data.ParBindInt32("@LDN", CInt(row("LDNR"))),
                      C_Data.ParBindNVarCh("@SQL", 4000, row("SQL_COMMAND")?.ToString()))
    End Sub

    ''' <summary>
    ''' Uses the same parameters as InsertSection but is keyed by ID, and it never changes
    ''' ID_EINST_HTML_PREVIEW, so the section stays with its header.
    ''' </summary>
    Private Sub UpdateSection(row As DataRow)
        C_Data.ExecuteSQL("UPDATE EINST_HTML_PREVIEW_SECTION SET TYPE=@TYP, NAME=@NAM, COLUMN_IDS=@COL, LDNR=@LDN, SQL_COMMAND=@SQL WHERE ID = @ID",
                     C_Data.ParBindInt32("@ID", CInt(row("ID"))),
                     C_Data.ParBindNVarCh("@TYP", 100, row("TYPE")?.ToString()),
                     C_Data.ParBindNVarCh("@NAM", 100, row("NAME")?.ToString()),
                     C_Data.ParBindNVarCh("@COL", 100, row("COLUMN_IDS")?.ToString()),
                     C_Data.ParBindInt32("@LDN", CInt(row("LDNR"))),
                     C_Data.ParBindNVarCh("@SQL", 4000, row("SQL_COMMAND")?.ToString()))
    End Sub

    ''' <summary>
    ''' A fresh load discards any queued deletes, because the rebuilt table reflects only cfg. Rows
    ''' get LDNR 10, 20, 30 and so on in cfg.Sections order.
    ''' </summary>
    Private Sub PopulateSectionsFromConfig(cfg As PreviewConfig)

        _sections = BuildEmptySectionsTable()
        _pendingDeletes.Clear()

        Dim ldnr As Integer = 10
        For Each sec As PreviewSection In cfg.Sections

            Dim row As DataRow = _sections.NewRow()
            ' Column ids are joined with commas, for example {5, 12} becomes "5,12". A null or
            ' empty list becomes "".
            Dim colIds As String = If(Not sec.ColumnIds Is Nothing AndAlso sec.ColumnIds.Count > 0,
                                String.Join(",", sec.ColumnIds),
                                "")
            ' SQL text is kept only for sections of type Sql. All other types store "".
            Dim sqlCommand As String = If(sec.SectionType() = PreviewSectionType.Sql, If(sec.RawSqlQuery(), ""), "")

            ' A positive TitleLocId replaces Title with the localized text, looked up in the
            ' returned collection under the id written as a string.
            If sec.TitleLocId > 0 Then
                Dim dic As Collection = C_Loc.LoadColString(0, sec.TitleLocId, "")
                sec.Title = dic(sec.TitleLocId.ToString())
            End If

            SetRow(row, 0, sec.SectionType().ToString(), If(sec.Title(), ""), ldnr, colIds, sqlCommand)
            _sections.Rows.Add(row)
            ldnr += 10
        Next

        ' The grid is bound only after all rows are added. The first row gets focus when there is
        ' one.
        gcSectionGrid.DataSource = _sections

        If gvSections.RowCount > 0 Then
            gvSections.FocusedRowHandle = 0
        End If
    End Sub


    ''' <summary>
    ''' bEnabled True means view mode and False means edit mode. Save and Cancel take the opposite
    ''' state, and the grid, header buttons and SQL editor all copy bbiSpeichern.Enabled.
    ''' </summary>
    Private Sub EnableButtons(bEnabled As Boolean)

        ' Edit is offered only in view mode, when the form is not read-only and
        ' AllowEditConfigType agrees. bciUnzulassig follows the same rule.
        bbiBearbeiten.Enabled = Not _readOnly And bEnabled And AllowEditConfigType()
        bbiSpeichern.Enabled = Not bEnabled
        bbiAbbrechen.Enabled = Not bEnabled
        bbiClose.Enabled = bEnabled
        bciUnzulassig.Enabled = bbiBearbeiten.Enabled
        bsiModell.Enabled = bEnabled

        gvSections.OptionsBehavior.Editable = bbiSpeichern.Enabled

        If Not gvSections.Columns("ID") Is Nothing Then
            With gvSections.Columns("ID")
                .OptionsColumn.AllowEdit = bbiSpeichern.Enabled
                .OptionsColumn.AllowFocus = bbiSpeichern.Enabled
                .OptionsColumn.ReadOnly = bbiSpeichern.Enabled
            End With
        End If
        gvSections.Columns("ID").ShowButtonMode = ShowButtonModeEnum.ShowForFocusedCell


        ' Header buttons of the three group controls, such as the move and SQL-insert buttons, are
        ' usable only in edit mode.
        For Each gc As GroupControl In New GroupControl() {
            gcSectionen, gcFields, gcSQL
        }
            For Each btn As DevExpress.XtraEditors.ButtonsPanelControl.GroupBoxButton In gc.CustomHeaderButtons

                btn.Enabled = bbiSpeichern.Enabled
            Next
        Next


        Me.bbiSectionAdd.Enabled = bbiSpeichern.Enabled
        Me.bbiColumns.Enabled = bbiSpeichern.Enabled
        meSQLCommand.Properties.ReadOnly = Not bbiSpeichern.Enabled


        ' The SQL check button is shown only while the SQL tab is selected, which is why a tab
        ' change calls this method again.
        bbiSQLPrufen.Visibility = If(xtcData.SelectedTabPage?.Name = xtpSQL.Name, BarItemVisibility.Always, BarItemVisibility.Never)

    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)

    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Commits a pending cell edit into _sections so that SaveAll sees it.
        gvSections.PostEditor()

        ' On failure the form stays in edit mode with the user's edits kept. On success it
        ' reloads, returns to view mode and reinitialises the models.
        If SaveAll() Then
            RefreshSections()
            EnableButtons(True)
            InitKonfigModels(False)
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Cancel writes nothing to the database. It calls RefreshSections and switches back to
        ' view mode.
        RefreshSections()
        EnableButtons(True)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick

        MyBase.Close()
    End Sub

    Private Sub F_HtmlPreviewEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Runs on every close path, including bbiClose, so the form position is always saved.
        C_Position.SaveFormDX(Me)

    End Sub

    ''' <summary>
    ''' The UNZULASSIG flag is written at once, outside SaveAll and whatever the edit mode, against
    ''' the id from getConfigId().
    ''' </summary>
    Private Sub bciUnzulassig_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciUnzulassig.ItemClick

        C_Data.ExecuteSQL("UPDATE EINST_HTML_PREVIEW " &
                      $"SET UNZULASSIG={If(bciUnzulassig.Checked, 1, 0)}, " &
                      $"DATUM_ANDERUNG=GETDATE(), " &
                      $"ID_USERS_ANDERUNG={C_SharedData.ID_User} " &
                      $"WHERE ID={getConfigId()}")

        _changed = True

    End Sub

    '-------------------------------------------------

    Private Sub gcSectionen_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcSectionen.CustomButtonClick
        ' A button without a tag passes Nothing, which matches neither "UP" nor "DOWN", so nothing
        ' happens.
        MoveSection(e.Button.Properties.Tag()?.ToString())
    End Sub

    ''' <summary>
    ''' Rows are not moved. The focused row swaps LDNR with its nearest neighbour. Example: with 10,
    ''' 20, 30 and 20 focused, UP swaps with 10, so the focused row becomes 10 and the other row
    ''' becomes 20.
    ''' </summary>
    Private Sub MoveSection(tag As String)
        If tag = "UP" OrElse tag = "DOWN" Then
            ' Commits any open edit before LDNR values are read and changed.
            gvSections.PostEditor()

            Dim currentRow As DataRow = gvSections.GetDataRow(gvSections.FocusedRowHandle)
            If currentRow IsNot Nothing Then

                Dim currentLdnr As Integer = CInt(currentRow("LDNR"))
                ' The neighbour is found by LDNR value, not by grid position. At the first row
                ' (UP) or the last row (DOWN) there is none, and nothing changes.
                Dim targetRow As DataRow = If(
                                tag = "UP",
                                _sections.AsEnumerable().Where(Function(r) CInt(r("LDNR")) < currentLdnr).OrderByDescending(Function(r) CInt(r("LDNR"))).FirstOrDefault(),
                                _sections.AsEnumerable().Where(Function(r) CInt(r("LDNR")) > currentLdnr).OrderBy(Function(r) CInt(r("LDNR"))).FirstOrDefault()
                                )

                If targetRow IsNot Nothing Then
                    Dim targetLdnr As Integer = CInt(targetRow("LDNR"))

                    currentRow("LDNR") = targetLdnr
                    targetRow("LDNR") = currentLdnr

                    ' After the swap the moved row holds targetLdnr, so locating by that value
                    ' keeps the focus on it.
                    Dim targetHandle As Integer = gvSections.LocateByValue("LDNR", targetLdnr)
                    If targetHandle >= 0 Then
                        gvSections.FocusedRowHandle = targetHandle
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub gcFields_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcFields.CustomButtonClick
        MoveField(e.Button.Properties.Tag()?.ToString())
    End Sub

    ''' <summary>
    ''' Swaps two adjacent ids in the focused section's COLUMN_IDS, using the gvField data-source
    ''' index as the list index. This relies on ApplySectionFields listing fields in COLUMN_IDS
    ''' order. Example: "3,7,9" with index 1 moved DOWN becomes "3,9,7", and focus moves to index 2.
    ''' </summary>
    Private Sub MoveField(tag As String)
        If tag = "UP" OrElse tag = "DOWN" Then
            Dim rowHandle As Integer = gvField.FocusedRowHandle
            If rowHandle >= 0 Then
                Dim dsIndex As Integer = gvField.GetDataSourceRowIndex(rowHandle)

                Dim currentRow As DataRow = gvSections.GetDataRow(gvSections.FocusedRowHandle)
                If currentRow IsNot Nothing Then
                    ' Empty entries are dropped, so "" or a trailing comma does not count as a
                    ' field.
                    Dim columnIds As List(Of String) = currentRow("COLUMN_IDS")?.ToString().Split(","c).Where(Function(s) s <> "").ToList()

                    If columnIds IsNot Nothing AndAlso columnIds.Count >= 2 Then
                        Dim targetDsIndex As Integer = If(tag = "UP", dsIndex - 1, dsIndex + 1)
                        ' A move past either end is ignored.
                        If targetDsIndex >= 0 AndAlso targetDsIndex < columnIds.Count Then
                            Dim temp As String = columnIds(dsIndex)
                            columnIds(dsIndex) = columnIds(targetDsIndex)
                            columnIds(targetDsIndex) = temp

                            ApplySectionFields(String.Join(",", columnIds))
                            gvField.FocusedRowHandle = gvField.GetRowHandle(targetDsIndex)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub bbiSectionAdd_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSectionAdd.ItemClick

        ' Commits any open edit before the focused row is validated.
        gvSections.PostEditor()

        If _sections.Rows.Count > 0 Then
            Dim currentRow As DataRow = gvSections.GetDataRow(gvSections.FocusedRowHandle)
            ' A new section cannot be added while the focused one is invalid. The message depends
            ' on whether that section is an SQL section or is missing columns.
            If Not currentRow Is Nothing AndAlso Not IsSectionValid(currentRow) Then
                C_MssgBox.ucMssgBox(If(currentRow("TYPE")?.ToString() = PreviewSectionType.Sql.ToString(), "Ungültige Datenquelle$", "Es wurden keine Spalten ausgewählt.$"), ucMssgBoxTyp.ucError, "", "")
                Return
            End If
        End If

        Dim sectionType As String = ShowSections(False)
        ' An empty result means the dialog was cancelled.
        If sectionType = "" Then Return

        Dim nextLdnr = 10
        If _sections.Rows.Count > 0 Then
            ' The next LDNR is the current maximum plus 10, for example 30 becomes 40. An empty
            ' table starts at 10.
            nextLdnr = CInt(_sections.AsEnumerable().Max(Function(r) r("LDNR"))) + 10
        End If

        Dim newRow As DataRow = _sections.NewRow()
        SetRow(newRow, 0, sectionType, "", nextLdnr, "", "")

        ' For Custom SQL, a second dialog without the Custom SQL option picks the inner type.
        ' Cancelling it drops the new row before it is added.
        If sectionType = PreviewSectionType.Sql.ToString() Then
            Dim sql As String = ShowSections(True)
            If sql = "" Then Return

            Dim gmod As JaldeRio.GenModule = JaldeRio.GenModuleRegistry.GetModule(_genModuleKey, Nothing)

            ' Builds a starter query. For inner type TableSqlSection and base table T it reads
            ' SELECT 'TableSqlSection' [SECTION_TYPE], T.* FROM T WHERE T.ID = @ID.
            Dim res As String = $"SELECT '{sql}' [SECTION_TYPE]  " & vbCrLf &
                        $", {gmod.BaseTable}.* " & vbCrLf &
                        $"FROM {gmod.BaseTable} " & vbCrLf &
                        $"WHERE {gmod.BaseTable}.ID = @ID"

            newRow("SQL_COMMAND") = res
        End If

        _sections.Rows.Add(newRow)

        ' The appended row is the last one, so it receives focus. Non-SQL types then open the
        ' column picker at once.
        gvSections.FocusedRowHandle = gvSections.RowCount - 1

        If Not sectionType = PreviewSectionType.Sql.ToString() Then
            bbiColumns.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Item values are the enum names as strings. ShowSections returns them and rows store them in
    ''' TYPE. With isSQL set, Custom SQL is left out, so an SQL section cannot choose SQL again.
    ''' </summary>
    Private Sub populateImageCombox(cmbTypRep As RepositoryItemImageComboBox, isSQL As Boolean)

        cmbTypRep.SmallImages = svgImageSmall

        cmbTypRep.Items.Add(New ImageComboBoxItem("Field", PreviewSectionType.GridViewSqlSection.ToString(), svgImageSmall.IndexOf(svgImageSmall.Item("ShowCompactFormPivotTable"))))
        cmbTypRep.Items.Add(New ImageComboBoxItem("Card (List)", PreviewSectionType.ListViewSqlSection.ToString(), svgImageSmall.IndexOf(svgImageSmall.Item("Menu"))))
        cmbTypRep.Items.Add(New ImageComboBoxItem("List ", PreviewSectionType.EnumerationListSqlSection.ToString(), svgImageSmall.IndexOf(svgImageSmall.Item("List"))))
        cmbTypRep.Items.Add(New ImageComboBoxItem("Table", PreviewSectionType.TableSqlSection.ToString(), svgImageSmall.IndexOf(svgImageSmall.Item("InsertTable"))))
        cmbTypRep.Items.Add(New ImageComboBoxItem("Text", PreviewSectionType.PlainTextSection.ToString(), svgImageSmall.IndexOf(svgImageSmall.Item("TextBox"))))

        If Not isSQL Then
            cmbTypRep.Items.Add(New ImageComboBoxItem("Custom SQL", PreviewSectionType.Sql.ToString(), svgImageSmall.IndexOf(svgImageSmall.Item("EditDataSource"))))
        End If
    End Sub

    ''' <summary>
    ''' Returns "" when the dialog is cancelled or nothing is chosen. Otherwise it returns the
    ''' chosen item's value, which is an enum name.
    ''' </summary>
    Private Function ShowSections(ByVal isSQL As Boolean) As String

        Dim cmbTyp As New ImageComboBoxEdit
        populateImageCombox(cmbTyp.Properties, isSQL)

        Dim item As New XtraInputBoxArgs
        item.Caption = Me.bbiSectionAdd.Caption
        item.Prompt = $"Bitte wählen Sie den entsprechenden Abschnitt aus.$"
        item.DefaultButtonIndex = 0
        item.Editor = cmbTyp

        Dim value As Object = XtraInputBox.Show(item)

        If value Is Nothing OrElse value.ToString() = "" Then
            Return ""
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' A section must be focused. An empty result from SelectColumns leaves COLUMN_IDS unchanged,
    ''' so this path cannot clear all of a section's fields.
    ''' </summary>
    Private Sub bbiColumns_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiColumns.ItemClick

        If gvSections.GetDataRow(gvSections.FocusedRowHandle) Is Nothing Then
            C_MssgBox.ucMssgBox("Es wurde kein Auswahltyp ausgewählt.$", ucMssgBoxTyp.ucError, "", "")
            Return
        End If
        Dim colIds As String = gvSections.GetDataRow(gvSections.FocusedRowHandle)?("COLUMN_IDS")?.ToString()

        Dim newColIds As String = SelectColumns(colIds)
        If Not String.IsNullOrEmpty(newColIds) Then
            ApplySectionFields(newColIds)
        End If
    End Sub

    Private Sub bbiSQLPrufen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSQLPrufen.ItemClick
        ' The confirmation message appears only when CheckSyntax returns True.
        If CheckSyntax() Then
            C_MssgBox.Meldung("IN-GL-44", ucMssgBoxTyp.ucInformation, "", "")
        End If
    End Sub

    Private Sub xtcData_SelectedPageChanged(sender As Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles xtcData.SelectedPageChanged
        ' Passing the negated edit flag keeps the current mode while recomputing which buttons are
        ' visible.
        EnableButtons(Not bbiSpeichern.Enabled)
    End Sub

    ''' <summary>
    ''' Inserts the button's tag text at the caret and places the caret right after it. Nothing
    ''' happens in read-only mode or for an untagged button.
    ''' </summary>
    Private Sub gcSQL_CustomButtonClick(sender As Object, e As DevExpress.XtraBars.Docking2010.BaseButtonEventArgs) Handles gcSQL.CustomButtonClick
        Dim tag As String = e.Button.Properties.Tag()?.ToString()
        If String.IsNullOrEmpty(tag) OrElse meSQLCommand.Properties.ReadOnly Then Exit Sub

        Dim pos As Integer = meSQLCommand.SelectionStart
        meSQLCommand.Text = meSQLCommand.Text.Insert(pos, tag)
        meSQLCommand.SelectionStart = pos + tag.Length
    End Sub

    Private Sub gvPolter_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvSections.CustomDrawCell
        ' Only in edit mode is a NAME cell first cleared of any earlier mark and then flagged with
        ' a warning when empty.
        If bbiSpeichern.Enabled AndAlso e.RowHandle >= 0 Then
            Dim colName As String = e.Column.FieldName

            Select Case colName
                Case "NAME"
                    C_GridDX.ErrorCell(e, ErrorType.None, "")
                    If gvSections.GetRowCellValue(e.RowHandle, "NAME").ToString() = "" Then
                        C_GridDX.ErrorCell(e, ErrorType.Warning, "<leer>")
                    End If
            End Select
        End If
    End Sub

    Private Sub gvSections_DoubleClick(sender As Object, e As EventArgs) Handles gvSections.DoubleClick
    End Sub
End Class
