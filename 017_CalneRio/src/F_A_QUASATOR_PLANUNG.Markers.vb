' Links map objects on the GMap control to work-order rows in the gvQuasator grid, and lets the
' user delete them while editing. Polygons, routes and markers carry a MarkerTag with a geometry
' type, a geo ID and a work-order ID, and the three click handlers read it. While bbiSpeichern is
' disabled, a click only focuses the grid row whose ID matches the tag's work order. While it is
' enabled, a right-click on an object of the current work order (GetWOID) deletes it after a
' Yes/No prompt and records its tag in alDelMapObj. TextMarker draws an optional image with a
' centered text label.
Imports System.Collections.Generic
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports System.Linq

Partial Public Class F_A_QUASATOR_PLANUNG
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Geometry type strings kept in MarkerTag.GeoTyp; the marker handler tests POLYGON with
    ''' StartsWith, so any type beginning with that word counts as a polygon.
    ''' </summary>
    Public Structure myMarkerType
        Public Const isLineMarker As String = "LINESTRING"
        Public Const isPolyMarker As String = "POLYGON"
        Public Const isPoi As String = "POI"
        Public Const isText As String = "TEXT"
    End Structure

    ''' <summary>
    ''' The click handlers cast item.Tag to this type; it ties a map object to a geometry record and
    ''' a work order, and because Equals is not overridden, Equals on two tags compares references.
    ''' </summary>
    Private Class MarkerTag
        Protected _typ As String = ""
        Protected _id_geo As String = ""
        Protected _id_WO As String = ""

        Public Property GeoTyp As String
            Get
                Return _typ
            End Get
            Set(value As String)
                _typ = value
            End Set
        End Property
        Public Property ID_GEO As String
            Get
                Return _id_geo
            End Get
            Set(value As String)
                _id_geo = value
            End Set
        End Property
        Public Property ID_WO As String
            Get
                Return _id_WO
            End Get
            Set(value As String)
                _id_WO = value
            End Set
        End Property

        Public Sub New(pTypGeo As String, pIdGeo As String, pIdWO As String)
            GeoTyp = pTypGeo
            ID_GEO = pIdGeo
            ID_WO = pIdWO
        End Sub


    End Class

    ''' <summary>
    ''' Marker drawn as an optional image plus a text label; the constructor fixes Size at 8x8
    ''' whatever the image or text size.
    ''' </summary>
    Private Class TextMarker
        Inherits GMap.NET.WindowsForms.GMapMarker

        Protected _MarkerImage As System.Drawing.Image = Nothing
        Protected _Text As String = ""
        ''' <summary>
        ''' Shared, so one Font object serves every TextMarker.
        ''' </summary>
        Protected Shared Font As New System.Drawing.Font("Consolas", 11, FontStyle.Bold)
        Protected _FColor As Brush = Brushes.Orange
        Public Bearing As Single?

        Public Property Image As Image
            Get
                Return _MarkerImage
            End Get
            Set(value As Image)
                _MarkerImage = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return _Text
            End Get
            Set(value As String)
                _Text = value
            End Set
        End Property

        Public Property FontColor As Brush
            Get
                Return _FColor
            End Get
            Set(value As Brush)
                _FColor = value
            End Set
        End Property

        Public Sub New(ByVal p As GMap.NET.PointLatLng)
            MyBase.New(p)
            Size = New Size(8, 8)
        End Sub

        Public Overrides Sub OnRender(ByVal g As Drawing.Graphics)
            Dim intImgWidth As Integer = 0
            Dim intImgHeight As Integer = 0
            If _MarkerImage Is Nothing = False Then
                g.DrawImage(_MarkerImage, LocalPosition)
                intImgWidth = _MarkerImage.Width
                intImgHeight = _MarkerImage.Height
            End If
            ' Text is centered on the image's bottom-right corner: a 16x16 image at (100,50)
            ' centers the text at (116,66); with no image the text is centered on LocalPosition
            ' itself.
            CenterTextAt(g, _Text, LocalPosition.X + intImgWidth, LocalPosition.Y + intImgHeight)
        End Sub

        ''' <summary>
        ''' Both alignments are Center, so (x,y) is the middle of the drawn text; the StringFormat
        ''' is disposed right after drawing.
        ''' </summary>
        Public Sub CenterTextAt(ByVal gr As Drawing.Graphics, ByVal txt As String, ByVal x As Single, ByVal y As Single)
            Dim StringFormat As New Drawing.StringFormat()
            StringFormat.LineAlignment = StringAlignment.Center
            StringFormat.Alignment = StringAlignment.Center
            gr.DrawString(txt, Font, FontColor, x, y, StringFormat)
            StringFormat.Dispose()
        End Sub
    End Class


    Private Sub gmcGMap_OnPolygonClick(item As GMapPolygon, e As MouseEventArgs) Handles gmcGMap.OnPolygonClick
        Dim myOVL As GMapOverlay = gOverlay
        Dim myMarker As MarkerTag = Nothing
        Dim strValue As String
        Dim rowHandle As Integer
        ' Disabled save button means no edit is in progress, so the click only navigates the grid.
        If bbiSpeichern.Enabled = False Then
            myMarker = item.Tag
            strValue = myMarker.ID_WO
            ' rowHandle is still 0 here, so the search starts at the first row, matching the ID
            ' column's display text against the tag's work-order ID; Integer.MinValue is treated
            ' as not found, and an already focused row is left alone.
            rowHandle = gvQuasator.LocateByDisplayText(rowHandle, gvQuasator.Columns("ID"), strValue)
            If rowHandle <> Integer.MinValue AndAlso rowHandle <> gvQuasator.FocusedRowHandle Then
                gvQuasator.FocusedRowHandle = rowHandle
                Exit Sub
            End If
        Else
            'Polygons können nur innerhalb eines WO geändert werden
            If GetWOID() <> DirectCast(item.Tag, MarkerTag).ID_WO Then
                ' The message key embeds the text of ColString("317") in braces.
                C_MssgBox.Meldung("FE-GM-06{" & ColString("317") & "}", ucMssgBoxTyp.Achtung, "", "")
                Exit Sub
            End If

            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim AktMarker As MarkerTag
                If C_MssgBox.Meldung("SI-GM-03", ucMssgBoxTyp.Ja_Nein, "", "") = MsgBoxResult.Yes Then
                    ' The tag is recorded in alDelMapObj before the polygon is taken off the
                    ' overlay.
                    alDelMapObj.Add(item.Tag)
                    AktMarker = item.Tag
                    myOVL.Polygons.Remove(item)
                    ' Walks backwards so removing an entry does not shift indexes still to be
                    ' visited; only markers holding this same tag instance match, since Equals
                    ' compares references here.
                    For i = myOVL.Markers.Count - 1 To 0 Step -1
                        If DirectCast(myOVL.Markers(i).Tag, MarkerTag).Equals(AktMarker) Then
                            myOVL.Markers.Remove(myOVL.Markers(i))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub gmcGMap_OnRouteClick(item As GMapRoute, e As MouseEventArgs) Handles gmcGMap.OnRouteClick
        Dim myOVL As GMapOverlay = gOverlay
        Dim myMarker As MarkerTag = Nothing
        Dim strValue As String
        Dim rowHandle As Integer
        If bbiSpeichern.Enabled = False Then
            myMarker = item.Tag
            strValue = myMarker.ID_WO
            rowHandle = gvQuasator.LocateByDisplayText(rowHandle, gvQuasator.Columns("ID"), strValue)
            If rowHandle <> Integer.MinValue AndAlso rowHandle <> gvQuasator.FocusedRowHandle Then
                gvQuasator.FocusedRowHandle = rowHandle
                Exit Sub
            End If
        Else
            'Polygons können nur innerhalb eines WO geändert werden
            If GetWOID() <> DirectCast(item.Tag, MarkerTag).ID_WO Then
                C_MssgBox.Meldung("FE-GM-06{" & ColString("317") & "}", ucMssgBoxTyp.Achtung, "", "")
                Exit Sub
            End If

            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Declared without a type, AktMarker is an Object, so the GeoTyp, ID_WO and ID_GEO
                ' reads below are late-bound.
                Dim AktMarker
                If C_MssgBox.Meldung("SI-GL-25", ucMssgBoxTyp.Ja_Nein, "", "") = MsgBoxResult.Yes Then
                    alDelMapObj.Add(item.Tag)
                    AktMarker = item.Tag
                    myOVL.Routes.Remove(item)
                    For i = myOVL.Markers.Count - 1 To 0 Step -1
                        Dim strMarker = DirectCast(myOVL.Markers(i).Tag, MarkerTag)
                        ' Unlike the polygon handler, markers are matched by value: all three tag
                        ' fields must equal the route's, and And evaluates every comparison.
                        If (strMarker.GeoTyp = AktMarker.GeoTyp) And (strMarker.ID_WO = AktMarker.ID_WO) And (strMarker.ID_GEO = AktMarker.ID_GEO) Then
                            myOVL.Markers.Remove(myOVL.Markers(i))
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub gmcGMap_OnMarkerClick(item As GMapMarker, e As MouseEventArgs) Handles gmcGMap.OnMarkerClick
        Dim myOVL As GMapOverlay = gOverlay
        Dim myMarker As MarkerTag = Nothing
        Dim strValue As String
        Dim rowHandle As Integer
        If bbiSpeichern.Enabled = False Then
            myMarker = item.Tag
            strValue = myMarker.ID_WO
            rowHandle = gvQuasator.LocateByDisplayText(rowHandle, gvQuasator.Columns("ID"), strValue)
            If rowHandle <> Integer.MinValue AndAlso rowHandle <> gvQuasator.FocusedRowHandle Then
                gvQuasator.FocusedRowHandle = rowHandle
                Exit Sub
            End If
        Else
            ' Markers of polygon type are left to the polygon handler, which removes markers
            ' sharing the polygon's tag together with the polygon.
            If DirectCast(item.Tag, MarkerTag).GeoTyp.StartsWith(myMarkerType.isPolyMarker) Then Exit Sub

            'Polygons können nur innerhalb eines WO geändert werden
            If GetWOID() <> DirectCast(item.Tag, MarkerTag).ID_WO Then
                C_MssgBox.Meldung("FE-GM-06{" & ColString("317") & "}", ucMssgBoxTyp.Achtung, "", "")
                Exit Sub
            End If

            If e.Button = Windows.Forms.MouseButtons.Right Then
                If C_MssgBox.Meldung("SI-GM-04", ucMssgBoxTyp.Ja_Nein, "", "") = MsgBoxResult.Yes Then
                    ' Only the clicked marker is removed, with its tag recorded first.
                    alDelMapObj.Add(item.Tag)
                    myOVL.Markers.Remove(item)
                End If
            End If
        End If

    End Sub

    Private Sub gmcGMap_Move(sender As Object, e As EventArgs) Handles gmcGMap.Move
    End Sub

End Class
