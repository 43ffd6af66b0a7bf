' Keeps one position in sync across three sets of form fields: degrees/minutes/seconds, decimal
' WGS84 latitude/longitude, and X/Y in the coordinate system chosen by EPSG code. Editing the DMS
' fields fills the decimal fields and then the X/Y fields. Editing X/Y converts back to decimal
' WGS84 and then to DMS. Changing the EPSG code recomputes X/Y from the decimal fields, and the
' map button lets the user pick a point that is written into the decimal fields.
Imports DorlaVex.C_Data
Imports DevExpress.XtraEditors
Imports ObraBex

Partial Public Class F_CoordConvert
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    Private Sub ucnGeoPosition_DMS_ValueChanged() Handles ucnGeoPositionLng_S.ValueChanged, ucnGeoPositionLng_M.ValueChanged,
                                                           ucnGeoPositionLng_G.ValueChanged, ucnGeoPositionLat_S.ValueChanged,
                                                           ucnGeoPositionLat_M.ValueChanged, ucnGeoPositionLat_G.ValueChanged

        ' Empty fields count as zero; any other value is converted implicitly to Decimal.
        Dim dblLatG As Decimal = If(ucnGeoPositionLat_G.Value = "", 0, ucnGeoPositionLat_G.Value)
        Dim dblLatM As Decimal = If(ucnGeoPositionLat_M.Value = "", 0, ucnGeoPositionLat_M.Value)
        Dim dblLatS As Decimal = If(ucnGeoPositionLat_S.Value = "", 0, ucnGeoPositionLat_S.Value)

        Dim dblLngG As Decimal = If(ucnGeoPositionLng_G.Value = "", 0, ucnGeoPositionLng_G.Value)
        Dim dblLngM As Decimal = If(ucnGeoPositionLng_M.Value = "", 0, ucnGeoPositionLng_M.Value)
        Dim dblLngS As Decimal = If(ucnGeoPositionLng_S.Value = "", 0, ucnGeoPositionLng_S.Value)

        Dim bolUpdateGeoWGS As Boolean

        ' Carries overflowing seconds into minutes, e.g. 10' 75" becomes 11' 15". Only one 60 is
        ' subtracted, so 130 seconds becomes 70 seconds here.
        If dblLatS > 59.99 Then
            bolUpdateGeoWGS = True
            dblLatM = dblLatM + 1
            dblLatS = dblLatS - 60
            ucnGeoPositionLat_M.Value = dblLatM
            ucnGeoPositionLat_S.Value = dblLatS
        End If

        ' This check runs after the seconds carry, so a minute gained there can roll into degrees:
        ' 59' 65" becomes 60' 5" and then 1 degree more, 0' 5".
        If dblLatM > 59.99 Then
            bolUpdateGeoWGS = True
            dblLatG = dblLatG + 1
            dblLatM = dblLatM - 60
            ucnGeoPositionLat_G.Value = dblLatG
            ucnGeoPositionLat_M.Value = dblLatM
        End If

        If dblLngS > 59.99 Then
            bolUpdateGeoWGS = True
            dblLngM = dblLngM + 1
            dblLngS = dblLngS - 60
            ucnGeoPositionLng_M.Value = dblLngM
            ucnGeoPositionLng_S.Value = dblLngS
        End If

        If dblLngM > 59.99 Then
            bolUpdateGeoWGS = True
            dblLngG = dblLngG + 1
            dblLngM = dblLngM - 60
            ucnGeoPositionLng_G.Value = dblLngG
            ucnGeoPositionLng_M.Value = dblLngM
        End If

        ' Converts to decimal degrees, e.g. 48° 30' 36" = 48 + 0.5 + 0.01 = 48.51.
        Dim dblLat As Decimal = dblLatG + dblLatM / 60 + dblLatS / 3600
        Dim dblLng As Decimal = dblLngG + dblLngM / 60 + dblLngS / 3600

        ' A zero latitude together with a zero longitude is treated as no position, so the decimal
        ' fields are cleared rather than set to 0.
        If dblLat = 0 And dblLng = 0 Then
            ucnGeoPositionLat.Value = ""
            ucnGeoPositionLng.Value = ""
            ucnGeoWGS4_Decimal_ValueChanged()
        Else
            ucnGeoPositionLat.Value = dblLat
            ucnGeoPositionLng.Value = dblLng
            ' If a carry rewrote any DMS field, the full decimal-change routine runs. Otherwise
            ' only the projected X/Y is recomputed.
            If bolUpdateGeoWGS = True Then
                ucnGeoWGS4_Decimal_ValueChanged()
            Else
                Calculate_Standart_Coordinate(ucnGeoPositionLat.Value, ucnGeoPositionLng.Value)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Converts the projected X/Y back to decimal WGS84 and then to DMS. The decimal fields are
    ''' cleared first, so they stay empty when no EPSG code is selected.
    ''' </summary>
    Private Sub ucnStandardCoord_ValueChanged() Handles ucnCoordY.ValueChanged,
                                                        ucnCoordX.ValueChanged
        ucnGeoPositionLat.Value = ""
        ucnGeoPositionLng.Value = ""
        If uchEPSG.Value <> "" Then
            Dim objGeoData As New GalleZa.C_GeoData(uchEPSG.Value)
            ' The point is built with Y first and X second, and the EPSG code is passed again to
            ' the conversion.
            Dim gpWGS84Coordinate As GalleZa.GeoPoint = objGeoData.ConvertToWGS84(New GalleZa.GeoPoint(ucnCoordY.Value, ucnCoordX.Value), uchEPSG.Value)

            ' The converted point is used only if it is non-empty and both X and Y were filled in.
            ' Otherwise the decimal fields are blanked.
            If Not gpWGS84Coordinate.IsEmpty And ucnCoordY.Value <> "" And ucnCoordX.Value <> "" Then
                ucnGeoPositionLat.Value = gpWGS84Coordinate.Wgs84_Latit
                ucnGeoPositionLng.Value = gpWGS84Coordinate.Wgs84_Longit
            Else
                ucnGeoPositionLat.Value = ""
                ucnGeoPositionLng.Value = ""
            End If
            ' DMS is rebuilt from the decimal fields even when they are empty, which clears the
            ' DMS fields.
            Calculate_WGS84_DMS_Coordinate(ucnGeoPositionLat.Value, ucnGeoPositionLng.Value)
        End If
    End Sub
    ''' <summary>
    ''' All six DMS fields are cleared first, so an invalid or empty position leaves them blank.
    ''' </summary>
    Private Sub Calculate_WGS84_DMS_Coordinate(ByVal strLat As String, ByVal strLng As String)
        ucnGeoPositionLat_G.Value = ""
        ucnGeoPositionLat_M.Value = ""
        ucnGeoPositionLat_S.Value = ""
        ucnGeoPositionLng_G.Value = ""
        ucnGeoPositionLng_M.Value = ""
        ucnGeoPositionLng_S.Value = ""
        Dim obgTempGeo As New GalleZa.C_CoordWGS84(strLat, strLng)

        Dim decGrad As Decimal
        Dim decMin As Decimal
        Dim decSek As Decimal

        If obgTempGeo.IsValid Then
            ' The same three variables are reused for longitude. Each axis is written only when
            ' its extraction returns True.
            If obgTempGeo.Latitude_DMSValues(decGrad, decMin, decSek) Then
                ucnGeoPositionLat_G.Value = decGrad
                ucnGeoPositionLat_M.Value = decMin
                ucnGeoPositionLat_S.Value = decSek
            End If
            If obgTempGeo.Longitude_DMSValues(decGrad, decMin, decSek) Then
                ucnGeoPositionLng_G.Value = decGrad
                ucnGeoPositionLng_M.Value = decMin
                ucnGeoPositionLng_S.Value = decSek
            End If
        End If
    End Sub

    ''' <summary>
    ''' X/Y stay blank when there is no EPSG code, when the WGS84 input is invalid, or when the
    ''' projection returns an empty point.
    ''' </summary>
    Private Sub Calculate_Standart_Coordinate(ByVal strLat As String, ByVal strLng As String)
        ucnCoordX.Value = ""
        ucnCoordY.Value = ""
        If uchEPSG.Value <> "" Then
            Dim obgTempWGS84 As New GalleZa.C_CoordWGS84(strLat, strLng)
            If obgTempWGS84.IsValid Then
                Dim objGeoData As New GalleZa.C_GeoData(uchEPSG.Value)
                Dim gpStandardPoint As GalleZa.GeoPoint = _
                    objGeoData.ConvertToStandardSrid(New GalleZa.GeoPoint(obgTempWGS84.Latitude, obgTempWGS84.Longitude))

                If gpStandardPoint.IsEmpty = False Then
                    ucnCoordX.Value = gpStandardPoint.Point_X
                    ucnCoordY.Value = gpStandardPoint.Point_Y
                End If
            End If
        End If
    End Sub

    Private Sub uchEPSG_ValueChanged() Handles uchEPSG.ValueChanged
        ' The projected-coordinate group is shown only while an EPSG code is selected.
        gcCoordinateEsrid.Visible = If(uchEPSG.Value = "", False, True)
        ucnCoordX.Value = ""
        ucnCoordY.Value = ""
        If uchEPSG.Value <> "" Then
            ' Looks up the display caption for the system. Val and CLng turn a non-numeric ValueID
            ' into 0 before it is concatenated into the query.
            Dim dtTable As DataTable = Table("SELECT LANG  FROM T_GEO_SRID WHERE NUMMER =0" & CLng(Val(uchEPSG.ValueID)))
            If dtTable.Rows.Count > 0 Then gcCoordinateEsrid.Text = dtTable.Rows(0).Item(0).ToString
            dtTable = Nothing
            ' Reprojects the current decimal position into the newly chosen system, using the same
            ' steps as Calculate_Standart_Coordinate.
            Dim obgTempWGS84 As New GalleZa.C_CoordWGS84(ucnGeoPositionLat.Value, ucnGeoPositionLng.Value)
            If obgTempWGS84.IsValid Then
                Dim objGeoData As New GalleZa.C_GeoData(uchEPSG.Value)
                Dim gpStandardPoint As GalleZa.GeoPoint = _
                    objGeoData.ConvertToStandardSrid(New GalleZa.GeoPoint(obgTempWGS84.Latitude, obgTempWGS84.Longitude))
                If gpStandardPoint.IsEmpty = False Then
                    ucnCoordX.Value = gpStandardPoint.Point_X
                    ucnCoordY.Value = gpStandardPoint.Point_Y
                End If
            End If
        End If
    End Sub
    Private Sub bbiKoordinaten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKoordinaten.ItemClick
        Dim dblLat As Decimal = 0
        Dim dblLng As Decimal = 0

        Dim obgTempWGS84 As New GalleZa.C_CoordWGS84(ucnGeoPositionLat.Value, ucnGeoPositionLng.Value)

        ' Opens the map at the current decimal position if it is valid, otherwise at the map's
        ' default position.
        If obgTempWGS84.IsValid Then
            dblLat = obgTempWGS84.Latitude
            dblLng = obgTempWGS84.Longitude
        Else
            Dim grdKeszCoord As GMap.NET.PointLatLng = C_Map.GetDefaultPosition
            dblLat = grdKeszCoord.Lat
            dblLng = grdKeszCoord.Lng
        End If

        Dim objGmapPoint As New ZenroRa.C_GmapPoint
        objGmapPoint.ID = 0
        objGmapPoint.Latitude = dblLat
        objGmapPoint.Longtitude = dblLng
        ' The marker's name is the formatted text of the coordinate.
        objGmapPoint.Name = New GalleZa.C_CoordWGS84(dblLat, dblLng).ToString

        Dim strLat As String = ""
        Dim strLng As String = ""

        Dim frmGMap As New F_GMap
        ' The result is applied only when Run returns True and at least one returned string is
        ' non-empty. The new values then go through the decimal-change routine.
        If frmGMap.Run(bolReadonly, objGmapPoint, strLat, strLng) Then
            If strLat <> "" Or strLng <> "" Then
                ucnGeoPositionLat.Value = strLat
                ucnGeoPositionLng.Value = strLng
                Call ucnGeoWGS4_Decimal_ValueChanged()
            End If
        End If
        ' The dialog is disposed whether or not a point was accepted.
        frmGMap.Dispose()
    End Sub
End Class
