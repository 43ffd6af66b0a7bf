' Loads the journal entries for the current IdGTO/TableName pair into a master grid, with their
' attached documents as detail rows. It also copies the focused entry's fields into the form's
' editors. RefreshJournal fetches both tables and links them in a DataSet relation. It then
' captions, formats or hides the grid columns and can refocus a given entry ID.
' gvJournal_FocusedRowChanged fills or clears the editors and is also called directly from
' RefreshJournal after it refocuses a row.
Imports Microsoft.Data.SqlClient
Imports JalviVia.C_GridDX
Imports DorlaVex
Imports MidetorLocCore

Partial Public Class F_A_GTO
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Grid Funktionen"

    ''' <summary>
    ''' Rebuilds the journal grid from the database; pSelID is the journal ID to refocus afterwards,
    ''' and 0 means no refocus.
    ''' </summary>
    Private Sub RefreshJournal(ByVal pSelID As Integer)
        Dim irow As Integer
        ''****Lokale Variable aus Bezeichnungstabelle laden
        Dim db_loc As Collection = C_Loc.LoadColString(2, "426, 427", "")
        Dim db_sel As String = "midetor_GEO_GTO_JOURNAL_SEL"
        Dim dbpar As SqlParameter() = {C_Data.ParBindInt32("GTO_ID", IdGTO),
                                       C_Data.ParBindNVarCh("GTO_TABLE_NAME", 50, TableName)}
        ' The stored procedure's result becomes the master table "M"; it must contain an ID column
        ' for the relation below.
        Dim dataTab_M As DataTable = C_Data.Table(db_sel, dbpar)
        dataTab_M.TableName = "M"

        ' Selects the documents of every journal entry with the same GTO_ID and GTO_TABLE_NAME as
        ' the master query, so each row can be matched to its entry by ID_GEO_GTO_JOURNAL.
        Dim dataTab_D As DataTable = C_Data.Table("SELECT GEO_GTO_JOURNAL_DOKUMENTE.ID," +
                                                          "GEO_GTO_JOURNAL_DOKUMENTE.ID_GEO_GTO_JOURNAL," +
                                                          "GEO_GTO_JOURNAL_DOKUMENTE.DOKUMENTE_NAME " +
                                                          "FROM GEO_GTO_JOURNAL " +
                                                          "INNER JOIN GEO_GTO_JOURNAL_DOKUMENTE ON " +
                                                          "GEO_GTO_JOURNAL_DOKUMENTE.ID_GEO_GTO_JOURNAL = GEO_GTO_JOURNAL.ID " +
                                                          "WHERE GEO_GTO_JOURNAL.GTO_ID = " + CStr(IdGTO) +
                                                          " AND GEO_GTO_JOURNAL.GTO_TABLE_NAME = '" + Replace(TableName, "'", "''") + "'")
        dataTab_D.TableName = "D"

        '' -- rename some Columns
        With dataTab_D
            ' Only DOKUMENTE_NAME stays visible, with a localized caption; every other document
            ' column is hidden.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).ColumnName
                    Case Is = "DOKUMENTE_NAME"
                        dataTab_D.Columns("DOKUMENTE_NAME").Caption() = CStr(db_loc.Item("427"))
                    Case Else
                        dataTab_D.Columns(i).ColumnMapping() = Data.MappingType.Hidden
                        dataTab_D.Columns("ID_GEO_GTO_JOURNAL").ColumnMapping() = Data.MappingType.Hidden
                End Select
            Next
        End With

        Dim relM_D As New DataSet
        relM_D.Tables.Add(dataTab_M)
        relM_D.Tables.Add(dataTab_D)
        ' The relation name is caption 426, so changing that text also changes the relation's
        ' name. Adding the relation also requires each document's ID_GEO_GTO_JOURNAL to match an
        ' ID in "M".
        relM_D.Relations.Add(CStr(db_loc.Item("426")),
                             relM_D.Tables("M").Columns("ID"),
                             relM_D.Tables("D").Columns("ID_GEO_GTO_JOURNAL"))

        ' Binding the master table, which sits in a DataSet with a relation, is what lets the grid
        ' offer the document rows as detail rows.
        gcJournal.DataSource = dataTab_M
        gvJournalDokumente.PopulateColumns(relM_D.Tables("D"))
        With gvJournal
            ' Known fields get captions from the matching editor labels, and date fields get the
            ' short date format; every other field, including ID, is hidden.
            For iCL As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(iCL).FieldName
                    Case Is = "TIME_FROM"
                        .Columns(iCL).Caption() = lcTimeFrom.Text
                        gvColumnFormat(.Columns(iCL), "{0:d}")
                    Case Is = "TIME_TO"
                        .Columns(iCL).Caption() = lcTimeTo.Text
                        gvColumnFormat(.Columns(iCL), "{0:d}")
                    Case Is = "BETREFF"
                        .Columns(iCL).Caption() = uctBetreff.ValueCaption
                    Case Is = "NOTIZ"
                        .Columns(iCL).Caption() = ucrNotiz.ValueCaption
                    Case Is = "KAT_JOURNALKURZ"
                        .Columns(iCL).Caption() = uchKatJournal.ValueCaption
                    Case Is = "STARTDATE"
                        .Columns(iCL).Caption() = lcErinnTermin.Text
                        gvColumnFormat(.Columns(iCL), "{0:d}")
                    Case Else
                        .Columns(iCL).Visible = False
                End Select
            Next
        End With

        gvJournal.ClearGrouping()
        gcJournal.ForceInitialize()
        gvJournal.OptionsSelection.EnableAppearanceFocusedCell = False

        ' With no rows there is no focused row to fill the editors, so they are cleared here. Each
        ' time editor is disabled because its date text was just emptied.
        If gvJournal.RowCount = 0 Then
            deFrom.Text = ""
            deTo.Text = ""
            teTimeFrom.EditValue = DBNull.Value
            teTimeTo.EditValue = DBNull.Value
            teTimeFrom.Enabled = CBool(deFrom.Text <> "")
            teTimeTo.Enabled = CBool(deTo.Text <> "")
            deTimeRemember.Text = ""
            teTimeRemember.EditValue = DBNull.Value
            teTimeRemember.Enabled = CBool(deTimeRemember.Text <> "")
            deErinnTermin.Text = ""
            teErinnTermin.EditValue = DBNull.Value
        End If
        ' Integer Nothing is 0, so an ID of 0 skips the search. The search starts at row 0 because
        ' irow is still 0.
        If pSelID <> Nothing Then
            irow = gvJournal.LocateByDisplayText(irow, gvJournal.Columns("ID"), CStr(pSelID))
            ' Integer.MinValue is the grid's result when no row shows that ID.
            If irow <> Integer.MinValue Then
                gvJournal.FocusedRowHandle = irow
                ' Called directly so the editors show the refocused entry even if setting the
                ' focused row did not raise the event.
                gvJournal_FocusedRowChanged(Nothing, Nothing)
                gvJournal.ExpandMasterRow(irow)
            End If
        End If
    End Sub

    Private Sub gvJournal_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvJournal.FocusedRowChanged
        ' GetDataRow gives no row for a negative handle, so row is only read in the Else branch.
        Dim row As DataRow = gvJournal.GetDataRow(gvJournal.FocusedRowHandle)
        If gvJournal.FocusedRowHandle < 0 Then
            deFrom.Text = ""
            deTo.Text = ""
            teTimeFrom.EditValue = DBNull.Value
            teTimeTo.EditValue = DBNull.Value
            teTimeFrom.Enabled = CBool(deFrom.Text <> "")
            teTimeTo.Enabled = CBool(deTo.Text <> "")
            uctBetreff.Value() = ""
            ucrNotiz.Value() = ""
            uchKatJournal.Value() = ""
            deTimeRemember.Text = ""
            teTimeRemember.EditValue = DBNull.Value
            teTimeRemember.Enabled = CBool(deTimeRemember.Text <> "")
            deErinnTermin.Text = ""
            teErinnTermin.EditValue = DBNull.Value
        Else
            ' A DBNull date leaves the date editor empty; the time editors below receive the raw
            ' value either way. Each time editor is enabled only when its date is present.
            If IsDBNull(row.Item("TIME_FROM")) = True Then
                deFrom.Text = ""
            Else
                deFrom.DateTime = CDate(row.Item("TIME_FROM"))
            End If
            If IsDBNull(row.Item("TIME_TO")) = True Then
                deTo.Text = ""
            Else
                deTo.DateTime() = CDate(row.Item("TIME_TO"))
            End If
            teTimeFrom.EditValue() = row.Item("TIME_FROM")
            teTimeTo.EditValue() = row.Item("TIME_TO")
            teTimeFrom.Enabled = CBool(deFrom.Text <> "")
            teTimeTo.Enabled = CBool(deTo.Text <> "")
            uctBetreff.Value() = row.Item("BETREFF").ToString()
            ucrNotiz.Value() = row.Item("NOTIZ").ToString()
            ' The category editor gets its ID, short text and long text from three separate
            ' columns of the same row.
            uchKatJournal.ValueID() = row.Item("ID_T_KAT_JOURNAL").ToString()
            uchKatJournal.Value() = row.Item("KAT_JOURNALKURZ").ToString()
            uchKatJournal.ValueLong() = row.Item("KAT_JOURNALLANG").ToString()
            If IsDBNull(row.Item("STARTDATE")) = True Then
                deErinnTermin.Text = ""
            Else
                deErinnTermin.DateTime() = CDate(row.Item("STARTDATE"))
            End If
            teErinnTermin.EditValue() = row.Item("STARTDATE")
        End If
        row = Nothing
        ' Buttons are re-enabled after every focus change, including when no row is focused.
        EnableButtons(True)
    End Sub

#End Region

End Class
