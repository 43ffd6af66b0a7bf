' Backs a ribbon form with two editable grids, one per tab: text combinations (HA, HS, ME, GKL)
' paired with lookup IDs, and transport means. Save, cancel, export and print check the selected
' tab page and act on that tab's grid. Editing starts with the Edit button and ends with Save or
' Cancel, which reload the grid from the database. Save runs only after every row passes the same
' row check the grid uses while editing; for the HAHSME grid, the text combination must also be
' unique. Closing the form while Save is enabled asks whether to save, discard or stay.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTab
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraRichEdit.Model
Imports LanviVo
Imports ValvaLia

Partial Public Class F_A_TSP_JALVEVIA_HA_HS_ME
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "*** TSP_JALVEVIA_HA_HS_ME ***"
    ''' <summary>
    ''' Reloads the grid from the database and rebuilds every column editor, so any unsaved edits
    ''' are dropped and the lookup lists are re-read each time; Save and Cancel both call it.
    ''' </summary>
    Private Sub RefreshGrid_HAHSME()

        gcHAHSME.DataSource = DorlaVex.C_Data.Table("wfp_TSP_JALVEVIA_HA_HS_ME_SEL")

        With gvHAHSME
            ' Columns are matched by field name; any column not listed is hidden and also removed
            ' from the customization form, so the user cannot show it again.
            For intColumnIndex As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(intColumnIndex).FieldName
                    Case "ID"
                        .Columns(intColumnIndex).Caption = colString.Item("11")
                        ' The ID column becomes a delete button wired to DeleteClick_HAHSME; it
                        ' takes no focus and no tab stop, so keyboard navigation skips it.
                        .Columns(intColumnIndex).ColumnEdit =
                            JalviVia.C_GridDX.FormatButtonEdit("DELETE",
                                                      Function() DeleteClick_HAHSME())
                        .Columns(intColumnIndex).OptionsColumn.AllowFocus = False
                        .Columns(intColumnIndex).OptionsColumn.TabStop = False
                    Case "ORDNUNG"
                        .Columns(intColumnIndex).Caption = colString.Item("2545")
                        .Columns(intColumnIndex).ColumnEdit =
                            JalviVia.C_GridDX.FormatColNum("##0")
                        ' ORDNUNG can still be focused and edited, but Tab skips over it.
                        .Columns(intColumnIndex).OptionsColumn.TabStop = False
                    Case "HA"
                        .Columns(intColumnIndex).Caption = colString.Item("2772")
                        .Columns(intColumnIndex).ColumnEdit =
                            JalviVia.C_GridDX.FormatColText(20)
                    Case "HS"
                        .Columns(intColumnIndex).Caption = colString.Item("2769")
                        .Columns(intColumnIndex).ColumnEdit =
                            JalviVia.C_GridDX.FormatColText(20)
                    Case "ME"
                        .Columns(intColumnIndex).Caption = colString.Item("2770")
                        .Columns(intColumnIndex).ColumnEdit =
                            JalviVia.C_GridDX.FormatColText(20)
                    Case "GKL"
                        .Columns(intColumnIndex).Caption = colString.Item("5180")
                        .Columns(intColumnIndex).ColumnEdit =
                          JalviVia.C_GridDX.FormatColText(20)
                    Case "ID_T_HOLZART"
                        .Columns(intColumnIndex).Caption = colString.Item("487")
                        ' Each lookup offers only rows whose UNZULASSIG flag is 0 or NULL, ordered
                        ' by LDNR, and shows KURZ; the other three lookups below follow the same
                        ' pattern.
                        Dim strSql =
                        " SELECT T_HOLZART.ID, T_HOLZART.KURZ" &
                        "   FROM T_HOLZART " &
                        " WHERE ISNULL(T_HOLZART.UNZULASSIG, 0) = 0" &
                        "  ORDER BY T_HOLZART.LDNR "
                        ' Passing True puts a blank first entry in the list so the user can clear
                        ' the value.
                        .Columns(intColumnIndex).ColumnEdit =
                            SetRepositoryLookupEdit(DorlaVex.C_Data.Table(strSql), "KURZ", True)

                    Case "ID_T_HOLZSORTE"
                        .Columns(intColumnIndex).Caption = colString.Item("2211")
                        Dim strSql =
                        " SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ" &
                        "   FROM T_HOLZSORTE " &
                        " WHERE ISNULL(T_HOLZSORTE.UNZULASSIG, 0) = 0" &
                        "  ORDER BY T_HOLZSORTE.LDNR "
                        .Columns(intColumnIndex).ColumnEdit =
                            SetRepositoryLookupEdit(DorlaVex.C_Data.Table(strSql), "KURZ", True)

                    Case "ID_T_ME"
                        .Columns(intColumnIndex).Caption = colString.Item("511")
                        Dim strSql =
                        " SELECT T_ME.ID, T_ME.KURZ" &
                        "   FROM T_ME " &
                        " WHERE ISNULL(T_ME.UNZULASSIG, 0) = 0" &
                        "  ORDER BY T_ME.LDNR "
                        .Columns(intColumnIndex).ColumnEdit =
                            SetRepositoryLookupEdit(DorlaVex.C_Data.Table(strSql), "KURZ", True)
                    Case "ID_T_GKL"
                        .Columns(intColumnIndex).Caption = colString.Item("495")
                        Dim strSql =
                        " SELECT T_GKL.ID, T_GKL.KURZ" &
                        "   FROM T_GKL " &
                        " WHERE ISNULL(T_GKL.UNZULASSIG, 0) = 0" &
                        "  ORDER BY T_GKL.LDNR "
                        .Columns(intColumnIndex).ColumnEdit =
                            SetRepositoryLookupEdit(DorlaVex.C_Data.Table(strSql), "KURZ", True)
                    Case Else
                        .Columns(intColumnIndex).Visible = False
                        .Columns(intColumnIndex).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next intColumnIndex
        End With

        ' Grouping is cleared so every visible row is a data row, and the focused-cell highlight
        ' is turned off so only the row is highlighted.
        gvHAHSME.ClearGrouping()
        gcHAHSME.ForceInitialize()
        gvHAHSME.OptionsSelection.EnableAppearanceFocusedCell = False
    End Sub

    ''' <summary>
    ''' Deletes the focused row only when the view is editable and the handle is a data row
    ''' (negative handles are not data rows). It reports the outcome as a boxed Boolean because the
    ''' function has no declared type. Nothing reaches the database here; the change waits for Save.
    ''' </summary>
    Private Function DeleteClick_HAHSME()
        Dim ret As Object = False
        With gvHAHSME
            If .OptionsBehavior.Editable Then
                If .FocusedRowHandle >= 0 Then
                    .DeleteRow(.FocusedRowHandle)
                    ret = True
                End If
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' Same rule as DeleteClick_HAHSME, applied to the transport grid.
    ''' </summary>
    Private Function DeleteClick_Transportmitte()
        Dim ret As Object = False
        With gvTransportmittel
            If .OptionsBehavior.Editable Then
                If .FocusedRowHandle >= 0 Then
                    .DeleteRow(.FocusedRowHandle)
                    ret = True
                End If
            End If
        End With
        Return ret
    End Function

    ''' <summary>
    ''' With bolNullable set, an empty row is inserted at position 0 of the caller's table itself,
    ''' so that table gains a row whose columns are DBNull. Choosing it sets the cell to null, which
    ''' AllowNullInput permits.
    ''' </summary>
    Private Function SetRepositoryLookupEdit(ByVal dtSource As DataTable, ByVal strFieldName As String,
                                             bolNullable As Boolean) As RepositoryItemLookUpEdit
        If bolNullable Then
            Dim drNewRow As DataRow = dtSource.NewRow
            dtSource.Rows.InsertAt(drNewRow, 0)
        End If

        Dim repLookup = JalviVia.C_GridDX.FormatLookUpEdit(dtSource, strFieldName)
        ' AllowNullInput is set through the text-edit base type so a cleared lookup is stored as
        ' null.
        CType(repLookup, RepositoryItemTextEdit).AllowNullInput = DevExpress.Utils.DefaultBoolean.True

        Return repLookup
    End Function

#End Region

#Region "*** Toolbar ***"

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' The button is remembered so that focus returns to it after a successful save.
        lastButton = bbiBearbeiten
    End Sub
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Column filters and the find text are cleared first, because the validation loops walk
        ' RowCount, which counts only visible rows. A filtered-out duplicate or invalid row would
        ' otherwise go unchecked. DoEvents lets the grid process the cleared filter before the
        ' loop.
        Select Case xtcJALVEVIA.SelectedTabPage.Name
            Case xtpHAHSME.Name
                gvHAHSME.ClearColumnsFilter()
                gvHAHSME.FindFilterText = ""
                Application.DoEvents()
                ' On a failed check the method leaves before EnableButtons(True), so Save stays
                ' enabled. FormClosing relies on exactly that.
                If Not ValidGrid_HAHSME() Then Exit Sub

                SaveGrid_HAHSME()
                EnableButtons(True)
                RefreshGrid_HAHSME()

            Case xtpTM.Name
                gvTransportmittel.ClearColumnsFilter()
                gvTransportmittel.FindFilterText = ""
                Application.DoEvents()
                If Not ValidGrid_Transportmittel() Then Exit Sub

                SaveGrid_Transportmittel()
                EnableButtons(True)
                RefreshGrid_Transportmittel()
        End Select

        ' Runs only after a successful save or when neither tab matched, since a failed check
        ' exits earlier.
        C_Focus.SetFocus(Me, lastButton)
    End Sub
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
    ''' <summary>
    ''' Cancel discards edits by reloading the selected tab's grid from the database.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        Select Case xtcJALVEVIA.SelectedTabPage.Name
            Case xtpHAHSME.Name
                RefreshGrid_HAHSME()
            Case xtpTM.Name
                RefreshGrid_Transportmittel()
        End Select

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' An enabled Save button means unsaved edits. Yes triggers the save; if Save is still enabled
    ''' afterwards, validation failed and the close is cancelled. No reloads the grid and lets the
    ''' form close. The form position is stored only when the close goes ahead.
    ''' </summary>
    Private Sub F_A_TSP_STEH_HS_VERT_GR_FormClosing(sender As Object,
                                                     e As System.Windows.Forms.FormClosingEventArgs) _
                                                     Handles Me.FormClosing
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

        C_Position.SaveFormDX(Me)
    End Sub

#End Region
    ''' <summary>
    ''' Shared by all seven export buttons; the clicked item is passed on to C_grid.Export with the
    ''' selected tab's grid.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles bbiExportToXLS.ItemClick,
                bbiExportToXLSX.ItemClick,
                bbiExportToRTF.ItemClick,
                bbiExportToPDF.ItemClick,
                bbiExportToHTML.ItemClick,
                bbiExportToMHT.ItemClick,
                bbiExportToText.ItemClick

        Select Case xtcJALVEVIA.SelectedTabPage.Name
            Case xtpHAHSME.Name
                C_grid.Export(Me.gcHAHSME, Me.gvHAHSME, e.Item)
            Case xtpTM.Name
                C_grid.Export(Me.gcTransportmittel, Me.gvTransportmittel, e.Item)
        End Select
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Select Case xtcJALVEVIA.SelectedTabPage.Name
            Case xtpHAHSME.Name
                ' The tab caption is passed along with the grid to the preview.
                JalviVia.C_PrintXtra.DruckPreview(gcHAHSME, xtpHAHSME.Text, 1)
            Case xtpTM.Name
                JalviVia.C_PrintXtra.DruckPreview(gcTransportmittel, xtpTM.Text, 1)
        End Select
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub XtcJALVEVIA_Click(sender As Object, e As EventArgs) Handles xtcJALVEVIA.Click
        ' Clicking the tab control while Save is disabled resets the button state through
        ' EnableButtons(True).
        If Me.bbiSpeichern.Enabled = False Then EnableButtons(True)
    End Sub

    Private Sub GvHAHSME_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvHAHSME.ValidateRow
        ' The same row check that Save uses runs whenever the user leaves a row.
        e.Valid = ValidDataRow_HAHSME(e.RowHandle)
    End Sub
    Private Sub GvHAHSME_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) _
            Handles gvHAHSME.InvalidRowException
        ' NoAction suppresses the grid's default error dialog, so the user sees only the column
        ' error set during validation.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub
    Private Sub gvTransportmittel_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles gvTransportmittel.ValidateRow
        e.Valid = ValidDataRow_Transportmittel(e.RowHandle)
    End Sub
    Private Sub gvTransportmittel_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles gvTransportmittel.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Needs at least one of the four text fields and at least one of the four lookup IDs. DBNull
    ''' turns into "" through ToString, so it counts as empty. The text fields are checked first, so
    ''' only one error shows at a time. Example: HA = "X" with all four IDs empty puts the error on
    ''' ID_T_HOLZART. Handles without a data row pass unchecked.
    ''' </summary>
    Private Function ValidDataRow_HAHSME(ByVal rowIndex As Integer) As Boolean
        Dim val = True
        If gvHAHSME.GetDataRow(rowIndex) IsNot Nothing Then
            If (gvHAHSME.GetRowCellValue(rowIndex, "HA") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "HA").ToString = "") And
               (gvHAHSME.GetRowCellValue(rowIndex, "HS") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "HS").ToString = "") And
                       (gvHAHSME.GetRowCellValue(rowIndex, "GKL") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "GKL").ToString = "") And
               (gvHAHSME.GetRowCellValue(rowIndex, "ME") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "ME").ToString = "") Then
                gvHAHSME.SetColumnError(gvHAHSME.Columns("HA"), $"Es muss mindestens 1 Feld ({colString.Item("2772")}, {colString.Item("2769")}, {colString.Item("2770")}, {colString.Item("5180")}) ausgefüllt sein")
                val = False
            ElseIf (gvHAHSME.GetRowCellValue(rowIndex, "ID_T_HOLZART") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "ID_T_HOLZART").ToString = "") And
       (gvHAHSME.GetRowCellValue(rowIndex, "ID_T_HOLZSORTE") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "ID_T_HOLZSORTE").ToString = "") And
               (gvHAHSME.GetRowCellValue(rowIndex, "ID_T_GKL") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "ID_T_GKL").ToString = "") And
       (gvHAHSME.GetRowCellValue(rowIndex, "ID_T_ME") Is Nothing OrElse gvHAHSME.GetRowCellValue(rowIndex, "ID_T_ME").ToString = "") Then
                gvHAHSME.SetColumnError(gvHAHSME.Columns("ID_T_HOLZART"), $"Es muss mindestens 1 Feld ({colString.Item("487")}, {colString.Item("2211")}, {colString.Item("511")}, {colString.Item("495")}) ausgefüllt sein")
                val = False
            End If
        End If

        Return val
    End Function

    ''' <summary>
    ''' Both TRANSPORTMITTEL and ID_T_TRANSPORTMITTEL must be filled. The loop stops at the first
    ''' empty one in column order, so only one error is set.
    ''' </summary>
    Private Function ValidDataRow_Transportmittel(ByVal rowIndex As Integer) As Boolean
        Dim val = True
        If gvTransportmittel.GetDataRow(rowIndex) IsNot Nothing Then
            For intColumnIndex As Integer = 0 To gvTransportmittel.Columns.Count - 1
                Select Case gvTransportmittel.Columns(intColumnIndex).FieldName
                    Case "TRANSPORTMITTEL", "ID_T_TRANSPORTMITTEL"
                        If gvTransportmittel.GetRowCellValue(rowIndex, gvTransportmittel.Columns(intColumnIndex).FieldName) Is Nothing OrElse
                                gvTransportmittel.GetRowCellValue(rowIndex, gvTransportmittel.Columns(intColumnIndex).FieldName).ToString = "" Then
                            gvTransportmittel.SetColumnError(gvTransportmittel.Columns(intColumnIndex), colString.Item("2698"))
                            val = False
                            Exit For
                        End If
                End Select
            Next
        End If

        Return val
    End Function

    ''' <summary>
    ''' CloseEditor commits a value still being typed. Rows are walked by visible index and
    ''' converted to handles, and the method returns False at the first invalid row without checking
    ''' the rest.
    ''' </summary>
    Function ValidGrid_HAHSME() As Boolean
        Dim gv = Me.gvHAHSME
        Dim ret = True

        gv.CloseEditor()
        For rowIndex As Integer = 0 To gv.RowCount - 1
            Dim nRow As Integer = gv.GetRowHandle(rowIndex)
            If gv.GetDataRow(nRow) IsNot Nothing Then
                Dim tmp = ValidDataRow_HAHSME(nRow)
                If Not tmp Then
                    ret = tmp
                    Return ret
                End If
            End If
        Next

        ' Uniqueness is checked among the grid rows, which the save writes as the whole table, so
        ' it needs at least two rows.
        If gv.DataRowCount > 1 Then

            Dim lstSubSelects As List(Of String)
            lstSubSelects = New List(Of String)
            For rowIndex As Integer = 0 To gv.RowCount - 1
                Dim nRow As Integer = gv.GetRowHandle(rowIndex)
                If gv.GetDataRow(nRow) IsNot Nothing Then
                    ' Each row becomes one SELECT of four string literals with single quotes
                    ' doubled. Example: HA = a'b, HS empty gives SELECT 'a''b' HA,'' HS,... Only
                    ' the text fields take part; the lookup IDs are not compared.
                    lstSubSelects.Add($"SELECT " & If(gv.GetRowCellValue(nRow, "HA").ToString = "", "''", "'" & Replace(gv.GetRowCellValue(nRow, "HA").ToString, "'", "''") & "'") & " HA," &
                                            If(gv.GetRowCellValue(nRow, "HS").ToString = "", "''", "'" & Replace(gv.GetRowCellValue(nRow, "HS").ToString, "'", "''") & "'") & " HS," &
                                            If(gv.GetRowCellValue(nRow, "GKL").ToString = "", "''", "'" & Replace(gv.GetRowCellValue(nRow, "GKL").ToString, "'", "''") & "'") & " GKL," &
                                            If(gv.GetRowCellValue(nRow, "ME").ToString = "", "''", "'" & Replace(gv.GetRowCellValue(nRow, "ME").ToString, "'", "''") & "'") & " ME")


                End If
            Next

            If lstSubSelects.Count > 0 Then
                Dim dtFrontendHaHsMe As DataTable
                ' UNION ALL keeps identical rows; plain UNION would merge them, and then no
                ' duplicate would be found.
                dtFrontendHaHsMe = DorlaVex.C_Data.Table(String.Join(" UNION ALL ", lstSubSelects.ToList()))

                ' Each result row is counted against all rows, itself included, so a count above 1
                ' means the combination occurs more than once; n rows give n² comparisons.
                For rowIndex As Integer = 0 To dtFrontendHaHsMe.Rows.Count - 1
                    Dim strHa = dtFrontendHaHsMe.Rows(rowIndex).Item("HA").ToString
                    Dim strHs = dtFrontendHaHsMe.Rows(rowIndex).Item("HS").ToString
                    Dim strGkl = dtFrontendHaHsMe.Rows(rowIndex).Item("GKL").ToString
                    Dim strMe = dtFrontendHaHsMe.Rows(rowIndex).Item("ME").ToString

                    ' A combination that matches more than one grid row is a duplicate. For
                    ' example, if [X,,,M] appears in two grid rows, the count is 2 and saving
                    ' stops at the first such combination.
                    If dtFrontendHaHsMe.AsEnumerable() _
                              .Select(Function(r)
                                          Return r
                                      End Function).Where(Function(r) r.Item("HA").ToString = strHa _
                                                              And r.Item("HS").ToString = strHs _
                                                              And r.Item("GKL").ToString = strGkl _
                                                              And r.Item("ME").ToString = strMe).ToList().Count > 1 Then
                        ' Empty parts show as <leer>. The values are listed in the same HA, HS,
                        ' ME, GKL order as the captions in the message.
                        Dim ha = If(strHa = "", "<leer>", strHa)
                        Dim hs = If(strHs = "", "<leer>", strHs)
                        Dim me1 = If(strMe = "", "<leer>", strMe)
                        Dim gkl = If(strGkl = "", "<leer>", strGkl)

                        LanviVo.C_MssgBox.ucMssgBox($"Die Kombination [{colString.Item("2772")},{colString.Item("2769")},{colString.Item("2770")},{colString.Item("5180")}] muss eindeutig sein." & vbNewLine &
                                    $"ungültige Werte: [{ha},{hs},{me1},{gkl}]", LanviVo.ucMssgBoxTyp.Critical, "", "")
                        ' Only the first duplicate found is reported; the grid stays unsaved.
                        ret = False
                        Exit For
                    End If
                Next
            End If

        End If

        Return ret
    End Function
End Class
