' Builds and fills a weekly timetable grid of planned loads per transporter and supplier group for
' the selected wood sort, and copies one week's plan into the week of the current delivery period.
' RefreshGrid_HarmonogramFuhren combines the "BM" table in dsSource with a database query to get
' the grid rows. It then adds one decimal column per time slot over seven days and fills those
' columns from SW_HARMONIEGRAMM entries. It stores the result as table "HARM" in dsSource, binds
' it to gcHarm, and sets up seven per-day total columns with group summaries. CopyData_Harm finds
' or creates the destination week header, takes the source header's hours and slot length, and
' replaces the destination entries with shifted copies of the source entries.
Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Declaration"


	''' <summary>
	''' Builds rows from the BM combinations, adds slot columns for the seven days from
	''' GetDatumLieferVon, and places each load count in the slot column that matches its DATUM_VON.
	''' pD_TimeSlot is the slot length in minutes, and pD_HourVon and pD_HourBis are the daily start
	''' and end hours.
	''' </summary>
	Private Sub RefreshGrid_HarmonogramFuhren(pIdSW_HarmoniegrammKopf As Integer,
											  pD_TimeSlot As Integer,
											  pD_HourVon As Integer,
											  pD_HourBis As Integer)

		' Holds {day index, slot column name} pairs, filled in the slot loop below. fGuidFormula
		' reads it only when it is called, so the day columns must be built after that loop.
		Dim dAA As New ArrayList
		' Returns a grid expression for one day index, for example "IsNull([COL_VALUE_…_060000],
		' 0) + IsNull([COL_VALUE_…_070000], 0)". If that day has no slot columns, it returns "0".
		Dim fGuidFormula As Func(Of Integer, String) = Function(dx As Integer) String.Join(" + ", (From a As Object() In dAA.Cast(Of Object())() Where CInt(a(0)) = dx Select String.Format("IsNull([{0}], 0)", a(1))).DefaultIfEmpty("0"))

		' Starts the UNION ALL with a row of zeros, so the derived table below is valid SQL even
		' when BM is missing or has no rows.
		Dim strSQL_Header As String = String.Format("SELECT {0} ID_HS ," &
													 " {1} ID_ADR ," &
													 " {2} ID_HAG ", 0, 0, 0)

		Dim dtBM As DataTable = dsSource.Tables("BM")
		If dtBM IsNot Nothing Then
			For Bx = 0 To dtBM.Rows.Count - 1

				Dim ID_TV = CInt("0" & dtBM.Rows(Bx)("ID_T_HOLZSORTE").ToString)
				' Takes the transporter from VALUE_ID_ADR_TRANSPORTER when it is set, and
				' otherwise from ID_ADR_TRANSPORTER. Putting "0" in front keeps a numeric literal,
				' so 12 becomes "012", which reads as 12.
				Dim ID_ADR = CInt("0" & If(IsDBNull(dtBM.Rows(Bx)("VALUE_ID_ADR_TRANSPORTER")), dtBM.Rows(Bx)("ID_ADR_TRANSPORTER"), dtBM.Rows(Bx)("VALUE_ID_ADR_TRANSPORTER")).ToString)
				Dim ID_TSM_HAG_FORD = CInt("0" & dtBM.Rows(Bx)("ID_TSM_HAG_FORD").ToString)
				strSQL_Header =
						strSQL_Header &
						If(strSQL_Header = "", "", " union all ") &
						String.Format("SELECT {0} ID_HS , {1} ID_ADR , {2} ID_HAG ", ID_TV, ID_ADR, ID_TSM_HAG_FORD)
			Next
		End If

		' Inner joins keep only combinations whose address and wood sort exist and whose wood type
		' has a non-null HAG. The HAG comes from T_HOLZART, not from BM. Only the selected wood
		' sort is kept, and GROUP BY merges duplicates into one grid row.
		strSQL_Header =
			" SELECT A.ID_HS, ADR.ID ID_ADR , T_HOLZART.ID_TSM_HAG_FORD ID_TSM_HAG  " &
			" FROM ( " & strSQL_Header & " ) A " &
			" INNER JOIN ADR ON ADR.ID= A.ID_ADR " &
			" INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID= A.ID_HS" &
			" INNER JOIN TSP_HS_HA TSP on TSP.ID_T_HOLZSORTE = T_HOLZSORTE.ID " &
			" INNER JOIN T_HOLZART on T_HOLZART.ID = TSP.ID_T_HOLZART " &
			" WHERE T_HOLZART.ID_TSM_HAG_FORD IS NOT NULL AND TSP.ID_T_HOLZSORTE = 0" & uchHS.ValueID &
			" GROUP BY A.ID_HS, ADR.ID  , T_HOLZART.ID_TSM_HAG_FORD "


		' Gives one row per combination with short names attached. The header ID is null when no
		' header with pIdSW_HarmoniegrammKopf exists. VALUE_SUM and VALUE_EXIST are placeholders
		' that are filled in per row below.
		Dim fDataMain As DataTable = DorlaVex.C_Data.Table(
		" SELECT SW_HARMONIEGRAMM_KOPF.ID  " &
		" ,MAIN.ID_HS ID_T_HOLZSORTE, T_HOLZSORTE.KURZ T_HOLZSORTE_KURZ " &
		" ,MAIN.ID_ADR ID_ADR_TRANSPORTEUR, ADR.KURZBEZEICHNUNG ADR_KURZBEZEICHNUNG" &
		" ,MAIN.ID_TSM_HAG ID_TSM_HAG_FORD, TSM_HAG_FORD.KURZ TSM_HAG_FORD_KURZ  " &
		" ,CAST( NULL AS NUMERIC(10,2)) VALUE_SUM" &
		" ,CAST( 0 AS bit) VALUE_EXIST " &
		" FROM (" & strSQL_Header & ") MAIN " &
		" LEFT JOIN ADR ON ADR.ID = MAIN.ID_ADR" &
		" LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = MAIN.ID_HS" &
		" LEFT JOIN TSM_HAG_FORD ON TSM_HAG_FORD.ID = MAIN.ID_TSM_HAG " &
		" LEFT JOIN SW_HARMONIEGRAMM_KOPF ON SW_HARMONIEGRAMM_KOPF.ID = 0" & pIdSW_HarmoniegrammKopf)

		' Number of slots per day. For example, hours 6 to 22 with 60-minute slots gives 16 slots,
		' and with 90-minute slots 960/90 gives 10 whole slots. A slot length of zero or less
		' gives no slot columns.
		Dim dFuhren_Full = (pD_HourBis - pD_HourVon)
		Dim dimTimeSlots = 0
		If pD_TimeSlot > 0 Then
			dimTimeSlots = (dFuhren_Full * 60) \ pD_TimeSlot
		End If


		' dNowStart is the first delivery day at the start hour. It is also used for the day
		' captions further down.
		Dim dNowStart As DateTime = Now
		With GetDatumLieferVon
			dNowStart = New DateTime(.Year, .Month, .Day, pD_HourVon, 0, 0)
		End With
		Dim dNowEnd As DateTime

		For Nx = 0 To 6
			dNowEnd = dNowStart.AddDays(Nx)
			' Resets each day to the start hour, so the slots of one day never run on into the
			' next day.
			dNowEnd = New DateTime(dNowEnd.Year, dNowEnd.Month, dNowEnd.Day, pD_HourVon, 0, 0)
			For Mx = 0 To dimTimeSlots - 1
				' The first slot of a day starts at the start hour, and each later slot starts
				' pD_TimeSlot minutes after the one before. With start 6 and 30-minute slots, the
				' column names end in _060000, _063000, and so on.
				If Mx <> 0 Then
					dNowEnd = dNowEnd.AddMinutes(pD_TimeSlot)
				End If
				' Puts the slot start time into the column name in the same format used later to
				' look up DATUM_VON, so an entry lands in a column only when its start time
				' matches exactly.
				Dim vFieldName = String.Format("COL_VALUE_{0}", dNowEnd.ToString("yyyyMMdd_HHmmss"))
				dAA.Add({Nx, vFieldName})

				fDataMain.Columns.Add(vFieldName, GetType(Decimal))
			Next
		Next

		' Loads this header's entries that have loads and a transporter and that overlap the
		' delivery window (they start on or before its end and end on or after its start). ISNULL
		' turns a missing HAG into 0, which keeps the CInt comparisons below from failing.
		Dim fDataSource As DataTable = DorlaVex.C_Data.Table(
			" SELECT HARM.ID  " &
			" ,ISNULL(HARM.ID_ADR_TRANSPORTEUR,0) ID_ADR_TRANSPORTEUR  " &
			" ,ISNULL(HARM.ID_TSM_HAG_FORD,0) ID_TSM_HAG_FORD" &
			" ,HARM.FUHREN ,HARM.PROZENT ,HARM.STANDART ,HARM.DATUM_VON ,HARM.DATUM_BIS " &
			" FROM SW_HARMONIEGRAMM HARM " &
			" WHERE HARM.FUHREN IS NOT NULL AND HARM.ID_ADR_TRANSPORTEUR IS NOT NULL" &
			" AND HARM.ID_SW_HARMONIEGRAMM_KOPF = 0" & pIdSW_HarmoniegrammKopf &
			" AND HARM.DATUM_VON <= " & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferBis) &
			" AND HARM.DATUM_BIS >=" & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferVon))

		For Ix = 0 To fDataMain.Rows.Count - 1
			Dim ID_ADR_TRANSPORTEUR = CInt("0" & fDataMain.Rows(Ix)("ID_ADR_TRANSPORTEUR").ToString)
			Dim ID_TSM_HAG_FORD = CInt("0" & fDataMain.Rows(Ix)("ID_TSM_HAG_FORD").ToString)

			' Matches entries by transporter and HAG only. The wood sort is not part of the match.
			Dim fValue As List(Of DataRow) =
			 (From r As DataRow In fDataSource
			  Where CInt(r("ID_ADR_TRANSPORTEUR")) = ID_ADR_TRANSPORTEUR AndAlso
					CInt(r("ID_TSM_HAG_FORD")) = ID_TSM_HAG_FORD
			  Select r).ToList

			Dim dZone_Value As Decimal = 0
			If fValue.Count > 0 Then
				' VALUE_EXIST tells rows that have stored entries apart from rows that were
				' created only from BM.
				fDataMain.Rows(Ix)("VALUE_EXIST") = True
			End If

			For Jx = 0 To fValue.Count - 1

				Dim dZone_DateTime = CDate(fValue(Jx)("DATUM_VON"))
				Dim vFieldName = String.Format("COL_VALUE_{0}", dZone_DateTime.ToString("yyyyMMdd_HHmmss"))

				' The sum counts every matched entry, including entries whose start time has no
				' slot column. For example, with 60-minute slots from 6, an entry at 06:30 adds to
				' VALUE_SUM but fills no cell.
				dZone_Value += If(IsDBNull(fValue(Jx)("FUHREN")), 0, fValue(Jx)("FUHREN"))

				If fDataMain.Columns.Contains(vFieldName) Then
					fDataMain.Rows(Ix)(vFieldName) = fValue(Jx)("FUHREN")
				End If
			Next
			' Leaves VALUE_SUM null for rows that have no entries.
			If fValue.Count > 0 Then fDataMain.Rows(Ix)("VALUE_SUM") = dZone_Value
		Next

		fDataMain.TableName = "HARM"
		' Replaces any earlier "HARM" table, because adding a second table with the same name to
		' the DataSet would fail.
		If dsSource.Tables.Contains("HARM") Then dsSource.Tables.Remove("HARM")
		dsSource.Tables.Add(fDataMain)

		' Clears the columns, grouping and group summaries, so each refresh builds them again and
		' the summaries do not pile up.
		gvHarm.Columns.Clear()
		gvHarm.ClearGrouping()
		gvHarm.GroupSummary.Clear()

		gcHarm.DataSource = fDataMain
		' Seven unbound day columns, one per day index 0–6. For example, fGuidFormula(2) yields
		' the sum of that day's slot columns, with empty cells counted as 0.
		If gvHarm.Columns("CALC_SOLL_DAY_0") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_0",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(0),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If
		If gvHarm.Columns("CALC_SOLL_DAY_1") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_1",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(1),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If
		If gvHarm.Columns("CALC_SOLL_DAY_2") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_2",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(2),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If
		If gvHarm.Columns("CALC_SOLL_DAY_3") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_3",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(3),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If
		If gvHarm.Columns("CALC_SOLL_DAY_4") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_4",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(4),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If
		If gvHarm.Columns("CALC_SOLL_DAY_5") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_5",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(5),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If
		If gvHarm.Columns("CALC_SOLL_DAY_6") Is Nothing Then
			gvHarm.Columns.Add(
				New DevExpress.XtraGrid.Columns.GridColumn With {
					.FieldName = "CALC_SOLL_DAY_6",
					.UnboundDataType = GetType(Decimal),
					.UnboundExpression = fGuidFormula(6),
					.ShowUnboundExpressionMenu = True,
					.Visible = True
				})
		End If


		' Slot columns stay editable, the per-day totals are disabled, and every other column is
		' read-only.
		For col_ix = 0 To gvHarm.Columns.Count - 1
			Dim vFieldName As String = gvHarm.Columns(col_ix).FieldName

			If Not vFieldName.StartsWith("COL_VALUE_") Then
				If vFieldName.StartsWith("CALC_SOLL_DAY_") Then
					JalviVia.C_GridDX.ColumnDisabled(gvHarm.Columns(vFieldName))
				Else
					JalviVia.C_GridDX.ColumnReadOnly(gvHarm.Columns(vFieldName))
				End If

			End If
			With gvHarm.Columns(col_ix)
				.Visible = True
				.Tag = ""


				.Name = vFieldName
				Select Case vFieldName
					Case "ADR_KURZBEZEICHNUNG"
						.Caption = ColString.Item("2232")
						' Groups the rows by transporter. The group summaries added at the end
						' appear in these groups.
						.GroupIndex = 0
					Case "TSM_HAG_FORD_KURZ"
						.Caption = ColString.Item("2562")

						.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left

					Case "VALUE_SUM"
						.Caption = ColString.Item("3947")

						.Fixed = DevExpress.XtraGrid.Columns.FixedStyle.Left
						.ColumnEdit = JalviVia.C_GridDX.FormatColNum("#,###,##0.00")
						.SummaryItem.DisplayFormat = "{0:n2}"
						.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

					Case Else
						If .FieldName.StartsWith("COL_VALUE_") Then
							.ColumnEdit = JalviVia.C_GridDX.FormatColNum("##0.00")

							Dim vDateTime = DateTime.ParseExact(Replace(.FieldName, "COL_VALUE_", ""), "yyyyMMdd_HHmmss", Nothing)
							' A whole hour is shown as two digits, for example "08". Any other
							' start is shown as "HH:mm".
							Dim vFromHour = If(vDateTime.Minute = 0, CalbeTra.c_format.to_string(Strings.Right(vDateTime.Hour, 2), "00"), vDateTime.ToString("HH:mm"))
							' End is the start plus the slot length, e.g. 8 + 60 minutes gives 09 and
							' 08:30 + 30 minutes gives 09; minutes are shown only when not 0.
							Dim vToMin = vDateTime.Hour * 60 + vDateTime.Minute + pD_TimeSlot
							Dim vToHour = If(vToMin Mod 60 = 0, (vToMin \ 60).ToString("00"), (vToMin \ 60).ToString("00") & ":" & (vToMin Mod 60).ToString("00"))
							.Caption = vFromHour & "-" & vToHour

							' The Tag has the form DAY_{weekday}_{start}, with Monday as 0 and
							' Sunday mapped from 0 to 7 and then to 6. A Wednesday slot at 08:00
							' gives "DAY_2_08".
							.Tag = String.Format("DAY_{0}_{1}", If(vDateTime.DayOfWeek = DayOfWeek.Sunday, 7, vDateTime.DayOfWeek) - 1, vFromHour)

						ElseIf .FieldName.StartsWith("CALC_SOLL_DAY_") Then

							Dim vDayIx = CInt(Replace(.FieldName, "CALC_SOLL_DAY_", ""))
							' The caption is the short weekday name of dNowStart plus the day
							' index, in the current culture.
							.Caption = dNowStart.AddDays(vDayIx).ToString("ddd")

							JalviVia.C_GridDX.gvColumnFormat(gvHarm.Columns(col_ix), "0.00")
							.SummaryItem.DisplayFormat = "{0:n2}"
							.SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum

						Else
							' Hides ID and helper columns such as VALUE_EXIST, and keeps them out
							' of the customization form.
							.OptionsColumn.ShowInCustomizationForm = False
							.Visible = False
						End If
				End Select
			End With
		Next

		For Ix = 0 To 6
			Dim vColName As String = "CALC_SOLL_DAY_" & CStr(Ix)

			' Adds a sum for each day total to the transporter group footer, shown under that
			' day's column.
			Dim gbi As New DevExpress.XtraGrid.GridGroupSummaryItem With {
				.SummaryType = DevExpress.Data.SummaryItemType.Sum,
				.FieldName = vColName,
				.ShowInGroupColumnFooter = gvHarm.Columns(vColName)
			}

			gvHarm.GroupSummary.Add(gbi)

		Next


		Dim gbi_Smmary As New DevExpress.XtraGrid.GridGroupSummaryItem With {
			.SummaryType = DevExpress.Data.SummaryItemType.Sum,
			.FieldName = "VALUE_SUM",
			.ShowInGroupColumnFooter = gvHarm.Columns("VALUE_SUM")
		}

		gvHarm.GroupSummary.Add(gbi_Smmary)


	End Sub

#End Region

#Region "Dataset Save"

	''' <summary>
	''' Returns False without doing anything when the source header ID is 0. Otherwise it copies the
	''' plan into the header for the wood sort and the ISO week and year of GetDatumLieferBis, and
	''' returns True.
	''' </summary>
	Private Function CopyData_Harm(pIdSourceWeek As Integer) As Boolean
		If pIdSourceWeek = 0 Then Return False

		Dim dDateToCoppy As DateTime = Now
		Dim fData_Min As DataTable = DorlaVex.C_Data.Table(
			"SELECT MIN(DATUM_VON) DATUM_VON from SW_HARMONIEGRAMM" &
			" WHERE ID_SW_HARMONIEGRAMM_KOPF =0" & pIdSourceWeek)
		' With no source entries, the reference date stays at Now, and the INSERT below copies
		' nothing.
		If fData_Min.Rows.Count > 0 AndAlso Not IsDBNull(fData_Min.Rows(0)("DATUM_VON")) Then
			dDateToCoppy = fData_Min.Rows(0)("DATUM_VON")
		End If
		fData_Min = Nothing


		' Day shift from the source week's earliest entry to GetDatumLieferVon, rounded up to whole
		' weeks. A source one week earlier gives 7, and each entry keeps its time of day.
		Dim dDayDiff = CLng(Math.Ceiling(DateDiff(DateInterval.Day, dDateToCoppy, GetDatumLieferVon) / 7)) * 7


		Dim strSQL = "SELECT HK.ID, HK.BETRIEBSZEIT_VON, HK.BETRIEBSZEIT_BIS, HK.ZEITFENSTER " &
			" FROM SW_HARMONIEGRAMM_KOPF HK" &
			" WHERE HK.ID_T_HOLZSORTE=0" & uchHS.ValueID &
			" AND HK.KW = DATEPART(ISO_WEEK, " & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferBis) & ") " &
			" AND HK.JAHR =" & "" & GetDatumLieferBis.Year

		' Looks for an existing destination header for this wood sort, ISO week and year. Its ID
		' becomes dID_Dest.
		Dim fdata As DataTable = DorlaVex.C_Data.Table(
			"SELECT HK.ID, HK.BETRIEBSZEIT_VON, HK.BETRIEBSZEIT_BIS, HK.ZEITFENSTER " &
			" FROM SW_HARMONIEGRAMM_KOPF HK" &
			" WHERE HK.ID_T_HOLZSORTE=0" & uchHS.ValueID &
			" AND HK.KW = DATEPART(ISO_WEEK, " & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferBis) & ") " &
			" AND HK.JAHR =" & "" & GetDatumLieferBis.Year)

		Dim dID_Dest As Integer = 0

		If fdata.Rows.Count > 0 Then
			If Not IsDBNull(fdata.Rows(0)("ID")) Then
				dID_Dest = fdata.Rows(0)("ID")
			End If
		End If

		fdata = Nothing

		If dID_Dest = 0 Then
			' Creates the destination header with the creating user, ACL and the week it belongs
			' to. The UPDATE, DELETE and INSERT below all address the header in dID_Dest.
			LanviVo.C_Layout.ExecuteFormatSQL("SW_HARMONIEGRAMM_KOPF", "ID",
					dID_Dest,
					New Object(,) {
					{If(dID_Dest = 0, "ID_USERS", ""), LanviVo.C_SharedData.ID_User},
					{If(dID_Dest = 0, "DATUM", ""), "GETDATE()"},
					{If(dID_Dest = 0, "ID_ACL", ""), LanviVo.C_SharedData.ID_ACL},
					{"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
					{"DATUM_ANDERUNG", "GETDATE()"},
					{"ID_T_HOLZSORTE", uchHS},
					{"JAHR", GetDatumLieferBis.Year},
					{"KW", "(SELECT DATEPART(ISO_WEEK, " & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferBis) & "))"}
				})
		End If

		' Copies the operating hours and slot length from the source header. Because of the LEFT
		' JOIN, a missing source header writes nulls into these fields.
		DorlaVex.C_Data.ExecuteSQL(
		"UPDATE SW_HARMONIEGRAMM_KOPF" &
			" SET DATUM_ANDERUNG =GETDATE()" &
			", ID_USERS_ANDERUNG =" & LanviVo.C_SharedData.ID_User &
			" ,SW_HARMONIEGRAMM_KOPF.BETRIEBSZEIT_VON= S.BETRIEBSZEIT_VON " &
			" ,SW_HARMONIEGRAMM_KOPF.BETRIEBSZEIT_BIS= S.BETRIEBSZEIT_BIS " &
			" ,SW_HARMONIEGRAMM_KOPF.ZEITFENSTER= S.ZEITFENSTER " &
			" FROM SW_HARMONIEGRAMM_KOPF " &
			" LEFT JOIN SW_HARMONIEGRAMM_KOPF S ON S.ID = 0" & pIdSourceWeek &
			" WHERE SW_HARMONIEGRAMM_KOPF.ID =0" & dID_Dest)

		' Deletes the destination entries first, so the copy replaces them instead of adding
		' duplicates.
		DorlaVex.C_Data.ExecuteSQL(
			"DELETE FROM SW_HARMONIEGRAMM WHERE ID_SW_HARMONIEGRAMM_KOPF=0" & dID_Dest)

		' Copies each source entry with its dates moved by dDayDiff days, which keeps its weekday
		' and time. STANDART is reset to 0, and the current user is set as both creator and last
		' editor.
		DorlaVex.C_Data.ExecuteSQL(String.Format(
		"INSERT INTO SW_HARMONIEGRAMM " &
			" ( [ID_SW_HARMONIEGRAMM_KOPF],[DATUM],[DATUM_ANDERUNG],[ID_USERS],[ID_USERS_ANDERUNG] " &
			" ,[ID_ADR_TRANSPORTEUR],[ID_TSM_HAG_FORD]" &
			" ,[DATUM_VON],[DATUM_BIS],[FUHREN],[PROZENT],[STANDART] )  " &
			"  SELECT {0}, GETDATE(), GETDATE(), {1},{1} " &
			" ,[ID_ADR_TRANSPORTEUR],[ID_TSM_HAG_FORD]" &
			",DATEADD(day," & CStr(dDayDiff) & ", [DATUM_VON])" &
			", DATEADD(day," & CStr(dDayDiff) & ", [DATUM_BIS])" &
			",[FUHREN],[PROZENT],0" &
			" FROM SW_HARMONIEGRAMM " &
			" WHERE SW_HARMONIEGRAMM.ID_SW_HARMONIEGRAMM_KOPF =0" & pIdSourceWeek, dID_Dest, LanviVo.C_SharedData.ID_User))

		Return True
	End Function

#End Region

End Class
