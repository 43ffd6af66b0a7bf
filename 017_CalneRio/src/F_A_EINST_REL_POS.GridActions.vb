' Grid-based maintenance form for EINST_REL_POS rows. RefreshGrid loads the rows through C_Data
' into gcEinstRelPos, labels the known columns and hides the rest. Focusing a row copies its
' values into the editors, and RefreshData then loads the language-specific texts for the row's
' ID_STRINGS. EnableButtons switches between browsing and editing: bbiBearbeiten starts editing,
' bbiSpeichern writes the row and its texts and then reloads the grid, and bbiAbbrechen reloads
' the editors from the focused row. While editing, BeforeLeaveRow and FormClosing keep pending
' edits from being left silently.
Imports DevExpress.XtraEditors
Imports LanviVo
Imports DorlaVex
Imports MidetorLocCore
Imports JalviVia
Partial Public Class F_A_EINST_REL_POS
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Rebinds the grid and refocuses the row whose ID equals SelID. A SelID of 0 leaves the grid's
    ''' default focus.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        gcEinstRelPos.DataSource = C_Data.Table("midetor_EINST_REL_POS_SEL")
        With gvEinstRelPos
            ' Captions come from each editor's ValueCaption, so the grid headers match the editor
            ' labels.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID"
                        .Columns(i).Caption = ucnID.ValueCaption
                    Case "MODUL"
                        .Columns(i).Caption = uctModul.ValueCaption
                    Case "POS"
                        .Columns(i).Caption = ucnPOS.ValueCaption
                    Case "T_RELTABLE_TYP_KURZ"
                        .Columns(i).Caption = uchReltableTyp.ValueCaption

                    Case Else
                        ' The order of these tests matters. "STRING_CUST_" is also the start of
                        ' "STRING_CUST_LV_" and "STRING_CUST_KURZ_", so the longer prefixes must
                        ' be tested first. Only columns whose last two characters equal
                        ' C_Loc.Language match here; the same texts in other languages fall to the
                        ' Else and are hidden.
                        If Strings.Left(.Columns(i).FieldName, 15) = "STRING_CUST_LV_" And Strings.Right(.Columns(i).FieldName, 2) = C_Loc.Language Then
                            .Columns(i).Caption = uctStringCustLv.ValueCaption
                        ElseIf Strings.Left(.Columns(i).FieldName, 17) = "STRING_CUST_KURZ_" And Strings.Right(.Columns(i).FieldName, 2) = C_Loc.Language Then
                            .Columns(i).Caption = uctStringCustKurz.ValueCaption
                        ElseIf Strings.Left(.Columns(i).FieldName, 12) = "STRING_CUST_" And Strings.Right(.Columns(i).FieldName, 2) = C_Loc.Language Then
                            .Columns(i).Caption = uctStringCust.ValueCaption
                        ElseIf Strings.Left(.Columns(i).FieldName, 11) = "STRING_FIX_" And Strings.Right(.Columns(i).FieldName, 2) = C_Loc.Language Then
                            .Columns(i).Caption = uctStringFix.ValueCaption

                        Else
                            ' Hidden columns are also kept out of the customization form, so the
                            ' user cannot show them again. This covers fields such as ID_STRINGS,
                            ' ID_T_RELTABLE_TYP and T_RELTABLE_TYP_LANG, which the code still
                            ' reads from the data row.
                            .Columns(i).Visible = False
                            .Columns(i).OptionsColumn.ShowInCustomizationForm = False

                        End If

                End Select

            Next
        End With
        gvEinstRelPos.ClearGrouping()
        gcEinstRelPos.ForceInitialize()

        gvEinstRelPos.OptionsSelection.EnableAppearanceFocusedCell = False


        If SelID <> 0 Then
            Dim rowIndex As Integer
            Dim columns As DevExpress.XtraGrid.Columns.GridColumn = gvEinstRelPos.Columns("ID")
            ' rowIndex is 0 here, so the search starts at the first row and compares the displayed
            ' ID text with SelID. A result of Integer.MinValue means no row matched, and the focus
            ' stays as it is.
            rowIndex = gvEinstRelPos.LocateByDisplayText(rowIndex, columns, SelID)
            If rowIndex <> Integer.MinValue Then
                gvEinstRelPos.FocusedRowHandle = rowIndex
            End If
        End If
    End Sub


    ''' <summary>
    ''' Fills the four string editors from tableString, in the current language, for the focused
    ''' row's ID_STRINGS.
    ''' </summary>
    Private Sub RefreshData()


        Dim SQL As String
        SQL = _
                               " SELECT S.ID, S.STRING_FIX_{1}, S.STRING_CUST_{1}, S.STRING_CUST_KURZ_{1}, S.STRING_CUST_LV_{1} " & _
                               ", (CASE WHEN T_STRINGS_TYP.BEMERKUNG IS NULL THEN T_STRINGS_TYP.LANG ELSE LEFT(T_STRINGS_TYP.BEMERKUNG,50) END ) AS STRING_TYP " & _
                               " FROM STRINGS  " & _
                               "LEFT JOIN {0} S ON S.ID = STRINGS.ID " & _
                               "LEFT JOIN T_STRINGS_TYP ON T_STRINGS_TYP.ID =STRINGS.ID_T_STRINGS_TYP " & _
                               " WHERE S.ID =0"
        ' {0} becomes tableString and {1} the language suffix. The ID_STRINGS value is appended
        ' straight after "S.ID =0", so an ID of 57 gives "S.ID =057", which SQL reads as 57.
        SQL = String.Format(SQL & gvEinstRelPos.GetFocusedRowCellValue("ID_STRINGS"), tableString, C_Loc.Language)
        ' Only the first returned row is used. The STRING_TYP column is selected but not read
        ' here.
        With C_Data.Table(SQL)
            If .Rows.Count > 0 Then

                uctStringFix.Value = .Rows(0)("STRING_FIX_" & C_Loc.Language).ToString
                uctStringCust.Value = .Rows(0)("STRING_CUST_" & C_Loc.Language).ToString
                uctStringCustKurz.Value = .Rows(0)("STRING_CUST_KURZ_" & C_Loc.Language).ToString
                uctStringCustLv.Value = .Rows(0)("STRING_CUST_LV_" & C_Loc.Language).ToString
            Else
                ' When no row is found, the four text fields are cleared.
                uctStringFix.Value = ""
                uctStringCust.Value = ""
                uctStringCustKurz.Value = ""
                uctStringCustLv.Value = ""
            End If
        End With

    End Sub

    ''' <summary>
    ''' Looks up tooltip text for three editors in tableCTT by matching the editor's control name in
    ''' CONTROLS. BODY is used when it is set, and HEADER otherwise. A tooltip is assigned only when
    ''' the text is non-empty, so an existing tooltip stays when nothing is found.
    ''' </summary>
    Private Sub FillHelpText()
        With C_Data.Table("SELECT (CASE WHEN BODY_" & C_Loc.Language & " IS NULL THEN HEADER_" & C_Loc.Language & " ELSE BODY_" & C_Loc.Language & " END) AS TOOLTIP " & _
                       "   FROM " & tableCTT & " WHERE ID_CONTROLS IN ( SELECT ID FROM CONTROLS WHERE CONTROL='" & uctStringCust.Name & "')")
            If .Rows.Count <> 0 AndAlso .Rows(0)("TOOLTIP").ToString <> "" Then
                sbCust.ToolTip = .Rows(0)("TOOLTIP").ToString
            End If
        End With
        With C_Data.Table("SELECT (CASE WHEN BODY_" & C_Loc.Language & " IS NULL THEN HEADER_" & C_Loc.Language & " ELSE BODY_" & C_Loc.Language & " END) AS TOOLTIP " & _
                       "   FROM " & tableCTT & " WHERE ID_CONTROLS IN ( SELECT ID FROM CONTROLS WHERE CONTROL='" & uctStringCustKurz.Name & "')")
            If .Rows.Count <> 0 AndAlso .Rows(0)("TOOLTIP").ToString <> "" Then
                sbCustKurz.ToolTip = .Rows(0)("TOOLTIP").ToString
            End If
        End With
        With C_Data.Table("SELECT (CASE WHEN BODY_" & C_Loc.Language & " IS NULL THEN HEADER_" & C_Loc.Language & " ELSE BODY_" & C_Loc.Language & " END) AS TOOLTIP " & _
                       "   FROM " & tableCTT & " WHERE ID_CONTROLS IN ( SELECT ID FROM CONTROLS WHERE CONTROL='" & uctStringCustLv.Name & "')")
            If .Rows.Count <> 0 AndAlso .Rows(0)("TOOLTIP").ToString <> "" Then
                sbCustLv.ToolTip = .Rows(0)("TOOLTIP").ToString
            End If
        End With
    End Sub

    ''' <summary>
    ''' Also called directly with Nothing arguments by bbiAbbrechen and RowCountChanged, so it must
    ''' not use sender or e. A negative handle means there is no data row, and the editors are
    ''' cleared.
    ''' </summary>
    Private Sub gvEinstRelPos_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvEinstRelPos.FocusedRowChanged

        With gvEinstRelPos.GetDataRow(gvEinstRelPos.FocusedRowHandle)
            If gvEinstRelPos.FocusedRowHandle < 0 Then
                ucnID.Value = ""

                uctModul.Value = ""
                ucnPOS.Value = ""
                uchReltableTyp.ValueID = ""
                uchReltableTyp.Value = ""
                uchReltableTyp.ValueLong = ""


            Else
                ucnID.Value = .Item("ID").ToString
                uctModul.Value = .Item("MODUL").ToString
                ucnPOS.Value = .Item("POS").ToString
                ' uchReltableTyp carries three parts of one lookup value: the ID, the short text
                ' and the long text.
                uchReltableTyp.ValueID = .Item("ID_T_RELTABLE_TYP").ToString
                uchReltableTyp.Value = .Item("T_RELTABLE_TYP_KURZ").ToString
                uchReltableTyp.ValueLong = .Item("T_RELTABLE_TYP_LANG").ToString


                ' RefreshData reads ID_STRINGS from the focused row, so it has to run after the
                ' row's values have been taken.
                RefreshData()

            End If
        End With
        ' Every focus change returns the form to the non-editing button state.
        EnableButtons(True)
    End Sub


    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ' Passing False switches the buttons into editing mode, and the focus moves to the first
        ' editable field.
        EnableButtons(False)
        uchReltableTyp.Focus()
    End Sub


    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ' If the required-field check on gcMain fails, nothing is written and the form stays in
        ' editing mode. FormClosing relies on this state.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            Dim ID As Integer
            With gvEinstRelPos.GetDataRow(gvEinstRelPos.FocusedRowHandle)
                ' The key is read before the grid is reloaded so RefreshGrid can focus the same
                ' row again.
                ID = .Item("ID").ToString
            End With

            ' Passes the table, the key column, the key value, and column/editor pairs. MODUL is
            ' passed as its Value, while the other pairs pass the editor controls themselves.
            LanviVo.C_Layout.ExecuteFormatSQL("EINST_REL_POS", "ID", ID, _
            {{"ID", ucnID},
             {"MODUL", uctModul.Value},
             {"POS", ucnPOS},
             {"ID_T_RELTABLE_TYP", uchReltableTyp}
             }
            )

            ' The texts are updated only when the row has an ID_STRINGS value. An empty editor
            ' writes NULL; any other value is written as an N'' literal with each apostrophe
            ' doubled, so O'Neil becomes N'O''Neil'.
            If gvEinstRelPos.GetFocusedRowCellValue("ID_STRINGS").ToString <> "" Then
                C_Data.ExecuteSQL(" UPDATE " & tableString & " SET " &
                                  " STRING_CUST_" & C_Loc.Language & " = " & IIf(uctStringCust.Value = "", "NULL", "N'" & Replace(uctStringCust.Value, "'", "''") & "'") & "," &
                                  " STRING_CUST_KURZ_" & C_Loc.Language & " = " & IIf(uctStringCustKurz.Value = "", "NULL", "N'" & Replace(uctStringCustKurz.Value, "'", "''") & "'") & "," &
                                  " STRING_CUST_LV_" & C_Loc.Language & " = " & IIf(uctStringCustLv.Value = "", "NULL", "N'" & Replace(uctStringCustLv.Value, "'", "''") & "'") &
                                  " WHERE ID = 0" & gvEinstRelPos.GetFocusedRowCellValue("ID_STRINGS")
                                  )
            End If
            RefreshGrid(ID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' The record is deleted through C_Delete, and the grid row is removed only if that call
    ''' returns True.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)

        Dim ID As Integer
        With gvEinstRelPos.GetDataRow(gvEinstRelPos.FocusedRowHandle)
            ID = .Item("ID").ToString
        End With

        If C_Delete.EINST_REL_POS(ID) Then
            gvEinstRelPos.GetFocusedDataRow.Delete()
            ' DoEvents lets the grid move its focus after the delete. The ID of the newly focused
            ' row, or 0 when none is left, then decides which row RefreshGrid reselects.
            Application.DoEvents()
            With gvEinstRelPos.GetDataRow(gvEinstRelPos.FocusedRowHandle)
                If gvEinstRelPos.FocusedRowHandle < 0 Then
                    ID = 0
                Else
                    ID = .Item("ID").ToString
                End If
            End With
            RefreshGrid(ID)
            EnableButtons(True)
        End If

    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Discards edits by reloading the editors from the focused row. That call already runs
        ' EnableButtons(True), so the next line repeats it.
        gvEinstRelPos_FocusedRowChanged(Nothing, Nothing)
        EnableButtons(True)

    End Sub

    Private Sub gvEinstRelPos_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvEinstRelPos.BeforeLeaveRow
        ' Row changes are allowed only while bbiClose is enabled, which keeps the user on the row
        ' being edited.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_EINST_REL_POS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' bbiSpeichern being enabled marks unsaved edits. Yes tries to save and keeps the form
        ' open if the save did not complete. No discards the edits, and Cancel stays on the form.
        If bbiSpeichern.Enabled Then
            Select Case (C_MsgboxMeldung.Show("SI-GL-22"))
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

        ' The grid layout is stored only when the form really closes.
        C_Position.SaveFormDX(Me, {gcEinstRelPos})
    End Sub

    ''' <summary>
    ''' One handler serves all seven export formats; e.Item tells c_grid.Export which format was
    ''' picked.
    ''' </summary>
    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLSX.ItemClick
        c_grid.Export(gcEinstRelPos, gvEinstRelPos, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcEinstRelPos, Text, 1)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the mouse cursor.
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub gvEinstRelPos_DoubleClick(sender As Object, e As EventArgs) Handles gvEinstRelPos.DoubleClick
        ' A double-click starts editing only when bbiBearbeiten is enabled and visible and the
        ' click landed on a data row, not on a header or empty space.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                If .CalcHitInfo(.GridControl.PointToClient(MousePosition)).InRow Then
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub
    Private Sub gvEinstRelPos_RowCountChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gvEinstRelPos.RowCountChanged
        ' sender is used late-bound here. When the row count changes and a data row has focus, the
        ' editors are reloaded from it.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvEinstRelPos_FocusedRowChanged(gvEinstRelPos, Nothing)
        End If
    End Sub
End Class
