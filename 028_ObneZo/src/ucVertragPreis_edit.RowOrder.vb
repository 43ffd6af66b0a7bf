' Manages the contract price grid: it flags sum cells whose contributing prices use different
' units, copies missing quantity entries into the price list, and lets rows be reordered by drag
' and drop. Row order is kept in the ORDNUNG column of VERTRAG_PREIS for the current contract.
' Drag-over decides whether a drop is allowed. Drag-drop reads the source and target ORDNUNG
' values, has UpdateRowOrder shift the rows in between and place the moved row, then marks the
' contract header as changed and reloads the grid. The copy action renumbers ORDNUNG to 1..n after
' inserting.
Imports LanviVo
Imports JalviVia
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.DragDrop

Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

	''' <summary>
	''' Holds a column's name, visible index, width and parent width, all fixed by the constructor.
	''' </summary>
	Private Class ColSettings
		Private ReadOnly _Name As String
		Private ReadOnly _VisIndex As Integer
		Private ReadOnly _Width As Integer
		Private ReadOnly _ParentWidth As Integer

		Public Sub New(ByVal pName As String, ByVal pVisIndex As Integer, ByVal pColWidth As Integer, ByVal pParentWidth As Integer)
			_Name = pName
			_VisIndex = pVisIndex
			_Width = pColWidth
			_ParentWidth = pParentWidth
		End Sub

		Public ReadOnly Property ColName As String
			Get
				Return _Name
			End Get
		End Property

		Public ReadOnly Property ColIndex As Integer
			Get
				Return _VisIndex
			End Get
		End Property

		Public ReadOnly Property ColWidth As Integer
			Get
				Return _Width
			End Get
		End Property

		Public ReadOnly Property ParentWidth As Integer
			Get
				Return _ParentWidth
			End Get
		End Property

	End Class 'ColSetting

	''' <summary>
	''' For non-zero PREISSUM and PREISLIEF cells, checks whether all prices feeding the sum share
	''' one unit. ID_T_ME starts at -1 (no unit seen), takes the first unit found, and becomes 0
	''' once a different unit appears. For example, PREIS with unit 3 and ID_ME2 = 3 keeps 3, but
	''' ID_ME4 = 5 with a non-zero PREIS4 turns it into 0, which marks the cell with an information
	''' error.
	''' </summary>
	Private Sub gvPreis_CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles gvPreis.CustomDrawCell
		' Negative handles are not data rows and have no values to check.
		If e.RowHandle < 0 Then Exit Sub

		Select Case e.Column.FieldName
			Case "PREISSUM"				'Summe bilden für Mengenpreise
				If sender.GetRowCellValue(e.RowHandle, "PREISSUM").ToString <> "" AndAlso sender.GetRowCellValue(e.RowHandle, "PREISSUM") <> 0 Then
					Dim ID_T_ME As Integer = -1
					' The main price counts only when it is non-zero and has a unit.
					If gvPreis.GetRowCellValue(e.RowHandle, "PREIS").ToString <> "" AndAlso gvPreis.GetRowCellValue(e.RowHandle, "PREIS") <> 0 AndAlso gvPreis.GetRowCellValue(e.RowHandle, "ID_T_ME").ToString <> "" Then
						ID_T_ME = gvPreis.GetRowCellValue(e.RowHandle, "ID_T_ME")
					End If
					For i As Integer = 0 To gvPreis.Columns.Count - 1
						' Each column starting with ID_ME is paired with the price column of the
						' same suffix, e.g. ID_ME2 with PREIS2. It counts only when both are
						' filled and the price is non-zero.
						If Mid(gvPreis.Columns(i).FieldName, 1, 5) = "ID_ME" AndAlso gvPreis.GetRowCellValue(e.RowHandle, gvPreis.Columns(i).FieldName).ToString <> "" AndAlso gvPreis.GetRowCellValue(e.RowHandle, "PREIS" & Mid(gvPreis.Columns(i).FieldName, 6)).ToString <> "" AndAlso gvPreis.GetRowCellValue(e.RowHandle, "PREIS" & Mid(gvPreis.Columns(i).FieldName, 6)) <> 0 Then
							If ID_T_ME = -1 Then
								ID_T_ME = gvPreis.GetRowCellValue(e.RowHandle, gvPreis.Columns(i).FieldName)
							ElseIf ID_T_ME <> gvPreis.GetRowCellValue(e.RowHandle, gvPreis.Columns(i).FieldName) Then
								ID_T_ME = 0				'mehrere Einheiten
							End If
						End If
					Next
					If ID_T_ME = 0 Then
						C_GridDX.ErrorCell(e, ErrorType.Information, "Einheiten sind unterschiedlich, Summe kann nicht korrekt gebildet werden.")
					End If
				End If
			Case "PREISLIEF"				'Summe bilden für Mengenpreise
				If sender.GetRowCellValue(e.RowHandle, "PREISLIEF").ToString <> "" AndAlso sender.GetRowCellValue(e.RowHandle, "PREISLIEF") <> 0 Then
					Dim ID_T_ME As Integer = -1
					If gvPreis.GetRowCellValue(e.RowHandle, "PREIS").ToString <> "" AndAlso gvPreis.GetRowCellValue(e.RowHandle, "PREIS") <> 0 AndAlso gvPreis.GetRowCellValue(e.RowHandle, "ID_T_ME").ToString <> "" Then
						ID_T_ME = gvPreis.GetRowCellValue(e.RowHandle, "ID_T_ME")
					End If
					For i As Integer = 0 To gvPreis.Columns.Count - 1
						' Unlike PREISSUM, only suffixes whose band "gb" & suffix has Tag "1" take
						' part in the supplier sum.
						If Mid(gvPreis.Columns(i).FieldName, 1, 5) = "ID_ME" AndAlso gvPreis.GetRowCellValue(e.RowHandle, gvPreis.Columns(i).FieldName).ToString <> "" AndAlso gvPreis.GetRowCellValue(e.RowHandle, "PREIS" & Mid(gvPreis.Columns(i).FieldName, 6)).ToString <> "" AndAlso gvPreis.GetRowCellValue(e.RowHandle, "PREIS" & Mid(gvPreis.Columns(i).FieldName, 6)) <> 0 AndAlso gvPreis.Bands("gb" & Mid(gvPreis.Columns(i).FieldName, 6)).Tag = "1" Then
							If ID_T_ME = -1 Then
								ID_T_ME = gvPreis.GetRowCellValue(e.RowHandle, gvPreis.Columns(i).FieldName)
							ElseIf ID_T_ME <> gvPreis.GetRowCellValue(e.RowHandle, gvPreis.Columns(i).FieldName) Then
								ID_T_ME = 0				'mehrere Einheiten
							End If
						End If
					Next
					If ID_T_ME = 0 Then
						C_GridDX.ErrorCell(e, ErrorType.Information, "Einheiten sind unterschiedlich, Summe kann nicht korrekt gebildet werden.")
					End If
				End If
		End Select
	End Sub

	Private Sub bbiSelektVonMengenCopy_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSelektVonMengenCopy.ItemClick
		' Asks for confirmation only when the grid already has rows, and continues unless the
		' answer is No.
		If gvPreis.DataRowCount = 0 OrElse C_MssgBox.Meldung("SI-VT-05", ucMssgBoxTyp.JaNein, "", "") <> MsgBoxResult.No Then
			' Selects quantity entries of this contract whose BEZEICHNUNG has no price row yet, in
			' their own ORDNUNG order.
			Dim S As System.Data.DataTable = DorlaVex.C_Data.Table("SELECT VERTRAG_MENGEN.ID FROM VERTRAG_MENGEN LEFT JOIN VERTRAG_PREIS ON VERTRAG_PREIS.BEZEICHNUNG = VERTRAG_MENGEN.BEZEICHNUNG AND VERTRAG_PREIS.ID_VERTRAG = " & IdVertragKopf & " WHERE VERTRAG_PREIS.ID IS NULL AND VERTRAG_MENGEN.ID_VERTRAG = " & IdVertragKopf & " ORDER BY VERTRAG_MENGEN.ORDNUNG")
			For i As Integer = 0 To S.Rows.Count - 1
				Dim idNew As Integer
				' Copies the entry with a price of 0; OUTPUT INSERTED.ID returns the new key,
				' which SumPreis receives.
				idNew = DorlaVex.C_Data.Table("INSERT INTO VERTRAG_PREIS (ID_VERTRAG,ORDNUNG,BEZEICHNUNG,ID_T_ME,SELEKTION_NG,PREIS,ARTIKEL_BESCHREIBUNG) " &
								" OUTPUT INSERTED.ID SELECT ID_VERTRAG,ORDNUNG,BEZEICHNUNG,ID_T_ME,SELEKTION_NG,0,ARTIKEL_BESCHREIBUNG FROM VERTRAG_MENGEN WHERE ID = " & S.Rows(i).Item("ID")).Rows(0).Item(0).ToString
				SumPreis(idNew)
			Next
			S = Nothing

			' Copied rows keep their source ORDNUNG and may collide with existing ones, so all
			' rows are renumbered 1..n by ORDNUNG, then ID.
			S = DorlaVex.C_Data.Table("SELECT ID FROM VERTRAG_PREIS WHERE ID_VERTRAG = " & IdVertragKopf & " ORDER BY ORDNUNG,ID")
			For i As Integer = 0 To S.Rows.Count - 1
				DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = " & (i + 1) & " WHERE ID = " & S.Rows(i).Item("ID"))
			Next
			S = Nothing
			RefreshGrid(0)
			C_MssgBox.Meldung("IN-GL-50", ucMssgBoxTyp.Information, "", "")						   'Einträge wurden zum Preisverzeichnis hinzugefügt.
		End If
	End Sub

	Private Sub Behavior_DragOver(ByVal sender As Object, ByVal e As DragOverEventArgs)
		' While read-only or while a cell is being edited, dropping is disabled and the event is
		' marked handled.
		If bolReadOnly Or IsEditing Then
			e.InsertType = InsertType.None
			e.Action = DragDropActions.None
			e.Handled = True
		Else
			e.InsertType = InsertType.Between
			e.Action = DragDropActions.Scroll
		End If
	End Sub

	Private Sub Behavior_DragDrop(ByVal sender As Object, ByVal e As DragDropEventArgs)
		Dim targetView As GridView = TryCast(e.Target, GridView)
		Dim sourceView As GridView = TryCast(e.Source, GridView)

		If e.Action = DragDropActions.None Then
			Return
		End If

		' Only reordering within the same view is processed.
		If targetView Is sourceView Then
			Dim sourceRow As Integer() = e.GetData(Of Integer())()

			If sourceRow Is Nothing OrElse sourceRow.Length = 0 Then
				Return
			End If
			' Only the first dragged row is moved.
			Dim visibleSourceIndex As Integer = sourceRow(0)

			' Finds the target row at the cursor position
			Dim targetPoint As Point = targetView.GridControl.PointToClient(Cursor.Position)
			Dim visibleTargetIndex As Integer = targetView.CalcHitInfo(targetPoint).RowHandle
			' A drop below the last row or outside any row targets the last data row. An empty
			' grid ends here.
			If visibleTargetIndex < 0 Then
				visibleTargetIndex = targetView.DataRowCount - 1
				If visibleTargetIndex < 0 Then
					Return
				End If
			End If

			' prevent the row from being dropped onto itself
			If visibleSourceIndex = visibleTargetIndex Then
				Return
			End If

			' The ID and both ORDNUNG values are read before the grid reloads, since the handles
			' are no longer valid after that.
			Dim idVertragPreis As Integer = Convert.ToInt32(targetView.GetRowCellValue(visibleSourceIndex, "ID"))
			Dim ordnCurrent As Integer = Convert.ToInt32(targetView.GetRowCellValue(visibleSourceIndex, "ORDNUNG"))
			Dim ordnTarget As Integer = Convert.ToInt32(targetView.GetRowCellValue(visibleTargetIndex, "ORDNUNG"))


			e.Handled = True
			' The direction comes from ORDNUNG, not from the visible position.
			UpdateRowOrder(idVertragPreis, ordnCurrent, ordnTarget, ordnCurrent < ordnTarget)
			VERTRAG_KOPF_ANDERUNG()
			RefreshGrid(idVertragPreis)

			bolChange = True
		End If
	End Sub

	''' <summary>
	''' Assumes ORDNUNG values are unique and consecutive per contract. Moving down from 2 to 5
	''' lowers rows 3..5 to 2..4 and sets the moved row to 5. Moving up from 5 to 2 raises rows 2..4
	''' to 3..5 and sets it to 2. The strict bounds on sourceOrdnung leave the moved row out of the
	''' shift, so it is written last by ID.
	''' </summary>
	Private Sub UpdateRowOrder(rowID As Integer, sourceOrdnung As Integer, targetOrdnung As Integer, isMovingDown As Boolean)
		Dim newOrdnung As Integer

		If isMovingDown Then
			DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = ORDNUNG - 1 " &
																	 String.Format("WHERE ID_VERTRAG = {0} AND  ORDNUNG > {1} AND ORDNUNG <= {2}",
																		IdVertragKopf,
																		sourceOrdnung,
																		targetOrdnung))
			newOrdnung = targetOrdnung
		Else
			DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = ORDNUNG + 1 " &
																			 String.Format("WHERE ID_VERTRAG = {0} AND ORDNUNG >= {1} AND ORDNUNG < {2}",
																				IdVertragKopf,
																				targetOrdnung,
																				sourceOrdnung))
			newOrdnung = targetOrdnung
		End If
		DorlaVex.C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = " & newOrdnung & String.Format(" WHERE ID = {0}", rowID))
	End Sub

End Class
