Imports GMap.NET.WindowsForms
Imports LanviVo
Imports MidetorLocCore

''' <summary>
''' The map of one producer's EUDR areas. The stored points and polygons (C_EUDR.getMapDatasource)
''' are drawn on the map as F_GMap draws its geo objects; a new point or polygon is drawn in
''' F_GMapEditGeo and stored by C_EUDR.geoAddPoint / geoAddPolygon. Run returns True when an area
''' was stored, so the caller refreshes its area count.
''' </summary>
Public Class F_EUDRMap
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents ucMap As New ZenroRa.ucGMap With {.Dock = DockStyle.Fill}
    Private WithEvents btnPoint As New DevExpress.XtraEditors.SimpleButton With {.Text = "Punkt", .Name = "btnPoint"}
    Private WithEvents btnPolygon As New DevExpress.XtraEditors.SimpleButton With {.Text = "Polygon", .Name = "btnPolygon"}
    Private WithEvents btnClose As New DevExpress.XtraEditors.SimpleButton With {.Text = "Schließen", .Name = "btnClose"}
    Private olGeo As New GMapOverlay("EUDR")
    Private idProduzent As Integer
    Private bolChanged As Boolean

    Public Sub New()
        Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36}
        pnl.Controls.AddRange(New Control() {btnPoint, btnPolygon, btnClose})
        Me.Controls.Add(ucMap)
        Me.Controls.Add(pnl)
        Me.Name = "F_EUDRMap"
        Me.Text = "EUDR"
        Me.Size = New Size(900, 650)
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    Public Function Run(pIdProduzent As Integer) As Boolean
        idProduzent = pIdProduzent
        C_Loc.LoadFormStrings(Me, True)
        ucMap.InitMapProvider(C_Map.GetGmapProviders())
        ucMap.InitMapLayerProvider(C_Map.GetGmapCustomLayersProviders())
        ucMap.SetMapAccessMode(C_Optionen.GetText("GMAP_ACCESS_MODE"))
        ucMap.Map.Position = C_Map.GetDefaultPosition()
        ucMap.Map.Overlays.Add(olGeo)
        ucMap.Map.CanDragMap = True
        RefreshGeo()
        C_Position.LoadFormDX(Me)
        Me.ShowDialog()
        Return bolChanged
    End Function

    ''' <summary>Draws the producer's stored areas and zooms to them; with none the default position stays.</summary>
    Private Sub RefreshGeo()
        olGeo.Clear()
        C_Map.AddGeoObjects(C_EUDR.getMapDatasource(idProduzent.ToString), olGeo)
        If olGeo.Markers.Count > 0 OrElse olGeo.Polygons.Count > 0 Then ucMap.Map.ZoomAllGeoObjects()
    End Sub

    Private Sub btnPoint_Click(sender As Object, e As EventArgs) Handles btnPoint.Click
        If C_EUDR.geoAddPoint(idProduzent, ucMap) Then bolChanged = True : RefreshGeo()
    End Sub

    Private Sub btnPolygon_Click(sender As Object, e As EventArgs) Handles btnPolygon.Click
        If C_EUDR.geoAddPolygon(idProduzent, ucMap) Then bolChanged = True : RefreshGeo()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub F_EUDRMap_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me)
    End Sub
End Class
