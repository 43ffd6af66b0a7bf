' Places a marker at a map position on the edit overlay, choosing its kind from the current
' geometry type. Polygon and line vertices become line markers and trigger a repaint when new,
' while points, text, pictures and symbols go through their own helper methods, pictures and
' symbols only after a dialog. A flag records whether anything was placed, and it is cleared when
' a dialog is cancelled or the type is unknown. For new, placed markers a description dialog then
' writes the tooltip and tag name onto the last marker.
Imports DevExpress.XtraEditors
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports ZenroRa
Imports ZenroRa.C_GMapComm

Partial Public Class F_GMapEditGeo
  Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Member Variables"


#End Region


  Private Sub AddMarkerToMap(pointPosition As PointLatLng, isNew As Boolean)
    Dim theOverlay = goObject
    ' In single-POI mode the overlay is emptied first, so the new marker becomes its only entry.
    If singlePoiOnly Then
      CType(theOverlay.Markers, ObjectModel.Collection(Of GMapMarker)).Clear()
    End If
    Dim blnFinished = True
    Select Case geoTyp.ToString
      Case "POLYGON"
        SetLineMarker(pointPosition, New GeoTagPOI("POLYGON", strGeoGuid, IdTable, ""), theOverlay)
        ' A vertex added with isNew False is placed without repainting the polygon.
        If isNew Then
          RepaintGeoPolygon(True)
        End If
      Case "LINE"
        SetLineMarker(pointPosition, New GeoTagPOI("LINE", strGeoGuid, IdTable, ""), theOverlay)
        If isNew Then
          RepaintGeoLine(True)
        End If
      Case "POINT"
        ' Each point gets a fresh GUID in its tag, whereas polygon and line vertices all share
        ' strGeoGuid.
        Dim marker As GMapMarker = SetPoint(pointPosition, "", New GeoTagPOI("POINT", Guid.NewGuid.ToString, IdTable, ""), theOverlay, CType(39, GMarkerGoogleType), True)
        C_Map.SetPoiAppearance(marker, True)
        Dim m As GMarkerGoogle = CType(marker, GMarkerGoogle)
      Case "TEXT"
        AddMarkerTextToMap(pointPosition, "")
      Case "PICTURE"
        'Load image from file dialog
        Using openFileDialog As New OpenFileDialog
          With openFileDialog
            .Filter = "Foto (*.jpg;*.bmp;*.gif;*.png)|*.jpg;*.bmp;*.gif;*.png;"
            .RestoreDirectory = True
            .Multiselect = False
            .CheckFileExists = True
          End With

          If openFileDialog.ShowDialog = DialogResult.OK Then
            Dim fi As New IO.FileInfo(openFileDialog.FileName)
            Using fs As IO.FileStream =
                New IO.FileStream(fi.FullName, IO.FileMode.Open, IO.FileAccess.Read)
              ' The buffer is sized to the whole file, so a 2048-byte image gives indices 0 to
              ' 2047, and ReadExactly fills it completely before the bytes are handed on.
              Dim bytFile(CInt(fs.Length) - 1) As Byte
              fs.ReadExactly(bytFile, 0, CInt(fs.Length))
              AddMarkerPictureToMap(pointPosition, bytFile)
            End Using
          Else
            ' Cancelling the file dialog adds nothing, so the description prompt below is skipped.
            blnFinished = False
          End If
        End Using
      Case "SYMBOL"
        Dim gsc As New GeoElementSymbolControl
        If XtraDialog.Show(gsc, CStr(ColString.Item("3814")), MessageBoxButtons.OKCancel) = DialogResult.OK Then
          AddMarkerSymbolToMap(pointPosition, gsc.GetSymbolType)
        Else
          blnFinished = False
        End If
      Case Else
        blnFinished = False
    End Select

    If isNew Then
      If blnFinished Then
        Select Case geoTyp.ToString
          Case "POLYGON", "LINE"
            ' A polygon or line is described once, when its first vertex has just been placed.
            ' With a single marker, index 0 and the last index refer to the same marker.
            If theOverlay.Markers.Count = 1 Then
              Dim strName As String = ""
              Dim strDesc As String = ""
              Dim f As New F_GMapBeschreibung
              If f.Run(strDesc, strName) Then
                theOverlay.Markers(0).ToolTipText = strDesc
                If theOverlay.Markers(theOverlay.Markers.Count - 1).Tag IsNot Nothing Then
                  CType(theOverlay.Markers(theOverlay.Markers.Count - 1).Tag, GeoTagPOI).Name = strName
                End If
              End If
            End If
          Case Else
            Dim strName As String = ""
            Dim strDesc As String = ""
            Dim f As New F_GMapBeschreibung
            If f.Run(strDesc, strName) Then
              theOverlay.Markers(theOverlay.Markers.Count - 1).ToolTipText = strDesc
              If theOverlay.Markers(theOverlay.Markers.Count - 1).Tag IsNot Nothing Then
                CType(theOverlay.Markers(theOverlay.Markers.Count - 1).Tag, GeoTagPOI).Name = strName
              End If
              ' For text markers the entered name also becomes the label's displayed text.
              If geoTyp.ToString = "TEXT" Then
                If TypeOf theOverlay.Markers(theOverlay.Markers.Count - 1) Is GMapMarkerLabel Then
                  Dim m As GMapMarkerLabel = CType(theOverlay.Markers(theOverlay.Markers.Count - 1), GMapMarkerLabel)
                  m.TextValue = strName
                  m.ToolTipText = strDesc
                End If
              End If
            End If
        End Select
      End If
    End If


  End Sub

End Class
