' Maintains the assortment lines of one plan (IdPlan) through a grid and a set of editor controls.
' Rows come from the stored procedure wfp_WPV_PLAN_SORTIMENT_SEL, and focusing a row copies its
' values into the editors. The ribbon buttons switch between browse and edit mode through
' EnableButtons. bbiNeu.Tag set to "NEW" marks insert mode for saving and refreshing. Saving
' inserts a row only when it is new, then always writes every editor field by ID through
' ExecuteFormatSQL. The grid is then reloaded and the saved row focused again.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports JalviVia.C_PrintXtra
Imports DorlaVex
Imports LanreTo
Imports DevExpress.XtraGrid.Views.Grid
Imports DorlaVex.C_Data
Imports LanviVo.C_Layout
Partial Public Class F_WPV_Sortiment
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Reloads the grid for IdPlan and takes each listed column's caption from its editor's
    ''' ValueCaption. Columns not listed here are hidden, including ID and the ID_TSM_* and *_LANG
    ''' columns that gvSort_FocusedRowChanged still reads. After the reload the grid focuses the row
    ''' whose ID equals pSelID, and a pSelID of 0 skips that search.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        Dim index As Integer

        gcsort.DataSource = Table("wfp_WPV_PLAN_SORTIMENT_SEL", ParBindInt32("ID_PLAN", IdPlan))
        With gvSort
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "LDNR"
                        .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "HAG_KURZ"
                        .Columns(i).Caption = uchHaGr.ValueCaption
                    Case "HSG_KURZ"
                        .Columns(i).Caption = uchHsGr.ValueCaption
                    Case "GKLG_KURZ"
                        .Columns(i).Caption = uchGklGr.ValueCaption
                    Case "MENGE"
                        .Columns(i).Caption = ucnMenge.ValueCaption
                        .Columns(i).SummaryItem.DisplayFormat = "Summe {0:0}"
                        .Columns(i).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "LAENGE"
                        .Columns(i).Caption = ucnLange.ValueCaption
                        ' The number of decimals comes from the LAENGE_DEC app setting; for
                        ' example, 2 gives the mask "###,##0.00".
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("###,##0." & StrDup(C_AppSettings.GetAppSettings(Of Integer)("LAENGE_DEC"), "0"))
                    Case "LAENGE_ZUGABE"
                        .Columns(i).Caption = ucnLangeZugabe.ValueCaption
                    Case "DM_ZOPF"
                        .Columns(i).Caption = ucnDmZopf.ValueCaption
                    Case "DM"
                        .Columns(i).Caption = ucnDM.ValueCaption
                    Case "ERLOS"
                        .Columns(i).Caption = ucnDErlos.ValueCaption
                    Case "CAL_ERLOS"
                        .Columns(i).Caption = ucnCalErlos.ValueCaption
                        C_GridDX.gvColumnFormat(.Columns(i), "0.00")
                        .Columns(i).SummaryItem.DisplayFormat = "Summe {0:n2}"
                        .Columns(i).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ucrBemerkung.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next

        End With

        gvSort.ClearGrouping()
        gcsort.ForceInitialize()
        gvSort.OptionsSelection.EnableAppearanceFocusedCell = False

        ' index is still 0 here, so the search starts at the first row and compares the ID
        ' column's display text with pSelID; Integer.MinValue means no match.
        If pSelID <> 0 Then
            index = gvSort.LocateByDisplayText(index, gvSort.Columns("ID"), pSelID)
            If index <> Integer.MinValue Then
                gvSort.FocusedRowHandle = index
                ' Save resets the Tag only after calling this, so right after inserting a row the
                ' focus is moved on to the end of the grid.
                If bbiNeu.Tag = "NEW" Then
                    gvSort.MoveLast()
                    gvSort.MoveNext()
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors. A negative handle, meaning no data row, blanks them
    ''' all instead. The three group pickers each get the short text, the ID and the long text. The
    ''' method ignores sender and e, so Cancel and RowCountChanged can call it directly. It ends by
    ''' returning the buttons to browse mode.
    ''' </summary>
    Private Sub gvSort_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvSort.FocusedRowChanged
        Dim row As DataRow = gvSort.GetDataRow(gvSort.FocusedRowHandle)

        If gvSort.FocusedRowHandle < 0 Then

            ucnLDNR.Value = ""
            uchGklGr.Value = ""
            uchGklGr.ValueID = ""
            uchGklGr.ValueLong = ""
            uchHaGr.Value = ""
            uchHaGr.ValueID = ""
            uchHaGr.ValueLong = ""
            uchHsGr.Value = ""
            uchHsGr.ValueID = ""
            uchHsGr.ValueLong = ""
            ucnMenge.Value = ""
            ucnLange.Value = ""
            ucnLangeZugabe.Value = ""
            ucnDM.Value = ""
            ucnDmZopf.Value = ""
            ucnDErlos.Value = ""
            ucrBemerkung.Value = ""
            ucnCalErlos.Value = ""
        Else
            ucnLDNR.Value = row("LDNR").ToString
            uchGklGr.Value = row("GKLG_KURZ").ToString
            uchGklGr.ValueID = row("ID_TSM_GKLG_WPV").ToString
            uchGklGr.ValueLong = row("GKLG_LANG").ToString
            uchHaGr.Value = row("HAG_KURZ").ToString
            uchHaGr.ValueID = row("ID_TSM_HAG_WPV").ToString
            uchHaGr.ValueLong = row("HAG_LANG").ToString
            uchHsGr.Value = row("HSG_KURZ").ToString
            uchHsGr.ValueID = row("ID_TSM_HSG_WPV").ToString
            uchHsGr.ValueLong = row("HSG_LANG").ToString
            ucnMenge.Value = row("MENGE").ToString
            ucnLange.Value = row("LAENGE").ToString
            ucnLangeZugabe.Value = row("LAENGE_ZUGABE").ToString
            ucnDM.Value = row("DM").ToString
            ucnDmZopf.Value = row("DM_ZOPF").ToString
            ucnDErlos.Value = row("ERLOS").ToString
            ucrBemerkung.Value = row("BEMERKUNG").ToString
            ucnCalErlos.Value = row("CAL_ERLOS").ToString
        End If
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Enters insert mode: the editors are cleared and LDNR is proposed as one above the highest
    ''' existing LDNR.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ucnLDNR.Value = ""
        uchGklGr.Value = ""
        uchGklGr.ValueID = ""
        uchGklGr.ValueLong = ""
        uchHaGr.Value = ""
        uchHaGr.ValueID = ""
        uchHaGr.ValueLong = ""
        uchHsGr.Value = ""
        uchHsGr.ValueID = ""
        uchHsGr.ValueLong = ""
        ucnMenge.Value = ""
        ucnLange.Value = ""
        ucnLangeZugabe.Value = ""
        ucnDM.Value = ""
        ucnDmZopf.Value = ""
        ucnDErlos.Value = ""
        ucrBemerkung.Value = ""
        ucnCalErlos.Value = ""

        Dim ldnr As Integer = 0
        Dim checkLDNRValue As Object
        Dim i As Integer

        ' Blank LDNR values count as 0, and each value is compared numerically through late
        ' binding. For example, rows with 3, 7 and blank give 7, so the field shows 8; an empty
        ' grid gives 1.
        For i = 0 To gvSort.DataRowCount - 1
            'GET VALUE LDNR
            checkLDNRValue = If(gvSort.GetDataRow(i)("LDNR").ToString = "", 0, gvSort.GetDataRow(i)("LDNR").ToString)
            'CHECK VALUE LDNR AND GET THE HIGHEST
            ldnr = If(ldnr < checkLDNRValue, checkLDNRValue, ldnr)
        Next
        ucnLDNR.Value = CStr(ldnr + 1)
        ucnLDNR.Focus()

    End Sub

    ''' <summary>
    ''' An empty Tag means a save updates the focused row's ID instead of inserting.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnLDNR.Focus()
    End Sub

    ''' <summary>
    ''' MaxId starts as the focused row's ID and nothing is written unless RequiredCheckDX on
    ''' gcControls returns True.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim MaxId As Integer

        If gvSort.FocusedRowHandle >= 0 Then MaxId = CInt(gvSort.GetDataRow(gvSort.FocusedRowHandle)("ID").ToString)
        If RequiredCheckDX("", gcControls) Then

            If bbiNeu.Tag = "NEW" Then
                ' The insert procedure gets only plan, user, HAG, HSG and MENGE, and returns the
                ' new ID in the first cell of its result. The remaining fields are filled by the
                ' following update.
                MaxId = CInt(Table("wfp_WPV_PLAN_SORTIMENT_INS", ParBindInt32("ID_PLAN", IdPlan), ParBindInt32("ID_USERS", ID_User),
                                      ParBindInt32("ID_TSM_HAG_WPV", uchHaGr.ValueID), ParBindInt32("ID_TSM_HSG_WPV", uchHsGr.ValueID),
                                      ParBindDec("MENGE", ucnMenge.ValueSize, ucnMenge.ValueDecimal, ucnMenge.Value)).Rows(0)(0))
            End If

            ' Maps each column to its editor or value and updates the row with this ID.
            ' DATUM_ANDERUNG is passed as the text GETDATE(), and this write runs for both new and
            ' edited rows.
            LanviVo.C_Layout.ExecuteFormatSQL("WPV_PLAN_SORTIMENT", "ID", MaxId, New Object(,) {{"LDNR", ucnLDNR},
                     {"BEMERKUNG", ucrBemerkung}, {"ID_USERS_ANDERUNG", ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}, {"ID_TSM_HAG_WPV", uchHaGr}, {"ID_TSM_HSG_WPV", uchHsGr}, {"ID_TSM_GKLG_WPV", uchGklGr}, {"MENGE", ucnMenge},
                      {"LAENGE", ucnLange}, {"LAENGE_ZUGABE", ucnLangeZugabe}, {"DM_ZOPF", ucnDmZopf}, {"DM", ucnDM}, {"ERLOS", ucnDErlos}})

            RefreshGrid(MaxId)
            bbiNeu.Tag = ""
            ' bolChange records that the plan's data was altered while this form was open.
            bolChange = True

            EnableButtons(True)

        End If
    End Sub

    ''' <summary>
    ''' Deletes the focused row only if C_Delete.WPV_PLAN_SORTIMENT reports success. The row is also
    ''' removed from the local table, and DoEvents lets the grid move its focus. The row that then
    ''' has focus is reselected after the reload, and 0 is used when nothing is focused.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim MaxId As Integer = CInt(gvSort.GetDataRow(gvSort.FocusedRowHandle)("ID").ToString)

        If C_Delete.WPV_PLAN_SORTIMENT(CStr(MaxId)) Then
            bolChange = True
            gvSort.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim row As DataRow = gvSort.GetDataRow(gvSort.FocusedRowHandle)
            If gvSort.FocusedRowHandle < 0 Then
                MaxId = 0
            Else
                MaxId = CInt(row("ID").ToString)
            End If
            RefreshGrid(MaxId)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel discards edits by reloading the editors from the focused row, or blanking them if
    ''' none.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        gvSort_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)

    End Sub

    ''' <summary>
    ''' Leaving the focused row is allowed only while bbiClose is enabled, which ties grid
    ''' navigation to the button state set by EnableButtons.
    ''' </summary>
    Private Sub gvAdrGruppe_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvSort.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled save button means an edit is pending, so the user is asked whether to save. On
    ''' Yes, a save that leaves the button enabled (validation failed) keeps the form open. No
    ''' cancels the edit, and Cancel aborts closing. The grid layout is stored only when closing
    ''' goes ahead.
    ''' </summary>
    Private Sub F_WPVSort_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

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

        C_Position.SaveFormDX(Me, {gcSort})

    End Sub

    ''' <summary>
    ''' One handler serves every export format; the clicked bar item is passed along with the grid
    ''' and its view.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles _
        bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick,
        bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcSort, gvSort, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcSort, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' The caption button of the export group opens the export popup menu at the mouse
        ' position.
        pmExport.ShowPopup(MousePosition)
    End Sub

    ''' <summary>
    ''' Double-clicking starts editing only when the edit button is usable. The hit test ignores
    ''' double-clicks on headers or empty space.
    ''' </summary>
    Private Sub gvSort_DoubleClick(sender As Object, e As EventArgs) Handles gvSort.DoubleClick

        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = sender
            Dim pt = view.GridControl.PointToClient(MousePosition)

            If view.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvAdrGruppe_RowCountChanged(sender As Object, e As EventArgs) Handles gvSort.RowCountChanged

        ' sender is late-bound here; the editors are refreshed whenever the row count changes and
        ' a data row is still focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvSort_FocusedRowChanged(gvSort, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Calculated revenue is ERLOS times MENGE with blanks counted as 0; for example, 12.5 and 4
    ''' give 50.
    ''' </summary>
    Private Sub ucnDErlos_ValueChanged() Handles ucnDErlos.ValueChanged
        ucnCalErlos.Value = If(ucnDErlos.Value = "", 0, ucnDErlos.Value) * If(ucnMenge.Value = "", 0, ucnMenge.Value)
    End Sub

    ''' <summary>
    ''' Same calculation as for ERLOS, so a change in either field updates CAL_ERLOS.
    ''' </summary>
    Private Sub ucnMengePlan_ValueChanged() Handles ucnMenge.ValueChanged
        ucnCalErlos.Value = If(ucnDErlos.Value = "", 0, ucnDErlos.Value) * If(ucnMenge.Value = "", 0, ucnMenge.Value)
    End Sub
End Class
