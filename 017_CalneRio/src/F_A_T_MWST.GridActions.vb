' Shows the records of table T_MWST in a grid, copies the focused row into the editor controls and
' lets the user add, edit, save, cancel or delete records. Rows come from "midetor_T_MWST_SEL"
' through RefreshGrid, and gvMwst_FocusedRowChanged fills the editors from the focused row. Edit
' mode starts with EnableButtons(False) and ends with EnableButtons(True). bbiNeu.Tag holds "NEW"
' while a new record is entered, and both the save and uniqueness checks read it. Saving runs in
' this order: required-field check, ID check, KURZ check, insert if new, full update, then a grid
' refresh focused on the saved ID.
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class F_A_T_MWST
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	''' <summary>
	''' Each known column takes its caption from the matching editor's ValueCaption, so grid headers
	''' match the form labels. Every other column is hidden and cannot be moved. A pSelID of 0 skips
	''' refocusing.
	''' </summary>
	Private Sub RefreshGrid(pSelID As Integer)
		gcMwst.DataSource = C_Data.Table("midetor_T_MWST_SEL")
		With gvMwst
			Dim strCol As String
			For iCol As Integer = 0 To .Columns.Count - 1
				strCol = .Columns(iCol).FieldName
				Select Case strCol
					Case "ID" : .Columns(iCol).Caption = ucnID.ValueCaption
					Case "NUMMER" : .Columns(iCol).Caption = uctNummer.ValueCaption
					Case "KURZ" : .Columns(iCol).Caption = uctKurz.ValueCaption
					Case "LANG" : .Columns(iCol).Caption = uctLang.ValueCaption
					Case "PROZENT" : .Columns(iCol).Caption = ucnProzent.ValueCaption
					Case "LDNR" : .Columns(iCol).Caption = ucnLDNR.ValueCaption
					Case "STANDART" : .Columns(iCol).Caption = uccStandart.ValueCaption
					Case "UNZULASSIG" : .Columns(iCol).Caption = uccUnzulassig.ValueCaption
					Case "KURZ_NATIO" : .Columns(iCol).Caption = uchNationen.ValueCaption
					Case "IST_AUSGANGSRECHNUNG" : .Columns(iCol).Caption = uccIstAugangsRechnung.ValueCaption
					Case "STEUERCODE" : .Columns(iCol).Caption = uctSteuercode.ValueCaption
					Case "STEUER_GUTSCHRIFTEN" : .Columns(iCol).Caption = uctSteuerGutschriften.ValueCaption
					Case "TEXTBAUSTEIN" : .Columns(iCol).Caption = ucrTextbaustein.ValueCaption
					Case "BEMERKUNG" : .Columns(iCol).Caption = ucrBemerkung.ValueCaption
					Case Else
						.Columns(iCol).Visible = False
						.Columns(iCol).OptionsColumn.AllowMove = False
				End Select
			Next iCol
		End With
		gvMwst.ClearGrouping()
		gcMwst.ForceInitialize()

		gvMwst.OptionsSelection.EnableAppearanceFocusedCell = False
		If pSelID <> 0 Then
			Dim iRow As Integer
			' iRow is still 0 here, so the search starts at the first row. A miss returns
			' Integer.MinValue, the grid's invalid row handle.
			iRow = gvMwst.LocateByDisplayText(iRow, gvMwst.Columns("ID"), pSelID)
			If iRow <> Integer.MinValue Then
				gvMwst.FocusedRowHandle = iRow
				' Called directly so the editors are refilled even when the handle equals the one
				' focused before the reload.
				gvMwst_FocusedRowChanged(Nothing, Nothing)
			End If
		End If
		' The ID editor is relocked after every reload; only bbiNeu unlocks it.
		ucnID.ValueLock = True
	End Sub

	Private Sub gvMwst_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvMwst.FocusedRowChanged
		Dim _DataRow As DataRow = gvMwst.GetDataRow(gvMwst.FocusedRowHandle)
		' A negative handle means no data row is focused, so every editor is cleared.
		If gvMwst.FocusedRowHandle < 0 Then
			ucnID.Value = ""
			uctNummer.Value = ""
			uctKurz.Value = ""
			uctLang.Value = ""
			ucnProzent.Value = ""
			ucnLDNR.Value = ""
			uccStandart.ValueChecked = False
			uccUnzulassig.ValueChecked = False
			uchNationen.Value = ""
			uccIstAugangsRechnung.ValueChecked = False
			uctSteuercode.Value = ""
			uctSteuerGutschriften.Value = ""
			ucrTextbaustein.Value = ""
			ucrBemerkung.Value = ""
		Else
			ucnID.Value = _DataRow("ID").ToString
			uctNummer.Value = _DataRow("NUMMER").ToString
			uctKurz.Value = _DataRow("KURZ").ToString
			uctLang.Value = _DataRow("LANG").ToString
			ucnProzent.Value = _DataRow("PROZENT").ToString
			ucnLDNR.Value = _DataRow("LDNR").ToString
			uccUnzulassig.ValueChecked = CBool(_DataRow("UNZULASSIG"))
			uccStandart.ValueChecked = CBool(_DataRow("STANDART"))
			uchNationen.ValueID = _DataRow("ID_T_NATIONEN").ToString
			uchNationen.Value = _DataRow("KURZ_NATIO").ToString
			uchNationen.ValueLong = _DataRow("T_NATIONENLANG").ToString
			' A DBNull value gives an empty string here, so the box falls back to False instead of
			' passing DBNull to CBool.
			uccIstAugangsRechnung.ValueChecked = If(_DataRow("IST_AUSGANGSRECHNUNG").ToString <> "", CBool(_DataRow("IST_AUSGANGSRECHNUNG")), False)
			uctSteuercode.Value = _DataRow("STEUERCODE").ToString
			uctSteuerGutschriften.Value = _DataRow("STEUER_GUTSCHRIFTEN").ToString
			ucrTextbaustein.Value = _DataRow("TEXTBAUSTEIN").ToString
			ucrBemerkung.Value = _DataRow("BEMERKUNG").ToString
		End If
		_DataRow = Nothing
		EnableButtons(True)
	End Sub

	''' <summary>
	''' Proposes MAX(ID)+1 as the new ID, or 1 on an empty table. For example, IDs 1, 2 and 5 give
	''' 6. The user may change it, and ucnID_ValueChanged then checks it.
	''' </summary>
	Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
		EnableButtons(False)
		bbiNeu.Tag = "NEW" 'ist Neuanlage
		Dim strSQL As String = " SELECT CASE WHEN MAX(T_MWST.ID) IS NULL THEN 1" &
										" ELSE MAX(T_MWST.ID) + 1 END AS NEW_ID" &
										" FROM T_MWST "
		ucnID.Value = C_Data.Table(strSQL).Rows(0).Item("NEW_ID")
		uctNummer.Value = ""
		uctKurz.Value = ""
		uctLang.Value = ""
		ucnProzent.Value = ""
		ucnLDNR.Value = ""
		uccUnzulassig.ValueChecked = False
		uccStandart.ValueChecked = False
		uchNationen.ValueID = ""
		uchNationen.Value = ""
		uchNationen.ValueLong = ""
		uccIstAugangsRechnung.ValueChecked = False
		uctSteuercode.Value = ""
		uctSteuerGutschriften.Value = ""
		ucrTextbaustein.Value = ""
		ucrBemerkung.Value = ""
		ucnID.ValueLock = False
		uctNummer.Focus()
	End Sub

	''' <summary>
	''' Clearing the tag makes save update the focused row and makes uniqueness checks exclude that
	''' row's own ID.
	''' </summary>
	Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
		EnableButtons(False)
		bbiNeu.Tag = ""
		uctNummer.Focus()
	End Sub

	Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
		Dim iIDMwst As Integer
		' iIDMwst stays 0 when no row is focused. The ID text is converted to Integer implicitly.
		If gvMwst.FocusedRowHandle >= 0 Then iIDMwst = gvMwst.GetDataRow(gvMwst.FocusedRowHandle).Item("ID").ToString()
		' If the required check fails, nothing is saved and edit mode stays on.
		If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
			If UniqueID() Then
				C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.StopNull, "", "")
				ucnID.Focus()
				Exit Sub
			End If
			' KURZ must be unique among records with the same UNZULASSIG value, so "A" may exist
			' once as allowed and once as disallowed. Quotes are doubled so an apostrophe stays
			' inside the literal. When editing, the row itself is excluded.
			Dim strSQL As String = "SELECT T_MWST.ID FROM T_MWST " &
								   " WHERE KURZ = '" & uctKurz.Value.Replace("'", "''") &
									"' AND UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
									If(bbiNeu.Tag = "NEW", "", " AND T_MWST.ID <> " & gvMwst.GetDataRow(gvMwst.FocusedRowHandle).Item("ID").ToString())
			If C_Data.Table(strSQL).Rows.Count <> 0 Then
				C_MssgBox.Meldung("FE-GL-06", ucMssgBoxTyp.StopNull, "", "")
				uctKurz.Focus()
				Exit Sub
			End If
			If bbiNeu.Tag = "NEW" Then
				'' In DB eintratgen dass wir ein guete onhe Description erhalten
				Const sSql_Insert1 = "midetor_T_MWST_INS"
				Dim sqlParm1 As SqlParameter() = {C_Data.ParBindInt32("ID", ucnID.Value),
												  C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
												  C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value),
												  C_Data.ParBindInt32("PROZENT", ucnProzent.Value)}
				C_Data.Table(sSql_Insert1, sqlParm1)
				' From here on the new ID is the key for the update, the STANDART reset and the
				' refocus.
				iIDMwst = ucnID.Value
			End If

			' Each pair maps a column name to the editor holding its value.
			LanviVo.C_Layout.ExecuteFormatSQL("T_MWST", "ID", iIDMwst, {{"ID", ucnID},
																{"NUMMER", uctNummer},
																{"KURZ", uctKurz},
																{"LANG", uctLang},
																{"PROZENT", ucnProzent},
																{"LDNR", ucnLDNR},
																{"STANDART", uccStandart},
																{"UNZULASSIG", uccUnzulassig},
																{"ID_T_NATIONEN", uchNationen},
																{"IST_AUSGANGSRECHNUNG", uccIstAugangsRechnung},
																{"STEUERCODE", uctSteuercode},
																{"STEUER_GUTSCHRIFTEN", uctSteuerGutschriften},
																{"TEXTBAUSTEIN", ucrTextbaustein},
																{"BEMERKUNG", ucrBemerkung}})

			' Keeps STANDART on one record: after saving a checked record, it is cleared on all
			' others.
			If uccStandart.ValueChecked Then
				C_Data.ExecuteSQL("UPDATE T_MWST SET STANDART = 0 WHERE ID <> " & iIDMwst)
			End If

			EnableButtons(True)
			RefreshGrid(iIDMwst)
		End If
	End Sub

	''' <summary>
	''' Discards edits by reloading the editors from the focused row and relocking the ID.
	''' </summary>
	Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
		gvMwst_FocusedRowChanged(Nothing, Nothing)
		ucnID.ValueLock = True
		EnableButtons(True)
	End Sub

	Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
		Dim iID As Integer = gvMwst.GetDataRow(gvMwst.FocusedRowHandle).Item("ID").ToString()
		' Nothing changes unless C_Delete.T_MWST returns True.
		If C_Delete.T_MWST(iID) Then
			gvMwst.GetFocusedDataRow.Delete()
			' Lets the grid settle its focus after the row removal before the newly focused row is
			' read. Its ID, or 0 if none, chooses the row to refocus.
			Application.DoEvents()
			Dim _DataRow As DataRow = gvMwst.GetDataRow(gvMwst.FocusedRowHandle)
			If gvMwst.FocusedRowHandle < 0 Then
				iID = 0
			Else
				iID = _DataRow("ID").ToString()
			End If

			_DataRow = Nothing
			RefreshGrid(iID)
			EnableButtons(True)
		End If
	End Sub

	''' <summary>
	''' The grid refuses to leave the current row whenever bbiClose is disabled.
	''' </summary>
	Private Sub gvMwst_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvMwst.BeforeLeaveRow
		e.Allow = bbiClose.Enabled
	End Sub

	Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
		Close()
	End Sub

	''' <summary>
	''' Returns True when the ID is already taken, so True means conflict. An empty ID gives False.
	''' Val stops at the first non-numeric character, so "12x" checks 12. Any nonzero count converts
	''' to True.
	''' </summary>
	Private Function UniqueID() As Boolean
		UniqueID = False
		If ucnID.Value = "" Then Exit Function
		Dim strSql As String = If(bbiNeu.Tag = "NEW", "", " AND T_MWST.ID <> " & gvMwst.GetDataRow(gvMwst.FocusedRowHandle).Item("ID").ToString())
		UniqueID = C_Data.Table("SELECT COUNT(T_MWST.ID) AS POCET " &
								" FROM T_MWST " &
								" WHERE T_MWST.ID =" & CLng(Val(ucnID.Value)) & strSql).Rows(0).Item("POCET")
	End Function

	Private Sub F_A_T_MWST_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
		If bbiSpeichern.Enabled Then
			' 6, 7 and 2 are the Windows message-box results Yes, No and Cancel. An enabled save
			' button is taken to mean unsaved edits.
			Select Case C_MsgboxMeldung.Show("SI-GL-22")
				Case 6 'Yes
					bbiSpeichern.PerformClick()
					' If the save button is still enabled, the save did not finish, so closing is
					' cancelled.
					If bbiSpeichern.Enabled Then
						e.Cancel = True
						Exit Sub
					End If
				Case 7 'No
					bbiAbbrechen.PerformClick()
				Case 2 'Cancel
					e.Cancel = True
					Exit Sub
			End Select
		End If

		' Grid layout is saved only when the form really closes.
		C_Position.SaveFormDX(Me, {gcMwst})
	End Sub

	''' <summary>
	''' Rechecks uniqueness each time the ID changes, not only on save.
	''' </summary>
	Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
		If UniqueID() Then
			C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.StopNull, "", "")
			ucnID.Focus()
		End If
	End Sub

	Private Sub bbiPrintPreview_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
		C_PrintXtra.DruckPreview(gcMwst, Me.Text, 1)
	End Sub
	''' <summary>
	''' One handler serves every export format; the clicked item is passed on with the grid.
	''' </summary>
	Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToRTF.ItemClick, bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick
		c_grid.Export(gcMwst, gvMwst, e.Item)
	End Sub

	Private Sub rpgExport_CaptionButtonClick(sender As System.Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
		Me.pmExport.ShowPopup(Control.MousePosition)
	End Sub

	''' <summary>
	''' Starts editing only when the edit button is enabled and visible and the double-click lands
	''' on a row. Clicks on headers or empty space are ignored.
	''' </summary>
	Private Sub gvMwst_DoubleClick(sender As Object, e As System.EventArgs) Handles gvMwst.DoubleClick
		If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
			Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
			Dim point As Drawing.Point = view.GridControl.PointToClient(Control.MousePosition)
			Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(point)
			If info.InRow Then
				bbiBearbeiten.PerformClick()
			End If
		End If
	End Sub

	Private Sub gvMwst_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvMwst.RowCountChanged
		' After filtering, deleting or reloading changes the row count, the editors are resynced
		' if a data row is focused. sender is used late-bound.
		If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvMwst_FocusedRowChanged(gvMwst, Nothing)
	End Sub

	Private Sub uchNationen_ValueDataSource() Handles uchNationen.ValueDataSource
		' Offers only nations with UNZULASSIG = 0, in LDNR order.
		C_Comm.uchSQL(uchNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG" &
										   " FROM T_NATIONEN" &
										   " WHERE T_NATIONEN.UNZULASSIG=0" &
										   " ORDER BY T_NATIONEN.LDNR")
	End Sub

End Class
