' Edits T_BLZ records in a grid with a detail panel, and when IdNation is nonzero it can also
' serve as a picker. The focused grid row is copied into the input controls, and EnableButtons
' switches the form between a browse state and an edit state. The new and edit buttons enter the
' edit state; save and cancel return to browse, and RefreshGrid reloads the data and refocuses the
' saved or following row. bbiNeu.Tag carries the "NEW" marker from the new button to save and to
' the ID checks, so it must be set before those run and cleared afterwards. In picker use,
' double-click, Enter or the selection button set bAusWahl and close the form.
Imports DevExpress.XtraEditors

Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports ValvaLia
Imports DorlaVex

Partial Public Class F_A_T_BLZ : Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "private Methoden"

    ''' <summary>
    ''' True gives the browse state and False the edit state. The input group box is enabled exactly
    ''' when navigation buttons are disabled, so the user either browses or edits, never both. Edit,
    ''' delete and select additionally need isReadOnly False and a data row focused (handle 0 or
    ''' more).
    ''' </summary>
    Private Sub EnableButtons(ByVal pValue As Boolean)
        ' Buttons en-/dis-ablen
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcBLZs)
        bbiNeu.Enabled = Not isReadOnly And pValue
        bbiBearbeiten.Enabled = Not isReadOnly And pValue And gvBLZ.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = Not isReadOnly And pValue And gvBLZ.FocusedRowHandle >= 0
        ' bbiClose.Enabled doubles as the browse-state flag that gvBLZ_BeforeLeaveRow reads to
        ' block row changes while editing.
        bbiClose.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        ' With IdNation 0 the selection button is hidden and the find panel is no longer forced
        ' visible; nothing in this class shows them again.
        If IdNation = 0 Then
            bbiAuswahl.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
            gvBLZ.OptionsFind.AlwaysVisible = False
        End If
        bbiAuswahl.Enabled = Not isReadOnly And pValue And IdNation <> 0 And gvBLZ.FocusedRowHandle >= 0
        gvMem.SetValue(pValue)
        If pValue = True Then gvBLZ.Focus()
    End Sub

    ''' <summary>
    ''' Rebinds the grid, gives each known column the caption of its matching input control so grid
    ''' and panel share labels, and hides every other column. Hidden columns such as ID_T_NATIONEN
    ''' and T_NATIONENLANG stay in the DataRow, where gvBLZ_FocusedRowChanged still reads them.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)
        ' Grid aktualisieren
        Dim SelRow As Integer

        gcBLZ.DataSource = C_Data.Table("midetor_T_BLZ_SEL")
        With gvBLZ
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "ID"
                        .Columns.Item(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(i).Caption = uctLang.ValueCaption
                    Case "BIC"
                        .Columns.Item(i).Caption = uctBIC.ValueCaption
                    Case "DAT_VON"
                        .Columns.Item(i).Caption = ucdDatumVon.ValueCaption
                    Case "T_NATIONENKURZ_NATIO"
                        .Columns.Item(i).Caption = uchNationen.ValueCaption
                    Case "LDNR"
                        .Columns.Item(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns.Item(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With
        gvBLZ.ClearGrouping()
        gcBLZ.ForceInitialize()
        gvBLZ.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Zero skips the search and leaves focus where the new binding puts it; for example, after
        ' saving ID 42 the row showing 42 in the ID column is located and focused.
        If pSelID Then
            SelRow = gvBLZ.LocateByDisplayText(SelRow, gvBLZ.Columns("ID"), pSelID)
            ' LocateByDisplayText returns Integer.MinValue when no row matches, and in that case
            ' focus stays unchanged.
            If SelRow <> Integer.MinValue Then
                gvBLZ.FocusedRowHandle = SelRow
                ' Called directly so the detail controls are reloaded even if setting the handle
                ' raised no focus event.
                gvBLZ_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID box is locked again after every reload; only the new button unlocks it.
        ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Double-click goes through the selection button's handler, which closes the form as a pick
    ''' only when rows are selected.
    ''' </summary>
    Private Sub gvBLZ_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvBLZ.DoubleClick

        bbiAuswahl.PerformClick()

    End Sub

    ''' <summary>
    ''' Fills the detail controls from the focused row, or blanks them all when no data row is
    ''' focused (negative handle, e.g. an empty grid). It is also called directly with Nothing
    ''' arguments, never reads sender or e, and always ends by restoring the browse state.
    ''' </summary>
    Private Sub gvBLZ_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBLZ.FocusedRowChanged

        ' For a negative handle this yields Nothing, so drwGrid is only dereferenced in the Else
        ' branch.
        Dim drwGrid As DataRow = gvBLZ.GetDataRow(gvBLZ.FocusedRowHandle)

        If gvBLZ.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uctBIC.Value = ""
            ucdDatumVon.Value = ""
            uchNationen.ValueID = ""
            uchNationen.Value = ""
            uchNationen.ValueLong = ""
            uccUnzulassig.ValueChecked = False
            uccStandart.ValueChecked = False
        Else
            ucnID.Value = drwGrid.Item("ID").ToString
            ucnNummer.Value = drwGrid.Item("NUMMER").ToString
            uctKurz.Value = drwGrid.Item("KURZ").ToString
            uctLang.Value = drwGrid.Item("LANG").ToString
            uctBIC.Value = drwGrid.Item("BIC").ToString
            ucdDatumVon.Value = drwGrid.Item("DAT_VON")
            ' The nation picker holds three parts, the ID, the short code and the long name, each
            ' taken from its own column.
            uchNationen.ValueID = drwGrid.Item("ID_T_NATIONEN").ToString
            uchNationen.Value = drwGrid.Item("T_NATIONENKURZ_NATIO").ToString
            uchNationen.ValueLong = drwGrid.Item("T_NATIONENLANG").ToString
            ucnLDNR.Value = drwGrid.Item("LDNR").ToString
            ' CBool needs a numeric or boolean value here; a DBNull in UNZULASSIG or STANDART
            ' would throw.
            uccUnzulassig.ValueChecked = CBool(drwGrid.Item("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(drwGrid.Item("STANDART"))

        End If

        drwGrid = Nothing

        EnableButtons(True)

    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Starts a new record: edit state, Tag "NEW", a proposed ID, the nation preset when the form
    ''' was opened for one, all other fields blank and the ID box unlocked.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)

        bbiNeu.Tag = "NEW"

        Dim strSQL As String

        ' Proposes the highest existing ID plus one, or 1 for an empty table; for example, IDs 3,
        ' 7 and 12 give 13. The user may overwrite it, so save checks the ID again.
        strSQL = "SELECT CASE WHEN MAX(T_BLZ.ID) IS NULL" & _
                         " THEN 1" & _
                         " ELSE MAX(T_BLZ.ID) + 1" & _
                         " END AS NEW_ID" & _
                 " FROM T_BLZ "

        ucnID.Value = C_Data.Table(strSQL).Rows(0).Item("NEW_ID")

        ' If no nation row is found, the picker keeps the values it held from the previously
        ' focused row, because it is not cleared in this method.
        If IdNation <> 0 Then

            strSQL = " SELECT" & _
                         " T_NATIONEN.KURZ_NATIO," & _
                         " T_NATIONEN.LANG" & _
                     " FROM T_NATIONEN" & _
                     " WHERE T_NATIONEN.ID=0" & IdNation
            With C_Data.Table(strSQL)
                If .Rows.Count > 0 Then
                    uchNationen.ValueID = IdNation
                    uchNationen.Value = .Rows(0).Item("KURZ_NATIO").ToString
                    uchNationen.ValueLong = .Rows(0).Item("LANG").ToString
                End If
            End With

        End If

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uctBIC.Value = ""
        ucdDatumVon.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        ucnID.ValueLock = False
        ucnID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()

    End Sub

    ''' <summary>
    ''' Checks run in this order: required fields, then number or BIC, then ID clash. Any failure
    ''' shows a message, focuses the control and keeps the edit state, so the entered values stay.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Datensatz Speichern

        If LanviVo.C_Layout.RequiredCheckDX("", gcBLZs) = False Then Exit Sub

        ' Either number or BIC may be empty, but not both; the braces pass both captions into the
        ' message.
        If ucnNummer.Value = "" And uctBIC.Value = "" Then

            C_MssgBox.Meldung("FE-GL-49{" & ucnNummer.ValueCaption & " / " & uctBIC.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            ucnNummer.Focus()
            Exit Sub

        End If

        If UniqueID() Then

            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()
            Exit Sub

        End If

        Dim strSQL As String
        Dim prmSQL() As Microsoft.Data.SqlClient.SqlParameter
        Dim IDSpeicher As Integer


        ' Tag chooses insert or update; the edit button and a finished save clear it.
        If bbiNeu.Tag = "NEW" Then
            'Insert

            strSQL = "midetor_T_BLZ_INS"

            ' ReDim (9) gives ten slots, indices 0 to 9, one for each procedure parameter.
            ReDim prmSQL(9)


            prmSQL(0) = C_Data.ParBindInt32("ID", ucnID.Value)
            prmSQL(1) = C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value)
            prmSQL(2) = C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value)
            prmSQL(3) = C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value)
            ' Empty BIC and LDNR are sent as Nothing, and an empty start date becomes the current
            ' time, so a blank date saves as now.
            prmSQL(4) = C_Data.ParBindNVarCh("BIC", uctBIC.ValueMaxLenght, IIf(uctBIC.Value = "", Nothing, uctBIC.Value))
            prmSQL(5) = C_Data.ParBindDate("DAT_VON", IIf(ucdDatumVon.Value = "", System.DateTime.Now, ucdDatumVon.ValueDate))
            prmSQL(6) = C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
            ' Checkboxes are stored as decimal 1 or 0.
            prmSQL(7) = C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0))
            prmSQL(8) = C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))
            prmSQL(9) = C_Data.ParBindInt32("ID_T_NATION", uchNationen.ValueID)

            C_Data.Table(strSQL, prmSQL)
            IDSpeicher = ucnID.Value

        Else

            'Update

            IDSpeicher = CInt(gvBLZ.GetDataRow(gvBLZ.FocusedRowHandle).Item("ID").ToString)

            ' The update is keyed on the ID read from the focused grid row; each pair maps a
            ' column to the control that supplies its value.
            LanviVo.C_Layout.ExecuteFormatSQL("T_BLZ", "ID", IDSpeicher, {
                 {"ID", ucnID},
                  {"NUMMER", ucnNummer},
                  {"KURZ", uctKurz},
                  {"LANG", uctLang},
                  {"BIC", uctBIC},
                  {"DAT_VON", ucdDatumVon},
                   {"LDNR", ucnLDNR},
                  {"STANDART", uccStandart},
                  {"UNZULASSIG", uccUnzulassig},
                  {"ID_T_NATIONEN", uchNationen}
            })

            ' On update, checking the box clears STANDART on every other row, so only this row
            ' keeps it.
            If uccStandart.ValueChecked Then
                strSQL = "UPDATE T_BLZ SET STANDART = 0 WHERE ID <> " & IDSpeicher
                C_Data.ExecuteSQL(strSQL)
            End If

        End If

        ' The browse state is restored first so gvBLZ_BeforeLeaveRow allows the focus move that
        ' RefreshGrid makes to the saved row.
        EnableButtons(True)
        RefreshGrid(IDSpeicher)
        bbiNeu.Tag = ""

    End Sub

    ''' <summary>
    ''' If C_Delete.T_BLZ returns False, nothing changes locally. Otherwise the row leaves the bound
    ''' table, and the grid then refocuses whatever row took its place, or none when the grid is
    ''' empty, since RowID 0 skips the search.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' Datensatz löschen

        Dim drwGrid As DataRow
        Dim RowID As Integer

        RowID = CInt(gvBLZ.GetDataRow(gvBLZ.FocusedRowHandle).Item("ID").ToString)

        If Not C_Delete.T_BLZ(RowID) Then
            Exit Sub
        End If

        gvBLZ.GetFocusedDataRow.Delete()
        ' DoEvents lets the grid process the deletion and move focus before the new focused row is
        ' read.
        Application.DoEvents()

        ' Grid aktualisieren und Focus auf folgenden Datensatz
        drwGrid = gvBLZ.GetDataRow(gvBLZ.FocusedRowHandle)
        If gvBLZ.FocusedRowHandle < 0 Then
            RowID = 0
        Else
            RowID = CInt(drwGrid.Item("ID").ToString)
        End If
        drwGrid = Nothing

        RefreshGrid(RowID)
        EnableButtons(True)

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Form schließen

        Me.Close()

    End Sub

    ''' <summary>
    ''' Cancel discards edits by reloading the focused row; after a new record, this shows the row
    ''' that was focused before new was clicked.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Eingabefelder leeren

        gvBLZ_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Blocks leaving the row while editing, because bbiClose is enabled only in the browse state.
    ''' </summary>
    Private Sub gvBLZ_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBLZ.BeforeLeaveRow

        e.Allow = bbiClose.Enabled

    End Sub

#End Region

#Region "Form"

    ''' <summary>
    ''' While editing, Yes tries to save and keeps the form open if validation failed (save stays
    ''' enabled), No discards and Cancel keeps the form open. The position is saved only when
    ''' closing proceeds.
    ''' </summary>
    Private Sub F_A_T_BLZ_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' if closing while entering data: ask to confirm discard
        ' save form position
        If bbiSpeichern.Enabled = True Then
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

        C_Position.SaveFormDX(Me, {gcBLZ})

    End Sub

    ''' <summary>
    ''' Scrolls so the record matching IdT_BLZ becomes the top visible row; TopRow starts at 0, so
    ''' the search begins at the first row.
    ''' </summary>
    Private Sub F_A_T_BLZ_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim TopRow As Integer

        TopRow = gvBLZ.LocateByDisplayText(TopRow, gvBLZ.Columns("ID"), IdT_BLZ)
        gvBLZ.TopRowIndex = TopRow
    End Sub

    ''' <summary>
    ''' Counts other records with the same number, BIC and UNZULASSIG flag, with an empty field
    ''' matched as NULL, and returns True when there is a duplicate. When editing, the record itself
    ''' is excluded, and with no data row focused it returns False without a query.
    ''' </summary>
    Private Function UniqueValue() As Boolean
        ' Prüft ob PK bereits vorhanden ist (return=true)

        Dim AndWhere As String

        UniqueValue = False
        If gvBLZ.FocusedRowHandle >= 0 Then
            If bbiNeu.Tag = "NEW" Then
                AndWhere = ""
            Else
                AndWhere = " AND T_BLZ.ID <> " & gvBLZ.GetDataRow(gvBLZ.FocusedRowHandle).Item("ID").ToString
            End If
            UniqueValue = CBool(C_Data.Table("SELECT COUNT(T_BLZ.ID) AS CNT " & _
                                " FROM T_BLZ " & _
                                " WHERE T_BLZ.NUMMER " & IIf(ucnNummer.Value = "", " IS NULL", " = '" & Replace(ucnNummer.Value, "'", "''") & "'") & _
                                " AND T_BLZ.BIC " & IIf(uctBIC.Value = "", "IS NULL", " = '" & Replace(uctBIC.Value, "'", "''") & "'") & _
                                " AND T_BLZ.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & _
                                AndWhere).Rows(0).Item("CNT"))
        End If
    End Function

    ''' <summary>
    ''' Returns True when another record already uses the ID in the ID box, and False without a
    ''' query if the box is empty or no data row is focused. In edit mode the focused record is
    ''' excluded, so keeping its own ID is no clash; for example, a new record with ID 13 while row
    ''' 13 exists gives True.
    ''' </summary>
    Private Function UniqueID() As Boolean

        Dim AndWhere As String

        UniqueID = False

        If Not (ucnID.Value = "" Or gvBLZ.FocusedRowHandle < 0) Then

            If bbiNeu.Tag = "NEW" Then
                AndWhere = ""
            Else
                AndWhere = " AND T_BLZ.ID <> " & gvBLZ.GetDataRow(gvBLZ.FocusedRowHandle).Item("ID").ToString
            End If

            UniqueID = CBool(C_Data.Table("SELECT COUNT(T_BLZ.ID) AS POCET " & _
                    " FROM T_BLZ " & _
                    " WHERE T_BLZ.ID =" & CLng(ucnID.Value) &
                    AndWhere).Rows(0).Item("POCET"))

        End If

    End Function

    ''' <summary>
    ''' Warns as soon as the ID changes, but only warns; save repeats the check and refuses a clash.
    ''' </summary>
    Private Sub ucnBLZID_ValueChanged() Handles ucnID.ValueChanged

        If UniqueID() Then

            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Critical, "", "")
            ucnID.Focus()

        End If

    End Sub

#End Region

#Region "Druck & Export"

    ''' <summary>
    ''' One handler serves all seven export items, and the clicked item passed on selects the
    ''' format.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' Druck

        c_grid.Export(gcBLZ, gvBLZ, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Druckvorschau

        C_PrintXtra.DruckPreview(gcBLZ, Me.Text, 1)

    End Sub

    ''' <summary>
    ''' The export group's caption button opens the export popup at the cursor.
    ''' </summary>
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

#End Region

    Private Sub ucnID_Load(sender As Object, e As EventArgs) Handles ucnID.Load

    End Sub

    ''' <summary>
    ''' With at least one selected row, bAusWahl is set before closing, so it is already in place
    ''' when the closing handler runs.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAuswahl.ItemClick

        If gvBLZ.SelectedRowsCount = 0 Then Exit Sub
        bAusWahl = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Enter picks the focused record, but only while the edit button is enabled, which means
    ''' browse state, a data row focused and not read-only.
    ''' </summary>
    Private Sub gvBLZ_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles gvBLZ.KeyPress

        If bbiBearbeiten.Enabled = True Then
            Select Case e.KeyChar
                Case Chr(13)
                    bbiAuswahl.PerformClick()
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Whenever the row count changes and a data row is focused, the detail controls are reloaded;
    ''' sender is used late-bound as the view.
    ''' </summary>
    Private Sub gvBLZ_RowCountChanged(sender As Object, e As EventArgs) Handles gvBLZ.RowCountChanged
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvBLZ_FocusedRowChanged(CType(gvBLZ, DevExpress.XtraGrid.Views.Base.ColumnView), Nothing)
        End If

    End Sub

End Class
