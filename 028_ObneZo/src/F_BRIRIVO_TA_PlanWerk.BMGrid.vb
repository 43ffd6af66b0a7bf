' Builds the planning-assistant input from the "BM" table and keeps the BM detail grid and the
' gvVertrag master grid in step. OpenAssistentForm turns each BM row with a quantity and a
' positive truck count into a BririvoAssistentData item with a weekly delivery window. The gvBM
' handlers recompute quantity from truck count and the reverse, then push totals and a tri-state
' selection up to the master row through UpdateParentValue. While code writes cells, the views'
' Tag is set to True so that handlers checking it do not run again. The remaining handlers split a
' BM row, merge mill cells, reorder harmonogram columns and copy last week's harmonogram.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex

Partial Public Class F_BRIRIVO_TA_PlanWerk
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

	Private Sub OpenAssistentForm(pAction As String)
		' Commits any open edit in the master grid to the bound data, so the BM table read below
		' holds the latest values.
		gvVertrag.CloseEditor()
		gvVertrag.UpdateCurrentRow()

		' When the transport-means filter is empty, vIDHS becomes 0, and the loop below fills it
		' from the first row that carries an ID.
		Dim vIDHS As Integer = "0" & If(beiFilterTransportMittel.EditValue Is Nothing, 0, beiFilterTransportMittel.EditValue.ToString)
		If beiLieferInterval.EditValue Is Nothing Then
			C_MssgBox.Meldung("FE-LG-06", ucMssgBoxTyp.Info, "", "")
			Exit Sub
		End If

		WaitCursor.Show(Me)
		Dim vLieferDatum As Date = CDate(beiLieferInterval.EditValue)

		Dim vData As New List(Of BririvoAssistentData)

		With dsSource.Tables("BM")
			For i As Integer = 0 To .Rows.Count - 1
				' Only rows with a planned quantity take part. Rows that have a quantity but no
				' truck count are skipped at the VCountTA check.
				If .Rows(i)("VALUE_MENGE").ToString <> "" Then
					Dim vTransport As String = "BM"
					Dim vTranspMenge As Decimal = If(.Rows(i)("TRANSP_MENGE").ToString = "", 0, .Rows(i)("TRANSP_MENGE"))
					Dim vRestMenge As Decimal = If(.Rows(i)("MENGE_FREIG_ABFRACHT").ToString = "", 0, .Rows(i)("MENGE_FREIG_ABFRACHT").ToString)
					Dim VCountTA As Integer = If(.Rows(i)("VALUE_STK").ToString = "", 0, .Rows(i)("VALUE_STK"))
					' A row with no period falls back to the chosen delivery date plus 7 days. The
					' time part is then cut off so that the week bounds start at midnight.
					Dim vDateLief As Date = If(.Rows(i)("DATUM_PERIOD").ToString = "", vLieferDatum.AddDays(7), .Rows(i)("DATUM_PERIOD"))
					vDateLief = New Date(vDateLief.Year, vDateLief.Month, vDateLief.Day, 0, 0, 0)
					If vIDHS <= 0 Then vIDHS = If(.Rows(i)("ID_T_TRANSPORTMITTEL").ToString = "", 0, .Rows(i)("ID_T_TRANSPORTMITTEL"))
					If VCountTA > 0 Then
						Dim vAction As String = pAction
						If pAction = "AUTO" Then
							' In AUTO mode, each row's action is decided by a database function:
							' "DC" keeps DC, and any other result becomes TO.
							If C_Data.Table("SELECT dbo.cust_f_wfp_JALVEVIA_ELEMENT_ASSISTENT_SEL(" & CInt(.Rows(i)("ID")) & ", '" & vTransport & "')").Rows(0)(0).ToString = "DC" Then
								vAction = "DC"
							Else
								vAction = "TO"
							End If
						End If

						' If the returned last day of the week is at midnight, adding one day and
						' taking away one minute makes DatumLieferBis 23:59 of that day. This
						' keeps the whole last day inside the window.
						vData.Add(New BririvoAssistentData(vTransport, vAction) With {.ID_Kopf = dsSource.Tables("BM").Rows(i)("ID"), .TranspMenge = vTranspMenge, .RestMenge = vRestMenge, .CountTA = VCountTA, .AdrTranporter_ID = "0" & dsSource.Tables("BM").Rows(i)("VALUE_ID_ADR_TRANSPORTER").ToString, .Holzsote_ID = "0" & dsSource.Tables("BM").Rows(i)("ID_T_HOLZSORTE").ToString, .DatumLieferVon = c_format.GetFirstDayOfWeek(vDateLief), .DatumLieferBis = c_format.GetLastDayOfWeek(vDateLief).AddDays(+1).AddMinutes(-1)})
					End If
				End If
			Next
		End With
		WaitCursor.Close()

		If vData.Count = 0 Then
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
			Exit Sub
		End If

		Dim frmAssistentForm As New F_BRIRIVO_TA_PlanAssitant
		' The dialog gets the mode, the "BM_WERK" context, the transport means and the collected
		' rows. Only when it returns True are the cached transport data cleared and the grids
		' reloaded.
		If frmAssistentForm.Run(pAction, "BM_WERK", CInt("0" & vIDHS), vData, GetDatumLieferVon, GetDatumLieferBis) Then
			dTransport.Clear()
			RefreshGrids()
		End If
		frmAssistentForm.Dispose()
	End Sub

	''' <summary>
	''' Returns the "BM_DATA" detail view of a master row. It returns Nothing for negative handles,
	''' when the relation does not exist, or when GetDetailView has no open detail.
	''' </summary>
	Private Function getBmView(rowHandle As Integer) As GridView
		If rowHandle < 0 Then Return Nothing
		Dim relationIndex As Integer = -1
		relationIndex = gvVertrag.GetRelationIndex(rowHandle, "BM_DATA")
		If relationIndex < 0 Then Return Nothing
		Return gvVertrag.GetDetailView(rowHandle, relationIndex)
	End Function

	''' <summary>
	''' Splits the focused BM detail row through F_BRIRIVO_BM_Split. The dialog returns the new
	''' row's ID, and 0 or less means nothing was created.
	''' </summary>
	Private Sub bbiBmKopy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBmKopy.ItemClick
		Dim vBMNew As Integer = 0
		Dim vIDBM As Integer = 0
		Dim vIDPG As Integer

		vIDPG = gvVertrag.FocusedRowHandle
		If vIDPG < 0 Then
			C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
			Exit Sub
		End If

		Dim gvBMSplit As GridView = getBmView(vIDPG)
		If gvBMSplit Is Nothing Then
			C_MssgBox.ucMssgBox("Es sind keine Bereitstellung ausgewählt.", ucMssgBoxTyp.Info, "", "")
			Exit Sub
		End If

		If gvBMSplit.FocusedRowHandle < 0 Then
			C_MssgBox.ucMssgBox("Es sind keine Bereitstellung ausgewählt.", ucMssgBoxTyp.Info, "", "")
			Exit Sub
		End If

		' Prefixing "0" turns an empty ID into 0 instead of a conversion error.
		vIDBM = "0" & gvBMSplit.GetDataRow(gvBMSplit.FocusedRowHandle).Item("ID").ToString

		Dim frmBMSplit As New F_BRIRIVO_BM_Split
		vBMNew = frmBMSplit.Run(vIDBM)
		frmBMSplit.Dispose()

		If vBMNew > 0 Then
			SaveBM()
			' Lets pending UI messages run after saving, before the master row is focused and
			' expanded again.
			Application.DoEvents()
			gvVertrag.FocusedRowHandle = vIDPG
			gvVertrag.MakeRowVisible(vIDPG)
			gvVertrag.ExpandMasterRow(vIDPG)

			Dim vRowHandle As Integer
			' LocateByDisplayText searches the ID column for the new ID's text. It returns
			' Integer.MinValue when there is no match, so focus only moves if the new row was
			' found.
			vRowHandle = gvBMSplit.LocateByDisplayText(vRowHandle, gvBMSplit.Columns("ID"), vBMNew)
			If vRowHandle <> Integer.MinValue Then gvBMSplit.FocusedRowHandle = vRowHandle
		End If
	End Sub

	Private Sub BbiAutoAssistent_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAutoAssistent.ItemClick
		' The assistant buttons stay disabled while the dialog runs, which stops a second start.
		' The same wrapping is used for the TO and DC modes below.
		EnableButtonsBririvoAssistent(False)
		OpenAssistentForm("AUTO")
		EnableButtonsBririvoAssistent(True)
	End Sub

	Private Sub bbiTAAssistent_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiTAAssistent.ItemClick
		EnableButtonsBririvoAssistent(False)
		OpenAssistentForm("TO")
		EnableButtonsBririvoAssistent(True)
	End Sub

	Private Sub BbiANAssistent_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiANAssistent.ItemClick
		EnableButtonsBririvoAssistent(False)
		OpenAssistentForm("DC")
		EnableButtonsBririvoAssistent(True)
	End Sub

#Region "gvBM"

#Region "ShowingEditor"

	Private Sub gvBM_ShowingEditor(sender As Object, e As CancelEventArgs)
		Dim vgvBM As GridView = sender
		Dim vFldName As String = vgvBM.FocusedColumn.FieldName
		' Editing in the BM grid is allowed only while saving is possible.
		If Not bbiSpeichern.Enabled Then e.Cancel = True
	End Sub

#End Region

#Region "CustomDrawCell"

	Private Sub gvBM_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs)
		Dim vgvBM As GridView = sender
		If e.RowHandle < 0 Then Exit Sub
		Dim vFldName As String = e.Column.FieldName

		If vFldName = "VALUE_MENGE" Then
			' First resets the cell's error mark. A warning is added only when the row has no
			' transport quantity, since no truck count can be derived without one.
			C_GridDX.ErrorCell(e, ErrorType.Default)

			If vgvBM.GetRowCellValue(e.RowHandle, "TRANSP_MENGE").ToString = "" Or
					vgvBM.GetRowCellValue(e.RowHandle, "TRANSP_MENGE").ToString = "0" Then
				C_GridDX.ErrorCell(e, ErrorType.Warning, GetMeldung("FE-LG-03"))
			End If
		End If
	End Sub

#End Region

#Region "CellValueChanging"

	Private Sub gvBM_CellValueChanging(sender As Object, e As CellValueChangedEventArgs)
		Dim vgvBm As GridView = sender
		If e.RowHandle < 0 Then Exit Sub
		If vgvBm.Tag = True Then Exit Sub

		Select Case e.Column.FieldName
			Case "AUSWAHL"
				' Writes the checkbox value at once instead of waiting for the editor to close.
				' This makes CellValueChanged run and update the parent row straight away.
				vgvBm.SetRowCellValue(e.RowHandle, e.Column, CBool(e.Value))
		End Select
	End Sub

#End Region

#Region "CellValueChanged"

	Private Sub gvBM_CellValueChanged(sender As Object, e As CellValueChangedEventArgs)
		Dim vgvBM As GridView = sender
		If e.RowHandle < 0 Then Exit Sub
		' Tag is True while these handlers write cells themselves. This stops VALUE_STK and
		' VALUE_MENGE from setting each other over and over.
		If vgvBM.Tag = True Then Exit Sub

		Dim vFldName As String = e.Column.FieldName
		Select Case vFldName
			Case "AUSWAHL"
				UpdateParentValue(vgvBM, e.RowHandle)
			Case "BEMERKUNG"
				vgvBM.SetRowCellValue(e.RowHandle, "IS_CHANGED_BEMERKUNG", True)
			' A new transporter changes the mill and harmonogram figures, so those data sources
			' and the harmonogram data are rebuilt.
			Case "VALUE_ID_ADR_TRANSPORTER"
				vgvBM.SetRowCellValue(e.RowHandle, "IS_CHANGED_ID_ADR_TRANSPORTER", True)
				WaitCursor.Show(Me)
				RefreshGrid_Harmonogram()
				Actualize_DataSource("MILL")
				Actualize_DataSource("HARM")
				Actualize_HarmData()
				WaitCursor.Close()
			Case "VALUE_STK"
				vgvBM.Tag = True
				Dim vMenge_Freigabe As Decimal = vgvBM.GetDataRow(e.RowHandle).Item("TRANSP_MENGE")
				Dim vtonnen_rest As Decimal = c_format.to_decimal(vgvBM.GetDataRow(e.RowHandle).Item("MENGE_FREIG_ABFRACHT").ToString)

				Dim vCountTA As Decimal = 0
				Dim vTonnen As Decimal = 0
				If Not e.Value Is Nothing AndAlso Not IsDBNull(e.Value) Then
					vCountTA = CDec(e.Value)
				End If

				' Quantity = trucks × transport quantity, capped at the released remainder.
				' Example: TRANSP_MENGE 25, remainder 60, 3 trucks gives 75, which is capped to
				' 60. The truck count is then reset to Ceiling(60/25) = 3.
				vTonnen = vMenge_Freigabe * vCountTA

				If vTonnen > vtonnen_rest Then
					vTonnen = vtonnen_rest
					vgvBM.SetRowCellValue(e.RowHandle, "VALUE_STK", System.Math.Ceiling(vTonnen / vMenge_Freigabe))
				End If

				' A result of zero is stored as DBNull, so the cell shows empty rather than 0.
				vgvBM.SetRowCellValue(e.RowHandle, "VALUE_MENGE", If(vTonnen = 0, DBNull.Value, vTonnen))
				vgvBM.SetRowCellValue(e.RowHandle, "IS_CHANGED_MENGE", True)

				UpdateParentValue(vgvBM, e.RowHandle)
				vgvBM.Tag = False

				WaitCursor.Show(Me)
				Actualize_DataSource("MILL")
				Actualize_DataSource("HARM")
				Actualize_HarmData()
				WaitCursor.Close()
			Case "VALUE_MENGE"
				vgvBM.SetRowCellValue(e.RowHandle, "IS_CHANGED_MENGE", True)
				vgvBM.Tag = True
				Dim vMenge_Freigabe As Decimal = vgvBM.GetDataRow(e.RowHandle).Item("TRANSP_MENGE")
				Dim vtonnen_rest As Decimal = c_format.to_decimal(vgvBM.GetDataRow(e.RowHandle).Item("MENGE_FREIG_ABFRACHT").ToString)

				Dim vTonnen As Decimal = 0
				Dim vCountTA As Decimal = 0
				If Not e.Value Is Nothing AndAlso Not IsDBNull(e.Value) Then
					vTonnen = CDec(e.Value)
				End If

				' An entered quantity above the remainder is cut back to the remainder. Example:
				' 70 with remainder 60 becomes 60, and with TRANSP_MENGE 25 the truck count
				' becomes Ceiling(60/25) = 3. When TRANSP_MENGE is 0, the count becomes DBNull.
				If vTonnen > vtonnen_rest Then
					vTonnen = vtonnen_rest
					vgvBM.SetRowCellValue(e.RowHandle, "VALUE_MENGE", vTonnen)
				End If

				vCountTA = If(vMenge_Freigabe = 0, 0, System.Math.Ceiling(vTonnen / vMenge_Freigabe))
				vgvBM.SetRowCellValue(e.RowHandle, "VALUE_STK", If(vCountTA = 0, DBNull.Value, vCountTA))

				UpdateParentValue(vgvBM, e.RowHandle)
				vgvBM.Tag = False

				WaitCursor.Show(Me)
				Actualize_DataSource("MILL")
				Actualize_DataSource("HARM")
				Actualize_HarmData()
				WaitCursor.Close()
		End Select
	End Sub

#End Region

#End Region

	''' <summary>
	''' Sums VALUE_MENGE and VALUE_STK over the detail rows that share the edited row's ROW_KEY and
	''' writes them to the matching master row. AUSWAHL is set to True when every row is checked,
	''' False when none is, and DBNull when only some are.
	''' </summary>
	Private Sub UpdateParentValue(pGvView As GridView, pRowHandle As Integer)
		For i As Integer = 0 To gvVertrag.RowCount - 1
			Dim vMenge As Integer = 0
			Dim vTA As Integer = 0
			Dim vCheckedCount As Integer = 0
			Dim vRowCount As Integer = 0

			If pGvView.GetRowCellValue(pRowHandle, "ROW_KEY").Equals(gvVertrag.GetRowCellValue(i, "ROW_KEY")) Then
				For k As Integer = 0 To pGvView.RowCount
					If gvVertrag.GetRowCellValue(i, "ROW_KEY").Equals(pGvView.GetRowCellValue(k, "ROW_KEY")) Then

						vRowCount += 1
						vMenge += If(pGvView.GetRowCellValue(k, "VALUE_MENGE") Is Convert.DBNull, 0, pGvView.GetRowCellValue(k, "VALUE_MENGE"))
						vTA += If(pGvView.GetRowCellValue(k, "VALUE_STK") Is Convert.DBNull, 0, pGvView.GetRowCellValue(k, "VALUE_STK"))
						If Not IsDBNull(pGvView.GetRowCellValue(k, "AUSWAHL")) Then
							If CBool(pGvView.GetRowCellValue(k, "AUSWAHL")) Then
								vCheckedCount += 1
							End If
						End If

					End If
				Next

				' Flags gvVertrag as being written by code while its cells are set.
				gvVertrag.Tag = True

				gvVertrag.SetRowCellValue(i, "PLAN_SUMME_DISPO", vMenge)
				gvVertrag.SetRowCellValue(i, "PLAN_ANZAHL_DISPO", vTA)

				If vRowCount = vCheckedCount Then
					gvVertrag.SetRowCellValue(i, "AUSWAHL", True)
				ElseIf vCheckedCount = 0 Then
					gvVertrag.SetRowCellValue(i, "AUSWAHL", False)
				Else
					gvVertrag.SetRowCellValue(i, "AUSWAHL", DBNull.Value)
				End If

				gvVertrag.Tag = False
			End If
		Next
	End Sub

	''' <summary>
	''' Rebuilds every master row from a whole BM table, with the same sums and tri-state AUSWAHL.
	''' It also turns reported, already dispatched and delivered quantities into truck counts. A
	''' master row with no matching detail rows has 0 rows and 0 checked, so AUSWAHL becomes True.
	''' </summary>
	Private Sub UpdateParentValue(pGvTable As DataTable)
		gvVertrag.Tag = True
		For i As Integer = 0 To gvVertrag.DataRowCount - 1
			Dim vMenge As Integer = 0
			Dim vTA As Integer = 0
			Dim vCheckedCount As Integer = 0
			Dim vRowCount As Integer = 0
			Dim vTransMenge As Decimal = 0

			For Each vRow As DataRow In pGvTable.Rows
				If vRow("ROW_KEY").Equals(gvVertrag.GetRowCellValue(i, "ROW_KEY")) Then
					vRowCount += 1
					vMenge += If(vRow("VALUE_MENGE") Is Convert.DBNull, 0, vRow("VALUE_MENGE"))
					vTA += If(vRow("VALUE_STK") Is Convert.DBNull, 0, vRow("VALUE_STK"))
					vTransMenge += If(vRow("TRANSP_MENGE") Is Convert.DBNull, 0, vRow("TRANSP_MENGE"))
					If Not IsDBNull(vRow("AUSWAHL")) Then
						If CBool(vRow("AUSWAHL")) Then
							vCheckedCount += 1
						End If
					End If
				End If
			Next

			' With no transport quantity, no truck counts can be worked out, so they are cleared.
			If vTransMenge = 0 Then
				gvVertrag.SetRowCellValue(i, "ANZAHL_GEMELDET", DBNull.Value)
				gvVertrag.SetRowCellValue(i, "BEREITS_ANZAHL_DISPO", DBNull.Value)
				gvVertrag.SetRowCellValue(i, "ANZAHL_GELIEFERT", DBNull.Value)
			Else
				' Each count is the master quantity divided by the summed TRANSP_MENGE of the
				' matching rows. Example: SUMME_GEMELDET 100 over two rows with 25 each gives
				' 100/50 = 2.
				gvVertrag.SetRowCellValue(i, "ANZAHL_GEMELDET",
										  If(IsDBNull(gvVertrag.GetRowCellValue(i, "SUMME_GEMELDET")), 0,
											 gvVertrag.GetRowCellValue(i, "SUMME_GEMELDET")) / vTransMenge)

				gvVertrag.SetRowCellValue(i, "BEREITS_ANZAHL_DISPO",
										  If(IsDBNull(gvVertrag.GetRowCellValue(i, "BEREITS_SUMME_DISPO")), 0,
											 gvVertrag.GetRowCellValue(i, "BEREITS_SUMME_DISPO")) / vTransMenge)

				gvVertrag.SetRowCellValue(i, "ANZAHL_GELIEFERT",
										  If(IsDBNull(gvVertrag.GetRowCellValue(i, "MENGE_GELIEFERT")), 0,
											 gvVertrag.GetRowCellValue(i, "MENGE_GELIEFERT")) / vTransMenge)
			End If

			gvVertrag.SetRowCellValue(i, "PLAN_SUMME_DISPO", vMenge)
			gvVertrag.SetRowCellValue(i, "PLAN_ANZAHL_DISPO", vTA)

			If vRowCount = vCheckedCount Then
				gvVertrag.SetRowCellValue(i, "AUSWAHL", True)
			ElseIf vCheckedCount = 0 Then
				gvVertrag.SetRowCellValue(i, "AUSWAHL", False)
			Else
				gvVertrag.SetRowCellValue(i, "AUSWAHL", DBNull.Value)
			End If

		Next
		gvVertrag.Tag = False
	End Sub

#Region "gvMill"

	''' <summary>
	''' In the mill grid, cells merge only in the wood-type and nationality columns, and only when
	''' their display text is the same. Merging is turned off for every other column.
	''' </summary>
	Private Sub gvMill_CellMerge(sender As Object, e As DevExpress.XtraGrid.Views.Grid.CellMergeEventArgs) Handles gvMill.CellMerge
		If e.Column.FieldName = "T_HOLZSORTE_KURZ" Then
			Dim vVal1 As String = gvMill.GetRowCellDisplayText(e.RowHandle1, "T_HOLZSORTE_KURZ")
			Dim vVal2 As String = gvMill.GetRowCellDisplayText(e.RowHandle2, "T_HOLZSORTE_KURZ")
			e.Merge = (vVal1 = vVal2)
			e.Handled = True
		ElseIf e.Column.FieldName = "KURZ_NATIO" Then
			Dim vVal1 As String = gvMill.GetRowCellDisplayText(e.RowHandle1, "KURZ_NATIO")
			Dim vVal2 As String = gvMill.GetRowCellDisplayText(e.RowHandle2, "KURZ_NATIO")
			e.Merge = (vVal1 = vVal2)
			e.Handled = True
		Else
			e.Merge = False
			e.Handled = True
		End If
	End Sub

#End Region

	''' <summary>
	''' Reapplies the default column order to both harmonogram views when the expand toggle changes.
	''' </summary>
	Private Sub btgsColHarmExpand_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btgsColHarmExpand.CheckedChanged
		SetDefColumnOrder_Harm(gvHarm)
		SetDefColumnOrder_Harm(gvHarmPercent)
	End Sub

	Private Sub bbiHarmCopyLastWeek_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiHarmCopyLastWeek.ItemClick
		' A wood type must be chosen, because the previous week's header is looked up per wood
		' type.
		If uchHS.ValueID = "" Then
			C_MssgBox.Meldung("FE-GL-49{" & uchHS.ValueCaption & "}", ucMssgBoxTyp.Info, "", "")
			Exit Sub
		End If

		Dim lDat As Date = GetDatumLieferBis()
		Dim liDat_bisLastWeek As Date = lDat.AddDays(-7)
		Dim liIDKopf_LastWeek As Integer = 0

		Dim vIDHolzsorte As Integer = 0
		Integer.TryParse(uchHS.ValueID, vIDHolzsorte)

		' Finds the harmonogram header whose ISO week and year match the delivery end date minus 7
		' days. The first matching row's ID is used as the copy source.
		With C_Data.Table("SELECT HK.ID, HK.BETRIEBSZEIT_VON, HK.BETRIEBSZEIT_BIS, HK.ZEITFENSTER " &
						" FROM SW_HARMONIEGRAMM_KOPF HK" &
						" WHERE HK.ID_T_HOLZSORTE=" & vIDHolzsorte & " AND HK.KW = DATEPART(ISO_WEEK, " & c_format.TransDateTime_toSQL(liDat_bisLastWeek) & ") " & " AND HK.JAHR =" & liDat_bisLastWeek.Year)
			If .Rows.Count = 0 Then
				C_MssgBox.ucMssgBox("Existiert keine Daten für Vorwoche", ucMssgBoxTyp.Info, "", "")
				Exit Sub
			End If
			If Not IsDBNull(.Rows(0)("ID")) Then liIDKopf_LastWeek = .Rows(0)("ID")
		End With

		' The harmonogram grid is reloaded only when CopyData_Harm reports success.
		If CopyData_Harm(liIDKopf_LastWeek) Then
			RefreshGrid_Harmonogram()
		End If
	End Sub

End Class
