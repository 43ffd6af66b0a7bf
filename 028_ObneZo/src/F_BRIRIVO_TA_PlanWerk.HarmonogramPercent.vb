' Builds the percentage harmonogram grid. Wood-sort and HAG pairs are collected from the BM table
' in dsSource and the database, and one decimal column is created for each time slot across seven
' days, starting at the delivery-from date. Those cells and the per-weekday totals are filled from
' SW_HARMONIEGRAMM rows, and the table is bound to gcHarmPercent as HARM_PERCENT. If the chosen
' header ID is 0 and has no rows, standard rows from a header with matching hours, slot length and
' wood sort are used instead. Their dates are shifted by modifyStandardDate, and
' Actualize_HarmData runs once the grid is configured.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports CalbeTra
Imports DorlaVex
Imports ObraBex
Imports DevExpress.XtraEditors.Repository
Imports JalviVia
Imports DevExpress.XtraGrid.Views.Card.ViewInfo
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class F_BRIRIVO_TA_PlanWerk
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' pD_HourVon and pD_HourBis are whole hours and pD_TimeSlot is a slot length in minutes. Every
    ''' slot column name, cell position and caption is derived from these three values.
    ''' </summary>
    Private Sub RefreshGrid_HarmonogramPercent(pIdSW_HarmoniegrammKopf As Integer, pD_TimeSlot As Integer, pD_HourVon As Integer, pD_HourBis As Integer)
        Dim sSql As String
        ' A row of zeros seeds the union, so the derived table is still valid SQL when BM is
        ' missing or empty.
        sSql = String.Format(" SELECT {0} ID_HS , {1} ID_ADR , {2} ID_HAG ", 0, 0, 0)

        Dim dtBM As DataTable = dsSource.Tables("BM")
        If dtBM IsNot Nothing Then
            For i As Integer = 0 To dtBM.Rows.Count - 1
                ' Prefixing "0" turns an empty or DBNull value into 0 for CInt; for example ""
                ' becomes "0" and "12" becomes "012", which is 12.
                Dim iHS As Integer = CInt(String.Concat("0", dtBM.Rows(i)("ID_T_HOLZSORTE").ToString))
                Dim iHAG As Integer = CInt(String.Concat("0", dtBM.Rows(i)("ID_TSM_HAG_FORD").ToString))

                sSql += If(sSql = "", "", " union all ") _
                & String.Format(" SELECT {0} ID_HS , {1} ID_ADR , {2} ID_HAG ", iHS, 0, iHAG)
            Next
        End If

        ' The outer query takes the HAG ID from T_HOLZART, not the HAG collected from BM. It keeps
        ' only wood sorts linked to the sort chosen in uchHS, and grouping removes duplicate
        ' pairs.
        sSql = " SELECT A.ID_HS, 0 ID_ADR , T_HOLZART.ID_TSM_HAG_FORD ID_TSM_HAG  " _
            & " FROM ( " _
            & sSql & " ) A " _
            & " INNER JOIN T_HOLZSORTE ON T_HOLZSORTE.ID= A.ID_HS " _
            & "INNER JOIN TSP_HS_HA TSP on TSP.ID_T_HOLZSORTE = T_HOLZSORTE.ID " _
            & " INNER JOIN T_HOLZART on T_HOLZART.ID = TSP.ID_T_HOLZART " _
            & " WHERE T_HOLZART.ID_TSM_HAG_FORD IS NOT NULL AND TSP.ID_T_HOLZSORTE = 0" & uchHS.ValueID _
            & " GROUP BY A.ID_HS, T_HOLZART.ID_TSM_HAG_FORD "

        ' Yields one row per wood-sort/HAG pair with null placeholders for the total and the seven
        ' weekday totals. The header join on the concatenated ID matches at most the one given
        ' header.
        Dim dvFrom As DataTable = C_Data.Table(" SELECT SW_HARMONIEGRAMM_KOPF.ID  " _
        & ",MAIN.ID_HS ID_T_HOLZSORTE, T_HOLZSORTE.KURZ T_HOLZSORTE_KURZ  " _
        & ",MAIN.ID_TSM_HAG ID_TSM_HAG_FORD, TSM_HAG_FORD.KURZ TSM_HAG_FORD_KURZ  " _
        & " ,CAST( NULL AS NUMERIC(10,2)) VALUE_SUM " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_0 " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_1 " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_2 " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_3 " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_4 " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_5 " _
        & ",CAST( NULL AS NUMERIC(5,2)) CALC_SOLL_DAY_6 " _
        & " FROM (" & sSql & ") MAIN " _
        & " LEFT JOIN T_HOLZSORTE ON T_HOLZSORTE.ID = MAIN.ID_HS" _
        & " LEFT JOIN TSM_HAG_FORD ON TSM_HAG_FORD.ID = MAIN.ID_TSM_HAG " _
        & " LEFT JOIN SW_HARMONIEGRAMM_KOPF ON SW_HARMONIEGRAMM_KOPF.ID = 0" & pIdSW_HarmoniegrammKopf _
        & "")

        Dim iCountColumn As Integer = pD_HourBis - pD_HourVon 'Stunden
        Dim iTimeSlotCount As Integer = 0
        ' Integer division gives the slots per day; for example 6 to 18 with 30-minute slots gives
        ' 12*60\30 = 24. A slot length of 0 creates no value columns.
        If pD_TimeSlot > 0 Then iTimeSlotCount = iCountColumn * 60 \ pD_TimeSlot

        Dim dtDate As Date = Now

        dtDate = GetDatumLieferVon()
        ' Each day's first slot starts at pD_HourVon on the delivery-from date, and the loop below
        ' covers that day and the six after it.
        dtDate = New Date(dtDate.Year, dtDate.Month, dtDate.Day, pD_HourVon, 0, 0)
        For k As Integer = 0 To 6
            Dim dtTemp As Date = dtDate.AddDays(k)
            dtTemp = New Date(dtTemp.Year, dtTemp.Month, dtTemp.Day, pD_HourVon, 0, 0)

            For i As Integer = 0 To iTimeSlotCount - 1
                ' The first slot keeps the start hour; each later one is pD_TimeSlot minutes after
                ' the previous.
                If i <> 0 Then dtTemp = dtTemp.AddMinutes(pD_TimeSlot)

                ' The name encodes the slot start so that rows can be placed by DATUM_VON and
                ' captions parsed back from the name.
                Dim sColumName As String = "COL_VALUE_" & dtTemp.ToString("yyyyMMdd_HHmmss")
                dvFrom.Columns.Add(sColumName, GetType(Decimal))
            Next
        Next


        Dim bActualizeHarmData As Boolean = False

        ' Loads percentage rows of the header whose date range overlaps the delivery period; rows
        ' with a null HAG are mapped to 0.
        Dim dt As DataTable = C_Data.Table(" SELECT HARM.ID " _
        & " ,ISNULL(HARM.ID_TSM_HAG_FORD,0) ID_TSM_HAG_FORD" _
        & ",HARM.FUHREN" _
        & ",HARM.PROZENT" _
        & ",HARM.STANDART" _
        & ",HARM.DATUM_VON" _
        & ",HARM.DATUM_BIS " _
        & " FROM SW_HARMONIEGRAMM HARM " _
        & " WHERE HARM.ID_ADR_TRANSPORTEUR IS NULL" _
        & " AND HARM.PROZENT IS NOT NULL " _
        & " AND HARM.ID_SW_HARMONIEGRAMM_KOPF = 0" & pIdSW_HarmoniegrammKopf _
         & " AND HARM.DATUM_VON <= " _
        & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferBis) _
        & " AND HARM.DATUM_BIS >=" _
        & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferVon))

        ' Fallback only for a new header with ID 0 that has no rows of its own.
        If dt.Rows.Count = 0 And pIdSW_HarmoniegrammKopf = 0 Then
            dt = C_Data.Table(String.Format(" SELECT HARM.ID " _
            & " ,ISNULL(HARM.ID_TSM_HAG_FORD,0) ID_TSM_HAG_FORD" _
            & ",HARM.FUHREN" _
            & ",HARM.PROZENT" _
            & ",HARM.STANDART" _
            & ",HARM.DATUM_VON" _
            & ",HARM.DATUM_BIS " _
            & " FROM SW_HARMONIEGRAMM HARM " _
            & " LEFT JOIN SW_HARMONIEGRAMM_KOPF KOPF ON KOPF.ID = HARM.ID_SW_HARMONIEGRAMM_KOPF " _
            & " WHERE KOPF.BETRIEBSZEIT_VON ={0}" _
            & " AND KOPF.BETRIEBSZEIT_BIS ={1}" _
            & " AND KOPF.ZEITFENSTER = {2}" _
            & " AND KOPF.ID_T_HOLZSORTE = {3}   " _
            & " AND HARM.ID_ADR_TRANSPORTEUR IS NULL " _
            & " AND HARM.PROZENT IS NOT NULL " _
            & " AND HARM.STANDART = 1  AND HARM.DATUM_VON <= " _
            & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferBis) _
            & " AND HARM.DATUM_BIS >=" _
            & CalbeTra.c_format.TransDateTime_toSQL(GetDatumLieferVon) _
            , pD_HourVon, pD_HourBis, pD_TimeSlot, "0" & uchHS.ValueID))
            ' These dates come from another period, so they are remapped below and then saved
            ' through Actualize_HarmData.
            bActualizeHarmData = True
        End If

        Dim iHagID As Integer
        Dim drRow As DataRow

        For i As Integer = 0 To dvFrom.Rows.Count - 1
            iHagID = CInt(String.Concat("0", dvFrom.Rows(i)("ID_TSM_HAG_FORD").ToString))

            ' Collects all harmonogram rows whose HAG matches this grid row, comparing with 0
            ' standing in for empty.
            Dim al As List(Of DataRow) = (From r As DataRow In dt
                                          Where CInt(String.Concat("0", r("ID_TSM_HAG_FORD").ToString)) = iHagID
                                          ).ToList
            Dim dValueSum As Decimal = 0
            For ii As Integer = 0 To al.Count - 1
                Dim lDATUM_VON As Date = al(ii)("DATUM_VON")
                If bActualizeHarmData Then
                    lDATUM_VON = modifyStandardDate(GetDatumLieferVon, lDATUM_VON)
                End If
                Dim sColName As String = "COL_VALUE_" & lDATUM_VON.ToString("yyyyMMdd_HHmmss")
                ' The total and the weekday sums include every matching row, even one whose time
                ' has no slot column.
                dValueSum += If(IsDBNull(al(ii)("PROZENT")), 0, al(ii)("PROZENT"))

                ' A row whose start time falls outside the generated slots is left out of the
                ' cells but still counted in the totals.
                If dvFrom.Columns.Contains(sColName) Then
                    dvFrom.Rows(i)(sColName) = al(ii)("PROZENT")
                End If


                ' Maps DayOfWeek to Monday = 0 through Sunday = 6; for example Sunday (0) becomes
                ' 7 - 1 = 6.
                Dim iWeekDayID As Integer = If(CInt(lDATUM_VON.DayOfWeek) = 0, 7, CInt(lDATUM_VON.DayOfWeek)) - 1
                Dim sColWeekDayID As String = "CALC_SOLL_DAY_" & CStr(iWeekDayID)
                dvFrom.Rows(i)(sColWeekDayID) = If(IsDBNull(dvFrom.Rows(i)(sColWeekDayID)), 0, dvFrom.Rows(i)(sColWeekDayID)) + If(IsDBNull(al(ii)("PROZENT")), 0, al(ii)("PROZENT"))
            Next
            dvFrom.Rows(i)("VALUE_SUM") = dValueSum
        Next

        ' An existing HARM_PERCENT table is removed first, because the DataSet does not accept two
        ' tables with the same name.
        dvFrom.TableName = "HARM_PERCENT"
        If dsSource.Tables.Contains("HARM_PERCENT") Then dsSource.Tables.Remove("HARM_PERCENT")
        dsSource.Tables.Add(dvFrom)



        gvHarmPercent.Columns.Clear()
        gvHarmPercent.ClearGrouping()
        gvHarmPercent.GroupSummary.Clear()
        gvHarmPercent.OptionsSelection.EnableAppearanceFocusedCell = True
        ' The column list was cleared just before, so the loop below works on the columns the grid
        ' holds after binding to the new table.
        gcHarmPercent.DataSource = dvFrom

        For ii As Integer = 0 To gvHarmPercent.Columns.Count - 1
            Dim colName As String = gvHarmPercent.Columns(ii).FieldName
            ' Slot cells and weekday totals stay editable; every other column is set read-only.
            If colName.StartsWith("COL_VALUE_") OrElse colName.StartsWith("CALC_SOLL_DAY_") Then
            Else
                C_GridDX.ColumnReadOnly(gvHarmPercent.Columns(colName))
            End If

            With gvHarmPercent.Columns(ii)
                .Visible = True
                .Tag = ""
                .Name = colName
                If colName = "TSM_HAG_FORD_KURZ" Then
                    .Caption = ColString("2562")
                    .Fixed = FixedStyle.Left
                ElseIf colName = "VALUE_SUM" Then
                    .Caption = ColString("3947")
                    .Fixed = FixedStyle.Left
                Else

                    If .FieldName.StartsWith("COL_VALUE_") Then
                        .ColumnEdit = C_GridDX.FormatColNum("##0.00")

                        Dim sDatumTime As Date = Date.ParseExact(Replace(.FieldName, "COL_VALUE_", ""), "yyyyMMdd_HHmmss", Nothing)
                        ' Whole-hour starts show the hour alone, while other starts show HH:mm.
                        Dim sVon As String = If(sDatumTime.Minute = 0, c_format.to_string(Strings.Right(sDatumTime.Hour, 2), "00"), sDatumTime.ToString("HH:mm"))
                        Dim iBisMin As Integer = sDatumTime.Hour * 60 + sDatumTime.Minute + pD_TimeSlot
                        ' The end is the start plus one slot; for example 06:30 with 30 minutes
                        ' gives 420 minutes, so the caption is "06:30-07".
                        Dim sBis As String = If(iBisMin Mod 60 = 0, (iBisMin \ 60).ToString("00"), (iBisMin \ 60).ToString("00") & ":" & (iBisMin Mod 60).ToString("00"))

                        .Caption = sVon & "-" & sBis

                        ' The tag combines the Monday-based weekday index with the start label,
                        ' for example DAY_0_06:30.
                        .Tag = "DAY_" & CStr(If(CInt(sDatumTime.DayOfWeek) = 0, 7, CInt(sDatumTime.DayOfWeek)) - 1) & "_" & sVon
                    ElseIf .FieldName.StartsWith("CALC_SOLL_DAY_") Then
                        Dim iCol As Integer = Replace(.FieldName, "CALC_SOLL_DAY_", "")

                        ' The caption is the abbreviated name of the date that lies iCol days
                        ' after the delivery-from date.
                        .Caption = dtDate.AddDays(iCol).ToString("ddd")
                        .AppearanceCell.BackColor = DevExpress.LookAndFeel.DXSkinColors.FillColors.Primary
                        .AppearanceCell.ForeColor = Color.White
                        .ColumnEdit = C_GridDX.FormatColNum("##0.00")
                        C_GridDX.gvColumnFormat(gvHarmPercent.Columns(ii), "0.00")
                    Else
                        ' The ID and wood-sort columns are hidden and also kept out of the
                        ' customization form.
                        .OptionsColumn.ShowInCustomizationForm = False
                        .Visible = False
                    End If
                End If
            End With
        Next


        ' Runs only after the grid has been rebuilt with the remapped standard data.
        If bActualizeHarmData Then Actualize_HarmData()

    End Sub

    ''' <summary>
    ''' Keeps the weekday and time of day of pDateStandard and places them in the week that starts
    ''' at pDateLieferVon. The weekday is preserved only when pDateLieferVon is a Monday.
    ''' </summary>
    Public Function modifyStandardDate(pDateLieferVon As Date, pDateStandard As Date) As Date
        ' Monday gives 0 and Sunday gives (0 - 1 + 7) Mod 7 = 6. A Wednesday 08:30 standard
        ' becomes pDateLieferVon plus 2 days at 08:30.
        Dim iDayNo As Integer = ((CInt(pDateStandard.DayOfWeek) - 1) + 7) Mod 7 'Montag als 1. Summand
        Dim d1 As DateTime = pDateLieferVon.AddDays(iDayNo)
        Dim d2 As New DateTime(d1.Year, d1.Month, d1.Day, pDateStandard.Hour, pDateStandard.Minute, pDateStandard.Second)
        Return d2

    End Function
End Class
