' Journal tab of an address: lists the address's journal entries with their attached documents and
' edits one entry at a time in the editors below the grid. RefreshData loads the entries and
' attachments into a master-detail grid, and focusing a row copies its values into the editors.
' ActionEdit with pNew inserts the database row at once and keeps its ID in IdAdrJournal.
' ActionSave updates that row (or the focused one), and ActionEditCancel deletes it again when it
' was new. bbiNeu.Tag carries the "NEW" state from ActionEdit to save and cancel.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports DorlaVex
Imports LanviVo
Imports CalbeTra

Partial Public Class ucAdrTabJournal
    Inherits XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Fills the category lookup with only those T_KAT_JOURNAL rows whose UNZULASSIG is 0, in LDNR
    ''' order; a null STANDART is returned as 0 in _STANDART.
    ''' </summary>
    Public Sub ValueData() Implements IAdrTabControls.ValueData
        C_Comm.uchSQL(uchKatJournal, $" 
SELECT T_KAT_JOURNAL.ID,T_KAT_JOURNAL.KURZ, T_KAT_JOURNAL.LANG , ISNULL(T_KAT_JOURNAL.STANDART,0) _STANDART 
        FROM T_KAT_JOURNAL 
WHERE T_KAT_JOURNAL.UNZULASSIG=0 
ORDER BY T_KAT_JOURNAL.LDNR ")
    End Sub

    ''' <summary>
    ''' pIdItem is used only to pick the row focused after the reload; the rows themselves come from
    ''' IdAdr.
    ''' </summary>
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        Dim leSql As String = "midetor_ADR_JOURNAL_SEL"

        Dim ltblJournal As DataTable
        ' NUR_ERINNERUNG = 0 is passed to the stored procedure; the table name "M" is what the
        ' relation below looks it up by.
        ltblJournal = C_Data.Table(leSql, New SqlParameter() {C_Data.ParBindInt32("ID_ADR", IdAdr), C_Data.ParBindInt32("NUR_ERINNERUNG", 0)})
        ltblJournal.TableName = "M"
        '------------------------------------------------------------------------------------------------------------------
        Dim ltblJournalAttach As DataTable
        ' Loads the attachments of every journal entry of the address in one query, so the detail
        ' rows are matched to their entries by the relation, not by one query per entry.
        ltblJournalAttach = C_Data.Table(" 
SELECT ADR_JOURNAL_DOKUMENTE.ID,ADR_JOURNAL_DOKUMENTE.ID_ADR_JOURNAL,ADR_JOURNAL_DOKUMENTE.DOKUMENTE_NAME
        FROM ADR_JOURNAL INNER JOIN ADR_JOURNAL_DOKUMENTE ON ADR_JOURNAL_DOKUMENTE.ID_ADR_JOURNAL = ADR_JOURNAL.ID
WHERE ADR_JOURNAL.ID_ADR = " & IdAdr)

        ' Every column except DOKUMENTE_NAME is hidden; DOKUMENTE_NAME gets its caption from
        ' ColString("427").
        ltblJournalAttach.TableName = "D"
        With ltblJournalAttach
            For i = 0 To .Columns.Count - 1
                Dim ColumnName As String = .Columns(i).ColumnName
                Select Case ColumnName
                    Case "DOKUMENTE_NAME"
                        ltblJournalAttach.Columns("DOKUMENTE_NAME").Caption = ColString("427")
                    Case Else
                        ltblJournalAttach.Columns(i).ColumnMapping = Data.MappingType.Hidden
                        ltblJournalAttach.Columns("ID_ADR_JOURNAL").ColumnMapping = Data.MappingType.Hidden
                End Select
            Next
        End With
        '------------------------------------------------------------------------------------------------------------------
        Dim nDataSet As New Data.DataSet
        ' Constraints are off, so the relation can be added even if an attachment row has no
        ' matching journal entry in "M".
        nDataSet.EnforceConstraints = False
        nDataSet.Tables.Add(ltblJournal)
        nDataSet.Tables.Add(ltblJournalAttach)
        ' The relation named by ColString("426") links M.ID to D.ID_ADR_JOURNAL. Because
        ' ltblJournal belongs to this DataSet, binding it to the grid exposes the relation as the
        ' detail level of each row.
        nDataSet.Relations.Add(ColString("426"), nDataSet.Tables("M").Columns("ID"), nDataSet.Tables("D").Columns("ID_ADR_JOURNAL"))
        '------------------------------------------------------------------------------------------------------------------
        gcJournal.DataSource = ltblJournal
        ' Builds the detail view's columns from the "D" table, so the hidden mappings set above
        ' apply there.
        gvJournalDokumente.PopulateColumns(nDataSet.Tables("D"))
        '------------------------------------------------------------------------------------------------------------------

        With gvJournal
            ' Grid captions reuse the captions of the matching editors, so grid and editors show
            ' the same labels; any field not listed is hidden and removed from the column chooser.
            For i = 0 To .Columns.Count - 1
                Dim ColumnName As String = .Columns(i).FieldName
                Select Case ColumnName
                    Case "TIME_FROM"
                        .Columns(i).Caption = lcTimeFrom.Text
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(i), "{0:d}")
                    Case "TIME_TO"
                        .Columns(i).Caption = lcTimeTo.Text
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(i), "{0:d}")
                    Case "BETREFF"
                        .Columns(i).Caption = uctBetreff.ValueCaption
                    Case "NOTIZ"
                        .Columns(i).Caption = ucrNotiz.ValueCaption
                    Case "KAT_JOURNALKURZ"
                        .Columns(i).Caption = uchKatJournal.ValueCaption
                    Case "STARTDATE"
                        .Columns(i).Caption = lcErinnTermin.Text
                        JalviVia.C_GridDX.gvColumnFormat(.Columns(i), "{0:d}")
                    Case "USERS_KURZ"
                        .Columns(i).Caption = ColString("60")
                    Case "DATUM"
                        .Columns(i).Caption = ColString("62")
                    Case "USERS_ANDERUNG_KURZ"
                        .Columns(i).Caption = ColString("61")
                    Case "DATUM_ANDERUNG"
                        .Columns(i).Caption = ColString("63")
                    Case "IST_ERINNERUNG"
                        .Columns(i).Caption = uccZertErinnerung.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' Grouping is cleared and the grid initialized before RowCount is read, so the count
        ' reflects the newly bound data.
        gvJournal.ClearGrouping()
        gcJournal.ForceInitialize()
        gvJournal.OptionsSelection.EnableAppearanceFocusedCell = False

        ' With no rows no FocusedRowChanged fills the editors, so they are cleared here; the time
        ' editors end up disabled because their date editors are now empty.
        If gvJournal.RowCount = 0 Then
            deFrom.Text = ""
            deTo.Text = ""
            teTimeFrom.EditValue = DBNull.Value
            teTimeTo.EditValue = DBNull.Value
            teTimeFrom.Enabled = deFrom.Text <> ""
            teTimeTo.Enabled = deTo.Text <> ""
            uccZertErinnerung.ValueChecked = False
            deTimeRemember.Text = ""
            teTimeRemember.EditValue = DBNull.Value
            teTimeRemember.Enabled = deTimeRemember.Text <> ""
            deErinnTermin.Text = ""
            teErinnTermin.EditValue = DBNull.Value
        End If
        C_Adr.SetGridRowFocus(pIdItem, gvJournal)
    End Sub

    ''' <summary>
    ''' Buttons go back to browse state first. For a new entry the row was already inserted by
    ''' ActionEdit, so cancelling has to remove it.
    ''' </summary>
    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        If bbiNeu.Tag = "NEW" Then
            Dim lSchedulerForm As CalneRio.F_Scheduler
            lSchedulerForm = CalbeTra.c_mdi.MDIFormGet("F_SCHEDULER", 0)
            If Not lSchedulerForm Is Nothing Then
                ' The scheduler form is asked to drop the entry's appointment only when it is
                ' open; the database rows are deleted below either way.
                lSchedulerForm.DeleteJournalAppointment("ADR_JOURNAL", IdAdrJournal)
            End If
            '----------------------------------------------------------------------
            C_Data.ExecuteSQL("DELETE FROM SCH_APPOINTMENTS WHERE SCH_APPOINTMENTS.ID_ADR_JOURNAL = 0" & IdAdrJournal)
            ' The "0" prefix keeps the SQL numeric: an IdAdrJournal of 57 gives "057", which SQL
            ' Server reads as 57.
            C_Data.ExecuteSQL("midetor_ADR_JOURNAL_DEL",
                              C_Data.ParBindInt32("ID", IdAdrJournal),
                              C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)
                               )
        End If

        'available reload Data
        gvJournal_FocusedRowChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Returns True only when the row was deleted and the grid reloaded; a read-only tab or no
    ''' focused row shows a message and returns False.
    ''' </summary>
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete

        If IsReadOnly() Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If gvJournal.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        Else

            ' The custom add-on runs with "DELETE" before the entry is actually removed, while the
            ' focused row is still present.
            C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvJournal)

            ' lId is kept as a string because it is both compared with the open-file entries and
            ' concatenated into the SQL below.
            Dim lId = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString

            ' Nothing is deleted unless ADR_JOURNAL(lId) returns True.
            If ADR_JOURNAL(lId) Then

                ' Walks backwards so removing an item does not shift the indexes still to be
                ' visited; entries whose third element equals lId are dropped.
                For i = alOpenFile.Count - 1 To 0 Step -1
                    If alOpenFile(i)(2) = lId Then
                        alOpenFile.Remove(alOpenFile(i))
                    End If
                Next

                C_Data.ExecuteSQL(" DELETE FROM ADR_JOURNAL_DOKUMENTE WHERE ADR_JOURNAL_DOKUMENTE.ID_ADR_JOURNAL IN (" & lId & ")")

                Dim lSchedulerForm As CalneRio.F_Scheduler
                lSchedulerForm = CalbeTra.c_mdi.MDIFormGet("F_SCHEDULER", 0)
                If Not lSchedulerForm Is Nothing Then
                    lSchedulerForm.DeleteJournalAppointment("ADR_JOURNAL", CInt(lId))
                End If


                ' Deleting the DataRow moves the grid focus; DoEvents lets the grid process that
                ' before the newly focused row is read.
                gvJournal.GetFocusedDataRow.Delete()
                Application.DoEvents()
                ' The ID of the row that now has focus is passed to RefreshData so focus stays
                ' nearby after the reload; with no row left 0 is passed.
                With gvJournal.GetDataRow(gvJournal.FocusedRowHandle)
                    If gvJournal.FocusedRowHandle < 0 Then
                        lId = 0
                    Else
                        lId = .Item("ID").ToString
                    End If
                End With

                RefreshData(lId)
                EnableButtons(True)
                _IsChanged = True
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the saved entry's ID, or 0 when validation, the required-field check or the custom
    ''' save check fails.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        Dim lId As Integer = 0
        Dim ldatumFrom As String
        Dim ldatumTo As String

        If Not ValidateChildren() Then
            Return 0
        End If

        If LanviVo.C_Layout.RequiredCheckDX("", gcJournals) = False Then
            Return 0
        End If

        ' A new entry already exists in the table since ActionEdit, so both paths end in an UPDATE
        ' of an existing ID.
        If bbiNeu.Tag = "NEW" Then
            lId = IdAdrJournal
        Else
            ' The "0" prefix gives "0" when ID is empty, which converts to 0 instead of failing.
            lId = "0" & gvJournal.GetDataRow(gvJournal.FocusedRowHandle)("ID").ToString
        End If

        ' Start time defaults to now with seconds. A date alone is stored as a date; with a time
        ' it becomes that date at the time's hour and minute with seconds set to 0, e.g. 14:37:52
        ' is stored as 14:37:00.
        ldatumFrom = c_format.TransDateTime_toSQL(c_format.to_string(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        If deFrom.Text <> "" Then
            ldatumFrom = c_format.TransDate_toSQL(c_format.to_string(deFrom.DateTime, "dd.MM.yyyy"))
            If teTimeFrom.Text <> "" Then
                ldatumFrom = c_format.TransDateTime_toSQL(c_format.to_string(New DateTime(deFrom.DateTime.Year, deFrom.DateTime.Month, deFrom.DateTime.Day, teTimeFrom.Time.Hour, teTimeFrom.Time.Minute, 0), "dd.MM.yyyy HH:mm:ss"))
            End If
        End If
        ' The end time follows the same rules as the start time, so an empty end date is saved as
        ' the current time, not NULL.
        ldatumTo = c_format.TransDateTime_toSQL(c_format.to_string(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        If deTo.Text <> "" Then
            ldatumTo = c_format.TransDate_toSQL(c_format.to_string(deTo.DateTime, "dd.MM.yyyy"))
            If teTimeTo.Text <> "" Then
                ldatumTo = c_format.TransDateTime_toSQL(c_format.to_string(New DateTime(deTo.DateTime.Year, deTo.DateTime.Month, deTo.DateTime.Day, teTimeTo.Time.Hour, teTimeTo.Time.Minute, 0), "dd.MM.yyyy HH:mm:ss"))
            End If
        End If

        ' Text values are sent as N'…' literals with single quotes doubled and as NULL when empty;
        ' the category ID is parsed as an integer, so a non-numeric value raises an exception
        ' here.
        Dim lSql = "UPDATE ADR_JOURNAL SET ID_T_KAT_JOURNAL = " & If(uchKatJournal.ValueID = "", "NULL", Integer.Parse(uchKatJournal.ValueID).ToString()) _
            & "," & " TIME_FROM = " & ldatumFrom _
            & "," & " TIME_TO = " & ldatumTo _
            & "," & " BETREFF = " & If(uctBetreff.Value = "", "NULL", "N'" & Replace(uctBetreff.Value, "'", "''") & "'") _
            & "," & " NOTIZ = " & If(ucrNotiz.Value = "", "NULL", "N'" & Replace(ucrNotiz.Value, "'", "''") & "'") _
            & "," & " ID_USERS_ANDERUNG = " & C_SharedData.ID_User _
            & "," & " IST_ERINNERUNG = " & If(uccZertErinnerung.ValueChecked, 1, 0) _
            & "," & " DATUM_ANDERUNG  = GETDATE()" _
            & " WHERE ID = 0" & lId

        ' The reminder flag has already been written into lSql, so clearing the checkbox here does
        ' not change what is saved.
        uccZertErinnerung.ValueChecked = False

        C_Data.ExecuteSQL(lSql)

        ' Stamps the parent address with the time its sub-data changed.
        C_Data.ExecuteSQL(" UPDATE ADR SET  DATUM_ANDERUNG_SUBDATA  = GETDATE() " _
                          & " WHERE ID = " & IdAdr)

        _IsChanged = True

        ' The custom check runs after both updates have been executed; when it fails, 0 is
        ' returned without reloading the grid or re-enabling the buttons.
        Dim pRunCustSpeichernPruf As Boolean = C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab)
        If Not pRunCustSpeichernPruf Then
            Return 0
        End If


        EnableButtons(True)
        ' Reloading with lId keeps the saved entry focused, which refills the editors from the
        ' database values.
        RefreshData(lId)

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvJournal)

        ' Subscribers receive the ID of the saved entry.
        RaiseEvent OnButtonSaveClick(lId)

        Return lId
    End Function

    ''' <summary>
    ''' The tag is set before the read-only check, so it holds "NEW" even when this call returns
    ''' False.
    ''' </summary>
    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit

        bbiNeu.Tag = If(pNew, "NEW", "")
        If IsReadOnly() Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If pNew Then
            ' For a new entry the editors are cleared, the default category is set, and the start
            ' date and time are set to now.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcJournals)

            uchKatJournal.ValueFillDefault()

            Dim dtNow As Date = Date.Now
            deFrom.DateTime = dtNow
            teTimeFrom.Time = dtNow

            deTo.Text = ""
            ' Null input is allowed so the end time can stay empty until the user enters it.
            teTimeTo.Properties.AllowNullInput = DefaultBoolean.True
            teTimeTo.EditValue = Nothing
            teTimeTo.Properties.NullText = ""
            teTimeTo.Text = ""

            ' Runs the end-date change handler as if the user had changed the end date, so the
            ' controls that depend on it update.
            deBis_EditValueChanged(Nothing, Nothing)

            uctBetreff.Value = ""
            ucrNotiz.Value = ""
            uccZertErinnerung.ValueChecked = False
            deTimeRemember.Text = ""

            teTimeRemember.Properties.AllowNullInput = DefaultBoolean.True
            teTimeRemember.EditValue = Nothing
            teTimeRemember.Properties.NullText = ""

            '------------------------------------------------------------------------------------
            IdAdrJournal = C_Data.Table("midetor_ADR_JOURNAL_INS", New SqlParameter() {
                                               C_Data.ParBindInt32("ID_ADR", IdAdr),
                                               C_Data.ParBindDate("TIME_FROM", dtNow),
                                               C_Data.ParBindNVarCh("BETREFF", 100, IIf(uctBetreff.Value = "", Nothing, uctBetreff.Value)),
                                               C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                               C_Data.ParBindInt32("ID_USERS_ANDERUNG", C_SharedData.ID_User),
                                               C_Data.ParBindDate("DATUM", dtNow),
                                               C_Data.ParBindDate("DATUM_ANDERUNG", dtNow),
                                               C_Data.ParBindNVarCh("ENTRY_ID", 256, Nothing)
                                               }).Rows(0)(0)

        Else
            ' Editing an existing entry needs a focused row and must pass the custom edit check.
            If gvJournal.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Return False
            End If
            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then
                Return False
            End If
        End If

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvJournal)
        ' EnableButtons(False) switches the tab into edit mode until save or cancel calls
        ' EnableButtons(True).
        EnableButtons(False)

        If pNew Then
            teTimeFrom.Focus()
        Else
            deFrom.Focus()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Also called directly with Nothing arguments from ActionEditCancel to reload the editors from
    ''' the focused row.
    ''' </summary>
    Private Sub gvJournal_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvJournal.FocusedRowChanged
        With gvJournal.GetDataRow(gvJournal.FocusedRowHandle)
            ' A negative handle means no data row is focused, so every editor is cleared and the
            ' time editors are disabled.
            If gvJournal.FocusedRowHandle < 0 Then
                JalviVia.C_Layout.ClearGroupBoxControlsValue(gcJournals)
                deFrom.Text = ""
                deTo.Text = ""
                teTimeFrom.EditValue = DBNull.Value
                teTimeTo.EditValue = DBNull.Value
                teTimeFrom.Enabled = deFrom.Text <> ""
                teTimeTo.Enabled = deTo.Text <> ""

                deTimeRemember.Text = ""
                teTimeRemember.EditValue = DBNull.Value
                teTimeRemember.Enabled = deTimeRemember.Text <> ""

                deErinnTermin.Text = ""
                teErinnTermin.EditValue = DBNull.Value
            Else
                If IsDBNull(.Item("TIME_FROM")) Then
                    deFrom.Text = ""
                Else
                    deFrom.DateTime = .Item("TIME_FROM")
                End If
                If IsDBNull(.Item("TIME_TO")) Then
                    deTo.Text = ""
                Else
                    deTo.DateTime = .Item("TIME_TO")
                End If
                ' Each time editor gets the full date-time value and shows its time part; it stays
                ' enabled only when its date editor has a value.
                teTimeFrom.EditValue = .Item("TIME_FROM")
                teTimeTo.EditValue = .Item("TIME_TO")

                teTimeFrom.Enabled = deFrom.Text <> ""
                teTimeTo.Enabled = deTo.Text <> ""

                uctBetreff.Value = .Item("BETREFF").ToString
                ucrNotiz.Value = .Item("NOTIZ").ToString

                ' A NULL reminder flag counts as unchecked.
                uccZertErinnerung.ValueChecked = Not IsDBNull(.Item("IST_ERINNERUNG")) AndAlso .Item("IST_ERINNERUNG")

                ' The category ID, short text and long text are set separately from the row rather
                ' than looked up again.
                uchKatJournal.ValueID = .Item("ID_T_KAT_JOURNAL").ToString
                uchKatJournal.Value = .Item("KAT_JOURNALKURZ").ToString
                uchKatJournal.ValueLong = .Item("KAT_JOURNALLANG").ToString
                '----------------------------------
                If IsDBNull(.Item("STARTDATE")) Then
                    deErinnTermin.Text = ""
                Else
                    deErinnTermin.DateTime = .Item("STARTDATE")
                End If
                ' STARTDATE fills the reminder date and time; NULL leaves the date empty.
                teErinnTermin.EditValue = .Item("STARTDATE")

            End If
        End With

        ' Buttons return to browse state on every focus change, including the calls made after
        ' cancelling an edit.
        EnableButtons(True)

    End Sub


End Class
