''' <summary>
''' Date picker around a month calendar whose selection start Datum reads and sets. Confirming goes
''' through bOK, clicked on a double click here or on picking the same day twice within one second,
''' compared against lastdate and lasttime from the previous pick. A header tooltip shows once each
''' time the mouse enters the calendar's top 30 pixels.
''' </summary>
Public Class GridDateGALBEVIK
    Dim lastdate As Date
    Dim lasttime As Date
    Public Property Datum() As Date
        Get
            ' .Date drops any time part, so the getter returns midnight of the selected day.
            Return MonthCalendar1.SelectionStart.Date
        End Get
        Set(ByVal value As Date)
            MonthCalendar1.SelectionStart = value
        End Set
    End Property


    Private Sub GridDate_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Me.MouseDoubleClick
        bOK.PerformClick()
    End Sub

    Private Sub MonthCalendar1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' A second selection of the same day confirms only when it comes within one second of
        ' the stored one.
        If lastdate.Equals(e.Start) AndAlso (Now - lasttime).TotalSeconds < 1 Then
            bOK.PerformClick()
        Else
            lastdate = e.Start
            lasttime = Now
        End If
    End Sub

    Private Sub MonthCalendar1_MouseMove(sender As Object, e As MouseEventArgs) Handles MonthCalendar1.MouseMove
        ' ToolTip1.Tag marks the tip as shown, so further moves inside the top band don't reshow
        ' it; moving below 30 clears the mark and rearms it.
        If ToolTip1.Tag Is Nothing And e.Y < 30 Then
            ToolTip1.Show("Nach drücken auf den blauen Beschriftung rufen sie den Monatsübersicht für den ganzen Jahr auf.", MonthCalendar1, 100, 0, 5000)
            ToolTip1.Tag = "SHOW"
        ElseIf Not ToolTip1.Tag Is Nothing And e.Y >= 30 Then
            ToolTip1.Tag = Nothing
        End If
    End Sub

End Class
