' Runs the browse and edit dialog over TSP_UFAKT_TRANSP rows. ValueData fills the four lookup
' editors and RefreshGrid loads the joined rows into gcUfakt. Each focus change copies the focused
' row into the editors and returns the buttons to browse mode. New, Copy and Edit switch to edit
' mode and record the mode in bbiNeu.Tag ("NEW" or "") and the starting button in lastButton. Save
' and UniqueValue read both. While editing, the enabled state of bbiClose and bbiSpeichern is what
' BeforeLeaveRow and FormClosing use to tell the modes apart.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports ValvaLia
Imports JalviVia

Partial Public Class F_A_TSP_UFAKT_TRANSP
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Each lookup lists ID, KURZ and LANG, leaves out rows flagged UNZULASSIG and sorts by LDNR.
    ''' The unit list is further limited to rows with HOLZ = 1.
    ''' </summary>
    Private Sub ValueData()
        ' Warengruppe
        C_Comm.uchSQL(uchHA, "SELECT T_HOLZART.ID, T_HOLZART.KURZ,T_HOLZART.LANG " & _
                " FROM T_HOLZART WHERE ISNULL(T_HOLZART.UNZULASSIG,0)=0 ORDER BY T_HOLZART.LDNR")
        C_Comm.uchSQL(uchHS, "SELECT T_HOLZSORTE.ID, T_HOLZSORTE.KURZ,T_HOLZSORTE.LANG " & _
                " FROM T_HOLZSORTE WHERE ISNULL(T_HOLZSORTE.UNZULASSIG,0)=0 ORDER BY T_HOLZSORTE.LDNR")
        C_Comm.uchSQL(uchGKL, "SELECT T_GKL.ID, T_GKL.KURZ,T_GKL.LANG " & _
                " FROM T_GKL WHERE ISNULL(T_GKL.UNZULASSIG,0)=0 ORDER BY T_GKL.LDNR")
        C_Comm.uchSQL(uchME, "SELECT T_ME.ID, T_ME.KURZ,T_ME.LANG " & _
        " FROM T_ME WHERE ISNULL(T_ME.UNZULASSIG,0)=0 AND ISNULL(HOLZ,0) = 1 ORDER BY T_ME.LDNR")
    End Sub

    Private Sub RefreshGrid(pSelID As Integer)

        ' LEFT JOINs keep rows whose lookup ID is null or unmatched; such rows show empty short
        ' and long texts. IDs and both texts are selected because FocusedRowChanged copies all
        ' three into each lookup editor.
        Dim sql As String = "SELECT TSP_UFAKT_TRANSP.ID, TSP_UFAKT_TRANSP.ORDNUNG," &
            "TSP_UFAKT_TRANSP.ID_T_HOLZART, T_HOLZART.KURZ AS T_HOLZART_KURZ, T_HOLZART.LANG AS T_HOLZART_LANG," &
            "TSP_UFAKT_TRANSP.ID_T_HOLZSORTE, T_HOLZSORTE.KURZ AS T_HOLZSORTE_KURZ, T_HOLZSORTE.LANG AS T_HOLZSORTE_LANG," &
            "TSP_UFAKT_TRANSP.ID_T_GKL, T_GKL.KURZ AS T_GKL_KURZ, T_GKL.LANG AS T_GKL_LANG," &
            "TSP_UFAKT_TRANSP.ID_T_ME, T_ME.KURZ AS T_ME_KURZ, T_ME.LANG AS T_ME_LANG," &
            "TSP_UFAKT_TRANSP.UFAKT1, TSP_UFAKT_TRANSP.UFAKT2," &
            "TSP_UFAKT_TRANSP.UFAKT3, TSP_UFAKT_TRANSP.UFAKT4 " &
            "FROM TSP_UFAKT_TRANSP " &
            "LEFT JOIN T_HOLZART ON T_HOLZART.ID = TSP_UFAKT_TRANSP.ID_T_HOLZART " &
            "LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = TSP_UFAKT_TRANSP.ID_T_HOLZSORTE " &
            "LEFT JOIN T_GKL ON T_GKL.ID = TSP_UFAKT_TRANSP.ID_T_GKL " &
            "LEFT JOIN T_ME ON T_ME.ID = TSP_UFAKT_TRANSP.ID_T_ME " &
            "ORDER BY  TSP_UFAKT_TRANSP.ID"
        gcUfakt.DataSource = C_Data.Table(sql)
        ' The ID column caption comes from localized text 262 and is read back from the collection
        ' by that same key.
        Dim sqlCapt As Collection = C_Loc.LoadColString(0, "262", "")

        With gvUfakt
            For i As Integer = 0 To .Columns.Count - 1
                ' Columns not named here, such as the ID_T_* and *_LANG fields, are hidden but
                ' stay in the data rows that FocusedRowChanged reads.
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = CStr(sqlCapt("262"))
                    Case "ORDNUNG" : .Columns(i).Caption = ucnOrdnung.ValueCaption
                    Case "T_HOLZART_KURZ" : .Columns(i).Caption = uchHA.ValueCaption
                    Case "T_HOLZSORTE_KURZ" : .Columns(i).Caption = uchHS.ValueCaption
                    Case "T_GKL_KURZ" : .Columns(i).Caption = uchGKL.ValueCaption
                    Case "T_ME_KURZ" : .Columns(i).Caption = uchME.ValueCaption
                    Case "UFAKT1" : .Columns(i).Caption = ucnUfakt1.ValueCaption
                    Case "UFAKT2" : .Columns(i).Caption = ucnUfakt2.ValueCaption
                    Case "UFAKT3" : .Columns(i).Caption = ucnUfakt3.ValueCaption
                    Case "UFAKT4" : .Columns(i).Caption = ucnUfakt4.ValueCaption
                    Case Else : .Columns(i).Visible = False

                End Select
            Next

            .ClearGrouping()
            gcUfakt.ForceInitialize()
            .OptionsSelection.EnableAppearanceFocusedCell = False
            Dim locRow As Integer
            ' An Integer 0 equals Nothing, so RefreshGrid(0) skips reselection and the grid keeps
            ' its own focus. Otherwise the search starts at row handle 0, because locRow is still
            ' 0.
            If pSelID <> Nothing Then
                locRow = .LocateByDisplayText(locRow, .Columns("ID"), CStr(pSelID))
                ' Integer.MinValue is the grid's invalid row handle, returned when no row shows
                ' that ID.
                If locRow <> Integer.MinValue Then
                    .FocusedRowHandle = locRow
                    ' Called directly so the editors are reloaded even if the handle did not
                    ' change and the event did not fire.
                    gvUfakt_FocusedRowChanged(Nothing, Nothing)
                End If
            End If
        End With

    End Sub

    Private Sub gvUfakt_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvUfakt.FocusedRowChanged
        ' dr is read before the handle check but is used only in the Else branch, where the handle
        ' is a data row.
        Dim dr As DataRow = gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle)
        ' A negative handle, as in an empty grid, clears every editor.
        If gvUfakt.FocusedRowHandle < 0 Then
            ucnOrdnung.Value = ""
            uchHA.ValueID = ""
            uchHA.Value = ""
            uchHA.ValueLong = ""
            uchHS.ValueID = ""
            uchHS.Value = ""
            uchHS.ValueLong = ""
            uchGKL.ValueID = ""
            uchGKL.Value = ""
            uchGKL.ValueLong = ""
            uchME.ValueID = ""
            uchME.Value = ""
            uchME.ValueLong = ""
            ucnUfakt1.Value = ""
            ucnUfakt2.Value = ""
            ucnUfakt3.Value = ""
            ucnUfakt4.Value = ""
        Else
            ucnOrdnung.Value = dr.Item("ORDNUNG").ToString
            uchHA.ValueID = dr.Item("ID_T_HOLZART").ToString
            uchHA.Value = dr.Item("T_HOLZART_KURZ").ToString
            uchHA.ValueLong = dr.Item("T_HOLZART_LANG").ToString
            uchHS.ValueID = dr.Item("ID_T_HOLZSORTE").ToString
            uchHS.Value = dr.Item("T_HOLZSORTE_KURZ").ToString
            uchHS.ValueLong = dr.Item("T_HOLZSORTE_LANG").ToString
            uchGKL.ValueID = dr.Item("ID_T_GKL").ToString
            uchGKL.Value = dr.Item("T_GKL_KURZ").ToString
            uchGKL.ValueLong = dr.Item("T_GKL_LANG").ToString
            uchME.ValueID = dr.Item("ID_T_ME").ToString
            uchME.Value = dr.Item("T_ME_KURZ").ToString
            uchME.ValueLong = dr.Item("T_ME_LANG").ToString
            ucnUfakt1.Value = dr.Item("UFAKT1").ToString
            ucnUfakt2.Value = dr.Item("UFAKT2").ToString
            ucnUfakt3.Value = dr.Item("UFAKT3").ToString
            ucnUfakt4.Value = dr.Item("UFAKT4").ToString
        End If
        ' Every focus change ends in browse mode, and the edit, delete and copy buttons are
        ' recomputed for the new handle.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Copy keeps the focused row's values in the editors and only switches to insert mode, so Save
    ''' treats them as a new record.
    ''' </summary>
    Private Sub bbiNeuUndKopie_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeuUndKopie.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        lastButton = bbiNeuUndKopie
        ucnOrdnung.Focus()

    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        lastButton = bbiNeu
        ucnOrdnung.Value = ""
        uchHA.ValueID = ""
        uchHA.Value = ""
        uchHA.ValueLong = ""
        uchHS.ValueID = ""
        uchHS.Value = ""
        uchHS.ValueLong = ""
        uchGKL.ValueID = ""
        uchGKL.Value = ""
        uchGKL.ValueLong = ""
        uchME.ValueID = ""
        uchME.Value = ""
        uchME.ValueLong = ""
        ucnUfakt1.Value = ""
        ucnUfakt2.Value = ""
        ucnUfakt3.Value = ""
        ucnUfakt4.Value = ""
        ucnOrdnung.Focus()

    End Sub

    ''' <summary>
    ''' An empty Tag makes Save and UniqueValue work on the focused row's ID.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)
        bbiNeu.Tag = ""
        lastButton = bbiBearbeiten
        ucnOrdnung.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' If a required field is empty, nothing is saved and the dialog stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' UniqueValue returns a row count. Any nonzero count converts to True and blocks the
            ' save. For example, a count of 1 means another row already has the same five fields.
            If CBool(UniqueValue()) Then
                ' The message lists the captions of the five fields that must be unique together.
                C_MssgBox.Meldung("FE-SD-01{" & ucnOrdnung.ValueCaption & " + " & uchHA.ValueCaption & " + " & uchHS.ValueCaption & " + " & uchGKL.ValueCaption & " + " & uchME.ValueCaption & "}", LanviVo.ucMssgBoxTyp.Warning, "", "")
                ucnOrdnung.Focus()
                Exit Sub
            End If
            Dim selID As Integer = 0
            If bbiNeu.Tag = "NEW" Then
                selID = 0
            Else
                ' In edit mode BeforeLeaveRow keeps focus on the edited row, so the focused row is
                ' the one being updated.
                selID = CInt(gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle).Item("ID").ToString)
            End If

            ' Each column name is paired with the editor whose value is written. selID 0 stands
            ' for insert mode.
            LanviVo.C_Layout.ExecuteFormatSQL("TSP_UFAKT_TRANSP", "ID", selID,
                                      {{"ORDNUNG", ucnOrdnung},
                                      {"ID_T_HOLZART", uchHA},
                                      {"ID_T_HOLZSORTE", uchHS},
                                      {"ID_T_GKL", uchGKL},
                                      {"ID_T_ME", uchME},
                                      {"UFAKT1", ucnUfakt1},
                                      {"UFAKT2", ucnUfakt2},
                                      {"UFAKT3", ucnUfakt3},
                                      {"UFAKT4", ucnUfakt4}})
            EnableButtons(True)
            ' After an insert selID is still 0, so the grid does not look for the new row.
            RefreshGrid(selID)
            ' Focus returns to the button that started editing.
            C_focus.SetFocus(Me, lastButton)
        End If

    End Sub


    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim selID As Integer = CInt(gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle).Item("ID").ToString)
        ' If C_Delete returns False, nothing changes.
        If C_Delete.TSP_UFAKT_TRANSP(CStr(selID)) Then
            ' Removing the row from the bound table moves grid focus. DoEvents lets that happen
            ' before the handle is read again.
            gvUfakt.GetFocusedDataRow().Delete()
            Application.DoEvents()
            Dim dr As DataRow = gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle)
            ' With no row left the handle is negative, and 0 makes RefreshGrid skip reselection.
            If gvUfakt.FocusedRowHandle < 0 Then
                selID = 0
            Else
                selID = CInt(dr.Item("ID").ToString)
            End If
            RefreshGrid(selID)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        ' Cancel throws away the edits by reloading the editors from the focused row.
        gvUfakt_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)

    End Sub

    Private Sub gvUfakt_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvUfakt.BeforeLeaveRow
        ' Close is enabled only in browse mode, so a row cannot be left while it is being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_TSP_UFAKT_TRANSP_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Save is enabled only in edit mode, which means there may be unsaved changes.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")

                Case MsgBoxResult.Yes
                    ' If validation or the duplicate check stops the save, Save stays enabled and
                    ' the close is cancelled.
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
        ' The grid layout is stored only when the close goes ahead.
        C_Position.SaveFormDX(Me, {gcUfakt})

    End Sub
    ''' <summary>
    ''' One handler serves every export format; e.Item tells C_Grid.Export which one was clicked.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLSX.ItemClick
        C_Grid.Export(gcUfakt, gvUfakt, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcUfakt, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition())
    End Sub

    ''' <summary>
    ''' Enter in the last factor field moves focus to Save.
    ''' </summary>
    Private Sub ucnUfakt_ValuePressEnter() Handles ucnUfakt4.ValuePressEnter
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub
    ''' <summary>
    ''' Tab in either direction from the last factor field also moves to Save.
    ''' </summary>
    Private Sub ucnUfakt_ValuePressTab(forward As Boolean) Handles ucnUfakt4.ValuePressTab
        C_Focus.SetFocus(Me, bbiSpeichern)
    End Sub

    Private Function UniqueValue() As Object
        ' Counts rows that match order number, unit, class, wood type and grade. An empty editor
        ' is matched with IS NULL. For example, order 2 with every lookup empty gives ID_T_ME IS
        ' NULL … AND ORDNUNG = '2'. The factors UFAKT1 to UFAKT4 are not compared. In edit mode
        ' the focused row's own ID is excluded, so saving it unchanged is not a clash.
        Dim obj As Object = C_Data.Table("SELECT COUNT(TSP_UFAKT_TRANSP.ID) AS POCET " &
                                         " FROM TSP_UFAKT_TRANSP WHERE TSP_UFAKT_TRANSP.ID_T_ME " & If(uchME.ValueID = "", " IS NULL ", "= " & SqlText(uchME.ValueID)) &
                                         " AND TSP_UFAKT_TRANSP.ID_T_GKL " & If(uchGKL.ValueID = "", " IS NULL ", "= " & SqlText(uchGKL.ValueID)) &
                                         " AND TSP_UFAKT_TRANSP.ID_T_HOLZART " & If(uchHA.ValueID = "", " IS NULL ", "= " & SqlText(uchHA.ValueID)) &
                                         " AND TSP_UFAKT_TRANSP.ID_T_HOLZSORTE " & If(uchHS.ValueID = "", " IS NULL ", "= " & SqlText(uchHS.ValueID)) &
                                         " AND TSP_UFAKT_TRANSP.ORDNUNG " & If(ucnOrdnung.Value = "", " IS NULL ", "= " & SqlText(ucnOrdnung.Value)) &
                                         If(bbiNeu.Tag = "NEW", "", "AND ID <> " & gvUfakt.GetDataRow(gvUfakt.FocusedRowHandle).Item("ID").ToString)).Rows(0).Item("POCET")
        Return obj
    End Function

    Private Function SqlText(pValue As String) As String
        ' Wraps the value in single quotes and doubles any quote inside, so O'K becomes 'O''K'.
        Return "'" & pValue.Replace("'", "''") & "'"
    End Function

    Private Sub gvUfakt_DoubleClick(sender As Object, e As EventArgs) Handles gvUfakt.DoubleClick
        ' A double-click starts editing only when Edit is enabled and shown, and only when it hits
        ' a data row, not a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim gView As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim p As Point = gView.GridControl.PointToClient(MousePosition())
            Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = gView.CalcHitInfo(p)
            If hitInfo.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If

    End Sub

    Private Sub gvUfakt_RowCountChanged(sender As Object, e As EventArgs) Handles gvUfakt.RowCountChanged
        ' sender is late-bound here. The editors are reloaded whenever the row count changes and a
        ' data row is still focused, for example after rows are loaded or deleted.
        If Not IsNothing(sender.GetDatarow(sender.FocusedRowHandle)) Then
            gvUfakt_FocusedRowChanged(gvUfakt, Nothing)
        End If
    End Sub


End Class
