' Drives the row grid gvMain and the ribbon items of this user control. ShowingEditor allows or
' cancels each cell edit from flags in colErr keyed by the row's ID_T_ABSCHLAG_TYP.
' CustomRowCellEdit gives each ID_T_MWST cell its own lookup list and hooks UniHelp into it, and
' ribSelClick opens the selection dialog that fills SUBSET_DEF. InitModelle fills the bsiModelle
' submenu from wfp_MODELS_REL_SEL, and Model_Changed either only shows a model or, on a click,
' saves it for IdRechKopf and reloads the grid. bbiUp and bbiDown swap the LINE values of two
' RECH_ABSCHLAG rows, then refresh and refocus; model clicks and moves set _bolChange.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports JalviVia
Imports CalbeTra
Imports DorlaVex
Imports WfpLocCore

Partial Public Class ucAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Picks the selection context: "RECHFADOC" when the row's type exists exactly once in
    ''' T_ABSCHLAG_TYP with MENGE_AUS = 'ART_PREIS', otherwise "ABSCHLAG". Whatever subSet holds
    ''' after Run returns True is written back, with an empty string stored as DBNull and
    ''' CHKSUBSET_DEF set to whether a subset remains.
    ''' </summary>
    Protected Sub ribSelClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Dim row As Integer = gvMain.FocusedRowHandle

        Dim subSet As String = gvMain.GetRowCellValue(row, "SUBSET_DEF").ToString
        ' The empty-type test comes first so that, through AndAlso, the query is never built with
        ' an empty value after "ID =".
        If Not gvMain.GetRowCellValue(row, "ID_T_ABSCHLAG_TYP").ToString = "" AndAlso C_Data.Table("SELECT * FROM T_ABSCHLAG_TYP WHERE MENGE_AUS = 'ART_PREIS' AND ID = " & gvMain.GetRowCellValue(row, "ID_T_ABSCHLAG_TYP").ToString).Rows.Count = 1 Then
            Dim frmSel As New CalneRio.F_Selection
            If frmSel.Run("RECHFADOC", "SEL_ABSCHLAG", -1, subSet) Then
                gvMain.SetRowCellValue(row, "SUBSET_DEF", IIf(subSet = "", DBNull.Value, subSet))
                gvMain.SetRowCellValue(row, "CHKSUBSET_DEF", subSet <> "")
            End If
            frmSel.Dispose()
            frmSel = Nothing
        Else
            Dim frmSel As New CalneRio.F_Selection
            If frmSel.Run("ABSCHLAG", "SEL_ABSCHLAG", -1, subSet) Then
                gvMain.SetRowCellValue(row, "SUBSET_DEF", IIf(subSet = "", DBNull.Value, subSet))
                gvMain.SetRowCellValue(row, "CHKSUBSET_DEF", subSet <> "")
            End If
            frmSel.Dispose()
            frmSel = Nothing
        End If
    End Sub

    Private Sub RepositoryItemCheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit1.CheckedChanged
        ' Mirrors the check box state into the focused row; sender is read late-bound.
        gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "CHKSUBSET_DEF", sender.checked)
    End Sub

    Private Sub StatistikClick(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Cancels editing unless the row has a type present in colErr whose flag allows the column:
    ''' Item(0) WERT, Item(1) SUBSET_DEF, Item(2) WERT_LINE, Item(3) SKONTO, Item(4) the two tax
    ''' columns. CHKSUBSET_DEF and the cost and account columns can never be edited in the cell;
    ''' CHKSUBSET_DEF is only set by code.
    ''' </summary>
    Private Sub gvMain_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvMain.ShowingEditor
        Dim row_storno As String = gvMain.GetRowCellValue(gvMain.FocusedRowHandle, "ID_T_ABSCHLAG_TYP").ToString
        Select Case gvMain.FocusedColumn.FieldName
            Case "WERT"
                If row_storno = "" OrElse Not colErr.Contains(row_storno) OrElse colErr(row_storno).Item(0) = False Then
                    e.Cancel = True
                End If
            Case "MWST_WIE_HOLZ", "ID_T_MWST"
                If row_storno = "" OrElse Not colErr.Contains(row_storno) OrElse colErr(row_storno).Item(4) = False Then
                    e.Cancel = True
                End If
            Case "CHKSUBSET_DEF"
                e.Cancel = True
            Case "SUBSET_DEF"
                If row_storno = "" OrElse Not colErr.Contains(row_storno) OrElse colErr(row_storno).Item(1) = False Then
                    e.Cancel = True
                End If
            Case "WERT_LINE"
                If row_storno = "" OrElse Not colErr.Contains(row_storno) OrElse colErr(row_storno).Item(2) = False Then
                    e.Cancel = True
                End If
            Case "SKONTO"
                If row_storno = "" OrElse Not colErr.Contains(row_storno) OrElse colErr(row_storno).Item(3) = False Then
                    e.Cancel = True
                End If
            Case "KOSTENTRAEGER", "TAETIGKEIT", _
                 "KOSTENART", "ERLOSART", _
                 "KONTO_AUFWAND", "KONTO_ERLOS"
                e.Cancel = True
        End Select
    End Sub

    Private Sub gvMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvMain.DoubleClick
        ' Opens the edit action only when its button is enabled and visible and the double-click
        ' hit a data row, not a header or empty area; the screen mouse position is first converted
        ' to grid client coordinates.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim gv As GridView = sender
            Dim pt As Point = gv.GridControl.PointToClient(Control.MousePosition)
            Dim info As GridHitInfo = gv.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub RepositoryItemCheckEdit2_CheckedChanged(sender As Object, e As EventArgs) Handles RepositoryItemCheckEdit2.CheckedChanged
        ' Checking sets ID_T_MWST to the single ID in strID_T_MWST when it holds exactly one (no
        ' comma), else to DBNull: "7" gives 7, "3,7" gives DBNull. Unchecking leaves the cell
        ' unchanged.
        If sender.checked Then
            gvMain.SetRowCellValue(gvMain.FocusedRowHandle, "ID_T_MWST", If(strID_T_MWST <> "" And InStr(strID_T_MWST, ",") = 0, CObj(CInt(strID_T_MWST)), DBNull.Value))
        End If
    End Sub

    ''' <summary>
    ''' Key handler for the lookup editors: Ctrl opens a grid help list and Delete clears the value.
    ''' It acts only when a column is focused, the control is not read-only and saving is enabled.
    ''' </summary>
    Private Sub UniHelp(ByVal sender As Object, ByVal e As KeyEventArgs)
        If Not gvMain.FocusedColumn Is Nothing And Not bolReadOnly And bbiSpeichern.Enabled Then
            Dim strID As String = ""
            Select Case gvMain.FocusedColumn.FieldName
                Case "ID_T_MWST"
                    If e.KeyCode = Keys.ControlKey Then
                        strID = CType(sender, LookUpEdit).EditValue.ToString
                        Dim frmHelp As Form
                        Dim ctlHelp As Control
                        ' With a non-empty strID_T_MWST and MWST_WIE_HOLZ set on a real row, the
                        ' help lists only the IDs in strID_T_MWST; otherwise it lists all tax rows
                        ' ordered by LDNR.
                        Dim strSelect As String = IIf(strID_T_MWST <> "" AndAlso gvMain.FocusedRowHandle >= 0 AndAlso gvMain.GetFocusedRowCellValue("MWST_WIE_HOLZ"), "SELECT ID,KURZ FROM T_MWST WHERE ID IN (" & strID_T_MWST & ") ORDER BY LDNR", "SELECT ID,KURZ FROM T_MWST ORDER BY LDNR")
                        ctlHelp = Me.Parent.Parent
                        frmHelp = ctlHelp.Parent
                        ' The help is shown against the form two parent levels up; on a True
                        ' result strID is read back and stored as an Integer.
                        Dim bolHelp As Boolean = C_Position.GridHelp(frmHelp, "", strID, strSelect)
                        ctlHelp.Parent = frmHelp
                        If bolHelp Then
                            CType(sender, LookUpEdit).EditValue = CInt(strID)
                        End If
                    ElseIf e.KeyCode = Keys.Delete Then
                        CType(sender, LookUpEdit).EditValue = DBNull.Value
                    End If
                Case "ID_T_ABSCHLAG_TYP"
                    If e.KeyCode = Keys.ControlKey Then
                        strID = CType(sender, LookUpEdit).EditValue.ToString
                        Dim frmHelp As Form
                        Dim ctlHelp As Control
                        ctlHelp = Me.Parent.Parent
                        frmHelp = ctlHelp.Parent
                        ' Deduction types are offered unfiltered, unlike the tax list.
                        Dim bolHelp As Boolean = C_Position.GridHelp(frmHelp, "", strID, "SELECT ID,LANG FROM T_ABSCHLAG_TYP")
                        ctlHelp.Parent = frmHelp
                        If bolHelp Then
                            CType(sender, LookUpEdit).EditValue = CInt(strID)
                        End If
                    ElseIf e.KeyCode = Keys.Delete Then
                        CType(sender, LookUpEdit).EditValue = DBNull.Value
                    End If
            End Select
        End If
    End Sub

    Private Sub gvMain_SelectionChanged(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs) Handles gvMain.SelectionChanged

    End Sub

    ''' <summary>
    ''' Each ID_T_MWST cell gets a new repository item built from its own row's filtered table, so
    ''' rows can offer different tax lists; UniHelp is attached to every one of them.
    ''' </summary>
    Private Sub gvMain_CustomRowCellEdit(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles gvMain.CustomRowCellEdit
        Select Case e.Column.FieldName
            Case "ID_T_MWST"
                Dim lu As RepositoryItemLookUpEdit = C_GridDX.FormatLookUpEdit(ValueData_MWST(e.RowHandle))
                AddHandler lu.KeyDown, AddressOf UniHelp
                e.RepositoryItem = lu
        End Select
    End Sub


    ''' <summary>
    ''' Returns a copy of dtMWST, so callers never touch the shared table. Negative handles such as
    ''' the new-item row get the full list. A row with MWST_WIE_HOLZ set and a non-empty
    ''' strID_T_MWST gets only the rows whose ID is in that list.
    ''' </summary>
    Private Function ValueData_MWST(ByVal rHandle As Integer) As DataTable

        Dim dt As DataTable = dtMWST.Copy
        If rHandle < 0 Then Return dt

        If Not strID_T_MWST = "" AndAlso rHandle >= 0 AndAlso gvMain.GetRowCellValue(rHandle, "MWST_WIE_HOLZ") Then
            Dim dtNew As List(Of DataRow) = dtMWST.AsEnumerable.Where(Function(x) ContainID(x.Field(Of Integer)("ID"), strID_T_MWST)).ToList
            ' CopyToDataTable throws on an empty sequence, so no match yields an empty clone that
            ' keeps the columns for the lookup.
            dt = If(dtNew.Count > 0, dtNew.CopyToDataTable, dtMWST.Clone)
        Else
            Return dt
        End If
        Return dt

    End Function

    ''' <summary>
    ''' Splits the comma list into integers; prefixing "0" turns empty parts into 0, so "3,,7"
    ''' becomes 3, 0, 7 and an ID of 7 returns True.
    ''' </summary>
    Private Function ContainID(ByVal ValuID As Integer, ByVal strFindIn As String) As Boolean
        Dim _dbgValue = ValuID
        Dim ArrSplit As List(Of String) = Split(strFindIn, ",").ToArray.ToList
        Dim ArrSplitInt As List(Of Integer) = ArrSplit.Select(Function(item) CInt("0" & item)).ToList()
        Return ArrSplitInt.Select(Function(i) i).Where(Function(i) i = _dbgValue).Any
    End Function

    ''' <summary>
    ''' Reads the current model ID from bsiModelle.Name (0 if not numeric), runs the model dialog
    ''' for strRelation and the key "RECH_ABSCHLAG" plus IdRechKopf, then rebuilds the menu.
    ''' </summary>
    Private Sub Modelle_Show()
        Dim intModeliD As Integer = IIf(IsNumeric(bsiModelle.Name), bsiModelle.Name, 0)
        Dim intModeLiDBack As Integer = intModeliD
        Dim frmModelle As New CalneRio.F_ModelsDX
        frmModelle.Run(strRelation, "RECH_ABSCHLAG" & IdRechKopf, intModeliD, Nothing)
        frmModelle.Dispose()
        InitModelle()
        Dim intI As Integer
        For intI = 0 To bsiModelle.ItemLinks.Count - 1
            ' If no link matches, intI ends equal to the count, so the following check skips the
            ' restore.
            If bsiModelle.ItemLinks(intI).Item.Name.ToString = intModeliD.ToString Then Exit For
        Next
        ' The menu header is restored from the matching link only when the model ID did not change
        ' during the dialog.
        If intI < bsiModelle.ItemLinks.Count AndAlso intModeLiDBack = intModeliD Then
            bsiModelle.Caption = bsiModelle.ItemLinks(intI).Item.Caption
            bsiModelle.Tag = bsiModelle.ItemLinks(intI).Item.Tag
            bsiModelle.Name = bsiModelle.ItemLinks(intI).Item.Name
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the submenu: old items are disposed together with their Model_Changed handler, then
    ''' a "none" entry with Name 0 and the localized text 214, then one entry per model row with
    ''' Name = ID and Tag = MODEL.
    ''' </summary>
    Private Sub InitModelle()
        CalneRio.C_Menu.DisposeItems(bsiModelle.ItemLinks, AddressOf Model_Changed)

        bsiModelle.ItemLinks.Clear()
        Dim btnMenu As BarButtonItem
        Dim colLocal As Collection
        Dim idModel As Integer
        colLocal = C_Loc.LoadColString(0, "214", "")
        btnMenu = New BarButtonItem(rcAbschlag.Manager, colLocal.Item("214"))
        AddHandler btnMenu.ItemClick, AddressOf Model_Changed
        btnMenu.Tag = ""
        btnMenu.Name = 0
        bsiModelle.AddItem(btnMenu)
        Dim DTModel As DataTable
        Dim pars As Microsoft.Data.SqlClient.SqlParameter() = {C_Data.ParBindInt32("ID_USER", C_SharedData.ID_User),
                                                C_Data.ParBindInt32("ID_ACL", C_SharedData.ID_ACL),
                                                C_Data.ParBindNVarCh("RELATION", 70, strRelation)}
        DTModel = C_Data.Table("wfp_MODELS_REL_SEL", pars)
        ' The model stored for this invoice header is applied through Model_Changed with no event
        ' args, so it is only shown and is not saved again.
        idModel = C_Abschlag.ActualRechAbschlag(IdRechKopf, strRelation)
        With DTModel
            For i As Integer = 0 To .Rows.Count - 1
                btnMenu = New BarButtonItem(rcAbschlag.Manager, .Rows(i)("NAME").ToString)
                btnMenu.Tag = .Rows(i)("MODEL").ToString
                btnMenu.Name = .Rows(i)("ID").ToString
                bsiModelle.AddItem(btnMenu)
                AddHandler btnMenu.ItemClick, AddressOf Model_Changed
                If idModel <> 0 AndAlso idModel = .Rows(i)("ID") Then
                    ' i + 1 skips the "none" entry at link 0.
                    Model_Changed(bsiModelle.ItemLinks(i + 1), Nothing)
                End If
            Next
        End With
        ' With no stored model the header shows the "none" entry; a stored ID missing from the
        ' list leaves the header unchanged.
        If idModel = 0 Then
            bsiModelle.Name = 0
            bsiModelle.Tag = ""
            bsiModelle.Caption = colLocal.Item("214")
        End If
    End Sub

    ''' <summary>
    ''' With e Nothing, sender is an item link and only the header text, Tag and Name change. A real
    ''' click also saves the model ID for IdRechKopf, reloads the grid and marks the control as
    ''' changed.
    ''' </summary>
    Private Sub Model_Changed(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        If e Is Nothing Then
            bsiModelle.Caption = sender.Item.Caption
            bsiModelle.Tag = sender.Item.Tag
            bsiModelle.Name = sender.Item.Name
        Else
            bsiModelle.Caption = e.Item.Caption
            bsiModelle.Tag = e.Item.Tag
            bsiModelle.Name = e.Item.Name
            C_Abschlag.SaveRechAbschlag(IdRechKopf, CInt(e.Item.Name))
            RefreshGrid()
            _bolChange = True
        End If
    End Sub


#Region "Import Models Click"

    Private Sub bbiModelle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiModelle.ItemClick
        Call Modelle_Show()
    End Sub

#End Region


    Private Sub bbiUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUp.ItemClick
        If gvMain.FocusedRowHandle >= 1 Then
            Dim intRowIndex As Integer = gvMain.FocusedRowHandle
            C_Data.ExecuteSQL("UPDATE RECH_ABSCHLAG SET LINE = " & intRowIndex + 1 & " WHERE ID = " & gvMain.GetRowCellValue(intRowIndex - 1, "ID"))
            C_Data.ExecuteSQL("UPDATE RECH_ABSCHLAG SET LINE = " & intRowIndex & " WHERE ID = " & gvMain.GetRowCellValue(intRowIndex, "ID"))
            RefreshGrid()
            gvMain.FocusedRowHandle = intRowIndex - 1
            _bolChange = True
        End If

    End Sub

    Private Sub bbiDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDown.ItemClick
        If gvMain.FocusedRowHandle >= 0 AndAlso gvMain.FocusedRowHandle <> gvMain.RowCount - 1 Then
            Dim intRowIndex As Integer = gvMain.FocusedRowHandle
            C_Data.ExecuteSQL("UPDATE RECH_ABSCHLAG SET LINE = " & intRowIndex + 1 & " WHERE ID = " & gvMain.GetRowCellValue(intRowIndex + 1, "ID"))
            C_Data.ExecuteSQL("UPDATE RECH_ABSCHLAG SET LINE = " & intRowIndex + 2 & " WHERE ID = " & gvMain.GetRowCellValue(intRowIndex, "ID"))
            RefreshGrid()
            gvMain.FocusedRowHandle = intRowIndex + 1
            _bolChange = True
        End If

    End Sub
End Class
