' Handles the time-entry form's start/stop times, geo-position and order-filtered lookup. Changing
' either time, by button or by editing, recalculates the captured hours and the derived quantity.
' The position editors open a map dialog seeded with the current or default coordinates and write
' back any picked values.
Imports CalneRio
Imports CalbeTra
Imports LanviVo

Partial Public Class F_Zeiterfassung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub uctGeoPositionLong_ValuePressCtrl() Handles uctGeoPositionLong.ValuePressCtrl, uctGeoPositionLat.ValuePressCtrl
        Dim oPosition As New ZenroRa.C_GmapPoint
        Dim oPositionCoord As New GalleZa.C_CoordWGS84(Me.uctGeoPositionLat.Value, Me.uctGeoPositionLong.Value)
        Dim sLat As String
        Dim sLong As String
        Dim DefaultPosition As GMap.NET.PointLatLng = C_Map.GetDefaultPosition
        ' Falls back to the default map position when the entered coordinates are not valid WGS84,
        ' so the map always opens on a point.
        oPosition.Latitude = If(oPositionCoord.IsValidWGS84, oPositionCoord.Latitude, DefaultPosition.Lat)
        oPosition.Longtitude = If(oPositionCoord.IsValidWGS84, oPositionCoord.Longitude, DefaultPosition.Lng)
        sLat = ""
        sLong = ""
        Dim oF_GMap As New F_GMap()
        oF_GMap.Run(Me.bbiSpeichern.Enabled, oPosition, sLat, sLong)
        ' The two strings start empty, so if both are still empty after the dialog, the editors
        ' and OnGeoPositionChanged are left untouched.
        If sLat <> "" Or sLong <> "" Then
            Me.uctGeoPositionLat.Value = sLat
            Me.uctGeoPositionLong.Value = sLong
            OnGeoPositionChanged()
        End If
        oF_GMap.Dispose()
    End Sub

    Private Sub sbSetTimeStart_Click(sender As Object, e As EventArgs) Handles sbSetTimeStart.Click
        Me.teTimeStart.EditValue = Now
    End Sub

    Private Sub sbSetTimeStop_Click(sender As Object, e As EventArgs) Handles sbSetTimeStop.Click
        Me.teTimeStop.EditValue = Now
    End Sub

    Private Sub teTimeStart_EditValueChanged(sender As Object, e As EventArgs) Handles teTimeStart.EditValueChanged
        CalcErfasungMenge()
    End Sub

    Private Sub teTimeStop_EditValueChanged(sender As Object, e As EventArgs) Handles teTimeStop.EditValueChanged
        CalcErfasungMenge()
    End Sub

    Private Sub CalcErfasungMenge()
        If Me.teTimeStart.EditValue Is Nothing OrElse
           Me.teTimeStop.EditValue Is Nothing Then
            Me.ucnErfassteMenge.Value = ""
        Else
            Dim dtTimeStart As Date = CDate(Me.teTimeStart.EditValue)
            Dim dtTimeStop As Date = CDate(Me.teTimeStop.EditValue)
            Dim spanTimeStart As TimeSpan = dtTimeStart.TimeOfDay
            ' Only the time of day is compared and the dates are ignored; for example, 08:30 to
            ' 17:15 gives 8.75 hours.
            Dim spanTimeDiff As TimeSpan = dtTimeStop.TimeOfDay - spanTimeStart
            Dim mErfassteMenge As Decimal = 0
            If spanTimeDiff.TotalHours >= 0 Then
                mErfassteMenge = spanTimeDiff.TotalHours
                Me.ucnErfassteMenge.Value = c_format.to_string(mErfassteMenge, "0.00")
            Else
                ' A stop time before the start time is rejected: clearing teTimeStop re-enters
                ' this method through its EditValueChanged handler, which then takes the empty
                ' branch.
                Me.teTimeStop.EditValue = Nothing
                Me.teTimeStop.Focus()
                Me.ucnErfassteMenge.Value = ""
            End If
        End If
        If Me.ucnErfassteMenge.Value = "" Or Me.ucnErfassteMenge.Value = "0" Then
            Me.ucnMenge.Value = ""
        Else
            ' The quantity is the hours times the factor in colStunden for the selected factor ID;
            ' for example, 8.75 × 1.5 = 13.125.
            Me.ucnMenge.Value = c_format.to_decimal(Me.ucnErfassteMenge.Value) * colStunden(Me.uchStundenFaktor.ValueID)
        End If
    End Sub

    Private Sub uchQuasator_ValueDataSource() Handles uchQuasator.ValueDataSource
        Dim lID_Auftrag_Kopf As Long = 0
        ' The "0" prefix makes an empty ValueID parse as 0 instead of failing.
        Long.TryParse("0" & Me.uchAuftrag_Kopf.ValueID, lID_Auftrag_Kopf)
        Dim sSql As String =
           " SELECT T_QUASATOR.ID, T_QUASATOR.WO_KURZ AS KURZ, " &
           " T_QUASATOR.WO_LANG " & " LANG " &
           " FROM T_QUASATOR WHERE ID IN (SELECT ID_T_QUASATOR FROM AUFTRAG_T_QUASATOR" &
           " WHERE ID_AUFTRAG_KOPF = " & lID_Auftrag_Kopf & ") ORDER BY T_QUASATOR.LDNR "
        C_Comm.uchSQL(Me.uchQuasator, sSql)
    End Sub

End Class
