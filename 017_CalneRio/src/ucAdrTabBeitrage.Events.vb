' Event handlers and helpers of a user control that lists an address's contribution records in a
' grid and edits the focused one in the gcBeitrages group box. Focusing a row copies its fields
' into the editors, and edits to most of those editors re-run CalcBeitrag to update the calculated
' and final contribution. Toolbar buttons route to ActionEdit, ActionSave, ActionDelete and
' ActionEditCancel. ActionEdit stores "NEW" or "" in bbiNeu.Tag, and UniqueBeitrag reads that
' marker later. Leaving a grid row is refused while bbiClose is disabled.
Imports DorlaVex.C_Data
Imports LanviVo

Imports CalbeTra
Imports JalviVia.C_Layout
Imports JalviVia.C_PrintXtra

Partial Public Class ucAdrTabBeitrage
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Returns False when the tab is read-only, no row is focused, or the custom edit check
    ''' refuses; otherwise it prepares the editors and calls EnableButtons(False).
    ''' </summary>
    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' The marker is set before any check, so it reflects the requested mode even when the
        ' method then returns False.
        bbiNeu.Tag = IIf(pNew, "NEW", "")

        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Return False
        End If

        If pNew Then
            ' The forest area is kept across the clearing because ClearGroupBoxControlsValue
            ' empties every editor in gcBeitrages.
            Dim sKey = ucnWaldflacheWB.Value
            ClearGroupBoxControlsValue(gcBeitrages)
            ucnWaldflacheWB.Value = sKey
        Else
            If (gvBeitrag.FocusedRowHandle < 0) Then
                C_MssgBox.Meldung("FE-GL-01") 'Do Item wählen
                Return False
            End If

            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False

            If CInt("0" + gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle).Item("ID").ToString) = 0 Then 'Nenue kommt von Fkontoauzug Klik auf leere Zeile:
                ActionEdit(True)
                Return True
            End If
        End If
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvBeitrag)

        ' Only new records start with a fixed contribution of 0.00; editing keeps the loaded
        ' value.
        If pNew Then ucnFixBeitrag.Value = c_format.to_string(0, "0.00")
        ucnFixBeitrag.Focus()
        EnableButtons(False)
        Return True
    End Function

    Private Sub gvBeitrag_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBeitrag.FocusedRowChanged
        With gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle)
            ' A negative handle means no data row is focused, so the editors are cleared instead
            ' of filled.
            If (gvBeitrag.FocusedRowHandle < 0) Then
                ClearGroupBoxControlsValue(gcBeitrages)
            Else
                ucnFixBeitrag.Value = c_format.to_string(.Item("FIXBEITRAG"), "0.00")
                ucnFlache.Value = c_format.to_string(.Item("FLACHE"), "0.0000")
                ucnWeitere.Value = c_format.to_string(.Item("WEITERE"), "0.00")
                uccAngefangene.ValueChecked = .Item("ANGEFANGENE")
                ucnFlachenBeitrag.Value = c_format.to_string(.Item("FLACHENBEIRTRAG"), "0.00")
                ucnWaldflacheWB.Value = c_format.to_string(.Item("FLAECHE_WALD"), "0.0000")
                ucnBeitragMin.Value = .Item("MIN_BEITRAG").ToString
                ' Prepending 0 keeps the ID numeric when the field is empty: "" gives "0" and "12"
                ' gives "012".
                uchBeitragTyp.ValueID = 0 & .Item("ID_T_BEITRAGTYP").ToString
                uchBeitragTyp.Value = .Item("BEITRAG_TYPNUMMER").ToString
                uchBeitragTyp.ValueLong = .Item("BEITRAG_TYPLANG").ToString
                ' Called explicitly because ucnWaldflacheWB and ucnWeitere are not among the
                ' controls whose ValueChanged re-runs the calculation.
                CalcBeitrag()
            End If
        End With
        EnableButtons(True)
    End Sub

    '15.02.2023 RefreshData con overvolgt RowCountChanged
    Private Sub gvBeitrag_RowCountChanged(sender As Object, e As EventArgs) Handles gvBeitrag.RowCountChanged
        ' The editors are reloaded only when a data row is actually focused.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvBeitrag_FocusedRowChanged(gvBeitrag, Nothing)
    End Sub

    Private Sub gvBeitrag_DoubleClick(sender As Object, e As EventArgs) Handles gvBeitrag.DoubleClick
        ' Double-click acts only when editing is allowed and the edit button is visible, so a
        ' hidden edit function cannot be reached through the grid.
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then 'sonst kann Ing does auch ausgeblendet sein und dann wir es anzeit
            Dim pView As DevExpress.XtraGrid.Views.Grid.GridView
            pView = sender
            ' The screen mouse position is mapped to grid coordinates so that clicks on headers or
            ' empty space are ignored.
            Dim pPoint As Point = pView.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = pView.CalcHitInfo(pPoint)
            If info.InRow AndAlso info.RowHandle >= 0 Then
                ' A row without an ID starts a new record instead of editing.
                If pView.GetDataRow(info.RowHandle).Item("ID").ToString = "" Then
                    bbiNeu.PerformClick()
                    Exit Sub
                End If
                bbiBearbeiten.PerformClick()
            End If
        End If
        'Entweder Bearbeiten oder Neu aufrufen
    End Sub

    Private Sub gvBeitrag_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBeitrag.BeforeLeaveRow

        ' Locks the grid selection while bbiClose is disabled, keeping the editors tied to the row
        ' being edited.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub ucnBeitrage_ValueChanged() Handles ucnBeitragMin.ValueChanged,
        ucnFlachenBeitrag.ValueChanged, uccAngefangene.ValueChanged, ucnFlache.ValueChanged, ucnFixBeitrag.ValueChanged
        CalcBeitrag()

    End Sub

    Private Function bbiBearbeitenEnabled() As Boolean
        Return bbiBearbeiten.Enabled = True AndAlso IsReadOnly = False AndAlso Not gvBeitrag.FocusedRowHandle < 0
    End Function

    ''' <summary>
    ''' When the forest area WB exceeds the base area, the excess is charged at the further rate and
    ''' the base area (or WB if the base is 0) at the area rate; otherwise WB is charged at the area
    ''' rate. The fixed part is added, and the minimum is applied as a floor.
    ''' </summary>
    Private Sub CalcBeitrag()

        Dim pBeitragSum As Decimal = 0
        Dim pBeitragFixSum As Decimal = 0
        Dim pWaldBeitrag As Decimal = 0

        ' Empty editors count as zero.
        Dim pWaldWB As Decimal = If(ucnWaldflacheWB.Value = "", 0, ucnWaldflacheWB.Value)
        Dim pBeitragFlache As Decimal = If(ucnFlachenBeitrag.Value = "", 0, ucnFlachenBeitrag.Value)
        Dim pWaldFlache As Decimal = If(ucnFlache.Value = "", 0, ucnFlache.Value)
        Dim pBeitragWeitere As Decimal = If(ucnWeitere.Value = "", 0, ucnWeitere.Value)

        If pWaldWB > pWaldFlache Then
            If uccAngefangene.ValueChecked Then
                ' Example: WB 5.3, base 2, further rate 10, area rate 20, with partial units
                ' checked: Ceiling(3.3)=4, so 4*10 + 2*20 = 80; unchecked gives 3.3*10 + 40 = 73.
                pBeitragFixSum = (Math.Ceiling(pWaldWB - pWaldFlache)) * pBeitragWeitere + (If(pWaldFlache = 0, Math.Ceiling(pWaldWB), pWaldFlache)) * pBeitragFlache
            Else
                pBeitragFixSum = (pWaldWB - pWaldFlache) * pBeitragWeitere + (If(pWaldFlache = 0, pWaldWB, pWaldFlache)) * pBeitragFlache
            End If
        Else
            If uccAngefangene.ValueChecked Then
                ' With partial units checked, 2.4 becomes 3 before multiplying by the area rate.
                pWaldBeitrag = (Math.Ceiling(pWaldWB)) * pBeitragFlache

            Else
                pWaldBeitrag = pWaldWB * pBeitragFlache
            End If
        End If
        ' Only one of pWaldBeitrag and pBeitragFixSum is non-zero, depending on the branch taken
        ' above.
        ucnBeitragCalc.Value = IIf(ucnFixBeitrag.Value = "", 0, ucnFixBeitrag.Value) + pWaldBeitrag + pBeitragFixSum

        ' Example: calculated 73 with minimum 100 gives a final sum of 100.
        If c_format.to_decimal(ucnBeitragCalc.Value) < c_format.to_decimal(ucnBeitragMin.Value) Then
            ucnBeitragSum.Value = ucnBeitragMin.Value
        Else
            ucnBeitragSum.Value = ucnBeitragCalc.Value

        End If
    End Sub

    Private Function UniqueBeitrag() As Boolean
        ' When editing, the focused record is excluded so it does not count against itself; the
        ' "0" literal before each ID keeps the SQL numeric.
        Dim sID_ADR_BEITRAEGE As String = If(bbiNeu.Tag = "NEW", "", " AND ADR_BEITRAEGE.ID <> 0" + gvBeitrag.GetDataRow(gvBeitrag.FocusedRowHandle).Item("ID").ToString)
        Dim sSql As String = "SELECT COUNT(ADR_BEITRAEGE.ID) AS POCET" &
                                    "  FROM ADR_BEITRAEGE " &
                                    " WHERE " & " ADR_BEITRAEGE.ID_T_BEITRAGTYP =0" & CLng(Val("0" & uchBeitragTyp.ValueID)) & " AND ADR_BEITRAEGE.ID_ADR =0" & IdAdr & sID_ADR_BEITRAEGE
        ' The count is converted to Boolean, so the result is True whenever at least one other
        ' record with this type exists for the address.
        Return Table(sSql).Rows(0).Item("POCET")

    End Function

    ''' <summary>
    ''' Returns True only when the user confirms and the delete procedure runs without an exception;
    ''' failures show the exception text.
    ''' </summary>
    Private Function ADR_BEITRAEGE(pIdAdrBeitraege As Integer) As Boolean
        Dim pDeleted As Boolean = False

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then

            Try   ' Löschen Ansetzbeitrag
                ExecuteSQL("midetor_ADR_BEITRAEGE_DEL", ParBindInt32("ID", pIdAdrBeitraege),
                                                    ParBindInt32("ID_USERS", C_SharedData.ID_User))
                pDeleted = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}") 'Löschen nicht gelungen
            End Try

        End If
        Return pDeleted
    End Function

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' A still-enabled save button is taken as a failed or refused save, so the form then stays
        ' open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()

    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A subscribed host handles closing; without a subscriber the parent form, if any, is
        ' closed.
        If Not OnButtonCloseClickEvent Is Nothing Then RaiseEvent OnButtonCloseClick() Else ParentForm?.Close()
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick,
                                                                                                           bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick,
                                                                                                           bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        c_grid.Export(gcBeitrag, gcBeitrag.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        DruckPreview(gcBeitrag, Me.Text + "      ", 1)
    End Sub


    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        With New F_Alert
            .RunInForm("ADR", IdAdr)
            ' The alert form is disposed after RunInForm returns.
            .Dispose()
        End With
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvBeitrag)
    End Sub

    Private Function IdAdrText() As String
        Return CStr(IdAdr)
    End Function

    Private Sub ItemSaved(pIdItem As Integer)
        ResetAfterEdit()
    End Sub

    Private Sub ResetAfterEdit()
        ' Buttons are re-enabled before the reload so the grid can change rows again.
        EnableButtons(True)
        RefreshData(0)
    End Sub

End Class
