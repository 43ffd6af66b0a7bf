Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports ZenroRa
Imports LanviVo.C_SharedData

''' <summary>
''' Written for the build from its callers (the main program's selection lists: addresses, piles and timber rows on
''' the map), no part held it: shows a list of points on the map, with their tooltips, and prints the map.
''' </summary>
Partial Public Class F_GMapPrintAssistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private ReadOnly olPOI As New GMapOverlay("POI")
    ''' <summary>True: the points' tooltips stand on the map all the time; False: they show when the mouse is over a point.</summary>
    Private ReadOnly bolTooltipAlways As Boolean

    Public Sub New()
        Me.New(True)
    End Sub

    Public Sub New(pTooltipAlways As Boolean)
        InitializeComponent()
        bolTooltipAlways = pTooltipAlways
    End Sub

    Private ReadOnly Property MapControl As GMapControl
        Get
            Return ucMap.Map
        End Get
    End Property

    ''' <summary>
    ''' Shows the points (modal) under the caption; the map is fitted to them, or stands at the default position when
    ''' there are none. pTypIZ names the list the points come from (the form's key for its saved size).
    ''' </summary>
    Public Sub RunView(pTypIZ As String, pCaption As String, pPoints As List(Of C_GmapPoint))
        Me.Text = pCaption
        Me.Tag = pTypIZ
        Dim strProvider As String = ""
        Dim dtUser = DorlaVex.C_Data.Table("wfp_USERS_SEL", DorlaVex.C_Data.ParBindInt32("ID_USERS", ID_User))
        If dtUser.Rows.Count <> 0 Then strProvider = dtUser.Rows(0).Item("GMAP_PROVIDER").ToString
        ucMap.InitMapProvider(C_Map.GetGmapProviders)
        ucMap.SetMapAccessMode(LanviVo.C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.SetMapProvider(strProvider)
        MapControl.Overlays.Add(olPOI)
        ucMap.IsTooltipVisible = bolTooltipAlways

        For Each p As C_GmapPoint In pPoints
            Dim marker = C_Map.GetPoiMarker(New PointLatLng(p.Latitude, p.Longtitude), False)
            marker.ToolTipText = p.Tooltip
            marker.ToolTipMode = If(bolTooltipAlways, MarkerTooltipMode.Always, MarkerTooltipMode.OnMouseOver)
            marker.Tag = p.ID
            olPOI.Markers.Add(marker)
        Next
        If olPOI.Markers.Count > 0 Then
            MapControl.ZoomAndCenterMarkers(olPOI.Id)
        Else
            MapControl.Position = C_Map.GetDefaultPosition()
            MapControl.Zoom = 12
        End If
        Me.ShowDialog()
        MapControl.Overlays.Clear()
    End Sub

    Private Sub bbiPrint_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrint.ItemClick
        Dim map As Drawing.Image = ucMap.GetMapImage()
        If map Is Nothing Then Exit Sub
        Using doc As New Drawing.Printing.PrintDocument, dlg As New PrintDialog With {.Document = doc, .UseEXDialog = True}
            doc.DocumentName = Me.Text
            doc.DefaultPageSettings.Landscape = map.Width > map.Height
            ' The map fills the printable area, keeping its proportions, with the caption above it.
            AddHandler doc.PrintPage, Sub(s As Object, ev As Drawing.Printing.PrintPageEventArgs)
                                          Dim r As Drawing.Rectangle = ev.MarginBounds
                                          ev.Graphics.DrawString(Me.Text, Me.Font, Drawing.Brushes.Black, r.Left, r.Top)
                                          Dim top As Integer = r.Top + CInt(Me.Font.GetHeight(ev.Graphics)) + 5
                                          Dim scale As Double = Math.Min(r.Width / map.Width, (r.Bottom - top) / map.Height)
                                          ev.Graphics.DrawImage(map, r.Left, top, CInt(map.Width * scale), CInt(map.Height * scale))
                                      End Sub
            If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
        End Using
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

End Class
