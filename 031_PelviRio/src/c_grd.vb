' Formats date values as calendar-week labels and builds bound DataGridView columns.
' DateWeekFormatter is both the format provider and the custom formatter, so String.Format sends
' every placeholder through Format. Format handles three week format strings and otherwise uses
' the value's own formatting. Week numbers follow the current culture's calendar, week rule and
' first weekday, while the date range comes from c_format helpers.
Imports System.Globalization


Public Class DateWeekFormatter
    Implements IFormatProvider, ICustomFormatter


    Public Function GetFormat(ByVal type As Type) As Object _
        Implements IFormatProvider.GetFormat
        ' Returning the instance itself for any requested type lets String.Format get it as its
        ' ICustomFormatter.
        Return Me
    End Function


    Public Function [Format](ByVal pFormatString As String, ByVal pArg As Object, ByVal pFormatProvider As IFormatProvider) As String _
        Implements ICustomFormatter.Format
        ' A null argument yields Nothing, which String.Format shows as empty text. An empty format
        ' returns plain ToString.
        If pArg Is Nothing Then
            Return Nothing
        ElseIf String.IsNullOrEmpty(pFormatString) Then
            Return pArg.ToString
        End If

        Dim wDat As DateTime

        Select Case pFormatString
            Case "yyyy-aw"
                ' The value is parsed from its string form under current-culture rules, so both
                ' DateTime values and date strings work. Text that does not parse falls back to
                ' ToString.
                If DateTime.TryParse(CStr(pArg), wDat) = True Then
                    Dim fi As DateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
                    Dim cal As Calendar = fi.Calendar
                    Dim wFrom As DateTime = c_format.GetFirstDayOfWeek(wDat)
                    ' AW differs from KW only in ending the range at the last working day rather
                    ' than the last day of the week.
                    Dim wTo As DateTime = c_format.GetLastDayOfWorkingWeek(wDat)
                    ' Early January days in the previous year's last week are labelled with that year.
                    Dim wWeek As Integer = cal.GetWeekOfYear(wDat, fi.CalendarWeekRule, fi.FirstDayOfWeek)
                    Return String.Format("{0} AW {1} - ({2} - {3})", If(wDat.Month = 1 AndAlso wWeek > 50, wDat.Year - 1, wDat.Year),
                                         wWeek, wFrom.ToString("dd.MM"), wTo.ToString("dd.MM"))
                Else
                    Return pArg.ToString
                End If

            Case "yyyy-ww"
                If DateTime.TryParse(CStr(pArg), wDat) = True Then
                    Dim fi As DateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
                    Dim cal As Calendar = fi.Calendar
                    Dim wFrom As DateTime = c_format.GetFirstDayOfWeek(wDat)
                    Dim wTo As DateTime = c_format.GetLastDayOfWeek(wDat)
                    Dim wWeek As Integer = cal.GetWeekOfYear(wDat, fi.CalendarWeekRule, fi.FirstDayOfWeek)
                    ' If the calendar puts 2021-01-02 in week 53, the year shown is 2020, giving
                    ' "2020 KW 53 - (...)".
                    Return String.Format("{0} KW {1} - ({2} - {3})", If(wDat.Month = 1 AndAlso wWeek > 50, wDat.Year - 1, wDat.Year),
                                         wWeek, wFrom.ToString("dd.MM"), wTo.ToString("dd.MM"))
                Else
                    Return pArg.ToString
                End If


            Case "yy-ww"
                If DateTime.TryParse(CStr(pArg), wDat) = True Then
                    Dim fi As DateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
                    Dim cal As Calendar = fi.Calendar
                    Dim wFrom As DateTime = c_format.GetFirstDayOfWeek(wDat)
                    Dim wTo As DateTime = c_format.GetLastDayOfWeek(wDat)
                    Dim wWeek As Integer = cal.GetWeekOfYear(wDat, fi.CalendarWeekRule, fi.FirstDayOfWeek)
                    ' A year is subtracted from the date before the "yy" format, so the same case
                    ' gives "20 KW 53".
                    Return String.Format("{0} KW {1}", If(wDat.Month = 1 AndAlso wWeek > 50, wDat.AddYears(-1), wDat).ToString("yy"),
                                         wWeek)
                Else
                    Return pArg.ToString
                End If

            Case Else
                ' Other format strings go to the value's own formatting with the current culture,
                ' so standard patterns such as "N2" still apply.
                If TypeOf pArg Is IFormattable Then
                    Return DirectCast(pArg, IFormattable).ToString(pFormatString, CultureInfo.CurrentCulture)
                End If
                Return pArg.ToString
        End Select
    End Function
End Class


Public Class c_grid
    Public Shared Function dgvCol(ByVal pData As String, ByVal pHeader As String, ByVal pFormat As String) As DataGridViewTextBoxColumn
        Dim wTmp As New DataGridViewTextBoxColumn
        wTmp.DataPropertyName = pData
        wTmp.HeaderText = pHeader
        ' In Visual Basic a Nothing string equals "", so a missing format keeps the default
        ' alignment and no format.
        If pFormat <> "" Then
            wTmp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            wTmp.DefaultCellStyle.Format = pFormat
        End If
        Return wTmp
    End Function
    Public Shared Function dgvChbCol(ByVal pData As String, ByVal pHeader As String, ByVal pFormat As String) As DataGridViewCheckBoxColumn
        Dim wTmp As New DataGridViewCheckBoxColumn
        wTmp.DataPropertyName = pData
        wTmp.HeaderText = pHeader
        wTmp.CellTemplate = New DataGridViewCheckBoxCell
        ' The check box column follows the same format and alignment rule as dgvCol.
        If pFormat <> "" Then
            wTmp.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            wTmp.DefaultCellStyle.Format = pFormat
        End If
        Return wTmp
    End Function
End Class
