' Maintains one row per year of target working hours, with a daily working time, net working days
' and the target hours derived from them. RefreshGrid reloads the grid and makes the daily working
' time the only editable column. New and Edit set bbiNeu.Tag, which picks the Save branch: insert
' a new year from the two input fields, or write back grid rows flagged as changed. Editing daily
' time in the grid recalculates target hours and sets that change flag. An enabled Save button is
' read as unsaved work by the closing and group-collapsing handlers.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DorlaVex
Imports MidetorLocCore
Imports LanviVo
Imports JalviVia
Imports MidetorConstCore
Imports DevExpress.XtraEditors
Imports DevExpress.Skins

Partial Public Class F_A_TSM_KLR_SOLLSTUNDEN
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' Reloads every row from the database, so unsaved grid edits are lost. pSelID is the row ID to
	''' refocus; 0 refocuses nothing.
	''' </summary>
	Private Sub RefreshGrid(ByVal pSelID As Integer)
		gcSolstunden.DataSource = C_Data.Table("midetor_TSM_KLR_SOLLSTUNDEN_SEL")
		Dim col As Collection = C_Loc.LoadColString(2, "73,263,264,271,376,1572,1573", "")

		' Only TAGESARBEITZEIT stays editable; columns not named here, ID and ANDERUNG among them,
		' are hidden but still readable by the other handlers.
		With gvSolstunden
			For i = 0 To .Columns.Count - 1
				Select Case .Columns(i).FieldName
					Case "NUMMER"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("73")
					Case "KURZ"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("263")
					Case "LANG"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("264")
					Case "DATUM_VON"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("271")
					Case "DATUM_BIS"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("376")
					Case "TAGESARBEITZEIT"
						.Columns(i).OptionsColumn.AllowEdit = True
						.Columns(i).Caption = ucnTagesArbeitzeit.ValueCaption
					Case "NETTO_ARBEITSTAGE"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("1573")
					Case "SOLLSTUNDEN"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = col("1572")
					Case "JAHR"
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Caption = ucnJahr.ValueCaption
					Case Else
						.Columns(i).OptionsColumn.AllowEdit = False
						.Columns(i).Visible = False
				End Select
			Next

			gcSolstunden.ForceInitialize()

			.OptionsSelection.EnableAppearanceFocusedCell = False
		End With

		' A nonzero Integer counts as True here.
		If pSelID Then
			Dim nF As Integer
			' nF is still 0, so the search starts at the first row; the ID is matched as text,
			' e.g. 17 as "17".
			nF = gvSolstunden.LocateByDisplayText(nF, gvSolstunden.Columns("ID"), CStr(pSelID))
			' Integer.MinValue is the grid's not-found row handle; the focus is then left as it
			' is.
			If nF <> Integer.MinValue Then gvSolstunden.FocusedRowHandle = nF
		End If
	End Sub

	Private Sub gvSolstunden_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvSolstunden.FocusedRowChanged
		If Not bbiSpeichern.Enabled Then EnableButtons(True)
	End Sub

	Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
		' An empty Tag sends the next Save to the branch that writes back changed grid rows.
		bbiNeu.Tag = ""
		EnableButtons(False)
	End Sub

	Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
		Dim work_ID As Integer
		If bbiNeu.Tag = "NEW" Then
			' Any failed check exits before EnableButtons(True), so Save stays enabled and the
			' closing handler still sees unsaved work.
			If Not LanviVo.C_Layout.RequiredCheckDX("", gcForm) Then Exit Sub
			' A year such as 1999 is rejected.
			If ucnJahr.Value < 2000 Then
				C_MssgBox.Meldung("FE-GL-35{" & ucnJahr.ValueCaption & "}", ucMssgBoxTyp.Warnung, "", "")
				ucnJahr.Focus()
				Exit Sub
			End If
			' Checked before inserting so a year gets no second row.
			If Not UniqueJahr() Then
				C_MssgBox.Meldung("FE-G1-26{" & ucnJahr.Value & "}", ucMssgBoxTyp.Warnung, "", "")
				ucnJahr.Focus()
				Exit Sub
			End If

			' A day has at most 24 hours, so 24 passes and 25 is rejected.
			If ucnTagesArbeitzeit.Value > 24 Then
				C_MssgBox.Meldung("FE-GL-35{" & ucnTagesArbeitzeit.ValueCaption & "}", ucMssgBoxTyp.Warnung, "", "")
				ucnTagesArbeitzeit.Focus()
				Exit Sub
			Else
				Dim sSQL As String = "midetor_TSM_KLR_SOLLSTUNDEN_INS"
				Dim par() As Microsoft.Data.SqlClient.SqlParameter = {
					C_Data.ParBindDec("JAHR", ucnJahr.ValueSize, ucnJahr.ValueDecimal, ucnJahr.Value),
					C_Data.ParBindDec("TAGESARBEITZEIT", ucnTagesArbeitzeit.ValueSize, ucnTagesArbeitzeit.ValueDecimal, ucnTagesArbeitzeit.Value)
				 }
				' The insert procedure returns the new row's ID in its first cell; RefreshGrid
				' then focuses that row.
				work_ID = C_Data.Table(sSQL, par).Rows(0).Item(0)

			End If
			EnableButtons(True)
			RefreshGrid(work_ID)
		Else
			' Every row is checked before anything is written, so one bad value blocks the whole
			' save. The first offending row is focused.
			For i = 0 To gvSolstunden.DataRowCount - 1
				If gvSolstunden.GetRowCellValue(i, "TAGESARBEITZEIT") > 24 Then
					C_MssgBox.Meldung("FE-GL-35{" & ucnTagesArbeitzeit.ValueCaption & "}", ucMssgBoxTyp.Warnung, "", "")
					gvSolstunden.FocusedRowHandle = i
					Exit Sub
				End If
			Next
			EnableButtons(True)
			For i = 0 To gvSolstunden.DataRowCount - 1
				' ANDERUNG is set only by gvSolstunden_CellValueChanged, so only rows whose daily
				' time was edited are written.
				If gvSolstunden.GetRowCellValue(i, "ANDERUNG") Then
					work_ID = gvSolstunden.GetDataRow(i).Item("ID").ToString
					LanviVo.C_Layout.ExecuteFormatSQL("TSM_KLR_SOLLSTUNDEN", "ID", work_ID, {
												{"TAGESARBEITZEIT", gvSolstunden.GetRowCellValue(i, "TAGESARBEITZEIT")},
												{"SOLLSTUNDEN", gvSolstunden.GetRowCellValue(i, "SOLLSTUNDEN")}
						})
				End If
			Next
		End If
		' Clears the new-year inputs after either branch.
		ucnJahr.Value = ""
		ucnTagesArbeitzeit.Value = ""

		EnableButtons(True)
	End Sub

	Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
		Dim workJahr As Integer

		' A negative handle means a group row is focused; its grouping value is then used as the
		' year.
		If gvSolstunden.FocusedRowHandle >= 0 Then
			workJahr = gvSolstunden.GetDataRow(gvSolstunden.FocusedRowHandle).Item("JAHR").ToString
		Else
			workJahr = gvSolstunden.GetGroupRowValue(gvSolstunden.FocusedRowHandle)
		End If
		' The grid is reloaded only when the delete call reports success.
		If C_Delete.TSM_KLR_SOLLSTUNDEN(workJahr) Then
			System.Windows.Forms.Application.DoEvents()
			RefreshGrid(0)
			EnableButtons(True)
		End If
	End Sub

	Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
		Close()
	End Sub

	Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
		' Reloading from the database discards edits but keeps the focused ID.
		RefreshGrid(gvSolstunden.GetFocusedRowCellValue("ID"))
		EnableButtons(True)
	End Sub

	Private Sub F_A_TSM_KLR_SOLLSTUNDEN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Yes saves; if validation then leaves Save enabled, closing is cancelled so the input can
		' be fixed. No discards through Cancel-edit; Cancel keeps the form open.
		If bbiSpeichern.Enabled = True Then
			Select Case C_MsgboxMeldung.Show("SI-GL-22")
				Case MsgBoxResult.Yes
					bbiSpeichern.PerformClick()
					If bbiSpeichern.Enabled = True Then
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

		' Reached only when the form really closes.
		C_Position.SaveFormDX(Me, {gcSolstunden})
	End Sub

	''' <summary>
	''' All seven export items share this handler; the clicked item is passed on to c_grid.Export.
	''' </summary>
	Private Sub Export_Click(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
		c_grid.Export(gcSolstunden, gvSolstunden, e.Item)
	End Sub

	Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
		C_PrintXtra.DruckPreview(gcSolstunden, Me.Text, 1)
	End Sub

	Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
		pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
	End Sub

	Private Sub gvSolstunden_DoubleClick(sender As Object, e As EventArgs) Handles gvSolstunden.DoubleClick
		' Double-clicking starts editing only when the Edit button could be clicked itself and the
		' click hit a data row, not a header or group row.
		If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
			Dim grid As GridView = sender
			Dim pt As System.Drawing.Point = grid.GridControl.PointToClient(Control.MousePosition)
			If grid.CalcHitInfo(pt).InRow Then
				bbiBearbeiten.PerformClick()
			End If
		End If
	End Sub

	Private Sub gvSolstunden_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvSolstunden.CustomDrawCell
		' Read-only cells get the skin's disabled colours, so the daily time column is the only
		' one that looks editable.
		If Not e.Column.OptionsColumn.AllowEdit Then
			Dim cellInfo As GridCellInfo = e.Cell
			cellInfo.Appearance.BackColor = currentSkin.Colors.GetColor(CommonColors.DisabledControl)
			cellInfo.Appearance.ForeColor = currentSkin.Colors.GetColor(CommonColors.DisabledText)
		End If
	End Sub

	Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
		bbiNeu.Tag = "NEW"
		EnableButtons(False)
		ucnJahr.Focus()
	End Sub

	''' <summary>
	''' True when no row has the entered year yet.
	''' </summary>
	Private Function UniqueJahr() As Object
		UniqueJahr = Not CBool(C_Data.Table("SELECT COUNT(ID) FROM  TSM_KLR_SOLLSTUNDEN WHERE JAHR = " & CLng(ucnJahr.Value)).Rows(0).Item(0) > 0)
	End Function

	Private Sub gvSolstunden_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles gvSolstunden.CellValueChanged
		' Setting SOLLSTUNDEN and ANDERUNG below raises this event again, but those columns fail
		' this test, so it does not loop.
		If e.Column Is gvSolstunden.Columns("TAGESARBEITZEIT") Then
			' Target hours = daily time × net working days, e.g. 8 × 250 = 2000.
			gvSolstunden.SetRowCellValue(e.RowHandle, "SOLLSTUNDEN", e.Value * gvSolstunden.GetRowCellValue(e.RowHandle, "NETTO_ARBEITSTAGE"))
			gvSolstunden.SetRowCellValue(e.RowHandle, "ANDERUNG", True)
		End If

	End Sub

	Private Sub gvSolstunden_GroupRowCollapsing(sender As Object, e As RowAllowEventArgs) Handles gvSolstunden.GroupRowCollapsing
		' While Save is enabled, group rows cannot be collapsed.
		If bbiSpeichern.Enabled Then e.Allow = False
	End Sub
End Class
