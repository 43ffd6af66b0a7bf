' Builds the delivery plan for the contract lines in the bgvPlan grid: which periods it covers,
' how stored quantities are loaded into it, how edited quantities are saved, and which cells show
' warnings. The form field intLieferInterval selects the period type and is shared by every step.
' Generate_LieferPlan and Load_LieferPlan both build an integer key from the interval digit, the
' year and the period number, and Load_LieferPlan writes into columns named SOLL_COL_<key> and
' IST_COL_<key>. Save_LieferPlan works per band, reading year and month back from the band
' caption. AllowEditRow decides which rows may be edited; both saving and cell drawing check it.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports CalbeTra
Imports JalviVia
Imports DorlaVex
Imports DorlaVex.C_Data
Imports JalviVia.C_GridDX

Partial Public Class F_BRIRIVO_TA_Plan
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Functions save, load and generate Plans period"
    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Funktion Dictionary nach vorgabe Zeitraum generieren
    ''' </summary>
    Private Function Generate_LieferPlan(ByVal pLieferZeitVon As Date, ByVal pLieferZeitBis As Date) As List(Of MyList)
        ' Each entry pairs a display text from c_vertrag.Conv_Monat_Jahr_To_Txt with a key made by
        ' joining interval digit, year and period number as text and converting the result to
        ' Integer, e.g. interval 5, year 2024, month 3 gives "520243", so 520243. Entries come out
        ' in time order, year by year.
        Dim vLieferPlan As New List(Of MyList)
        Dim mLieferZeitVonPeriod As Integer
        Dim mLieferZeitBisPeriod As Integer
        Dim mKey As Integer
        Select Case intLieferInterval
            Case 1
                ' Interval 1 ignores the dates and yields a single entry with key "100", so 100.
                mKey = CInt(CStr(intLieferInterval) & CStr(0) & CStr(0))
                vLieferPlan.Add(New MyList(c_vertrag.Conv_Monat_Jahr_To_Txt(intLieferInterval, 0, 0), mKey))
            Case 2 'Period Jahr
                ' One entry per calendar year, with period 0: for 15.03.2023 to 10.02.2024 the
                ' keys are 220230 and 220240.
                For vYear As Integer = Year(pLieferZeitVon) To Year(pLieferZeitBis)
                    mKey = CInt(CStr(intLieferInterval) & CStr(vYear) & CStr(0))
                    vLieferPlan.Add(New MyList(c_vertrag.Conv_Monat_Jahr_To_Txt(intLieferInterval, vYear, 0), mKey))
                Next
            Case 3 'Period Halbjahr
                For vYear As Integer = Year(pLieferZeitVon) To Year(pLieferZeitBis)
                    ' Only the first year starts at the half-year holding the start date, and only
                    ' the last year stops at the half-year holding the end date; years in between
                    ' get both halves. For 01.08.2023 to 01.05.2024 this gives 320232 and 320241.
                    If vYear = Year(pLieferZeitVon) Then
                        Select Case Month(pLieferZeitVon)
                            Case 1 To 6
                                mLieferZeitVonPeriod = 1
                            Case 7 To 12
                                mLieferZeitVonPeriod = 2
                        End Select
                    Else
                        mLieferZeitVonPeriod = 1
                    End If
                    If vYear = Year(pLieferZeitBis) Then
                        Select Case Month(pLieferZeitBis)
                            Case 1 To 6
                                mLieferZeitBisPeriod = 1
                            Case 7 To 12
                                mLieferZeitBisPeriod = 2
                        End Select
                    Else
                        mLieferZeitBisPeriod = 2
                    End If

                    ' If the start half-year lies after the end half-year within a single year,
                    ' this loop does not run and no entry is added for that year.
                    For vPeriod As Integer = mLieferZeitVonPeriod To mLieferZeitBisPeriod
                        mKey = CInt(CStr(intLieferInterval) & CStr(vYear) & CStr(vPeriod))
                        vLieferPlan.Add(New MyList(c_vertrag.Conv_Monat_Jahr_To_Txt(intLieferInterval, vYear, vPeriod), mKey))
                    Next
                Next
            Case 4 'Period Quartal
                For vYear As Integer = Year(pLieferZeitVon) To Year(pLieferZeitBis)
                    ' Same clipping as the half-year case, with months 1-3, 4-6, 7-9 and 10-12
                    ' mapping to quarters 1 to 4.
                    If vYear = Year(pLieferZeitVon) Then
                        Select Case Month(pLieferZeitVon)
                            Case 1 To 3
                                mLieferZeitVonPeriod = 1
                            Case 4 To 6
                                mLieferZeitVonPeriod = 2
                            Case 7 To 9
                                mLieferZeitVonPeriod = 3
                            Case 10 To 12
                                mLieferZeitVonPeriod = 4
                        End Select
                    Else
                        mLieferZeitVonPeriod = 1
                    End If
                    If vYear = Year(pLieferZeitBis) Then
                        Select Case Month(pLieferZeitBis)
                            Case 1 To 3
                                mLieferZeitBisPeriod = 1
                            Case 4 To 6
                                mLieferZeitBisPeriod = 2
                            Case 7 To 9
                                mLieferZeitBisPeriod = 3
                            Case 10 To 12
                                mLieferZeitBisPeriod = 4
                        End Select
                    Else
                        mLieferZeitBisPeriod = 4
                    End If

                    For vPeriod As Integer = mLieferZeitVonPeriod To mLieferZeitBisPeriod
                        mKey = CInt(CStr(intLieferInterval) & CStr(vYear) & CStr(vPeriod))
                        vLieferPlan.Add(New MyList(c_vertrag.Conv_Monat_Jahr_To_Txt(intLieferInterval, vYear, vPeriod), mKey))
                    Next
                Next
            Case 5 'Period Monat
                ' The period is the month number itself, so keys have six or seven digits: 520231
                ' for January 2023, 5202311 for November 2023.
                For vYear As Integer = Year(pLieferZeitVon) To Year(pLieferZeitBis)
                    If vYear = Year(pLieferZeitVon) Then
                        mLieferZeitVonPeriod = Month(pLieferZeitVon)
                    Else
                        mLieferZeitVonPeriod = 1
                    End If
                    If vYear = Year(pLieferZeitBis) Then
                        mLieferZeitBisPeriod = Month(pLieferZeitBis)
                    Else
                        mLieferZeitBisPeriod = 12
                    End If

                    For vPeriod As Integer = mLieferZeitVonPeriod To mLieferZeitBisPeriod
                        mKey = CInt(CStr(intLieferInterval) & CStr(vYear) & CStr(vPeriod))
                        vLieferPlan.Add(New MyList(c_vertrag.Conv_Monat_Jahr_To_Txt(intLieferInterval, vYear, vPeriod), mKey))
                    Next
                Next
            Case 6 'Period KW
                For vYear As Integer = Year(pLieferZeitVon) To Year(pLieferZeitBis)
                    If vYear = Year(pLieferZeitVon) Then
                        ' Weeks start on Monday, and week 1 is the first week with at least four
                        ' days in the new year. A January start date in a week with fewer than
                        ' four days in the new year gets a number of 52 or 53, so the start is
                        ' reset to week 1.
                        mLieferZeitVonPeriod = DatePart(DateInterval.WeekOfYear, pLieferZeitVon, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                        If Month(pLieferZeitVon) = 1 AndAlso mLieferZeitVonPeriod > 50 Then mLieferZeitVonPeriod = 1
                    Else
                        mLieferZeitVonPeriod = 1
                    End If
                    If vYear = Year(pLieferZeitBis) Then
                        mLieferZeitBisPeriod = DatePart(DateInterval.WeekOfYear, pLieferZeitBis, FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                    Else
                        ' For years before the end year, the last week is the week number of 31
                        ' December of that year.
                        mLieferZeitBisPeriod = DatePart(DateInterval.WeekOfYear, DateSerial(vYear, 12, 31), FirstDayOfWeek.Monday, FirstWeekOfYear.FirstFourDays)
                    End If

                    For vPeriod As Integer = mLieferZeitVonPeriod To mLieferZeitBisPeriod
                        mKey = CInt(CStr(intLieferInterval) & CStr(vYear) & CStr(vPeriod))
                        vLieferPlan.Add(New MyList(c_vertrag.Conv_Monat_Jahr_To_Txt(intLieferInterval, vYear, vPeriod), mKey))
                    Next
                Next
            ' Interval 0 yields an empty list. Any value outside 0 to 6 matches no case and also
            ' reaches the final Return with an empty list.
            Case 0
                Return vLieferPlan
        End Select
        Return vLieferPlan
    End Function

    ''' <summary>
    ''' Funktion komplette Werte im Grid speichern
    ''' </summary>
    Private Sub Save_LieferPlan()
        ' Writes every editable grid row to the database, one band at a time. It creates missing
        ' plan headers and quantity records and deletes leftover records.
        With bgvPlan
            For i As Integer = 0 To .DataRowCount - 1
                Dim vAllowEditRow As Boolean
                Dim vMsg As String = ""
                vAllowEditRow = AllowEditRow(i, vMsg)
                If vAllowEditRow = True Then
                    Dim mID_Mengen As Integer
                    Dim mID_ACL_Org As Integer
                    Dim mID_Vertrag_Plan As Integer
                    ' Prefixing "0" turns an empty or DBNull cell into 0; "15" becomes "015" and
                    ' converts to 15.
                    mID_Mengen = CInt("0" & bgvPlan.GetRowCellValue(i, "ID").ToString)
                    mID_ACL_Org = CInt("0" & bgvPlan.GetRowCellValue(i, "ID_ACL_ORG").ToString)
                    ' The Integer is used as a Boolean, so rows with no organisation, read as 0,
                    ' are skipped completely.
                    If mID_ACL_Org Then
                        mID_Vertrag_Plan = CInt("0" & bgvPlan.GetRowCellValue(i, "ID_VERTRAG_PLAN").ToString)
                        If mID_Vertrag_Plan = 0 Then
                            ' A row without a plan gets one from the stored procedure, which takes
                            ' the line ID; the first cell of its result is the new plan ID.
                            Dim vSql_Ins As String = "wfp_VERTRAG_PLAN_INS"
                            Dim vParameter = {ParBindInt32("ID_MENGEN", mID_Mengen)}
                            Dim vDt_ins = Table(vSql_Ins, vParameter)
                            mID_Vertrag_Plan = CInt(vDt_ins.Rows(0)(0))
                            ' Sets the contract header's PERIOD to the current interval, which is
                            ' the value Load_LieferPlan filters on when it reads quantities back.
                            ExecuteSQL("UPDATE VERTRAG_KOPF SET PERIOD = " & intLieferInterval &
                                       " WHERE ID IN (SELECT ID_VERTRAG FROM VERTRAG_MENGEN WHERE ID = " & mID_Mengen & ")")
                        End If
                        For j As Integer = 0 To bgvPlan.Bands.Count - 1
                            If bgvPlan.Bands(j).Tag IsNot Nothing Then
                                ' Only bands whose Tag starts with "PLAN_DATA_" hold period
                                ' quantities; the other bands are skipped.
                                If bgvPlan.Bands(j).Tag.StartsWith("PLAN_DATA_") Then
                                    Dim mID_Data As Long = 0
                                    Dim mJahr As Integer = 0
                                    Dim mMonat As Integer = 0
                                    Dim mSollColumnValue As String = ""
                                    Dim mIstColumnValue As String = ""
                                    'Year und Month bestimmen
                                    c_vertrag.Conv_Monat_Jahr(intLieferInterval, bgvPlan.Bands(j).Caption, mJahr, mMonat)
                                    Dim vColumnName As String = "SOLL_COL_" & bgvPlan.Bands(j).Name
                                    vMsg = ""
                                    Dim vAllowEditSollMenge As Boolean
                                    ' The band's target column is named from the band Name; if
                                    ' that period is locked for this row, the band is left
                                    ' untouched, including any stored records.
                                    vAllowEditSollMenge = AllowEditSollMenge(i, vColumnName, vMsg)
                                    If vAllowEditSollMenge Then
                                        ' Dtrow counts how many existing records for this band
                                        ' have been reused. It starts at -1, meaning none.
                                        Dim Dtrow As Integer = -1
                                        Dim vDt_Mengen As DataTable
                                        vDt_Mengen = Table("SELECT ID FROM VERTRAG_PLAN_MENGE" &
                                                           " WHERE ID_VERTRAG_PLAN = " & mID_Vertrag_Plan & " AND JAHR =" & mJahr & " AND MONAT =" & mMonat & " AND ID_ACL  =" & mID_ACL_Org)
                                        ' Scans the band's columns by name prefix; if a band held
                                        ' more than one matching column, the last one read wins.
                                        For iTemp As Integer = 0 To bgvPlan.Bands(j).Columns.Count - 1
                                            If bgvPlan.Bands(j).Columns(iTemp).Name.StartsWith("IST_COL") Then
                                                mIstColumnValue = bgvPlan.GetRowCellValue(i, bgvPlan.Bands(j).Columns(iTemp)).ToString
                                            Else
                                                If bgvPlan.Bands(j).Columns(iTemp).Name.StartsWith("SOLL_COL") Then
                                                    mSollColumnValue = bgvPlan.GetRowCellValue(i, bgvPlan.Bands(j).Columns(iTemp)).ToString
                                                End If
                                            End If
                                        Next
                                        If mSollColumnValue <> "" Or mIstColumnValue <> "" Then
                                            mID_Data = 0
                                            ' The first existing record for this plan, year, month
                                            ' and organisation is reused. A new one is created
                                            ' only when none exists.
                                            If Dtrow < vDt_Mengen.Rows.Count - 1 Then
                                                Dtrow = Dtrow + 1
                                                mID_Data = CLng(vDt_Mengen.Rows(Dtrow)("ID"))
                                            End If
                                            If mID_Data = 0 Then
                                                ' The insert procedure takes no parameters and
                                                ' returns only the new ID; the UPDATE below fills in
                                                ' every field.
                                                mID_Data = CLng(Table("wfp_VERTRAG_PLAN_MENGE_INS").Rows(0)(0))
                                            End If
                                            c_vertrag.Conv_Monat_Jahr(intLieferInterval, bgvPlan.Bands(j).Caption, mJahr, mMonat)
                                            ' A year or month of 0 is stored as NULL, and an empty
                                            ' Soll or Ist cell is stored as NULL; other quantities
                                            ' go through MengeSqlLiteral.
                                            Table("UPDATE VERTRAG_PLAN_MENGE SET ID_VERTRAG_PLAN = " & mID_Vertrag_Plan &
                                                  ",ID_ACL = " & mID_ACL_Org & ",JAHR = " & IIf(mJahr = 0, "NULL", mJahr) & "," &
                                                  "MONAT = " & IIf(mMonat = 0, "NULL", mMonat) & "," &
                                                  "MENGE_SOLL = " & If(mSollColumnValue = "", " NULL ", MengeSqlLiteral(mSollColumnValue)) & ", " &
                                                  "MENGE_IST = " & If(mIstColumnValue = "", " NULL ", MengeSqlLiteral(mIstColumnValue)) & " " &
                                                  " WHERE ID = " & mID_Data)
                                        End If
                                        ' Deletes every record after the one reused. If both cells
                                        ' were empty, Dtrow is still -1, so all stored records for
                                        ' that period are removed. Clearing a period in the grid
                                        ' deletes it.
                                        For iTemp As Integer = Dtrow + 1 To vDt_Mengen.Rows.Count - 1
                                            Table("DELETE FROM VERTRAG_PLAN_MENGE " & " WHERE  ID = " & vDt_Mengen.Rows(iTemp)("ID"))
                                        Next
                                        vDt_Mengen = Nothing
                                    End If
                                End If
                            End If

                        Next
                    End If
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Turns a grid quantity into an invariant-culture SQL number: "12,5" becomes "12.5" and is
    ''' written as 12.5. NumberStyles.Float does not allow thousands separators, so "1.234,5"
    ''' becomes "1.234.5" and Decimal.Parse throws a FormatException.
    ''' </summary>
    Private Shared Function MengeSqlLiteral(ByVal pValue As String) As String
        Dim vMenge As Decimal = Decimal.Parse(Replace(pValue, ",", "."), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
        Return vMenge.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function
    'Function load Plan

    Private Sub Load_LieferPlan(ByRef pDtSourceByRef As DataTable)
        Dim vDtTemp As DataTable
        ' Reads every stored quantity that has an organisation, for contracts whose header PERIOD
        ' matches the current interval. "= 0" & 4 produces the literal 04, which compares as 4.
        ' The extra condition from GetWhereSQL is added at the end.
        vDtTemp = Table("SELECT VP.ID_VERTRAG_MENGEN , VERTRAG_KOPF.PERIOD, " &
                                 " VPM.ID_ACL, VPM.JAHR, VPM.MONAT, VPM.MENGE_SOLL, VPM.MENGE_IST" &
                                 "   FROM  VERTRAG_PLAN_MENGE VPM   " &
                                 "LEFT JOIN VERTRAG_PLAN VP ON VP.ID = VPM.ID_VERTRAG_PLAN  " &
                                 "left join VERTRAG_MENGEN on VERTRAG_MENGEN.ID =VP .ID_VERTRAG_MENGEN  " &
                                 "LEFT JOIN VERTRAG_KOPF  ON VERTRAG_KOPF.ID = VERTRAG_MENGEN.ID_VERTRAG " &
                                 " WHERE VERTRAG_KOPF.PERIOD = 0" & intLieferInterval &
                                 " AND VPM.ID_ACL IS NOT NULL  AND " & GetWhereSQL)
        Dim vSelectedRows = vDtTemp.AsEnumerable()
        For Rowindex = 0 To pDtSourceByRef.Rows.Count - 1
            ' Each grid row takes its line's stored quantities of its organisation. The key is rebuilt
            ' exactly as in Generate_LieferPlan.
            Dim vACL_ORG = CInt("0" & pDtSourceByRef.Rows(Rowindex)("ID_ACL_ORG"))
            Dim vVon_Nr = CInt(pDtSourceByRef.Rows(Rowindex)("ID"))
            ' Matches on both the organisation and the contract line ID. A row whose organisation
            ' cell is empty gets 0 and matches no stored record, because NULL ID_ACL values are
            ' excluded in the query.
            Dim mDtRows = (From dr In vSelectedRows.Select(Function(t) t) Where dr.Field(Of Integer)("ID_ACL") = vACL_ORG AndAlso dr.Field(Of Integer)("ID_VERTRAG_MENGEN") = vVon_Nr).ToList
            If Not mDtRows Is Nothing Then
                For k = 0 To mDtRows.Count - 1
                    ' Missing year or month count as 0. PERIOD 4, JAHR 2023, MONAT 2 gives
                    ' "0420232", so 420232.
                    Dim vKey = CInt("0" & mDtRows(k)("PERIOD") & IIf(IsDBNull(mDtRows(k)("JAHR")), 0, mDtRows(k)("JAHR")) & IIf(IsDBNull(mDtRows(k)("MONAT")), 0, mDtRows(k)("MONAT")))
                    Dim vsociom = c_vertrag.Conv_Monat_Jahr_To_Txt(CInt("0" & mDtRows(k)("PERIOD")),
                                                 CInt(IIf(IsDBNull(mDtRows(k)("JAHR")), 0, mDtRows(k)("JAHR"))),
                                                 CInt(IIf(IsDBNull(mDtRows(k)("MONAT")), 0, mDtRows(k)("MONAT"))))

                    ' Stored periods that have no column in the current date range are ignored, so
                    ' narrowing the range hides them without deleting anything.
                    If pDtSourceByRef.Columns.Contains("SOLL_COL_" & vKey) Then
                        pDtSourceByRef.Rows(Rowindex)("SOLL_COL_" & vKey) = mDtRows(k)("MENGE_SOLL")
                    End If
                    If pDtSourceByRef.Columns.Contains("IST_COL_" & vKey) Then
                        pDtSourceByRef.Rows(Rowindex)("IST_COL_" & vKey) = mDtRows(k)("MENGE_IST")
                    End If
                Next
            End If
        Next
    End Sub


#End Region

    ''' <summary>
    ''' Rebuilds the grid whenever bciMonat changes state.
    ''' </summary>
    Private Sub bciMonat_CheckedChanged(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bciMonat.CheckedChanged
        RefreshData()
    End Sub

#Region "beiDatumVon_EditValueChanged beiDatumBis_EditValueChanged"
    Private Sub beiDatumVon_EditValueChanged(sender As Object, e As EventArgs) Handles beiVertragDatumVon.EditValueChanged
        EnableButtons(True)
        ' When the start date is cleared, bciMonat is unchecked and RefreshData is not called from
        ' here, so the grid is not rebuilt without a start date.
        If beiVertragDatumVon.EditValue Is Nothing Then
            bciMonat.Checked = False
            Return
        End If
        RefreshData()
    End Sub

    Private Sub beiDatumBis_EditValueChanged(sender As Object, e As EventArgs) Handles beiVertragDatumBis.EditValueChanged
        EnableButtons(True)
        ' Same handling as for the start date: clearing the end date unchecks bciMonat and skips
        ' the direct refresh.
        If beiVertragDatumBis.EditValue Is Nothing Then
            bciMonat.Checked = False
            Return
        End If
        RefreshData()
    End Sub

#End Region

#Region "bgvPlan_CustomDrawCell"
    ''' <summary>
    ''' Only changes display text and warning icons; no cell values are changed. Each branch first
    ''' clears the cell's error and then sets it again only when a rule fails, so a warning
    ''' disappears once its condition is gone.
    ''' </summary>
    Private Sub bgvPlan_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles bgvPlan.CustomDrawCell
        ' Negative handles are not data rows, so their cells read no row values.
        If e.RowHandle < 0 Then
            Return
        End If
        Dim vfieldname As String = e.Column.FieldName

        Select Case vfieldname
            Case "PROZENT_MENGE"
                If e.CellValue IsNot Nothing AndAlso IsDBNull(e.CellValue) = False Then
                    Dim vCompleted As Double = Convert.ToDouble(e.CellValue)
                    Dim pViewInfoByRef As DevExpress.XtraEditors.ViewInfo.ProgressBarViewInfo = TryCast(TryCast(e.Cell, DevExpress.XtraGrid.Views.Grid.ViewInfo.GridCellInfo).ViewInfo, DevExpress.XtraEditors.ViewInfo.ProgressBarViewInfo)
                    ' Values up to 100 keep the progress bar's own text; above 100 the number is
                    ' formatted with the pattern "0" and " %" is appended.
                    If vCompleted > 100.0 Then
                        pViewInfoByRef.SetDisplayText(c_format.to_string(vCompleted, "0") & " %")
                    End If
                Else
                    e.DisplayText = ""
                End If
            Case "VERTRAG_NUMMER"
                ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.None, "")
                Dim vMsg As String = ""
                ' Only rows of type VM get a warning on the contract number, and only when
                ' AllowEditRow refuses them; its message becomes the tooltip.
                If bgvPlan.GetRowCellValue(e.RowHandle, "TYP").ToString = "VM" Then
                    If AllowEditRow(e.RowHandle, vMsg) Then
                        Return
                    Else
                        ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning, vMsg)
                    End If
                End If
            Case "MENGE_TA"
                ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.None, "")
                ' Warns on MENGE_TA when the row has no TRANSP_MENGE value.
                If bgvPlan.GetRowCellValue(e.RowHandle, "TRANSP_MENGE").ToString = "" Then
                    ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning, GetMeldung("FE-LG-03"))
                End If
            Case Else
                If e.Column.FieldName.StartsWith("SOLL_COL_") Then
                    ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.None, "")
                    ' Period target cells are checked only while the save button is enabled, and
                    ' only in rows that are editable, so locked rows do not show a warning on
                    ' every period.
                    If bbiSpeichern.Enabled Then
                        Dim vMsg As String = ""
                        Dim vAllowEditRow As Boolean
                        vAllowEditRow = AllowEditRow(e.RowHandle, vMsg)
                        If vAllowEditRow Then
                            Dim vAllowEditSollMenge As Boolean
                            vAllowEditSollMenge = AllowEditSollMenge(e.RowHandle, e.Column.FieldName, vMsg)
                            If vAllowEditSollMenge = False Then
                                ErrorCell(e, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Warning, vMsg)
                            End If
                        End If
                    End If
                End If
        End Select

    End Sub

#End Region
#Region "Spalten Zelle PeriodPlan"

    ''' <summary>
    ''' Funktion prüft ob Zeile editierbar
    ''' </summary>
    ''' <returns>
    ''' Boolean
    ''' </returns>
    Private Function AllowEditRow(ByVal pRowIndex As Integer, ByRef pMsgByRef As String) As Boolean
        ' Sets the message only when it refuses; on True the message is left unchanged.
        ' Save_LieferPlan and bgvPlan_CustomDrawCell both call this check.
        AllowEditRow = False
        If pRowIndex < 0 Then
            Return AllowEditRow
        End If

        ' Only rows of type VM can be edited. They need both delivery dates and an EDIT_PLAN value
        ' other than "0"; each failure has its own message code.
        If bgvPlan.GetRowCellValue(pRowIndex, "TYP").ToString = "VM" Then
            If bgvPlan.GetRowCellValue(pRowIndex, "DATUM_LIEFER_VON").ToString = "" Or bgvPlan.GetRowCellValue(pRowIndex, "DATUM_LIEFER_BIS").ToString = "" Then
                pMsgByRef = GetMeldung("FE-LG-07")
                Return False
            End If
            If bgvPlan.GetRowCellValue(pRowIndex, "EDIT_PLAN").ToString = "0" Then
                pMsgByRef = GetMeldung("FE-LG-08")
                Return False
            Else
                Return True
            End If
        Else
            pMsgByRef = GetMeldung("FE-LG-15")
            Return False
        End If
    End Function

#End Region

End Class
