' Formats date values as calendar-week labels when passed as the provider to String.Format or
' ToString. GetFormat hands back this same instance, so each placeholder reaches Format with its
' format string. For the three week formats, Format parses the argument as a date, reads the week
' rule and first weekday from the current culture, and asks c_format for the day range shown in
' brackets. Other format strings, and dates that fail to parse, fall back to the argument's own
' formatting.
Imports System.Globalization

Public Class DateWeekFormatter
    Implements IFormatProvider, ICustomFormatter

    Public Function GetFormat(ByVal type As Type) As Object Implements IFormatProvider.GetFormat
        Return Me
    End Function

    ''' <summary>
    ''' Null arguments give Nothing, and an empty format gives plain ToString before any date
    ''' parsing is tried.
    ''' </summary>
    Public Function Format(ByVal pFormatString As String, ByVal pArg As Object, ByVal pFormatProvider As IFormatProvider) As String Implements ICustomFormatter.Format

        If pArg Is Nothing Then
            Return Nothing
        End If

        If String.IsNullOrEmpty(pFormatString) Then
            Return pArg.ToString()
        End If

        Dim pDate As Date
        Select Case pFormatString
            Case "yyyy-aw"
                ' pArg is converted to text for parsing; a failed parse leaves the Select and
                ' reaches the plain ToString fallback at the end.
                If Date.TryParse(pArg, pDate) Then
                    Dim myDateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
                    With myDateTimeFormatInfo
                        Dim pCalendar As System.Globalization.Calendar = .Calendar
                        Dim pFirstDay As Date = c_format.GetFirstDayOfWeek(pDate)
                        ' This "AW" label ends its range at the working-week end returned by
                        ' c_format, while "KW" below uses the full week end.
                        Dim pLastDay As Date = c_format.GetLastDayOfWorkingWeek(pDate)
                        ' The week number follows the current culture, so the same date can get a
                        ' different number under another culture.
                        Dim pWeek As Integer = pCalendar.GetWeekOfYear(pDate, .CalendarWeekRule, .FirstDayOfWeek)
                        ' A January day numbered week 51 or higher belongs to the previous year's
                        ' last week, so the year drops by one: January in week 52 shows the prior
                        ' year.
                        Return String.Format("{0} AW {1} - ({2} - {3})", If(pDate.Month = 1 AndAlso pWeek > 50, pDate.Year - 1, pDate.Year), pWeek, pFirstDay.ToString("dd.MM"), pLastDay.ToString("dd.MM"))
                    End With
                End If

            Case "yyyy-ww"
                If Date.TryParse(pArg, pDate) Then
                    Dim myDateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
                    With myDateTimeFormatInfo
                        Dim pCalendar As System.Globalization.Calendar = .Calendar
                        Dim pFirstDay As Date = c_format.GetFirstDayOfWeek(pDate)
                        Dim pLastDay As Date = c_format.GetLastDayOfWeek(pDate)
                        Dim pWeek As Integer = pCalendar.GetWeekOfYear(pDate, .CalendarWeekRule, .FirstDayOfWeek)
                        Dim pYear As Integer = pDate.Year
                        If pDate.Month = 1 AndAlso pWeek > 50 Then
                            pYear -= 1
                        End If
                        Return String.Format("{0} KW {1} - ({2} - {3})", pYear, pWeek, pFirstDay.ToString("dd.MM"), pLastDay.ToString("dd.MM"))
                    End With
                End If

            Case "yy-ww"
                If Date.TryParse(pArg, pDate) Then
                    Dim myDateTimeFormatInfo = DateTimeFormatInfo.CurrentInfo
                    With myDateTimeFormatInfo
                        Dim pCalendar As System.Globalization.Calendar = .Calendar
                        Dim pFirstDay As Date = c_format.GetFirstDayOfWeek(pDate)
                        Dim pLastDay As Date = c_format.GetLastDayOfWeek(pDate)
                        Dim pWeek As Integer = pCalendar.GetWeekOfYear(pDate, .CalendarWeekRule, .FirstDayOfWeek)
                        ' Subtracting a year before "yy" keeps the two-digit year consistent with
                        ' the January rollover above.
                        Return String.Format("{0} KW {1}", If(pDate.Month = 1 AndAlso pWeek > 50, pDate.AddYears(-1), pDate).ToString("yy"), pWeek)
                    End With
                End If

            ' Any other format string is applied by the argument itself when it can format.
            Case Else
                If TypeOf pArg Is IFormattable Then
                    Return DirectCast(pArg, IFormattable).ToString(pFormatString, CultureInfo.CurrentCulture)
                End If
                Return pArg.ToString()

        End Select

        ' Reached only when a week format's date parse fails.
        Return pArg.ToString()

    End Function

End Class
