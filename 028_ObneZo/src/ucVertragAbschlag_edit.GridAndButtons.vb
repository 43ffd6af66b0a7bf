' Edits a contract's deduction rows in a grid bound to VERTRAG_ABSCHLAG. The per-type flags in
' colErr decide which cells may be edited, which are cleared when the type changes and which are
' required on save. Run loads the type flags and the template relation, then, unless the control
' opens straight in edit mode, builds the template menu and loads the grid. EnableButtons switches
' between view and edit mode. Saving checks all rows, writes them back by reusing the stored IDs
' in ascending order, deletes the leftover IDs and reloads the grid; choosing a template also
' stores and reloads, and both set _bolChange.
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports JalviVia
Imports MidetorLocCore

Partial Public Class ucVertragAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ' Grid handlers as in ucAbschlag_edit (the invoice deductions). colErr holds, per deduction type,
    ' the edit flags: 0 WERT, 1 SUBSET_DEF, 2 WERT_LINE, 3 SKONTO, 4 the tax fields.

    Private Function TypAllows(pTyp As String, pFlag As Integer) As Boolean
        ' An empty type, or a type ID that is not a key of colErr, allows nothing, so a row
        ' without a type has every flagged cell locked.
        Return pTyp <> "" AndAlso colErr.Contains(pTyp) AndAlso colErr(pTyp)(pFlag) = True
    End Function

    Private Sub gvMain_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMain.CellValueChanging
        ' e.Value is the new type ID, so the clearing below works on the type being chosen rather
        ' than the one still in the row.
        If e.Column.FieldName <> "ID_T_ABSCHLAG_TYP" Then Exit Sub
        ' Fields the new deduction type does not allow are cleared.
        Dim strTyp As String = e.Value.ToString
        If Not TypAllows(strTyp, 0) Then gvMain.SetRowCellValue(e.RowHandle, "WERT", DBNull.Value)
        If Not TypAllows(strTyp, 1) Then
            gvMain.SetRowCellValue(e.RowHandle, "CHKSUBSET_DEF", False)
            gvMain.SetRowCellValue(e.RowHandle, "SUBSET_DEF", DBNull.Value)
        End If
        If Not TypAllows(strTyp, 2) Then gvMain.SetRowCellValue(e.RowHandle, "WERT_LINE", DBNull.Value)
        ' SKONTO is not only cleared but set from the flag, so a type that allows discount turns
        ' it on and every other type turns it off.
        gvMain.SetRowCellValue(e.RowHandle, "SKONTO", TypAllows(strTyp, 3))
    End Sub

    Private Sub gvMain_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        ' Negative handles are not data rows, so they get no bold font, error marks or locking.
        If e.RowHandle < 0 Then Exit Sub
        Dim cell As GridCellInfo = DirectCast(e.Cell, GridCellInfo)
        ' Rows not yet stored are shown in bold.
        If gvMain.GetRowCellValue(e.RowHandle, "ID_T_ABSCHLAG").ToString = "" Then
            cell.Appearance.Font = New Font(cell.Appearance.Font.FontFamily, cell.Appearance.Font.Size, FontStyle.Bold)
        End If
        Dim strTyp As String = gvMain.GetRowCellValue(e.RowHandle, "ID_T_ABSCHLAG_TYP").ToString
        ' After a failed save the missing required cells are marked.
        If bolSave Then
            ' These are the same three checks that bbiSpeichern_ItemClick uses. The missing type
            ' is marked on colSTATISTIK, the column Run gives the T_ABSCHLAG_TYP lookup, and WERT
            ' counts as required only when the type allows it.
            Select Case e.Column.Name
                Case colSTATISTIK.Name
                    If strTyp = "" Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                Case colWERT.Name
                    If gvMain.GetRowCellValue(e.RowHandle, "WERT").ToString = "" AndAlso TypAllows(strTyp, 0) Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                Case colBEZEICHNUNG.Name
                    If gvMain.GetRowCellValue(e.RowHandle, "BEZEICHNUNG").ToString = "" Then C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
            End Select
        End If
        ' Cells the deduction type does not allow are shown disabled.
        Dim bolLocked As Boolean = False
        Select Case e.Column.Name
            ' The column-to-flag mapping matches gvMain_ShowingEditor, so exactly the greyed cells
            ' are the ones whose editor is cancelled.
            Case colchkSubSet.Name, colSubSet.Name : bolLocked = Not TypAllows(strTyp, 1)
            Case colWERT.Name : bolLocked = Not TypAllows(strTyp, 0)
            Case colMwstWieHolz.Name, colMwst.Name : bolLocked = Not TypAllows(strTyp, 4)
            Case colSkonto.Name : bolLocked = Not TypAllows(strTyp, 3)
            Case colWERT_LINE.Name : bolLocked = Not TypAllows(strTyp, 2)
        End Select
        If bolLocked Then
            cell.Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default).Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
        End If
    End Sub

    Private Sub gvMain_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor
        ' ShowingEditor concerns the focused cell, so the type is read from the focused row and
        ' the field from the focused column.
        Dim strTyp As String = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_T_ABSCHLAG_TYP").ToString
        Select Case gvMain.FocusedColumn.FieldName
            Case "WERT" : e.Cancel = Not TypAllows(strTyp, 0)
            Case "MWST_WIE_HOLZ", "ID_T_MWST" : e.Cancel = Not TypAllows(strTyp, 4)
            ' CHKSUBSET_DEF only shows whether a subset is set; it changes through the subset selection.
            Case "CHKSUBSET_DEF" : e.Cancel = True
            Case "SUBSET_DEF" : e.Cancel = Not TypAllows(strTyp, 1)
            Case "WERT_LINE" : e.Cancel = Not TypAllows(strTyp, 2)
            Case "SKONTO" : e.Cancel = Not TypAllows(strTyp, 3)
        End Select
    End Sub

    Private Sub gvMain_DoubleClick(sender As Object, e As EventArgs) Handles gvMain.DoubleClick
        ' A double click over a row starts editing while the edit button is enabled and visible.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            ' The hit test at the current mouse position keeps double clicks on headers or empty
            ' space from starting edit mode.
            Dim gv As GridView = sender
            If gv.CalcHitInfo(gv.GridControl.PointToClient(Control.MousePosition)).InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub gvMain_InitNewRow(sender As Object, e As InitNewRowEventArgs) Handles gvMain.InitNewRow
        ' The new row's LINE is the view's row count at the moment the row is initialised.
        gvMain.SetRowCellValue(e.RowHandle, "LINE", gvMain.RowCount)
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub sbAdd_Click(sender As Object, e As EventArgs) Handles sbAdd.Click
        gvMain.AddNewRow()
        ' AddNewRow places the new row after the DataRowCount data rows, so this handle is checked
        ' as the new-item row before the defaults are written.
        Dim r As Integer = gvMain.GetRowHandle(gvMain.DataRowCount)
        If gvMain.IsNewItemRow(r) Then
            gvMain.SetRowCellValue(r, "MWST_WIE_HOLZ", True)
            gvMain.SetRowCellValue(r, "SKONTO", False)
            gvMain.SetRowCellValue(r, "WHEN_0_UNTERDRUCK", False)
            ' The default revenue flag is True only when option ZUSCHLAGE_ERLOSREL is exactly 1.
            gvMain.SetRowCellValue(r, "ERLOESRELEVANT", LanviVo.C_Optionen.GetNumber("ZUSCHLAGE_ERLOSREL") = 1)
            ' Commits the defaults so the row leaves its new-item state.
            gvMain.UpdateCurrentRow()
        End If
    End Sub

    ''' <summary>
    ''' Renumbers LINE without a gap for the focused row, then deletes it.
    ''' </summary>
    Private Sub sbDelete_Click(sender As Object, e As EventArgs) Handles sbDelete.Click
        ' Without a focused data row nothing is renumbered or deleted.
        If gvMain.FocusedRowHandle < 0 Then Exit Sub
        Dim i As Integer = 1
        ' The counter does not advance past the focused row, so the row after it reuses that
        ' number. With rows A, B, C, D and C focused, they get 1, 2, 3, 3, and once C is deleted
        ' they read 1, 2, 3.
        For n As Integer = 0 To gvMain.RowCount - 1
            gvMain.SetRowCellValue(gvMain.GetRowHandle(n), "LINE", i)
            If gvMain.GetRowHandle(n) <> gvMain.FocusedRowHandle Then i += 1
        Next
        gvMain.DeleteRow(gvMain.FocusedRowHandle)
    End Sub

    ''' <summary>
    ''' sender is read late-bound through its checked property.
    ''' </summary>
    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' The check state is written to the focused row at once.
        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "CHKSUBSET_DEF", sender.checked)
    End Sub

    Private Sub RepositoryItemCheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit2.CheckedChanged
        ' With VAT as for the wood, the row's own rate no longer applies.
        If sender.checked Then gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "ID_T_MWST", DBNull.Value)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' The control sits in a widget document; SC_CLOSE is posted to the document's window.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(ParentForm, CType(CType(Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document, DevExpress.XtraBars.Docking2010.Views.BaseDocument).Control.Parent.Handle, 61728)
    End Sub

    Private Sub gvMain_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvMain.SelectionChanged

    End Sub

    ''' <summary>
    ''' Loads the contract's deductions as ucAbschlag_edit.Run does for an invoice. pEdit opens the
    ''' control directly in edit mode without reloading the grid.
    ''' </summary>
    Public Sub Run(ByVal pIdVertragKopf As Integer, ByVal pReadOnly As Boolean, ByVal pEdit As Boolean)
        ' These fields come first because the template menu, the grid query and saving all read
        ' ID_VertragKopf and bolReadOnly.
        ID_VertragKopf = pIdVertragKopf
        bolReadOnly = pReadOnly
        _bolChange = False
        C_Loc.LoadFormStrings(Me, True)
        ' The type lookup shows LANG and the VAT lookup shows KURZ ordered by LDNR; both lists are
        ' reloaded on every Run.
        colSTATISTIK.ColumnEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table("SELECT ID,LANG FROM T_ABSCHLAG_TYP"))
        colMwst.ColumnEdit = C_GridDX.FormatLookUpEdit(DorlaVex.C_Data.Table("SELECT ID,KURZ FROM T_MWST ORDER BY LDNR"))
        colBEZEICHNUNG.ColumnEdit = C_GridDX.FormatColText(250)
        colWERT.ColumnEdit = C_GridDX.FormatColNum("-###,##0.00")
        ' colErr is keyed by the deduction type ID, with the flags TypAllows reads.
        colErr.Clear()
        ' Flag 0 is 1 when the type is a percentage over MENGE_AUS 'SUMME' or is marked
        ' IST_BRUTTO_CALC. For example, MENGE_AUS 'SUMME' with IST_PROZENT 1 and IST_BRUTTO_CALC 0
        ' gives 1, so WERT is editable and required.
        Dim dtAbschlagDef As DataTable = DorlaVex.C_Data.Table("SELECT ID,(CASE WHEN (MENGE_AUS = 'SUMME' AND IST_PROZENT = 1) OR IST_BRUTTO_CALC=1 THEN 1 ELSE 0 END) AS IST_BRUTTO_CALC,IST_SELEKTION,IST_BEZUGSZEILE,IST_SKONTO,IST_MWST FROM T_ABSCHLAG_TYP")
        For j As Integer = 0 To dtAbschlagDef.Rows.Count - 1
            ' The key is the ID as a string, matching the ToString of ID_T_ABSCHLAG_TYP that
            ' TypAllows receives from the grid.
            colErr.Add(New Object() {dtAbschlagDef.Rows(j)("IST_BRUTTO_CALC"), dtAbschlagDef.Rows(j)("IST_SELEKTION"), dtAbschlagDef.Rows(j)("IST_BEZUGSZEILE"), dtAbschlagDef.Rows(j)("IST_SKONTO"), dtAbschlagDef.Rows(j)("IST_MWST")}, dtAbschlagDef.Rows(j)("ID").ToString, Nothing, Nothing)
        Next
        ' The templates are chosen by the address category type, as for invoices: "ABSCHLAG_" plus TYP.
        Dim dtTyp As DataTable = DorlaVex.C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.ID = @ID", {DorlaVex.C_Data.ParBindInt32("ID", ID_VertragKopf)})
        ' When the contract header is not found, the relation is just "ABSCHLAG_".
        strRelation = "ABSCHLAG_" & If(dtTyp.Rows.Count = 0, "", dtTyp.Rows(0)(0).ToString)
        ' With pEdit the grid keeps whatever data source it already has, and the template menu is
        ' not rebuilt.
        If Not pEdit Then
            InitModelle()
            RefreshGrid()
        End If
        ' pEdit False opens view mode and True opens edit mode.
        EnableButtons(Not pEdit)
    End Sub

    ''' <summary>
    ''' Value True is view mode and False is edit mode.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcForm)
        gvMain.OptionsBehavior.Editable = Not Value
        sbAdd.Visible = Not Value
        sbDelete.Visible = Not Value
        ' A read-only contract never enables the edit or template buttons. Close works only in
        ' view mode, so edits must be saved or cancelled first.
        bbiBearbeiten.Enabled = Not bolReadOnly And Value
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiModelle.Enabled = Not bolReadOnly And Value
        bsiModelle.Enabled = Not bolReadOnly And Value
        bbiClose.Enabled = Value
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' Committing the open cell editor first lets the checks below see its value.
        gvMain.CloseEditor()
        ' bolSave marks the missing required cells in gvMain_CustomDrawCell while the check fails.
        bolSave = True
        For i As Integer = 0 To gvMain.RowCount - 1
            Dim dtRow As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(i))
            Dim strTyp As String = dtRow("ID_T_ABSCHLAG_TYP").ToString
            ' The first incomplete row stops the save. Repainting with bolSave still True marks
            ' the missing cells, and bolSave stays True until a save passes these checks.
            If strTyp = "" Or dtRow("BEZEICHNUNG").ToString = "" Or (dtRow("WERT").ToString = "" AndAlso TypAllows(strTyp, 0)) Then
                LanviVo.C_MssgBox.Meldung("FE-GL-10", LanviVo.ucMssgBoxTyp.Ok, "", "")
                gcMain.Refresh()
                Exit Sub
            End If
        Next
        bolSave = False
        ' Stored IDs are reused in ascending order for the grid rows; the rest are deleted.
        Dim idList As New ArrayList
        Dim dt As DataTable = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = @ID ORDER BY ID", {DorlaVex.C_Data.ParBindInt32("ID", ID_VertragKopf)})
        For i As Integer = 0 To dt.Rows.Count - 1
            idList.Add(dt.Rows(i)("ID"))
        Next
        ' Stored IDs are handed out in grid order. With stored IDs 5, 7, 9 and two grid rows, the
        ' rows are written to 5 and 7 and 9 is deleted; with four grid rows, the last one gets
        ' tmpID 0.
        For i As Integer = 0 To gvMain.RowCount - 1
            Dim tmpID As Integer = 0
            If idList.Count <> 0 Then
                tmpID = idList(0)
                idList.RemoveAt(0)
            End If
            Dim dtRow As DataRow = gvMain.GetDataRow(gvMain.GetRowHandle(i))
            ' Boolean columns are written as 1 or 0, and DBNull counts as 0.
            LanviVo.C_Layout.ExecuteFormatSQL("VERTRAG_ABSCHLAG", "ID", tmpID,
            New Object(,) {{"ID_VERTRAG_KOPF", ID_VertragKopf}, {"ID_T_ABSCHLAG_TYP", dtRow("ID_T_ABSCHLAG_TYP")}, {"ID_T_ABSCHLAG", dtRow("ID_T_ABSCHLAG")}, {"LINE", dtRow("LINE")}, {"BEZEICHNUNG", dtRow("BEZEICHNUNG")}, {"WERT", dtRow("WERT")}, {"WERT_LINE", dtRow("WERT_LINE")}, {"SUBSET_DEF", dtRow("SUBSET_DEF")}, {"MWST_WIE_HOLZ", IIf(Not IsDBNull(dtRow("MWST_WIE_HOLZ")) AndAlso dtRow("MWST_WIE_HOLZ"), 1, 0)}, {"ID_T_MWST", dtRow("ID_T_MWST")},
            {"SKONTO", IIf(Not IsDBNull(dtRow("SKONTO")) AndAlso dtRow("SKONTO"), 1, 0)},
            {"WHEN_0_UNTERDRUCK", IIf(Not IsDBNull(dtRow("WHEN_0_UNTERDRUCK")) AndAlso dtRow("WHEN_0_UNTERDRUCK"), 1, 0)},
            {"ERLOESRELEVANT", IIf(Not IsDBNull(dtRow("ERLOESRELEVANT")) AndAlso dtRow("ERLOESRELEVANT"), 1, 0)},
            {"BASISWERT_VON", dtRow("BASISWERT_VON")}, {"BASISWERT_BIS", dtRow("BASISWERT_BIS")}})
        Next
        ' Only the IDs not handed to a grid row are left in idList after the loop.
        For i As Integer = 0 To idList.Count - 1
            DorlaVex.C_Data.ExecuteSQL("DELETE FROM VERTRAG_ABSCHLAG WHERE ID = @ID", {DorlaVex.C_Data.ParBindInt32("ID", idList(i))})
        Next
        RefreshGrid()
        ' _bolChange tells the caller that the stored deductions changed.
        _bolChange = True
        EnableButtons(True)
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloading from the database discards every unsaved grid edit.
        EnableButtons(True)
        ' Returning to view mode first and then reloading drops the grid's unsaved rows.
        RefreshGrid()
    End Sub

    Private Sub RefreshGrid()
        ' CHKSUBSET_DEF is derived from whether SUBSET_DEF is NULL, and rows come in LINE order,
        ' which is the order save pairs with stored IDs.
        gcMain.DataSource = DorlaVex.C_Data.Table("SELECT ID_T_ABSCHLAG_TYP,ID_T_ABSCHLAG,LINE,BEZEICHNUNG,WERT,WERT_LINE,CAST(CASE WHEN SUBSET_DEF IS NULL THEN 0 ELSE 1 END AS bit) AS CHKSUBSET_DEF,SUBSET_DEF,ID_T_MWST,MWST_WIE_HOLZ,SKONTO,WHEN_0_UNTERDRUCK,ERLOESRELEVANT,BASISWERT_VON,BASISWERT_BIS,ID FROM VERTRAG_ABSCHLAG WHERE ID_VERTRAG_KOPF = @ID ORDER BY LINE", {DorlaVex.C_Data.ParBindInt32("ID", ID_VertragKopf)})
    End Sub

    Private Sub gvMain_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvMain.FocusedRowChanged
        ' A row can only be deleted while a data row has focus.
        sbDelete.Enabled = gvMain.FocusedRowHandle >= 0
    End Sub

    Private Sub gvMain_RowCountChanged(sender As Object, e As EventArgs) Handles gvMain.RowCountChanged
        ' Adding or deleting rows can change the focus without raising FocusedRowChanged, so the
        ' delete button is re-evaluated here. The handler does not read its arguments.
        gvMain_FocusedRowChanged(gvMain, Nothing)
    End Sub

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        ' As in ucAngebotAbschlag_edit: the template dialog, then the menu is rebuilt.
        Dim intBtnID As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Using myF_models As New CalneRio.F_ModelsDX
            ' The relation picks the templates by address category, and the key ties the dialog to
            ' this contract.
            myF_models.Run(strRelation, "VERTRAG_ABSCHLAG" & ID_VertragKopf, intBtnID, Nothing)
        End Using
        InitModelle()
    End Sub

    Private Sub InitModelle()
        ' The old items are disposed and their handlers released before the rebuild, so repeated
        ' calls do not stack Model_Changed handlers.
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim strCap As Collection = C_Loc.LoadColString(0, "214", "")
        ' The first entry has caption string 214, Name 0 and an empty Tag, and it stands for no
        ' template.
        Dim buttonls As New DevExpress.XtraBars.BarButtonItem(rcAbschlag.Manager, strCap("214"))
        AddHandler buttonls.ItemClick, AddressOf Model_Changed
        buttonls.Tag = ""
        buttonls.Name = 0
        bsiModelle.AddItem(buttonls)
        Dim MyModel As DataTable = DorlaVex.C_Data.Table("midetor_MODELS_REL_SEL", {DorlaVex.C_Data.ParBindInt32("ID_USER", LanviVo.C_SharedData.ID_User), DorlaVex.C_Data.ParBindInt32("ID_ACL", LanviVo.C_SharedData.ID_ACL), DorlaVex.C_Data.ParBindNVarCh("RELATION", 70, strRelation)})
        ' The template currently stored for the contract, where 0 means none.
        Dim intactModelID As Integer = C_Abschlag.ActualVertragAbschlag(ID_VertragKopf, strRelation)
        bsiModelle.Name = 0
        bsiModelle.Tag = ""
        bsiModelle.Caption = strCap("214")
        For i As Integer = 0 To MyModel.Rows.Count - 1
            buttonls = New DevExpress.XtraBars.BarButtonItem(rcAbschlag.Manager, MyModel.Rows(i).Item("NAME").ToString)
            buttonls.Tag = MyModel.Rows(i).Item("MODEL").ToString
            buttonls.Name = MyModel.Rows(i).Item("ID").ToString
            bsiModelle.AddItem(buttonls)
            AddHandler buttonls.ItemClick, AddressOf Model_Changed
            ' Link i + 1 skips the leading no-template entry. Passing Nothing as e only marks the
            ' stored template as selected, without saving it again or reloading the grid.
            If intactModelID <> 0 AndAlso intactModelID = MyModel.Rows(i).Item("ID") Then Model_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
        Next
    End Sub

    Private Sub Model_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Without event args the template is only shown as selected, not saved again.
        Dim item As DevExpress.XtraBars.BarItem = If(e Is Nothing, sender.Item, e.Item)
        bsiModelle.Caption = item.Caption
        bsiModelle.Tag = item.Tag
        bsiModelle.Name = item.Name
        If e IsNot Nothing Then
            ' The item's Name is the template ID, so choosing the no-template entry passes 0.
            C_Abschlag.SaveVertragAbschlag(ID_VertragKopf, CInt(item.Name))
            RefreshGrid()
            _bolChange = True
        End If
    End Sub

End Class
