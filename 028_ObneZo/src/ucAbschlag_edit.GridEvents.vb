' Drives the grid of deduction rows in this user control: editing reactions, cell drawing, adding,
' deleting and reloading rows. Per-type flags in colErr, read by index 0 to 4, decide both which
' dependent cells are cleared when a row's type changes and which cells are painted disabled or
' error-marked while drawing. Rows without an ID_T_ABSCHLAG are drawn bold through one cached font
' that the Disposed handler releases. The add and delete buttons keep LINE numbered consecutively,
' and ribClick refills the focused row from the database after the edit form returns True.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio

Partial Public Class ucAbschlag_edit
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs before the new value is committed, and only a change of ID_T_ABSCHLAG_TYP is handled.
    ''' Each block treats an empty type, or a type that colErr lacks, like a false flag, so the
    ''' related cells are reset.
    ''' </summary>
    Private Sub gvMain_CellValueChanging(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvMain.CellValueChanging
        Select Case e.Column.FieldName

            Case "ID_T_ABSCHLAG_TYP"
                ' Flag 0 governs WERT; types without it lose any value already entered.
                If e.Value.ToString = "" OrElse Not colErr.Contains(e.Value.ToString) OrElse colErr(e.Value.ToString)(0) = False Then
                    gvMain.SetRowCellValue(e.RowHandle, "WERT", System.DBNull.Value)
                End If

                ' Flag 1 governs the subset pair; clearing both keeps CHKSUBSET_DEF consistent
                ' with an empty SUBSET_DEF.
                If e.Value.ToString = "" OrElse Not colErr.Contains(e.Value.ToString) OrElse colErr(e.Value.ToString)(1) = False Then
                    gvMain.SetRowCellValue(e.RowHandle, "CHKSUBSET_DEF", False)
                    gvMain.SetRowCellValue(e.RowHandle, "SUBSET_DEF", System.DBNull.Value)
                End If

                ' Flag 2 governs WERT_LINE.
                If e.Value.ToString = "" OrElse Not colErr.Contains(e.Value.ToString) OrElse colErr(e.Value.ToString)(2) = False Then
                    gvMain.SetRowCellValue(e.RowHandle, "WERT_LINE", System.DBNull.Value)
                End If

                ' Unlike the other fields, SKONTO is always overwritten: it becomes exactly the
                ' value of flag 3, so choosing a type with that flag turns Skonto on.
                If e.Value.ToString = "" OrElse Not colErr.Contains(e.Value.ToString) OrElse colErr(e.Value.ToString)(3) = False Then
                    gvMain.SetRowCellValue(e.RowHandle, "SKONTO", False)
                Else
                    gvMain.SetRowCellValue(e.RowHandle, "SKONTO", True)
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Bold copy of the cell font, shared by all draw calls of gvMain and owned by this control.
    ''' </summary>
    Private fntBold As System.Drawing.Font

    Private Sub ucAbschlag_edit_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        If fntBold IsNot Nothing Then fntBold.Dispose()
        fntBold = Nothing
    End Sub

    Private Sub gvMain_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvMain.CustomDrawCell
        ' Rows whose ID_T_ABSCHLAG is empty are drawn bold to set them apart from rows that carry
        ' an ID.
        If gvMain.GetDataRow(e.RowHandle)("ID_T_ABSCHLAG").ToString = "" Then
            With DirectCast(e.Cell, Grid.ViewInfo.GridCellInfo).Appearance
                ' The font is rebuilt only when the cell's font name or size differs from the
                ' cached one. The new font is created before the old one is disposed, and the old
                ' one is released at that point.
                If fntBold Is Nothing OrElse fntBold.Name <> .Font.Name OrElse fntBold.Size <> .Font.Size Then
                    Dim fntNew As New System.Drawing.Font(.Font.FontFamily, .Font.Size, FontStyle.Bold)
                    If fntBold IsNot Nothing Then fntBold.Dispose()
                    fntBold = fntNew
                End If
                .Font = fntBold
            End With
        End If
        Select Case e.Column.Name
            Case gc1.Name
                ' Writes the drawn row's handle as text into the Tag of the editor's first button.
                Dim btn As DevExpress.XtraEditors.Controls.EditorButton = DirectCast(DirectCast(e.Cell, Grid.ViewInfo.GridCellInfo).Editor, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0)
                btn.Tag = e.RowHandle.ToString
            Case colSubSet.Name
                Dim btn As DevExpress.XtraEditors.Controls.EditorButton = DirectCast(DirectCast(e.Cell, Grid.ViewInfo.GridCellInfo).Editor, DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit).Buttons(0)
                btn.Tag = e.RowHandle.ToString
            Case colLINE.Name

            Case colSTATISTIK.Name
                ' Error marks appear only while bolSave is True; a row with no type is marked in
                ' the STATISTIK column.
                If bolSave AndAlso gvMain.GetDataRow(e.RowHandle)("ID_T_ABSCHLAG_TYP").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If

            Case colWERT.Name
                ' An empty WERT is marked only when the row has a type, colErr knows it and flag 0
                ' is set; otherwise no mark is drawn here.
                If bolSave AndAlso gvMain.GetDataRow(e.RowHandle)("WERT").ToString = "" Then
                    Dim strTyp As String = gvMain.GetDataRow(e.RowHandle)("ID_T_ABSCHLAG_TYP").ToString
                    If strTyp <> "" Then
                        If colErr.Contains(strTyp) Then
                            If colErr(strTyp)(0) = True Then
                                C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                            End If
                        End If
                    End If
                End If

            Case colBEZEICHNUNG.Name
                If bolSave AndAlso gvMain.GetDataRow(e.RowHandle)("BEZEICHNUNG").ToString = "" Then
                    C_GridDX.ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical, C_Loc.MeldungText("FE-GL-10"))
                End If

        End Select

        ' Second pass: decides per column whether the cell gets the disabled look, using the same
        ' colErr flags as the change handler.
        Dim bolReadOnly As Boolean = False
        Dim strID_T_ABSCHLAG_TYP As String = gvMain.GetRowCellValue(e.RowHandle, "ID_T_ABSCHLAG_TYP").ToString

        Select Case e.Column.Name

            Case gc1.Name

            Case colchkSubSet.Name
                If strID_T_ABSCHLAG_TYP = "" OrElse Not colErr.Contains(strID_T_ABSCHLAG_TYP) OrElse colErr(strID_T_ABSCHLAG_TYP)(1) = False Then
                    bolReadOnly = True
                End If

            Case colSubSet.Name
                If strID_T_ABSCHLAG_TYP = "" OrElse Not colErr.Contains(strID_T_ABSCHLAG_TYP) OrElse colErr(strID_T_ABSCHLAG_TYP)(1) = False Then
                    bolReadOnly = True
                End If

                ' For the subset column the first right button is also switched between Inactive
                ' and Normal, so it matches the read-only state.
                Dim ButtoViewInfos = DirectCast(DirectCast(e.Cell, Grid.ViewInfo.GridCellInfo).ViewInfo, DevExpress.XtraEditors.ViewInfo.ButtonEditViewInfo)

                If bolReadOnly Then
                    ButtoViewInfos.RightButtons(0).State = ButtonState.Inactive
                Else
                    ButtoViewInfos.RightButtons(0).State = ButtonState.Normal
                End If
            Case colLINE.Name

            Case colSTATISTIK.Name

            Case colWERT.Name
                If strID_T_ABSCHLAG_TYP = "" OrElse Not colErr.Contains(strID_T_ABSCHLAG_TYP) OrElse colErr(strID_T_ABSCHLAG_TYP)(0) = False Then
                    bolReadOnly = True
                End If

            ' Both VAT columns depend on flag 4.
            Case colMwstWieHolz.Name, colMwst.Name
                If strID_T_ABSCHLAG_TYP = "" OrElse Not colErr.Contains(strID_T_ABSCHLAG_TYP) OrElse colErr(strID_T_ABSCHLAG_TYP)(4) = False Then
                    bolReadOnly = True
                End If

            Case colSkonto.Name
                If strID_T_ABSCHLAG_TYP = "" OrElse Not colErr.Contains(strID_T_ABSCHLAG_TYP) OrElse colErr(strID_T_ABSCHLAG_TYP)(3) = False Then
                    bolReadOnly = True
                End If
            Case colWERT_LINE.Name
                If strID_T_ABSCHLAG_TYP = "" OrElse Not colErr.Contains(strID_T_ABSCHLAG_TYP) OrElse colErr(strID_T_ABSCHLAG_TYP)(2) = False Then
                    bolReadOnly = True
                End If

            ' The cost, activity, cost-type, revenue-type and account columns are always painted
            ' disabled, whatever the type.
            Case colKOSTENTRAEGER.Name
                bolReadOnly = True

            Case colTAETIGKEIT.Name
                bolReadOnly = True

            Case colKOSTENART.Name
                bolReadOnly = True


            Case colERLOSART.Name
                bolReadOnly = True

            Case colKontoErlos.Name, colKontoAufwand.Name
                bolReadOnly = True

        End Select

        ' Only the background colour changes; this handler does not itself block editing.
        If bolReadOnly Then
            DirectCast(e.Cell, Grid.ViewInfo.GridCellInfo).Appearance.BackColor = DevExpress.Skins.CommonSkins.GetSkin(DevExpress.LookAndFeel.UserLookAndFeel.Default).Colors.GetColor(DevExpress.Skins.CommonColors.DisabledControl)
        End If
    End Sub

    Private Sub gvMain_InitNewRow(ByVal sender As Object, e As DevExpress.XtraGrid.Views.Grid.InitNewRowEventArgs) Handles gvMain.InitNewRow
        ' New rows start with LINE set to the grid's current RowCount.
        gvMain.SetRowCellValue(e.RowHandle, "LINE", gvMain.RowCount)
    End Sub
    Private Sub gvMain_PopupMenuShowing(sender As Object, e As Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub

    Private Sub sbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbAdd.Click
        gvMain.AddNewRow()
        ' Takes the handle at position DataRowCount; defaults are written only if that handle is
        ' the new item row.
        Dim r As Integer = gvMain.GetRowHandle(gvMain.DataRowCount)
        If gvMain.IsNewItemRow(r) Then
            gvMain.SetRowCellValue(r, "MWST_WIE_HOLZ", True)
            gvMain.SetRowCellValue(r, "SKONTO", False)
            ' The default VAT id is used only when strID_T_MWST is non-empty and holds a single
            ' value: "7" gives 7, while "7,19" leaves ID_T_MWST unset. The And is not
            ' short-circuited, but InStr returns 0 for an empty string, so that case passes
            ' through harmlessly.
            If strID_T_MWST <> "" And InStr(strID_T_MWST, ",") = 0 Then
                gvMain.SetRowCellValue(r, "ID_T_MWST", CInt(strID_T_MWST))
            End If

            gvMain.SetRowCellValue(r, "WHEN_0_UNTERDRUCK", False)
            ' ERLOESRELEVANT is True only when the option reads exactly 1.
            gvMain.SetRowCellValue(r, "ERLOESRELEVANT", C_Optionen.GetNumber("ZUSCHLAGE_ERLOSREL") = 1)

            ' Commits the defaults to the underlying row.
            gvMain.UpdateCurrentRow()
        End If
    End Sub

    Private Sub sbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sbDelete.Click
        ' Nothing happens when no data row is focused, for example when the handle is negative.
        If gvMain.FocusedRowHandle >= 0 Then
            ' Renumbers before deleting: the focused row does not advance the counter, so the row
            ' after it reuses its number. With rows A, B (focused) and C, A gets 1, B gets 2, C
            ' gets 2, and after B is deleted the LINE values are 1 and 2.
            Dim i As Integer = 1
            For n As Integer = 0 To gvMain.RowCount - 1
                gvMain.SetRowCellValue(gvMain.GetRowHandle(n), "LINE", i)
                If gvMain.GetRowHandle(n) <> gvMain.FocusedRowHandle Then
                    i = i + 1
                End If
            Next
            gvMain.DeleteRow(gvMain.FocusedRowHandle)
        End If
    End Sub

    Protected Sub ribClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        Dim lngRow As Integer = gvMain.FocusedRowHandle
        ' The "0" prefix turns an empty cell into 0 and leaves a number unchanged: "" becomes "0"
        ' and then 0, "15" becomes "015" and then 15.
        Dim lngID As Integer = CInt("0" & gvMain.GetRowCellValue(lngRow, "ID_T_ABSCHLAG").ToString)
        Dim tForm As New F_A_T_ABSCHLAG
        ' bolReadOnly here is the class member, not the local of CustomDrawCell. The row is
        ' refreshed only when Run returns True.
        If tForm.Run(bolReadOnly, lngID, True) Then
            ' Reads the record for lngID. The LEFT JOINs turn the cost and account ids into their
            ' NUMMER codes and keep the record even when a link is missing.
            Dim dt = C_Data.Table("SELECT " &
"T_ABSCHLAG.SUBSET_DEF, " &
"T_ABSCHLAG.ID_T_ABSCHLAG_TYP, " &
"T_ABSCHLAG.LANG, " &
"T_ABSCHLAG.WERT," &
"T_ABSCHLAG.MWST_WIE_HOLZ," &
"T_ABSCHLAG.SKONTO," &
"T_ABSCHLAG.WHEN_0_UNTERDRUCK," &
"T_ABSCHLAG.ERLOESRELEVANT," &
"T_KLR_KOSTENTRAEGER.NUMMER AS KOSTENTRAEGER," &
"T_KLR_TAETIGKEIT.NUMMER AS TAETIGKEIT," &
"T_KLR_KOSTENART.NUMMER AS KOSTENART," &
"T_KLR_ERLOSART.NUMMER AS ERLOSART," &
"T_KONTO_AUFWAND.NUMMER KONTO_AUFWAND," &
"T_KONTO_ERLOS.NUMMER KONTO_ERLOS " &
"FROM T_ABSCHLAG " &
"LEFT JOIN T_KLR_KOSTENTRAEGER ON  T_KLR_KOSTENTRAEGER.ID = T_ABSCHLAG.ID_T_KLR_KOSTENTRAEGER " &
"LEFT JOIN T_KLR_TAETIGKEIT ON  T_KLR_TAETIGKEIT.ID = T_ABSCHLAG.ID_T_KLR_TAETIGKEIT " &
"LEFT JOIN T_KLR_KOSTENART ON  T_KLR_KOSTENART.ID = T_ABSCHLAG.ID_T_KLR_KOSTENART " &
"LEFT JOIN T_KLR_ERLOSART ON  T_KLR_ERLOSART.ID = T_ABSCHLAG.ID_T_KLR_ERLOSART " &
"LEFT JOIN T_KONTO T_KONTO_AUFWAND ON T_KONTO_AUFWAND.ID = T_ABSCHLAG.ID_T_KONTO_AUFWAND " &
"LEFT JOIN T_KONTO T_KONTO_ERLOS ON T_KONTO_ERLOS.ID = T_ABSCHLAG.ID_T_KONTO_ERLOS WHERE T_ABSCHLAG.ID = " & lngID)
            ' If no record matches, the grid row stays as it was.
            If dt.Rows.Count <> 0 Then
                With dt.Rows(0)
                    ' IIf evaluates both branches, so each .Item is read even when lngID is 0. In
                    ' that case most cells become DBNull, MWST_WIE_HOLZ becomes True, and
                    ' CHKSUBSET_DEF below still follows the record.
                    gvMain.SetRowCellValue(lngRow, "ID_T_ABSCHLAG", IIf(lngID = 0, System.DBNull.Value, lngID))
                    gvMain.SetRowCellValue(lngRow, "SUBSET_DEF", IIf(lngID = 0, System.DBNull.Value, .Item("SUBSET_DEF")))
                    gvMain.SetRowCellValue(lngRow, "ID_T_ABSCHLAG_TYP", IIf(lngID = 0, System.DBNull.Value, .Item("ID_T_ABSCHLAG_TYP")))
                    ' The checkbox is derived from whether SUBSET_DEF holds text, so a record with
                    ' a subset definition shows it as checked.
                    gvMain.SetRowCellValue(lngRow, "CHKSUBSET_DEF", .Item("SUBSET_DEF").ToString <> "")
                    gvMain.SetRowCellValue(lngRow, "BEZEICHNUNG", IIf(lngID = 0, System.DBNull.Value, .Item("LANG")))
                    gvMain.SetRowCellValue(lngRow, "WERT", IIf(lngID = 0, System.DBNull.Value, .Item("WERT")))
                    gvMain.SetRowCellValue(lngRow, "KOSTENTRAEGER", IIf(lngID = 0, System.DBNull.Value, .Item("KOSTENTRAEGER")))
                    gvMain.SetRowCellValue(lngRow, "TAETIGKEIT", IIf(lngID = 0, System.DBNull.Value, .Item("TAETIGKEIT")))
                    gvMain.SetRowCellValue(lngRow, "KOSTENART", IIf(lngID = 0, System.DBNull.Value, .Item("KOSTENART")))
                    gvMain.SetRowCellValue(lngRow, "ERLOSART", IIf(lngID = 0, System.DBNull.Value, .Item("ERLOSART")))
                    gvMain.SetRowCellValue(lngRow, "KONTO_AUFWAND", IIf(lngID = 0, System.DBNull.Value, .Item("KONTO_AUFWAND")))
                    gvMain.SetRowCellValue(lngRow, "KONTO_ERLOS", IIf(lngID = 0, System.DBNull.Value, .Item("KONTO_ERLOS")))
                    gvMain.SetRowCellValue(lngRow, "MWST_WIE_HOLZ", IIf(lngID = 0, True, .Item("MWST_WIE_HOLZ")))
                    gvMain.SetRowCellValue(lngRow, "SKONTO", IIf(lngID = 0, System.DBNull.Value, .Item("SKONTO")))
                    gvMain.SetRowCellValue(lngRow, "WHEN_0_UNTERDRUCK", IIf(lngID = 0, System.DBNull.Value, .Item("WHEN_0_UNTERDRUCK")))
                    gvMain.SetRowCellValue(lngRow, "ERLOESRELEVANT", IIf(lngID = 0, System.DBNull.Value, .Item("ERLOESRELEVANT")))
                End With
            End If
        End If
    End Sub
End Class
