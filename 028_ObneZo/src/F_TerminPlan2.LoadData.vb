' Loads, shows and saves one five-day planning week for the year and week chosen in ucnYear and
' ucnMonth. loadData collects the qualifying ADR rows in the temp table #TERM_PL and creates one
' ucWeekPlan per row in Panel1. It then records the matching TERMIN_PLAN IDs in #ID_TP and fills
' each control with its AUFTRAG_KOPF entries. The dates d1 to d5 set by loadData are shared with
' the save handler, which maps each control's day numbers back to them and reuses the IDs held in
' #ID_TP. Changing year or week, or cancelling, reloads everything, while band width changes only
' realign the controls.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DorlaVex
Imports LanviVo
Imports ObraBex.ucTreeList
Imports CalbeTra
Imports JalviVia
Imports DevExpress.XtraTreeList
Imports ObraBex
Imports DevExpress.XtraGrid.Columns
Imports MidetorNGrep

Partial Public Class F_TerminPlan2
	Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Buttons "

	''' <summary>
	''' Saves the TERMIN_PLAN_BEM row keyed by ID_TERMIN_PLAN_BEM, then writes the plan entries of
	''' every ucWeekPlan by reusing the TERMIN_PLAN IDs that loadData put into #ID_TP. It depends on
	''' d1 to d5 and #ID_TP from the last loadData for the same week.
	''' </summary>
	Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
		LanviVo.C_Layout.ExecuteFormatSQL("TERMIN_PLAN_BEM", "ID", ID_TERMIN_PLAN_BEM,
																										{{"ID_ACL", C_SharedData.ID_ACL},
																										{"JAHR", ucnYear},
																										{"WOCHE", ucnMonth},
																										{"BEMERKUNG", ucrBem},
																										{"BEMERKUNG1", ucr1},
																										{"BEMERKUNG2", ucr2},
																										{"BEMERKUNG3", ucr3},
																										{"BEMERKUNG4", ucr4},
																										{"BEMERKUNG5", ucr5}})

		' IDs are consumed in ascending order. With old IDs 10, 11, 12 and four entries, 10 to 12
		' are updated and one row is inserted. With only two entries, 10 and 11 are updated and 12
		' is deleted below.
		Dim oldData As DataTable = C_Data.Table("SELECT ID FROM #ID_TP ORDER BY ID")
		Dim i As Integer
		Dim ID_ADR As Integer
		Dim datum_plan As Date
		For i = 0 To Panel1.Controls.Count - 1
			ID_ADR = DirectCast(Panel1.Controls(i), ucWeekPlan).ID_ADR
			Dim arData As ArrayList = New ArrayList
			arData = DirectCast(Panel1.Controls(i), ucWeekPlan).GetData()
			Dim i1 As Integer
			Dim iDay As Object
			Dim sSQL As String
			For i1 = 0 To arData.Count - 1
				iDay = arData(i1)(0)
				' Each GetData entry holds the day number 1 to 5 at index 0 and the AUFTRAG_KOPF
				' ID at index 1. The day number selects the matching date from loadData.
				If iDay = 1 Then
					datum_plan = d1
				ElseIf iDay = 2 Then
					datum_plan = d2
				ElseIf iDay = 3 Then
					datum_plan = d3
				ElseIf iDay = 4 Then
					datum_plan = d4
				ElseIf iDay = 5 Then
					datum_plan = d5
				End If
				' Once the old IDs are used up, a new row is inserted. Its generated ID is added
				' to #ID_TP, so a later save in the same week updates it instead of inserting
				' again.
				If oldData.Rows.Count = 0 Then
					sSQL = "INSERT INTO TERMIN_PLAN (ID_ADR,DATUM_PLAN,ID_AUFTRAG_KOPF) OUTPUT INSERTED.ID" &
									" VALUES (" & ID_ADR & "," & c_format.TransDate_toSQL(datum_plan) & "," & arData(i1)(1) & ")"
					C_Data.ExecuteSQL("INSERT INTO #ID_TP (ID) VALUES (" & C_Data.Table(sSQL).Rows(0)("ID") & ")")
				Else
					sSQL = "UPDATE TERMIN_PLAN SET ID_ADR = " & ID_ADR &
										",DATUM_PLAN = " & c_format.TransDate_toSQL(datum_plan) &
										",ID_AUFTRAG_KOPF = " & arData(i1)(1) &
										" WHERE ID = " & oldData.Rows(0)("ID")
					C_Data.ExecuteSQL(sSQL)
					' Removing the used row makes Rows(0) the next unused old ID.
					oldData.Rows.Remove(oldData.Rows(0))
				End If
			Next
		Next
		' Whatever is left in oldData had no entry this time, so those rows are removed from
		' TERMIN_PLAN and from #ID_TP.
		Dim i2 As Integer
		For i2 = 0 To oldData.Rows.Count - 1
			C_Data.ExecuteSQL("DELETE FROM TERMIN_PLAN WHERE ID = " & oldData.Rows(i2)("ID"))
			C_Data.ExecuteSQL("DELETE FROM #ID_TP WHERE ID = " & oldData.Rows(i2)("ID"))
		Next

		bolSave = True

		_bolChange = True
		EnableButtons(True)
	End Sub

	''' <summary>
	''' Discards unsaved edits in the controls by rebuilding the week from the database.
	''' </summary>
	Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
		loadData()
		EnableButtons(True)
	End Sub

	Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
		Me.Close()
	End Sub

#End Region

	''' <summary>
	''' Lines up the day cells of each ucWeekPlan and the ucr1 to ucr5 editors under grid columns 1
	''' to 5. Column 0's width is the left offset, and ucrBem spans all five day columns.
	''' </summary>
	Private Sub ResizeCtrlColumns()
		Dim i As Integer
		For i = 0 To Panel1.Controls.Count - 1
			DirectCast(Panel1.Controls(i), ucWeekPlan).ResizeCtrls(
				AdvBandedGridView1.Columns(0).Width,
				AdvBandedGridView1.Columns(1).Width,
				AdvBandedGridView1.Columns(2).Width,
				AdvBandedGridView1.Columns(3).Width,
				AdvBandedGridView1.Columns(4).Width,
				AdvBandedGridView1.Columns(5).Width)
		Next
		ucr1.Left = AdvBandedGridView1.Columns(0).Width
		ucr1.Width = AdvBandedGridView1.Columns(1).Width
		ucr2.Left = ucr1.Left + ucr1.Width
		ucr2.Width = AdvBandedGridView1.Columns(2).Width
		ucr3.Left = ucr2.Left + ucr2.Width
		ucr3.Width = AdvBandedGridView1.Columns(3).Width
		ucr4.Left = ucr3.Left + ucr3.Width
		ucr4.Width = AdvBandedGridView1.Columns(4).Width
		ucr5.Left = ucr4.Left + ucr4.Width
		ucr5.Width = AdvBandedGridView1.Columns(5).Width

		ucrBem.Left = ucr1.Left
		ucrBem.Width = ucr1.Width + ucr2.Width + ucr3.Width + ucr4.Width + ucr5.Width

	End Sub

#Region "Filter"

	Private Sub AdvBandedGridView1_BandWidthChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.BandedGrid.BandEventArgs) Handles AdvBandedGridView1.BandWidthChanged
		ResizeCtrlColumns()
	End Sub

	Private Sub ucnMonth_ValueChanged() Handles ucnMonth.ValueChanged
		loadData()
	End Sub

	Private Sub ucnYear_ValueChanged() Handles ucnYear.ValueChanged
		loadData()
	End Sub

#End Region

#Region " load Data "

	Private Sub loadData()
		Dim oldData As DataTable
		Dim sSQL As String
		' The LEFT JOIN from the single-row SELECT 1 always yields exactly one row, so Rows(0)
		' below exists even when no TERMIN_PLAN_BEM row matches. The leading "0" turns an empty
		' value into 0, for example "" becomes "0" and "5" becomes "05".
		sSQL = "SELECT TERMIN_PLAN_BEM.ID,TERMIN_PLAN_BEM.BEMERKUNG,TERMIN_PLAN_BEM.BEMERKUNG1,TERMIN_PLAN_BEM.BEMERKUNG2,TERMIN_PLAN_BEM.BEMERKUNG3,TERMIN_PLAN_BEM.BEMERKUNG4,TERMIN_PLAN_BEM.BEMERKUNG5 FROM (SELECT 1 ID) A LEFT JOIN TERMIN_PLAN_BEM ON JAHR = 0" & ucnYear.Value & " AND WOCHE = 0" & ucnMonth.Value & " AND ID_ACL = " & C_SharedData.ID_ACL
		oldData = C_Data.Table(sSQL)
		' A missing row gives a NULL ID, so the value becomes "0". An existing ID of 42 becomes
		' "042".
		ID_TERMIN_PLAN_BEM = "0" & oldData.Rows(0)("ID").ToString
		ucr1.Value = oldData.Rows(0)("BEMERKUNG1").ToString
		ucr2.Value = oldData.Rows(0)("BEMERKUNG2").ToString
		ucr3.Value = oldData.Rows(0)("BEMERKUNG3").ToString
		ucr4.Value = oldData.Rows(0)("BEMERKUNG4").ToString
		ucr5.Value = oldData.Rows(0)("BEMERKUNG5").ToString

		ucrBem.Value = oldData.Rows(0)("BEMERKUNG").ToString
		oldData = Nothing

		' When year or week is empty, d1 to d5 keep their previous values, and the "AND 1=2" added
		' below makes #TERM_PL empty.
		If ucnMonth.Value = "" Or ucnYear.Value = "" Then
			AdvBandedGridView1.Columns("DAY1").Caption = " "
			AdvBandedGridView1.Columns("DAY2").Caption = " "
			AdvBandedGridView1.Columns("DAY3").Caption = " "
			AdvBandedGridView1.Columns("DAY4").Caption = " "
			AdvBandedGridView1.Columns("DAY5").Caption = " "
		Else


			' The first five dates returned become the column captions and the shared dates d1 to
			' d5.
			Dim arDays As List(Of Date) = GetDaysOfWeek(ucnMonth.Value, ucnYear.Value)


			AdvBandedGridView1.Columns("DAY1").Caption = arDays(0).ToString("dd.MM.yyyy")
			AdvBandedGridView1.Columns("DAY2").Caption = arDays(1).ToString("dd.MM.yyyy")
			AdvBandedGridView1.Columns("DAY3").Caption = arDays(2).ToString("dd.MM.yyyy")
			AdvBandedGridView1.Columns("DAY4").Caption = arDays(3).ToString("dd.MM.yyyy")
			AdvBandedGridView1.Columns("DAY5").Caption = arDays(4).ToString("dd.MM.yyyy")

			d1 = arDays(0)
			d2 = arDays(1)
			d3 = arDays(2)
			d4 = arDays(3)
			d5 = arDays(4)

		End If
		' Each DAYn column counts the ADR_ARB_LOHN_LOHNGRUPPE periods whose DATUM_VON to DATUM_BIS
		' range contains that day. The ACL subquery takes the current ACL's first non-null level
		' among ID_ACL_0 to ID_ACL_4 and selects every ACL whose column at that level equals the
		' current ACL's ID.
		sSQL = "SELECT ADR.ID,ADR.KURZBEZEICHNUNG," &
							"SUM(CASE WHEN " & c_format.TransDate_toSQL(d1) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END) DAY1," &
							"SUM(CASE WHEN " & c_format.TransDate_toSQL(d2) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END) DAY2," &
							"SUM(CASE WHEN " & c_format.TransDate_toSQL(d3) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END) DAY3," &
							"SUM(CASE WHEN " & c_format.TransDate_toSQL(d4) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END) DAY4," &
							"SUM(CASE WHEN " & c_format.TransDate_toSQL(d5) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END) DAY5 " &
							"INTO #TERM_PL " &
							"FROM ADR INNER JOIN ADR_ARB_LOHN_LOHNGRUPPE ON ADR_ARB_LOHN_LOHNGRUPPE.ID_ADR = ADR.ID " &
							" WHERE ADR.UNZULASSIG = 0 AND ADR.ID_ACL_ORG IN (" & _
																		"SELECT ACL.ID" & vbTab & vbTab & _
																		"FROM ACL A" & vbTab & vbTab & _
																		"INNER JOIN ACL ON A.ID = CASE WHEN A.ID_ACL_0 IS NOT NULL THEN ACL.ID_ACL_0" & vbTab & vbTab & vbTab & vbTab & _
																					"WHEN A.ID_ACL_1 IS NOT NULL THEN ACL.ID_ACL_1" & vbTab & vbTab & vbTab & vbTab & _
																					"WHEN A.ID_ACL_2 IS NOT NULL THEN ACL.ID_ACL_2" & vbTab & vbTab & vbTab & vbTab & _
																					"WHEN A.ID_ACL_3 IS NOT NULL THEN ACL.ID_ACL_3" & vbTab & vbTab & vbTab & vbTab & _
																					"WHEN A.ID_ACL_4 IS NOT NULL THEN ACL.ID_ACL_4" & vbTab & vbTab & vbTab & vbTab & _
																					"ELSE NULL END" & vbTab & vbTab & _
																		"WHERE A.ID = " & C_SharedData.ID_ACL & ")"
		' HAVING keeps only ADR rows with at least one covering period on any of the five days.
		sSQL = sSQL & IIf(ucnMonth.Value = "" Or ucnYear.Value = "", " AND 1=2", "") &
							" GROUP BY ADR.ID,ADR.KURZBEZEICHNUNG" &
							" HAVING SUM(CASE WHEN " & c_format.TransDate_toSQL(d1) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END)" &
							"+SUM(CASE WHEN " & c_format.TransDate_toSQL(d2) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END)" &
							"+SUM(CASE WHEN " & c_format.TransDate_toSQL(d3) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END)" &
							"+SUM(CASE WHEN " & c_format.TransDate_toSQL(d4) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END)" &
							"+SUM(CASE WHEN " & c_format.TransDate_toSQL(d5) & " BETWEEN ADR_ARB_LOHN_LOHNGRUPPE.DATUM_VON AND ADR_ARB_LOHN_LOHNGRUPPE.DATUM_BIS THEN 1 ELSE 0 END) > 0"
		C_Data.ExecuteSQL(sSQL)


		' One control is built per row, sorted by KURZBEZEICHNUNG. A day flag is True when that
		' day's count is non-zero.
		Panel1.Controls.Clear()
		Dim arPos As ArrayList = New ArrayList
		Dim dt As DataTable = C_Data.Table("SELECT ID,KURZBEZEICHNUNG,DAY1,DAY2,DAY3,DAY4,DAY5 FROM #TERM_PL ORDER BY KURZBEZEICHNUNG")
		Dim row As DataRow
		Dim i As Integer
		For i = 0 To dt.Rows.Count - 1
			row = dt.Rows(i)
			Dim ctPlan As ucWeekPlan = New ucWeekPlan(row("KURZBEZEICHNUNG").ToString, row("ID"),
																							row("DAY1") <> 0,
																							row("DAY2") <> 0,
																							row("DAY3") <> 0,
																							row("DAY4") <> 0,
																							row("DAY5") <> 0)
			AddHandler ctPlan.RowsHeightResize, AddressOf refreshRows
			ctPlan.Width = Panel1.Width - 20
			Panel1.Controls.Add(ctPlan)
			' Maps the ADR ID to the control's index in Panel1, which the fill loop below uses to
			' find the control.
			arPos.Add({row("ID"), Panel1.Controls.Count - 1})
		Next
		dt = Nothing

		' #ID_TP is refilled with the IDs of existing TERMIN_PLAN rows for the listed ADR rows on
		' d1 to d5. The INNER JOIN drops rows whose AUFTRAG_KOPF no longer exists, so the save
		' handler will overwrite or delete them only if they are in this set.
		C_Data.ExecuteSQL("DELETE FROM #ID_TP")

		sSQL = "INSERT INTO #ID_TP (ID)SELECT TERMIN_PLAN.ID" &
						" FROM #TERM_PL A INNER JOIN TERMIN_PLAN ON TERMIN_PLAN.ID_ADR = A.ID AND TERMIN_PLAN.DATUM_PLAN IN (" & c_format.TransDate_toSQL(d1) & "," & c_format.TransDate_toSQL(d2) & "," & c_format.TransDate_toSQL(d3) & "," & c_format.TransDate_toSQL(d4) & "," & c_format.TransDate_toSQL(d5) & ")" &
						" INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = TERMIN_PLAN.ID_AUFTRAG_KOPF" &
						" ORDER BY TERMIN_PLAN.ID"
		C_Data.ExecuteSQL(sSQL)
		' Sorting by ID_ADR first lets the loop look up the target control only when the ID_ADR
		' changes.
		sSQL = "SELECT TERMIN_PLAN.ID_ADR,TERMIN_PLAN.DATUM_PLAN,TERMIN_PLAN.ID_AUFTRAG_KOPF,AUFTRAG_KOPF.NUMMER" &
							" FROM TERMIN_PLAN INNER JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = TERMIN_PLAN.ID_AUFTRAG_KOPF" &
							" WHERE TERMIN_PLAN.ID IN (SELECT ID FROM #ID_TP)" &
							" ORDER BY TERMIN_PLAN.ID_ADR,TERMIN_PLAN.DATUM_PLAN,TERMIN_PLAN.ID"

		Dim ctWP As ucWeekPlan = Nothing
		Dim dta As DataTable = C_Data.Table(sSQL)
		Dim dr As DataRow
		Dim iPos As Integer
		Dim di As Integer
		Dim iDay As Integer
		For di = 0 To dta.Rows.Count - 1
			dr = dta.Rows(di)
			If di = 0 OrElse dr("ID_ADR") <> dta.Rows(di - 1)("ID_ADR") Then
				For iPos = 0 To arPos.Count - 1
					If arPos(iPos)(0) = dr("ID_ADR") Then
						ctWP = Panel1.Controls(arPos(iPos)(1))
						Exit For
					End If
				Next
			End If
			' Matches the stored date against d1 to d5 to get the control's day number 1 to 5.
			Dim datum As Object = dr("DATUM_PLAN")
			If datum = d1 Then
				iDay = 1
			ElseIf datum = d2 Then
				iDay = 2
			ElseIf datum = d3 Then
				iDay = 3
			ElseIf datum = d4 Then
				iDay = 4
			ElseIf datum = d5 Then
				iDay = 5
			End If
			' The cell color comes from the RowColor of the matching row in gcAuftrag's data, or
			' white when the AUFTRAG_KOPF ID is not in that table.
			Dim auftragRows() As DataRow = DirectCast(gcAuftrag.DataSource, DataTable).Select("ID = " & dr("ID_AUFTRAG_KOPF"))
			Dim cl As Color
			If UBound(auftragRows) >= 0 Then
				cl = auftragRows(0)("RowColor")
			Else
				cl = Color.White
			End If
			ctWP.AddAuftrag(iDay, New MyList(dr("NUMMER"), dr("ID_AUFTRAG_KOPF"), cl.Name))
		Next
		dta = Nothing

		' The new controls are aligned to the current column widths before their row heights are
		' refreshed.
		ResizeCtrlColumns()
		refreshRows()

		' Dropping #TERM_PL lets the SELECT INTO in the next loadData create it again.
		C_Data.ExecuteSQL("DROP TABLE #TERM_PL")

	End Sub

#End Region

End Class
