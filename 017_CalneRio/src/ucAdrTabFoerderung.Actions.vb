' Implements the save, edit and delete actions of an address's funding tab, plus the lookup
' sources for three free reference fields. ActionSave works on whichever tab is selected. On the
' header tab it writes the funding record and reconciles its service calculation rows in one
' transaction. On the free-field tab it writes the per-address free-field record. ActionEdit must
' run first, because the "NEW" tag it leaves on bbiNeu tells ActionSave whether to insert or
' update. ActionSave and ActionDelete both set _IsChanged and call RefreshData, so the grid and
' buttons reflect the database afterwards.
Imports DevExpress.XtraEditors

Imports WfpType.Common
Imports WfpType.Enum
Imports WfpNGgen
Imports LanreTo
Imports LanviVo
Imports CalbeTra
Imports DorlaVex
Imports ObraBex
Imports ValvaLia
Imports SoltaRo
Imports SoltaRo.C_CommProc
Imports ObneZoServices
Imports JaldeRio
Imports System.Data.SqlTypes
Imports sqlDa = DorlaVex.C_Data
Imports sqlCo = DorlaVex.C_Data


Partial Public Class ucAdrTabFoerderung
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Returns the funding ID that was saved, or 0 whenever validation, a custom procedure, the
    ''' completeness check or the general save check stops the save.
    ''' </summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        Dim id_foerderung As Integer
        Dim IdLeistKalkul As Integer

        ' Only the two tab pages are handled; with any other page selected, nothing is written and
        ' the method goes straight to the post-save checks.
        Select Case xtcFOERDER.SelectedTabPage.Name
            Case xtpForderungKopf.Name

                'UpdateCurrentRow() must be called to ensure that data modifications made in an edit box are applied to the grid data.
                gvLeistKalkul.CloseEditor()
                gvLeistKalkul.UpdateCurrentRow()
                ' Hides the new-item row while saving so the row loops below only see real rows;
                ' the date error paths turn it back on at the bottom so the user can keep editing.
                gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.None

                Application.DoEvents()
                ' Validation runs after the grid edit is committed and pending messages are
                ' processed, so it sees the latest values.
                If Not ValidateChildren() Then Return 0
                If Not LanviVo.C_Layout.RequiredCheckDX("", gcFoerderungPlatz) Then Return 0

                'Must store filter and set filter empty to save all data
                Dim Filter As String
                ' The filter is saved and cleared because RowCount only counts visible rows, and
                ' every row must be checked and written; it is put back after the commit.
                Filter = gvLeistKalkul.ActiveFilterString
                gvLeistKalkul.ActiveFilterString = ""

                ' Each row gets an empty quantity replaced by 0 and both dates checked before
                ' anything touches the database, so a bad row stops the save with no open
                ' transaction.
                For ii = 0 To gvLeistKalkul.RowCount - 1


                    'Anmerkung: ReadOnly muss für die Spalten im Layoutdesigner auf TRUE gesetzt werden
                    If gvLeistKalkul.GetRowCellValue(ii, "MENGE") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(ii, "MENGE").ToString = "" Then gvLeistKalkul.SetRowCellValue(ii, "MENGE", 0)

                    If gvLeistKalkul.GetRowCellValue(ii, "DATUM_VON").ToString <> "" Then
                        Dim tdatvon As Date
                        Dim tb1 As Boolean
                        tb1 = False
                        ' A date is accepted only if it parses and lies after SqlDateTime.MinValue
                        ' (1 January 1753), the lowest value a SQL Server datetime column holds;
                        ' an empty cell skips the check.
                        If Date.TryParse(gvLeistKalkul.GetRowCellValue(ii, "DATUM_VON"), tdatvon) AndAlso tdatvon > SqlDateTime.MinValue.Value Then tb1 = True
                        If Not tb1 Then
                            ' The column caption is passed inside the braces so the message names
                            ' the field that failed, and the editor is then opened on that exact
                            ' cell.
                            C_MssgBox.Meldung("FE-GL-35{" & Me.gvLeistKalkul.Columns.Item("DATUM_VON").Caption & "}")

                            gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
                            gvLeistKalkul.FocusedRowHandle = ii
                            gvLeistKalkul.FocusedColumn = gvLeistKalkul.Columns("DATUM_VON")
                            gvLeistKalkul.ShowEditor()
                            Return 0
                        End If
                    End If

                    If gvLeistKalkul.GetRowCellValue(ii, "DATUM_BIS").ToString <> "" Then
                        Dim tdatbis As Date
                        Dim tb2 As Boolean
                        tb2 = False
                        If Date.TryParse(gvLeistKalkul.GetRowCellValue(ii, "DATUM_BIS"), tdatbis) AndAlso tdatbis > SqlDateTime.MinValue.Value Then tb2 = True
                        If Not tb2 Then
                            C_MssgBox.Meldung("FE-GL-35{" & Me.gvLeistKalkul.Columns.Item("DATUM_BIS").Caption & "}")

                            gvLeistKalkul.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
                            gvLeistKalkul.FocusedRowHandle = ii
                            gvLeistKalkul.FocusedColumn = gvLeistKalkul.Columns("DATUM_BIS")
                            gvLeistKalkul.ShowEditor()
                            Return 0
                        End If
                    End If

                    ' Defaults an empty non-fundable quantity to 0, as done for MENGE above.
                    If gvLeistKalkul.GetRowCellValue(ii, "MENGE_DAVON_NICHT_FORDERFAHIG") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(ii, "MENGE_DAVON_NICHT_FORDERFAHIG").ToString = "" Then gvLeistKalkul.SetRowCellValue(ii, "MENGE_DAVON_NICHT_FORDERFAHIG", 0)
                Next

                ' With the "NEW" tag from ActionEdit the ID is 0, which the header write below
                ' treats as an insert; otherwise the ID comes from the focused funding row.
                If bbiNeu.Tag = "NEW" Then id_foerderung = 0 Else id_foerderung = CInt(gvFoerderung.GetDataRow(gvFoerderung.FocusedRowHandle).Item("ID").ToString)

                ' The header write and the calculation rows share this transaction. The creator
                ' and creation-date pairs get a real column name only when the ID is 0; on an
                ' update their column name is empty.
                sqlDa.BeginTransaction()
                'Anmerkung: ReadOnly muss für die Spalten im Layoutdesigner auf TRUE gesetzt werden
                LanviVo.C_Layout.ExecuteFormatSQL("ADR_FOERDER", "ID", id_foerderung, {
                                  {IIf(id_foerderung = 0, "ID_USERS", ""), C_SharedData.ID_User}, {IIf(id_foerderung = 0, "DATUM", ""), "GETDATE()"},
                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"},
                                  {"ID_ADR", IdAdr},
                                  {"DATUM_AUSSTELLUNGS", ucdAusstellungsdatum}, {"ID_ADR_FOERDERSTELLE", uchFoerderstelle}, {"ZUWENDUNGSBESCHEID", uctZuwendungsbescheid}, {"DATUM_VON", ucdLaufzeit_Von}, {"DATUM_BIS", ucdLaufzeit_Bis},
                                  {"PROZENT_FOERDERUNG", ucnProzentFoerderung},
                                  {"FOERDERSUMME", ucnFoerdersummeGesamt},
                                  {"FREIGABE", uccFoerderungFreigabe},
                                  {"BEMERKUNG", ucrFoerderungBemerkung}, {"DOKUMENT", uctFoerderungDokument},
                                  {"ID_ADR_DIENSTLEISTER", uchDienstleister}, {"DIENSTLEISTER_SATZ", ucnDienstleisterSatz},
                                  {"ID_T_ME_DIENSTLEISTER", uchFoerderungME}, {"ID_T_MWST_DIENSTLEISTER", uchFoerderungMWST},
                                  {"STANDARD", uccFoerderungStandard},
                                  {"PROZENT_ABWICKUNGSENTGELT", ucnForderAbWicklProzent}, {"ID_T_MWST_ABWICKLUNGSENTGELT", uchForderAbWicklMWST},
                                  {"ABWICKLUNGSENTGELT_AUF_NICHT_FOEDERFAEHING", uccForderAbWickl}
                                 })

                ' When this record is marked as standard, every other funding record of the same
                ' address has its flag reset. The leading "0" keeps the SQL valid: IdAdr 42 gives
                ' "ID_ADR=042", and an empty value gives "ID_ADR=0".
                If uccFoerderungStandard.ValueChecked Then sqlCo.ExecuteSQL("UPDATE ADR_FOERDER SET STANDARD =0 WHERE ID_ADR=0" & IdAdr & " AND ID <>0" & id_foerderung)

                ' An empty grid means every calculation row stored for this funding is removed.
                If gvLeistKalkul.RowCount = 0 Then
                    sqlDa.Table("DELETE FROM ADR_FORDER_LEISTUNGSKALKULATION WHERE ID_ADR_FORDER = " & id_foerderung)
                Else
                    ' Loads the stored rows once; the loop below removes each one it matches, so
                    ' whatever is left afterwards no longer has a grid row.
                    Dim dtbL As DataTable = sqlDa.Table("SELECT ID,ID_T_FOERDER_LEISTUNGEN FROM ADR_FORDER_LEISTUNGSKALKULATION WHERE ID_ADR_FORDER = " & id_foerderung)

                    Dim ikl As Integer
                    ' Grid rows are matched to stored rows by service ID. For example, if the
                    ' stored services are 3, 5 and 7 and the grid holds 3, 7 and 9, then 3 and 7
                    ' update their stored IDs, 9 is inserted with ID 0, and 5 is deleted below.
                    For ikl = 0 To gvLeistKalkul.RowCount - 1
                        IdLeistKalkul = 0

                        For ikl2 As Integer = 0 To dtbL.Rows.Count - 1
                            If (gvLeistKalkul.GetRowCellValue(ikl, "ID_T_FOERDER_LEISTUNGEN")).ToString = dtbL.Rows(ikl2).Item("ID_T_FOERDER_LEISTUNGEN").ToString Then
                                IdLeistKalkul = dtbL.Rows(ikl2).Item("ID")
                                ' Removing the matched row stops a second grid row with the same
                                ' service from reusing the same stored ID.
                                dtbL.Rows.Remove(dtbL.Rows(ikl2))
                                Exit For
                            End If
                        Next

                        'Anmerkung: ReadOnly muss für die Spalten im Layoutdesigner auf TRUE gesetzt werden
                        If gvLeistKalkul.GetRowCellValue(ikl, "MENGE") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(ikl, "MENGE").ToString = "" Then gvLeistKalkul.SetRowCellValue(ikl, "MENGE", 0)
                        ' The actual quantity is defaulted here only, since the first loop does
                        ' not check it.
                        If gvLeistKalkul.GetRowCellValue(ikl, "MENGE_IST") Is Nothing OrElse gvLeistKalkul.GetRowCellValue(ikl, "MENGE_IST").ToString = "" Then gvLeistKalkul.SetRowCellValue(ikl, "MENGE_IST", 0)

                        'Anmerkung: ReadOnly muss für die Spalten im Layoutdesigner auf TRUE gesetzt werden
                        LanviVo.C_Layout.ExecuteFormatSQL("ADR_FORDER_LEISTUNGSKALKULATION", "ID", IdLeistKalkul, {
                                             {"ID_ADR_FORDER", id_foerderung},
                                             {"ID_T_FOERDER_LEISTUNGEN", gvLeistKalkul.GetRowCellValue(ikl, "ID_T_FOERDER_LEISTUNGEN")},
                                             {IIf(IdLeistKalkul = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                             {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {IIf(IdLeistKalkul = 0, "", "DATUM_ANDERUNG"), "GETDATE()"},
                                             {"DATUM_VON", gvLeistKalkul.GetRowCellValue(ikl, "DATUM_VON")},
                                             {"DATUM_BIS", gvLeistKalkul.GetRowCellValue(ikl, "DATUM_BIS")},
                                             {"MENGE", gvLeistKalkul.GetRowCellValue(ikl, "MENGE")},
                                             {"MENGE_IST", gvLeistKalkul.GetRowCellValue(ikl, "MENGE_IST")},
                                             {"BEMERKUNG", gvLeistKalkul.GetRowCellValue(ikl, "BEMERKUNG").ToString}
                                                 })
                    Next
                    ' Deletes the stored rows that matched no grid row.
                    For ikl2 As Integer = 0 To dtbL.Rows.Count - 1
                        sqlCo.ExecuteSQL("DELETE FROM ADR_FORDER_LEISTUNGSKALKULATION WHERE ID = " & dtbL.Rows(ikl2).Item("ID"))
                    Next
                End If
                ' The custom procedure decides whether the transaction may be kept; if it refuses,
                ' everything written since BeginTransaction is rolled back.
                If runCustProc(id_foerderung) Then
                    Dim dtb As DataTable
                    ' Rereads the saved header to check that it holds real data; a missing row
                    ' counts as empty.
                    dtb = sqlDa.Table("SELECT * FROM ADR_FOERDER WHERE ID=0" & id_foerderung)

                    Dim abc As Boolean = True
                    If dtb.Rows.Count = 0 Then abc = False

                    If abc Then
                        Dim aS1 As Integer = 0
                        Dim aS2 As Integer = 0
                        'Abfrage, ob alle Daten eingetragen
                        For ic1 As Integer = 0 To dtb.Columns.Count - 1
                            ' Counts the user-entered columns (aS1) and how many of them are empty
                            ' or false (aS2). For example, with 20 such columns all blank, aS1 =
                            ' aS2 = 20 and the record counts as empty.
                            Select Case dtb.Columns(ic1).ColumnName
                                ' Key, bookkeeping, address and GUID columns are always filled by
                                ' the code, so they are left out of the count.
                                Case "ID", "ID_USERS", "DATUM", "ID_USERS_ANDERUNG", "DATUM_ANDERUNG", "ID_ADR", "GUID"
                                Case Else
                                    aS1 = aS1 + 1

                                    If dtb.Columns(ic1).DataType Is GetType(Boolean) Then
                                        If Not CBool(dtb.Rows(0).Item(ic1)) Then aS2 = aS2 + 1
                                    Else
                                        If dtb.Rows(0).Item(ic1).ToString = "" Then aS2 = aS2 + 1
                                    End If
                            End Select
                        Next
                        ' The record counts as filled as soon as at least one counted column has a
                        ' value or a true flag.
                        abc = aS1 <> aS2
                    End If


                    'hier wird geprüft ob die Datenliste leer sind
                    If abc = False Then
                        ' An empty record is reported and rolled back instead of being committed.
                        C_MssgBox.Meldung("FE-G1-44")
                        sqlDa.Rollback()
                        Return 0
                    Else
                        dtb = Nothing
                    End If
                    sqlDa.Commit()
                Else
                    sqlDa.Rollback()
                    Return 0
                End If

                'Restore filter
                gvLeistKalkul.ActiveFilterString = Filter

                ' The free-field check on the header tab runs after the commit, so a failure here
                ' returns 0 while the funding data stays saved.
                If Not LanviVo.C_Layout.RequiredCheckDX("", gcFoerderungFrei) Then Return 0

                ' Makes sure the address has its one free-field record, inserting it with ID 0
                ' when none exists.
                If sqlDa.Table("SELECT TOP 1 ID  FROM ADR_FOERDER_FREE WHERE ID_ADR=0" & IdAdr).Rows.Count = 0 Then
                    LanviVo.C_Layout.ExecuteFormatSQL("ADR_FOERDER_FREE", "ID", CStr(0), {{"ID_ADR", IdAdr}})
                End If
            ' The free-field tab writes only the per-address free-field record, keyed by ID_ADR
            ' rather than by funding ID.
            Case xtpForderungFrei.Name
                If Not ValidateChildren() Then Return 0
                If Not LanviVo.C_Layout.RequiredCheckDX("", gcFoerderungFrei) Then Return 0

                If sqlDa.Table("SELECT TOP 1 ID  FROM ADR_FOERDER_FREE WHERE ID_ADR=0" & IdAdr).Rows.Count = 0 Then
                    LanviVo.C_Layout.ExecuteFormatSQL("ADR_FOERDER_FREE", "ID", CStr(0), {{"ID_ADR", IdAdr}})
                End If
                ' Because the insert above guarantees a record exists, this write keyed by the
                ' address ID always has a row to update.
                LanviVo.C_Layout.ExecuteFormatSQL("ADR_FOERDER_FREE", "ID_ADR", IdAdr, {
                  {"FREIDATUM1", ucdFreiDatumForder1}, {"FREIDATUM2", ucdFreiDatumForder2}, {"FREIDATUM3", ucdFreiDatumForder3},
                  {"FREIDATUM4", ucdFreiDatumForder4}, {"FREIDATUM5", ucdFreiDatumForder5},
                  {"FREITEXT1", uctFreiTextForder1}, {"FREITEXT2", uctFreiTextForder2}, {"FREITEXT3", uctFreiTextForder3}, {"FREITEXT4", uctFreiTextForder4}, {"FREITEXT5", uctFreiTextForder5},
                  {"ID_T_RELTABLE1", uchRelTableForder1}, {"ID_T_RELTABLE2", uchRelTableForder2}, {"ID_T_RELTABLE3", uchRelTableForder3}, {"ID_T_RELTABLE4 ", uchRelTableForder4}, {"ID_T_RELTABLE5", uchRelTableForder5},
                  {"FREINUM1", ucnFreiNumForder1}, {"FREINUM2", ucnFreiNumForder2}, {"FREINUM3", ucnFreiNumForder3},
                  {"FREINUM4", ucnFreiNumForder4}, {"FREINUM5", ucnFreiNumForder5},
                  {"FREIBIT1", uccFreiBitForder1}, {"FREIBIT2", uccFreiBitForder2}, {"FREIBIT3", uccFreiBitForder3},
                  {"FREIBIT4", uccFreiBitForder4}, {"FREIBIT5", uccFreiBitForder5}})
        End Select

        ' Marks the tab as changed so the change log is checked.
        _IsChanged = True 'für Changelog prüfen

        ' The data is already committed at this point. A failing general check only clears the new
        ' flag, reloads the data and leaves the buttons in the same state ActionEdit ends with,
        ' then returns 0.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then 'allgemeine Prüfung durchführen
            bbiNeu.Tag = ""
            EnableButtons(True)
            RefreshData(id_foerderung)
            EnableButtons(False)
            Return 0
        End If

        ' The data is reloaded before the add-on runs, so the add-on gets a grid that reflects the
        ' saved state. It is reloaded again afterwards so changes made by the add-on show up.
        EnableButtons(True)
        RefreshData(id_foerderung)

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvFoerderung)

        EnableButtons(True)
        RefreshData(id_foerderung)

        ' Listeners receive the same ID that the method returns.
        RaiseEvent OnButtonSaveClick(id_foerderung)

        Return id_foerderung
    End Function

    ''' <summary>
    ''' The tag is set before any check, so a later ActionSave follows the mode requested here even
    ''' if this call returns False.
    ''' </summary>
    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If pNew Then bbiNeu.Tag = "NEW" Else bbiNeu.Tag = ""

        If IsReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25") : Return False
        End If
        If pNew Then
            If Not runCustProc("NEU") Then Return False

            ' For a new record, the header fields are cleared and the calculation grid is loaded
            ' for funding ID 0, giving an empty grid.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcFoerderungPlatz)
            RefreshGrid_LeistKalkul(0)

        Else

            ' Only the header tab needs a focused funding row; the free-field tab edits the single
            ' record of the address.
            If xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name Then
                If gvFoerderung.FocusedRowHandle < 0 Then
                    C_MssgBox.Meldung("FE-GL-01")
                    Return False
                End If
            End If

            If Not runCustProc("BEARBEITEN") Then Return False

            'allgemeine Prüfung durchführen wird mehrfach bei Bearbeiten getriggert
            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False
        End If

        ' The add-on runs after all checks have passed and before focus is set and the buttons are
        ' switched to edit mode.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvFoerderung)

        If pNew Then
            ' Focus goes to the first field of the tab being edited; a new record always starts on
            ' the header fields.
            uchFoerderstelle.Focus()
        Else
            If xtcFOERDER.SelectedTabPage.Name = xtpForderungKopf.Name Then
                uchFoerderstelle.Focus()
            Else
                uchRelTableForder1.Focus()
            End If
        End If

        EnableButtons(False)
        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25") : Return False
        End If
        If gvFoerderung.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Return False
        End If

        ' The custom procedure and the add-on both run before the user is asked to confirm, so
        ' they run even if the delete is then declined.
        If Not runCustProc("LOSCHEN") Then Return False

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvFoerderung)

        Dim ID As String
        ID = gvFoerderung.GetDataRow(gvFoerderung.FocusedRowHandle).Item("ID").ToString

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.JaNein) = MsgBoxResult.Yes Then
            Try
                ' The database delete is done by a stored procedure that receives the record ID
                ' and the current user.
                sqlCo.ExecuteSQL("wfp_ADR_FOERDER_DEL",
                                sqlDa.ParBindInt32("ID", ID),
                                sqlDa.ParBindInt32("ID_USERS", C_SharedData.ID_User))

                ' After the database delete succeeds, the row is also removed from the grid, and
                ' the grid then moves focus to another row.
                gvFoerderung.GetFocusedDataRow().Delete()
                Application.DoEvents()

                Dim dra As DataRow
                dra = gvFoerderung.GetDataRow(gvFoerderung.FocusedRowHandle)
                ' The newly focused row supplies the ID to reload; when no row is left, the focus
                ' is negative and 0 is used.
                If gvFoerderung.FocusedRowHandle < 0 Then
                    ID = CStr(0)
                Else
                    ID = dra.Item("ID").ToString
                End If
                dra = Nothing
                RefreshData(CInt(ID))

                EnableButtons(True)
                _IsChanged = True
                Return True
            Catch ex As Exception
                ' Any failure in the delete or the reload is reported with the exception text, and
                ' the method returns False.
                C_MssgBox.Meldung("FE-GL-34{" & vbNewLine & ex.Message & "}")
            End Try
        End If

        Return False
    End Function


    ''' <summary>
    ''' Fills the fifth free reference lookup with allowed T_RELTABLE entries whose type is
    ''' configured for position 5 of module ADR_FOERDER, filtered by the access list of IdAclOrg and
    ''' ordered by LDNR. The "0" prefix turns an empty IdAclOrg into 0, and turns "12" into "012",
    ''' which is 12.
    ''' </summary>
    Private Sub uchRelTableForder5_ValueDataSource() Handles uchRelTableForder5.ValueDataSource
        C_Comm.uchSQL(uchRelTableForder5, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_FOERDER' AND POS = 5) " & C_Selection.ACL("T_RELTABLE", CInt("0" & IdAclOrg)) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same lookup as for field 5, limited to types configured for position 4.
    ''' </summary>
    Private Sub uchRelTableForder4_ValueDataSource() Handles uchRelTableForder4.ValueDataSource
        C_Comm.uchSQL(uchRelTableForder4, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_FOERDER' AND POS = 4) " & C_Selection.ACL("T_RELTABLE", CInt("0" & IdAclOrg)) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

    ''' <summary>
    ''' Same lookup as for field 5, limited to types configured for position 3.
    ''' </summary>
    Private Sub uchRelTableForder3_ValueDataSource() Handles uchRelTableForder3.ValueDataSource
        C_Comm.uchSQL(uchRelTableForder3, "SELECT T_RELTABLE.ID, T_RELTABLE.KURZ, T_RELTABLE.LANG , T_RELTABLE.BESCHREIBUNG , ISNULL(T_RELTABLE.STANDART,0) _STANDART  FROM T_RELTABLE WHERE ISNULL(T_RELTABLE.UNZULASSIG,0)=0 AND T_RELTABLE.ID_T_RELTABLE_TYP IN(SELECT ID_T_RELTABLE_TYP FROM EINST_REL_POS WHERE MODUL = 'ADR_FOERDER' AND POS = 3) " & C_Selection.ACL("T_RELTABLE", CInt("0" & IdAclOrg)) & " ORDER BY T_RELTABLE.LDNR")
    End Sub

End Class
