// Stand-in for GMap.NET: the map control. A plain control that keeps position, zoom, provider and overlays,
// converts between coordinates and pixels (Web Mercator) and draws tiles from the local folder named by
// GMAP_TILE_FOLDER (blank background when none), then polygons, routes and markers.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using GMap.NET.MapProviders;

namespace GMap.NET.WindowsForms
{
    public class GMapControl : UserControl
    {
        PointLatLng position = new PointLatLng(0, 0);
        double zoom;
        GMapProvider provider = EmptyProvider.Instance;
        Point? dragStart;
        PointLatLng dragStartPosition;
        object hover;

        public event MarkerClick OnMarkerClick;
        public event MarkerDoubleClick OnMarkerDoubleClick;
        public event MarkerEnter OnMarkerEnter;
        public event MarkerLeave OnMarkerLeave;
        public event PolygonClick OnPolygonClick;
        public event PolygonBorderClick OnPolygonBorderClick;
        public event PolygonEnter OnPolygonEnter;
        public event PolygonLeave OnPolygonLeave;
        public event RouteClick OnRouteClick;
        public event RouteEnter OnRouteEnter;
        public event RouteLeave OnRouteLeave;
        /// <summary>
        /// Never raised by this stub, whereas GMap.NET raises it when an area is selected with the
        /// mouse.
        /// </summary>
        public event SelectionChange OnSelectionChange;
        public event PositionChanged OnPositionChanged;
        public event MapZoomChanged OnMapZoomChanged;
        public event MapTypeChanged OnMapTypeChanged;
        public event MapViewAreaChanged OnMapViewAreaChanged;

        public GMapControl()
        {
            DoubleBuffered = true;
            MinZoom = 2; MaxZoom = 17; CanDragMap = true; MouseWheelZoomEnabled = true;
            MarkersEnabled = true; RoutesEnabled = true; PolygonsEnabled = true;
            EmptyTileColor = Color.Navy; BackColor = Color.White;
            Overlays = new ObservableCollection<GMapOverlay>();
            Overlays.CollectionChanged += (s, e) => { foreach (var o in Overlays) o.Control = this; Invalidate(); };
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public ObservableCollection<GMapOverlay> Overlays { get; private set; }
        [Browsable(false)]
        public GMaps Manager { get { return GMaps.Instance; } }

        /// <summary>
        /// Only stored: neither drawing nor the pixel conversions turn by this angle here, whereas
        /// GMap.NET rotates the map by it.
        /// </summary>
        public float Bearing { get; set; }
        public bool CanDragMap { get; set; }
        /// <summary>
        /// Never used in this stub: missing tiles leave BackColor showing, whereas GMap.NET fills
        /// empty tiles with this colour.
        /// </summary>
        public Color EmptyTileColor { get; set; }
        /// <summary>
        /// GrayScaleMode and NegativeMode are only stored: tiles are drawn in their own colours
        /// here, while GMap.NET recolours them in these modes.
        /// </summary>
        public bool GrayScaleMode { get; set; }
        public bool NegativeMode { get; set; }
        public HelperLineOptions HelperLineOption { get; set; }
        /// <summary>
        /// LevelsKeepInMemmory and RetryLoadTile are only stored; no tile caching or retrying in
        /// this stub depends on them, unlike GMap.NET.
        /// </summary>
        public int LevelsKeepInMemmory { get; set; }
        public bool MarkersEnabled { get; set; }
        public bool RoutesEnabled { get; set; }
        public bool PolygonsEnabled { get; set; }
        public int MaxZoom { get; set; }
        public int MinZoom { get; set; }
        public bool MouseWheelZoomEnabled { get; set; }
        public MouseWheelZoomType MouseWheelZoomType { get; set; }
        public int RetryLoadTile { get; set; }
        public ScaleModes ScaleMode { get; set; }
        public Color SelectedAreaFillColor { get; set; }
        public bool ShowCenter { get; set; }
        public bool ShowTileGridLines { get; set; }
        [Browsable(false)]
        public RectLatLng SelectedArea { get; set; }

        [Browsable(false)]
        public PointLatLng Position
        {
            get { return position; }
            set
            {
                position = value;
                Invalidate();
                if (!IsHandleCreated) return; // as GMap.NET: no events before the map has started
                if (OnPositionChanged != null) OnPositionChanged(position);
                if (OnMapViewAreaChanged != null) OnMapViewAreaChanged();
            }
        }

        /// <summary>Kept within MinZoom..MaxZoom, as GMap.NET does.</summary>
        public double Zoom
        {
            get { return zoom; }
            set
            {
                double z = value;
                if (z > MaxZoom) z = MaxZoom;
                if (z < MinZoom) z = MinZoom;
                if (z == zoom) return;
                zoom = z;
                Invalidate();
                if (!IsHandleCreated) return; // as GMap.NET: no events before the map has started
                if (OnMapZoomChanged != null) OnMapZoomChanged();
                if (OnMapViewAreaChanged != null) OnMapViewAreaChanged();
            }
        }

        [Browsable(false)]
        public GMapProvider MapProvider
        {
            get { return provider; }
            set
            {
                if (value == null || value.Equals(provider)) return;
                provider = value;
                Invalidate();
                if (OnMapTypeChanged != null) OnMapTypeChanged(value);
            }
        }

        /// <summary>The area shown, from the top-left to the bottom-right pixel.</summary>
        [Browsable(false)]
        public RectLatLng ViewArea
        {
            get
            {
                var tl = FromLocalToLatLng(0, 0);
                var br = FromLocalToLatLng(Width, Height);
                return RectLatLng.FromLTRB(tl.Lng, tl.Lat, br.Lng, br.Lat);
            }
        }

        // --- coordinates and pixels -----------------------------------------------------------------------

        public GPoint FromLatLngToLocal(PointLatLng point)
        {
            var p = MercatorProjection.ToPixel(point, zoom);
            var c = MercatorProjection.ToPixel(position, zoom);
            return new GPoint((long)Math.Round(p[0] - c[0] + Width / 2.0), (long)Math.Round(p[1] - c[1] + Height / 2.0));
        }

        public PointLatLng FromLocalToLatLng(int x, int y)
        {
            var c = MercatorProjection.ToPixel(position, zoom);
            return MercatorProjection.FromPixel(c[0] + x - Width / 2.0, c[1] + y - Height / 2.0, zoom);
        }

        // --- view -------------------------------------------------------------------------------------------

        /// <summary>Centres the rectangle and takes the largest whole zoom at which it fits; false for an empty rectangle.</summary>
        public bool SetZoomToFitRect(RectLatLng rect)
        {
            if (rect.WidthLng <= 0 && rect.HeightLat <= 0)
            {
                if (rect.Lat == 0 && rect.Lng == 0) return false;
                Position = rect.LocationTopLeft;
                return true;
            }
            int z = MaxZoom;
            int w = Math.Max(1, Width - Padding.Horizontal), h = Math.Max(1, Height - Padding.Vertical);
            for (; z > MinZoom; z--)
            {
                var a = MercatorProjection.ToPixel(rect.LocationTopLeft, z);
                var b = MercatorProjection.ToPixel(rect.LocationRightBottom, z);
                if (b[0] - a[0] <= w && b[1] - a[1] <= h) break;
            }
            Position = rect.LocationMiddle;
            Zoom = z;
            return true;
        }

        static RectLatLng? Bounds(IEnumerable<PointLatLng> points)
        {
            var list = points.ToList();
            if (list.Count == 0) return null;
            return RectLatLng.FromLTRB(list.Min(p => p.Lng), list.Max(p => p.Lat), list.Max(p => p.Lng), list.Min(p => p.Lat));
        }

        IEnumerable<GMapOverlay> OverlaysById(string overlayId)
        {
            return Overlays.Where(o => overlayId == null || o.Id == overlayId);
        }

        public RectLatLng? GetRectOfAllMarkers(string overlayId)
        {
            return Bounds(OverlaysById(overlayId).Where(o => o.IsVisibile).SelectMany(o => o.Markers).Where(m => m.IsVisible).Select(m => m.Position));
        }
        public RectLatLng? GetRectOfAllRoutes(string overlayId)
        {
            return Bounds(OverlaysById(overlayId).Where(o => o.IsVisibile).SelectMany(o => o.Routes).Where(r => r.IsVisible).SelectMany(r => r.Points));
        }

        public bool ZoomAndCenterMarkers(string overlayId)
        {
            var r = GetRectOfAllMarkers(overlayId);
            return r.HasValue && SetZoomToFitRect(r.Value);
        }
        public bool ZoomAndCenterRoutes(string overlayId)
        {
            var r = GetRectOfAllRoutes(overlayId);
            return r.HasValue && SetZoomToFitRect(r.Value);
        }
        public bool ZoomAndCenterPolygons(string overlayId)
        {
            var r = Bounds(OverlaysById(overlayId).Where(o => o.IsVisibile).SelectMany(o => o.Polygons).Where(p => p.IsVisible).SelectMany(p => p.Points));
            return r.HasValue && SetZoomToFitRect(r.Value);
        }
        public bool ZoomAndCenterRoute(MapRoute route)
        {
            var r = route == null ? null : Bounds(route.Points);
            return r.HasValue && SetZoomToFitRect(r.Value);
        }
        public bool ZoomAndCenterPoints(List<PointLatLng> points)
        {
            var r = points == null ? null : Bounds(points);
            return r.HasValue && SetZoomToFitRect(r.Value);
        }

        /// <summary>Fits the view to every visible marker, route and polygon of all overlays.</summary>
        public bool ZoomAllGeoObjects()
        {
            var pts = Overlays.Where(o => o.IsVisibile).SelectMany(o =>
                o.Markers.Where(m => m.IsVisible).Select(m => m.Position)
                .Concat(o.Routes.Where(r => r.IsVisible).SelectMany(r => r.Points))
                .Concat(o.Polygons.Where(p => p.IsVisible).SelectMany(p => p.Points)));
            var r = Bounds(pts);
            return r.HasValue && SetZoomToFitRect(r.Value);
        }

        /// <summary>Geocoding needs an online service, which this machine has not.</summary>
        public GeoCoderStatusCode SetPositionByKeywords(string keys)
        {
            GeoCoderStatusCode status;
            var p = provider.GetPoint(keys, out status);
            if (p.HasValue && status == GeoCoderStatusCode.Success) Position = p.Value;
            return status;
        }

        /// <summary>
        /// Only repaints; GMap.NET also drops the tiles it has loaded and fetches them again.
        /// </summary>
        public void ReloadMap() { Invalidate(); }

        public void UpdateMarkerLocalPosition(GMapMarker marker)
        {
            var p = FromLatLngToLocal(marker.Position);
            marker.LocalPosition = new Point((int)p.X, (int)p.Y);
        }
        /// <summary>
        /// UpdateRouteLocalPosition and UpdatePolygonLocalPosition only repaint. GMap.NET stores
        /// local points on the route or polygon, but here Render converts their points afresh on
        /// every paint.
        /// </summary>
        public void UpdateRouteLocalPosition(GMapRoute route) { Invalidate(); }
        public void UpdatePolygonLocalPosition(GMapPolygon polygon) { Invalidate(); }

        /// <summary>The map as drawn now.</summary>
        public Image ToImage()
        {
            var bmp = new Bitmap(Math.Max(1, Width), Math.Max(1, Height));
            using (var g = Graphics.FromImage(bmp)) Render(g);
            return bmp;
        }

        // --- drawing ----------------------------------------------------------------------------------------

        protected override void OnPaint(PaintEventArgs e)
        {
            Render(e.Graphics);
            base.OnPaint(e);
        }

        PointF Local(PointLatLng p) { var g = FromLatLngToLocal(p); return new PointF(g.X, g.Y); }

        void Render(Graphics g)
        {
            g.Clear(BackColor);
            DrawTiles(g, provider);
            foreach (var layer in provider.Layers) DrawTiles(g, layer);
            foreach (var o in Overlays.Where(o => o.IsVisibile).ToList())
            {
                if (PolygonsEnabled)
                    foreach (var p in o.Polygons.Where(p => p.IsVisible && p.Points.Count > 1))
                    {
                        var pts = p.Points.Select(Local).ToArray();
                        if (p.Fill != null) g.FillPolygon(p.Fill, pts);
                        if (p.Stroke != null) g.DrawPolygon(p.Stroke, pts);
                    }
                if (RoutesEnabled)
                    foreach (var r in o.Routes.Where(r => r.IsVisible && r.Points.Count > 1))
                        if (r.Stroke != null) g.DrawLines(r.Stroke, r.Points.Select(Local).ToArray());
                if (MarkersEnabled)
                    foreach (var m in o.Markers.Where(m => m.IsVisible))
                    {
                        UpdateMarkerLocalPosition(m);
                        m.OnRender(g);
                        if (!string.IsNullOrEmpty(m.ToolTipText) && (m.ToolTipMode == MarkerTooltipMode.Always || (m.ToolTipMode == MarkerTooltipMode.OnMouseOver && m.IsMouseOver)))
                            g.DrawString(m.ToolTipText, m.ToolTip != null ? m.ToolTip.Font : Font, Brushes.Black, m.LocalArea.Right + 2, m.LocalArea.Top);
                    }
            }
            if (ShowCenter)
                using (var pen = new Pen(Color.Red))
                {
                    g.DrawLine(pen, Width / 2 - 5, Height / 2, Width / 2 + 5, Height / 2);
                    g.DrawLine(pen, Width / 2, Height / 2 - 5, Width / 2, Height / 2 + 5);
                }
        }

        void DrawTiles(Graphics g, GMapProvider p)
        {
            if (GMaps.TileFolder == null) return;
            int z = (int)Math.Floor(zoom);
            double scale = Math.Pow(2, zoom - z), size = MercatorProjection.TileSize * scale;
            var c = MercatorProjection.ToPixel(position, z);
            double left = c[0] * scale - Width / 2.0, top = c[1] * scale - Height / 2.0;
            long n = 1L << z;
            for (long ty = (long)Math.Floor(top / size); ty * size < top + Height; ty++)
                for (long tx = (long)Math.Floor(left / size); tx * size < left + Width; tx++)
                {
                    if (ty < 0 || ty >= n) continue;
                    var tile = Manager.GetTile(p, z, ((tx % n) + n) % n, ty);
                    var rect = new RectangleF((float)(tx * size - left), (float)(ty * size - top), (float)size, (float)size);
                    // Grid lines outline only tiles that have no image in this stub, while
                    // GMap.NET draws grid lines around every tile.
                    if (tile != null) g.DrawImage(tile, rect);
                    else if (ShowTileGridLines) g.DrawRectangle(Pens.Gray, rect.X, rect.Y, rect.Width, rect.Height);
                }
        }

        // --- mouse ------------------------------------------------------------------------------------------

        /// <summary>The topmost marker, route or polygon under the pixel.</summary>
        object HitTest(Point pt)
        {
            var ll = FromLocalToLatLng(pt.X, pt.Y);
            foreach (var o in Overlays.Where(o => o.IsVisibile && o.IsHitTestVisible).Reverse())
            {
                foreach (var m in o.Markers.Reverse())
                    if (m.IsVisible && m.IsHitTestVisible) { UpdateMarkerLocalPosition(m); if (m.LocalArea.Contains(pt)) return m; }
                foreach (var r in o.Routes.Reverse())
                    if (r.IsVisible && r.IsHitTestVisible && NearLine(r.Points.Select(Local).ToList(), pt, Math.Max(3, r.Stroke == null ? 3 : r.Stroke.Width))) return r;
                foreach (var p in o.Polygons.Reverse())
                    if (p.IsVisible && p.IsHitTestVisible && p.IsInside(ll)) return p;
            }
            return null;
        }

        static bool NearLine(List<PointF> pts, Point pt, float tol)
        {
            for (int i = 1; i < pts.Count; i++)
            {
                double dx = pts[i].X - pts[i - 1].X, dy = pts[i].Y - pts[i - 1].Y, len = dx * dx + dy * dy;
                double t = len == 0 ? 0 : Math.Max(0, Math.Min(1, ((pt.X - pts[i - 1].X) * dx + (pt.Y - pts[i - 1].Y) * dy) / len));
                double ex = pts[i - 1].X + t * dx - pt.X, ey = pts[i - 1].Y + t * dy - pt.Y;
                if (ex * ex + ey * ey <= tol * tol) return true;
            }
            return false;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            // Dragging starts only with the left button here, whereas GMap.NET drags with its
            // DragButton setting, which is the right button by default.
            if (CanDragMap && e.Button == MouseButtons.Left) { dragStart = e.Location; dragStartPosition = position; }
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (dragStart.HasValue && e.Button == MouseButtons.Left)
            {
                var c = MercatorProjection.ToPixel(dragStartPosition, zoom);
                Position = MercatorProjection.FromPixel(c[0] - (e.X - dragStart.Value.X), c[1] - (e.Y - dragStart.Value.Y), zoom);
            }
            else
            {
                var hit = HitTest(e.Location);
                if (!Equals(hit, hover))
                {
                    Leave(hover);
                    hover = hit;
                    if (hit is GMapMarker) { ((GMapMarker)hit).IsMouseOver = true; if (OnMarkerEnter != null) OnMarkerEnter((GMapMarker)hit); }
                    else if (hit is GMapRoute) { ((GMapRoute)hit).IsMouseOver = true; if (OnRouteEnter != null) OnRouteEnter((GMapRoute)hit); }
                    else if (hit is GMapPolygon) { ((GMapPolygon)hit).IsMouseOver = true; if (OnPolygonEnter != null) OnPolygonEnter((GMapPolygon)hit); }
                    Invalidate();
                }
            }
            base.OnMouseMove(e);
        }

        void Leave(object item)
        {
            if (item is GMapMarker) { ((GMapMarker)item).IsMouseOver = false; if (OnMarkerLeave != null) OnMarkerLeave((GMapMarker)item); }
            else if (item is GMapRoute) { ((GMapRoute)item).IsMouseOver = false; if (OnRouteLeave != null) OnRouteLeave((GMapRoute)item); }
            else if (item is GMapPolygon) { ((GMapPolygon)item).IsMouseOver = false; if (OnPolygonLeave != null) OnPolygonLeave((GMapPolygon)item); }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            dragStart = null;
            base.OnMouseUp(e);
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            var hit = HitTest(e.Location);
            if (hit is GMapMarker) { if (OnMarkerClick != null) OnMarkerClick((GMapMarker)hit, e); }
            else if (hit is GMapRoute) { if (OnRouteClick != null) OnRouteClick((GMapRoute)hit, e); }
            else if (hit is GMapPolygon) { if (OnPolygonClick != null) OnPolygonClick((GMapPolygon)hit, e); }
            base.OnMouseClick(e);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            var m = HitTest(e.Location) as GMapMarker;
            if (m != null && OnMarkerDoubleClick != null) OnMarkerDoubleClick(m, e);
            base.OnMouseDoubleClick(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            if (MouseWheelZoomEnabled)
            {
                var at = FromLocalToLatLng(e.X, e.Y);
                Zoom = Math.Round(zoom) + (e.Delta > 0 ? 1 : -1);
                if (MouseWheelZoomType == MouseWheelZoomType.MousePositionAndCenter) Position = at;
                else if (MouseWheelZoomType == MouseWheelZoomType.MousePositionWithoutCenter)
                {
                    // keep the point under the mouse where it was
                    var p = MercatorProjection.ToPixel(at, zoom);
                    Position = MercatorProjection.FromPixel(p[0] - (e.X - Width / 2.0), p[1] - (e.Y - Height / 2.0), zoom);
                }
            }
            base.OnMouseWheel(e);
        }
    }
}
