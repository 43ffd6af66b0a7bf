// Stand-in for GMap.NET: overlays with markers, routes and polygons, drawn by GMapControl.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;

namespace GMap.NET.WindowsForms
{
    public enum MarkerTooltipMode { OnMouseOver, Never, Always }
    public enum HelperLineOptions { DontShowHelperLines, ShowAlways, ShowOnModifierKey }
    public enum ScaleModes { Integer, Dynamic }

    public delegate void MarkerClick(GMapMarker item, System.Windows.Forms.MouseEventArgs e);
    public delegate void MarkerDoubleClick(GMapMarker item, System.Windows.Forms.MouseEventArgs e);
    public delegate void MarkerEnter(GMapMarker item);
    public delegate void MarkerLeave(GMapMarker item);
    public delegate void PolygonClick(GMapPolygon item, System.Windows.Forms.MouseEventArgs e);
    public delegate void PolygonBorderClick(GMapPolygon item, PointLatLng pointPrevious, System.Windows.Forms.MouseEventArgs e);
    public delegate void PolygonEnter(GMapPolygon item);
    public delegate void PolygonLeave(GMapPolygon item);
    public delegate void RouteClick(GMapRoute item, System.Windows.Forms.MouseEventArgs e);
    public delegate void RouteEnter(GMapRoute item);
    public delegate void RouteLeave(GMapRoute item);
    public delegate void SelectionChange(RectLatLng Selection, bool ZoomToFit);

    public class GMapOverlay
    {
        public GMapOverlay() : this(null) { }
        public GMapOverlay(string id)
        {
            Id = id; IsVisibile = true;
            Markers = new ObservableCollection<GMapMarker>();
            Routes = new ObservableCollection<GMapRoute>();
            Polygons = new ObservableCollection<GMapPolygon>();
            Markers.CollectionChanged += (s, e) => { foreach (var m in Markers) m.Overlay = this; Changed(); };
            Routes.CollectionChanged += (s, e) => { foreach (var r in Routes) r.Overlay = this; Changed(); };
            Polygons.CollectionChanged += (s, e) => { foreach (var p in Polygons) p.Overlay = this; Changed(); };
        }
        bool visible;
        public string Id { get; set; }
        /// <summary>True when the overlay holds no marker, route or polygon.</summary>
        public bool IsEmpty { get { return Markers.Count == 0 && Routes.Count == 0 && Polygons.Count == 0; } }
        public bool IsVisibile { get { return visible; } set { visible = value; Changed(); } }
        public bool IsHitTestVisible { get; set; } = true;
        public GMapControl Control { get; internal set; }
        public ObservableCollection<GMapMarker> Markers { get; private set; }
        public ObservableCollection<GMapRoute> Routes { get; private set; }
        public ObservableCollection<GMapPolygon> Polygons { get; private set; }
        public void Clear() { Markers.Clear(); Routes.Clear(); Polygons.Clear(); }
        void Changed() { if (Control != null) Control.Invalidate(); }
    }

    public abstract class GMapMarker
    {
        PointLatLng position;
        protected GMapMarker(PointLatLng pos) { position = pos; IsVisible = true; IsHitTestVisible = true; ToolTipMode = MarkerTooltipMode.OnMouseOver; }
        public GMapOverlay Overlay { get; internal set; }
        /// <summary>
        /// Setting a position here only repaints the control and leaves LocalPosition as it was
        /// until GMapControl next lays out. GMap.NET recomputes the marker's local position as soon
        /// as Position changes.
        /// </summary>
        public PointLatLng Position { get { return position; } set { position = value; if (Overlay != null && Overlay.Control != null) Overlay.Control.Invalidate(); } }
        public object Tag { get; set; }
        string toolTipText;
        /// <summary>Setting a text gives the marker a tooltip object (font, format), as GMap.NET does.</summary>
        public string ToolTipText { get { return toolTipText; } set { toolTipText = value; if (ToolTip == null && !string.IsNullOrEmpty(value)) ToolTip = new ToolTips.GMapToolTip(this); } }
        public ToolTips.GMapToolTip ToolTip { get; set; }
        public MarkerTooltipMode ToolTipMode { get; set; }
        public bool IsVisible { get; set; }
        public bool IsHitTestVisible { get; set; }
        public bool IsMouseOver { get; internal set; }
        public Size Size { get; set; }
        public Point Offset { get; set; }
        /// <summary>The marker's anchor in control pixels, set by GMapControl when it lays out.</summary>
        public Point LocalPosition { get; set; }
        public Rectangle LocalArea { get { return new Rectangle(LocalPosition.X + Offset.X, LocalPosition.Y + Offset.Y, Size.Width, Size.Height); } }
        public virtual void OnRender(Graphics g) { }
    }

    public class GMapRoute : MapRoute
    {
        public static readonly Pen DefaultStroke = new Pen(Color.FromArgb(144, Color.MidnightBlue), 5);
        public GMapRoute(string name) : base(name) { Init(); }
        public GMapRoute(IEnumerable<PointLatLng> points, string name) : base(points, name) { Init(); }
        public GMapRoute(MapRoute oRoute) : base(oRoute.Points, oRoute.Name) { Init(); }
        void Init() { Stroke = (Pen)DefaultStroke.Clone(); IsVisible = true; IsHitTestVisible = false; }
        public GMapOverlay Overlay { get; internal set; }
        public Pen Stroke { get; set; }
        public bool IsVisible { get; set; }
        public bool IsHitTestVisible { get; set; }
        public bool IsMouseOver { get; internal set; }
    }

    public class GMapPolygon : MapRoute
    {
        public static readonly Pen DefaultStroke = new Pen(Color.FromArgb(155, Color.MidnightBlue), 3);
        public static readonly Brush DefaultFill = new SolidBrush(Color.FromArgb(50, Color.AliceBlue));
        public GMapPolygon(List<PointLatLng> points, string name) : base(points, name)
        { Stroke = (Pen)DefaultStroke.Clone(); Fill = DefaultFill; IsVisible = true; IsHitTestVisible = false; }
        public GMapOverlay Overlay { get; internal set; }
        public Pen Stroke { get; set; }
        public Brush Fill { get; set; }
        public bool IsVisible { get; set; }
        public bool IsHitTestVisible { get; set; }
        public bool IsMouseOver { get; internal set; }

        /// <summary>Point in polygon by ray casting on the degree coordinates.</summary>
        public bool IsInside(PointLatLng p)
        {
            bool inside = false;
            for (int i = 0, j = Points.Count - 1; i < Points.Count; j = i++)
            {
                var a = Points[i]; var b = Points[j];
                if ((a.Lat > p.Lat) != (b.Lat > p.Lat) && p.Lng < (b.Lng - a.Lng) * (p.Lat - a.Lat) / (b.Lat - a.Lat) + a.Lng)
                    inside = !inside;
            }
            return inside;
        }
    }
}
