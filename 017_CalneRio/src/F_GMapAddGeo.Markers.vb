' Manages the map overlays that a geo-element editing form builds on goObject. It can clear all
' polygons, routes and markers, and it can add one element at a clicked position according to
' geoTyp. The window caption shows the element kind and, for a polygon or line, its measured size.
' AddMarkerToMap routes vertices for polygons and lines into SetLineMarker and then repaints the
' shape. It prompts for a description for points and texts, loads file bytes for pictures and asks
' the user to pick a symbol for symbols. The picture and symbol branches attach a tooltip to the
' last marker in goObject.Markers, so they depend on the new marker being appended at the end.
Imports System.IO
Imports DevExpress.XtraEditors

Partial Public Class F_GMapAddGeo
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
#Region "private Main"
    Private Sub DeleteObject()
        ' Removing from the last index down keeps the remaining indices valid while the collection
        ' shrinks.
        For i As Integer = goObject.Polygons.Count - 1 To 0 Step -1
            goObject.Polygons.RemoveAt(i)
        Next
        For i As Integer = goObject.Routes.Count - 1 To 0 Step -1
            goObject.Routes.RemoveAt(i)
        Next
        For i As Integer = goObject.Markers.Count - 1 To 0 Step -1
            goObject.Markers.RemoveAt(i)
        Next
        ' The caption is rebuilt after clearing; with zero polygons and routes, no measurement is
        ' appended.
        SetCaption()
    End Sub
    Private Sub SetCaption()
        Dim tStr = ""
        ' Any other type falls to Case Else, which leaves tStr empty, so the caption shows only
        ' its prefix.
        Select Case geoTyp.ToString
            Case "POLYGON"
                tStr = "Polygon"
            Case "LINE"
                tStr = "Wegstrecke"
            Case "POINT"
                tStr = "POI"
            Case "TEXT"
                tStr = "Texte"
            Case "PICTURE"
                tStr = "Bild"
            Case "SYMBOL"
                tStr = "Symbol"
            Case Else
        End Select

        Me.Text = "Kartenelement$ : " & tStr
        ' The type label is set before this check, so it still appears when there is no overlay to
        ' measure.
        If goObject Is Nothing Then Exit Sub
        If geoTyp.ToString = "POLYGON" Then
            If goObject.Polygons.Count > 0 Then
                ' Only the first polygon is measured. Its Distance is multiplied by 1000 and
                ' formatted with the pattern 0.00, so 0.12345 gives 123.45.
                Dim dPolygon As Decimal = CalbeTra.c_format.to_string(goObject.Polygons(0).Distance * 1000, "0.00")
                ' The area from GetPolygonArea is divided by 10000, so 25000 is shown as 2.50 in
                ' the hectare text.
                Dim FlächePolygon As Decimal = CalbeTra.c_format.to_string(C_Map.GetPolygonArea(CType(goObject.Polygons(0), GMap.NET.WindowsForms.GMapPolygon).Points) / 10000, "0.00")
                Me.Text = Me.Text & "   -   Fläche: " & FlächePolygon & " ha , mit dem Umfang: " & dPolygon & " m."
            End If
        ElseIf geoTyp.ToString = "LINE" Then
            If goObject.Routes.Count > 0 Then
                Dim dLine As Decimal = CalbeTra.c_format.to_string(goObject.Routes(0).Distance * 1000, "0.00")
                Me.Text = Me.Text & "   -   Umfang des Strecke: " & dLine & " m"
            End If
        End If
    End Sub
    Private Sub AddMarkerSymbolToMap(pointPosition As GMap.NET.PointLatLng, symbolName As String)
        ' The symbol name is resolved twice: once for the tag's PoiSymbol and once as the marker
        ' type drawn on the map.
        ZenroRa.C_GMapComm.SetPoint(pointPosition, "", New ZenroRa.GeoTagPOI("SYMBOL", Guid.NewGuid.ToString, IdTable, $"") With {.PoiSymbol = GMap.NET.WindowsForms.Markers.GMarkerGoogle.GetGMarkerTypeByName(symbolName)}, goObject, GMap.NET.WindowsForms.Markers.GMarkerGoogle.GetGMarkerTypeByName(symbolName))
    End Sub
    Private Sub AddMarkerPictureToMap(pointPosition As GMap.NET.PointLatLng, bImage As Byte())
        ' The image bytes travel on the tag, and the marker itself is drawn with the pink marker
        ' type.
        ZenroRa.C_GMapComm.SetPoint(pointPosition, "", New ZenroRa.GeoTagPOI("PICTURE", Guid.NewGuid.ToString, IdTable, $"") With {.Image = bImage}, goObject, GMap.NET.WindowsForms.Markers.GMarkerGoogleType.pink)
    End Sub
    Private Sub AddMarkerToMap(pointPosition As GMap.NET.PointLatLng)
        ' In single-POI mode, every earlier marker is dropped, so only the new one remains.
        If singlePoiOnly Then
            goObject.Markers.Clear()
        End If
        Dim fInfo = ""
        Select Case geoTyp.ToString
            Case "POLYGON"
                ' Vertices share strGeoGuid so they belong to one shape, while points and texts
                ' get a fresh Guid each.
                ZenroRa.C_GMapComm.SetLineMarker(pointPosition, New ZenroRa.GeoTag("POLYGON", strGeoGuid, IdTable, $""), goObject)
                Call RepaintGeoPolygon(True)
            Case "LINE"
                ZenroRa.C_GMapComm.SetLineMarker(pointPosition, New ZenroRa.GeoTag("LINE", strGeoGuid, IdTable, $""), goObject)
                Call RepaintGeoLine(True)
            Case "POINT"
                ' In single-POI mode, no description is asked for and fInfo stays empty.
                If Not singlePoiOnly Then fInfo = InputBox("Geben Sie eine Beschreibung ein:", $"POI-Information zu {ZenroRa.C_GMapComm.CalcGMS(pointPosition.Lat)} {ZenroRa.C_GMapComm.CalcGMS(pointPosition.Lng)}")
                Dim NewPoiMarker As GMap.NET.WindowsForms.GMapMarker = ZenroRa.C_GMapComm.SetPoint(pointPosition, fInfo, New ZenroRa.GeoTag("POINT", Guid.NewGuid.ToString, IdTable, $""), goObject)
                Call C_Map.SetPoiAppearance(NewPoiMarker, True)
            Case "TEXT"
                fInfo = InputBox("Geben Sie eine Beschreibung ein:", $"POI-Information zu {ZenroRa.C_GMapComm.CalcGMS(pointPosition.Lat)} {ZenroRa.C_GMapComm.CalcGMS(pointPosition.Lng)}")
                Dim NewText As GMap.NET.WindowsForms.Markers.GMapMarkerLabel = ZenroRa.C_GMapComm.SetTextfield(pointPosition, fInfo, New ZenroRa.GeoTag("TEXT", Guid.NewGuid.ToString, IdTable, $""), goObject)
                Call C_Map.SetTextAppearance(NewText, True)
            Case "PICTURE"
                Dim filenameEx As String
                Using fd As New OpenFileDialog
                    fd.Filter = "Foto (*.jpg;*.bmp;*.gif;*.png)|*.jpg;*.bmp;*.gif;*.png;"
                    fd.RestoreDirectory = True
                    fd.Multiselect = False
                    fd.CheckFileExists = True
                    If fd.ShowDialog() = DialogResult.OK Then
                        filenameEx = New FileInfo(fd.FileName).FullName
                        Using fs As New FileStream(filenameEx, FileMode.Open, FileAccess.Read)
                            ' VB array bounds are inclusive, so an upper bound of Length-1 gives
                            ' exactly Length bytes.
                            Dim bImage(fs.Length - 1) As Byte
                            fs.Read(bImage, 0, CInt(fs.Length))
                            ' The marker is added before the tooltip prompt, so cancelling the
                            ' prompt keeps the marker without a tooltip.
                            Call AddMarkerPictureToMap(pointPosition, bImage)
                            Dim sTooltip As String = ""
                            Using cDialog As New F_InputBoxRtf
                                If cDialog.Run(ColString.Item("3812"), ColString.Item("1240"), 500, sTooltip) Then
                                    ' This relies on AddMarkerPictureToMap having appended the new
                                    ' marker as the last entry.
                                    goObject.Markers(goObject.Markers.Count - 1).ToolTipText = sTooltip
                                End If
                            End Using
                        End Using
                    End If
                End Using
            Case "SYMBOL"
                Dim NewControl As New GeoElementSymbolControl
                ' The symbol is placed only when the picker dialog returns OK.
                If XtraDialog.Show(NewControl, ColString.Item("3814"), MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    Call AddMarkerSymbolToMap(pointPosition, NewControl.GetSymbolType)
                    Dim sTooltip As String = ""
                    Using cDialog As New F_InputBoxRtf
                        If cDialog.Run(ColString.Item("3812"), ColString.Item("1240"), 500, sTooltip) Then
                            goObject.Markers(goObject.Markers.Count - 1).ToolTipText = sTooltip
                        End If
                    End Using
                End If
            ' Unrecognised types add nothing to the map.
            Case Else
        End Select
    End Sub
#End Region
End Class
