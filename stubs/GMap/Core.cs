// Stand-in for GMap.NET: core types (coordinates, Web Mercator projection, access modes, delegates, manager).
using System;
using System.Collections.Generic;
using System.Globalization;
using GMap.NET.MapProviders;

namespace GMap.NET
{
    public struct PointLatLng
    {
        public static readonly PointLatLng Empty = new PointLatLng();
        double lat, lng;
        bool notEmpty;

        public PointLatLng(double lat, double lng) { this.lat = lat; this.lng = lng; notEmpty = true; }

        public bool IsEmpty { get { return !notEmpty; } }
        public double Lat { get { return lat; } set { lat = value; notEmpty = true; } }
        public double Lng { get { return lng; } set { lng = value; notEmpty = true; } }

        public static bool operator ==(PointLatLng a, PointLatLng b) { return a.lat == b.lat && a.lng == b.lng && a.notEmpty == b.notEmpty; }
        public static bool operator !=(PointLatLng a, PointLatLng b) { return !(a == b); }
        public override bool Equals(object obj) { return obj is PointLatLng && this == (PointLatLng)obj; }
        public override int GetHashCode() { return lng.GetHashCode() ^ lat.GetHashCode(); }
        public override string ToString() { return string.Format(CultureInfo.CurrentCulture, "{{Lat={0}, Lng={1}}}", lat, lng); }
    }

    public struct GPoint
    {
        public static readonly GPoint Empty = new GPoint();
        public GPoint(long x, long y) { X = x; Y = y; }
        public long X { get; set; }
        public long Y { get; set; }
        public bool IsEmpty { get { return X == 0 && Y == 0; } }
        public override string ToString() { return "{X=" + X + ",Y=" + Y + "}"; }
    }

    /// <summary>A rectangle in degrees: Lat/Lng is the top-left corner.</summary>
    public struct RectLatLng
    {
        public static readonly RectLatLng Empty = new RectLatLng();
        public RectLatLng(double lat, double lng, double widthLng, double heightLat) { Lat = lat; Lng = lng; WidthLng = widthLng; HeightLat = heightLat; }
        public static RectLatLng FromLTRB(double leftLng, double topLat, double rightLng, double bottomLat)
        { return new RectLatLng(topLat, leftLng, rightLng - leftLng, topLat - bottomLat); }
        public double Lat { get; set; }
        public double Lng { get; set; }
        public double WidthLng { get; set; }
        public double HeightLat { get; set; }
        public double Left { get { return Lng; } }
        public double Top { get { return Lat; } }
        public double Right { get { return Lng + WidthLng; } }
        public double Bottom { get { return Lat - HeightLat; } }
        public PointLatLng LocationTopLeft { get { return new PointLatLng(Lat, Lng); } }
        public PointLatLng LocationRightBottom { get { return new PointLatLng(Bottom, Right); } }
        public PointLatLng LocationMiddle { get { return new PointLatLng(Lat - HeightLat / 2, Lng + WidthLng / 2); } }
        /// <summary>
        /// Empty only when width and height are both at most zero; GMap.NET calls a rectangle empty
        /// when either one is.
        /// </summary>
        public bool IsEmpty { get { return WidthLng <= 0 && HeightLat <= 0; } }
        /// <summary>
        /// The right and bottom edges count as inside here; GMap.NET excludes them.
        /// </summary>
        public bool Contains(PointLatLng p) { return p.Lng >= Left && p.Lng <= Right && p.Lat <= Top && p.Lat >= Bottom; }
        public override string ToString() { return "{Lat=" + Lat + ",Lng=" + Lng + ",WidthLng=" + WidthLng + ",HeightLat=" + HeightLat + "}"; }
    }

    /// <summary>Spherical Web Mercator (EPSG:3857) with 256 pixel tiles.</summary>
    public static class MercatorProjection
    {
        public const int TileSize = 256;
        public const double MaxLat = 85.05112878;

        public static double MapSize(double zoom) { return TileSize * Math.Pow(2, zoom); }

        public static double[] ToPixel(PointLatLng p, double zoom)
        {
            // Only latitude is clamped; GMap.NET also clips longitude to ±180 and the pixel into
            // the map.
            double lat = Math.Max(-MaxLat, Math.Min(MaxLat, p.Lat));
            double size = MapSize(zoom);
            double sinLat = Math.Sin(lat * Math.PI / 180);
            double x = (p.Lng + 180) / 360 * size;
            double y = (0.5 - Math.Log((1 + sinLat) / (1 - sinLat)) / (4 * Math.PI)) * size;
            return new[] { x, y };
        }

        public static PointLatLng FromPixel(double x, double y, double zoom)
        {
            double size = MapSize(zoom);
            double lng = x / size * 360 - 180;
            double lat = 90 - 360 * Math.Atan(Math.Exp(-(0.5 - y / size) * 2 * Math.PI)) / Math.PI;
            return new PointLatLng(lat, lng);
        }

        /// <summary>Great circle distance in km.</summary>
        public static double GetDistance(PointLatLng a, PointLatLng b)
        {
            double dLat = (b.Lat - a.Lat) * Math.PI / 180, dLng = (b.Lng - a.Lng) * Math.PI / 180;
            double h = Math.Pow(Math.Sin(dLat / 2), 2) + Math.Cos(a.Lat * Math.PI / 180) * Math.Cos(b.Lat * Math.PI / 180) * Math.Pow(Math.Sin(dLng / 2), 2);
            // Uses a 6371 km mean radius; GMap.NET uses 6378.137 km, so distances here come out
            // about 0.11% shorter.
            return 6371.0 * 2 * Math.Atan2(Math.Sqrt(h), Math.Sqrt(1 - h));
        }
    }

    public enum AccessMode { ServerOnly, ServerAndCache, CacheOnly }
    public enum MouseWheelZoomType { MousePositionAndCenter, MousePositionWithoutCenter, ViewCenter }
    public enum GeoCoderStatusCode { Unknow, Success, ZeroResults, OverQueryLimit, RequestDenied, InvalidRequest, ExceptionInCode, G_GEO_SUCCESS = Success }

    public delegate void PositionChanged(PointLatLng point);
    public delegate void MapZoomChanged();
    public delegate void MapTypeChanged(GMapProvider type);
    public delegate void MapViewAreaChanged();

    /// <summary>A route as a list of points (what routing providers return).</summary>
    public class MapRoute
    {
        public MapRoute(string name) { Name = name; Points = new List<PointLatLng>(); }
        public MapRoute(IEnumerable<PointLatLng> points, string name) { Name = name; Points = new List<PointLatLng>(points); }
        public string Name { get; set; }
        /// <summary>The customised build's info text of a polygon or route (kept, not drawn).</summary>
        public string TextPolygon { get; set; }
        public List<PointLatLng> Points { get; private set; }
        public object Tag { get; set; }
        public PointLatLng? From { get { return Points.Count > 0 ? Points[0] : (PointLatLng?)null; } }
        public PointLatLng? To { get { return Points.Count > 0 ? Points[Points.Count - 1] : (PointLatLng?)null; } }
        public double Distance
        {
            get
            {
                double d = 0;
                for (int i = 1; i < Points.Count; i++) d += MercatorProjection.GetDistance(Points[i - 1], Points[i]);
                return d;
            }
        }
    }

    /// <summary>Tiles kept in memory, shared by every map control of the process.</summary>
    public class MemoryCache
    {
        /// <summary>
        /// Holds every tile without limit; GMap.NET's memory cache evicts tiles once its capacity
        /// in megabytes is passed.
        /// </summary>
        readonly Dictionary<string, System.Drawing.Image> tiles = new Dictionary<string, System.Drawing.Image>();
        internal System.Drawing.Image Get(string key) { System.Drawing.Image i; lock (tiles) return tiles.TryGetValue(key, out i) ? i : null; }
        internal void Put(string key, System.Drawing.Image img) { lock (tiles) tiles[key] = img; }
        public void Clear() { lock (tiles) { foreach (var i in tiles.Values) if (i != null) i.Dispose(); tiles.Clear(); } }
        /// <summary>Every tile here was read in this session, so any cutoff not before now drops them all; the count dropped.</summary>
        public int DeleteOlderThan(DateTime date, Guid? type) { int n; lock (tiles) n = tiles.Count; if (date < DateTime.Now) return 0; Clear(); return n; }
    }

    public class GMaps
    {
        public static readonly GMaps Instance = new GMaps();
        GMaps() { Mode = AccessMode.ServerAndCache; MemoryCache = new MemoryCache(); }
        public AccessMode Mode { get; set; }
        public MemoryCache MemoryCache { get; private set; }
        /// <summary>The tile cache (here the memory cache: the tile folder itself is read only).</summary>
        public MemoryCache PrimaryCache { get { return MemoryCache; } }

        /// <summary>The local tile folder named by the environment variable GMAP_TILE_FOLDER; null when none is set.</summary>
        public static string TileFolder
        {
            get
            {
                string f = Environment.GetEnvironmentVariable("GMAP_TILE_FOLDER");
                return string.IsNullOrEmpty(f) || !System.IO.Directory.Exists(f) ? null : f;
            }
        }

        /// <summary>A tile from TileFolder/&lt;provider MapTag&gt;/z/x/y.png (or .jpg), else TileFolder/z/x/y.png; null when missing.</summary>
        public System.Drawing.Image GetTile(GMapProvider provider, int zoom, long x, long y)
        {
            // Mode is not consulted: tiles come only from the local folder and never from a map
            // server, as they can in GMap.NET.
            string root = TileFolder;
            if (root == null || provider == null) return null;
            string key = provider.MapTag + "/" + zoom + "/" + x + "/" + y;
            var img = MemoryCache.Get(key);
            if (img != null) return img;
            foreach (string dir in new[] { System.IO.Path.Combine(root, provider.MapTag), root })
                foreach (string ext in new[] { ".png", ".jpg" })
                {
                    string file = System.IO.Path.Combine(dir, zoom.ToString(), x.ToString(), y + ext);
                    if (!System.IO.File.Exists(file)) continue;
                    try
                    {
                        using (var s = System.IO.File.OpenRead(file)) img = new System.Drawing.Bitmap(System.Drawing.Image.FromStream(s));
                        MemoryCache.Put(key, img);
                        return img;
                    }
                    catch (Exception) { }
                }
            return null;
        }
    }

    /// <summary>A provider that can compute a route between two points.</summary>
    public interface RoutingProvider
    {
        MapRoute GetRoute(PointLatLng start, PointLatLng end, bool avoidHighways, bool walkingMode, int Zoom);
    }
}
