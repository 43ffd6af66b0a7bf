// Stand-in for GMap.NET: map providers. Each provider only names a tile set; tiles come from the local folder
// named by GMAP_TILE_FOLDER (see GMaps.GetTile). There is no network access and no geocoding service here.
using System;
using System.Collections.Generic;
using System.Net;

namespace GMap.NET.MapProviders
{
    public abstract class GMapProvider
    {
        static readonly Dictionary<Type, GMapProvider> instances = new Dictionary<Type, GMapProvider>();
        readonly List<GMapProvider> layers = new List<GMapProvider>();

        public static string UserAgent { get; set; }
        public static IWebProxy WebProxy { get; set; }

        /// <summary>
        /// Every provider gets a new random Id each time the program starts, so an Id saved in one
        /// run matches no provider in the next. GMap.NET gives each provider class a fixed Guid
        /// that stays the same across runs.
        /// </summary>
        protected GMapProvider() { Id = Guid.NewGuid(); }

        /// <summary>One shared object per provider class, as GMap.NET's Instance fields.</summary>
        protected static T GetInstance<T>() where T : GMapProvider, new()
        {
            lock (instances)
            {
                GMapProvider p;
                if (!instances.TryGetValue(typeof(T), out p)) { p = new T(); instances[typeof(T)] = p; }
                return (T)p;
            }
        }

        public Guid Id { get; protected set; }
        public abstract string Name { get; }
        /// <summary>Key under which the provider is stored in settings (and its tile folder).</summary>
        public virtual string MapTag { get { return GetType().Name; } }
        public string UserAccount { get; set; }
        public string Copyright { get; set; }
        public int MinZoom { get; set; }
        public int? MaxZoom { get; set; }
        /// <summary>Providers drawn on top of this one.</summary>
        public IList<GMapProvider> Layers { get { return layers; } }
        public void AddLayer(GMapProvider layer) { if (layer != null && !layers.Contains(layer)) layers.Add(layer); }
        public void ClearLayers() { layers.Clear(); }

        /// <summary>Geocoding needs an online service, which this machine has not: no point, status Unknow.</summary>
        public PointLatLng? GetPoint(string keywords, out GeoCoderStatusCode status)
        {
            status = GeoCoderStatusCode.Unknow;
            return null;
        }

        public override string ToString() { return Name; }
    }

    public class EmptyProvider : GMapProvider
    {
        public static readonly EmptyProvider Instance = GetInstance<EmptyProvider>();
        public override string Name { get { return "None"; } }
    }

    public class OpenStreetMapProvider : GMapProvider, RoutingProvider
    {
        public static readonly OpenStreetMapProvider Instance = GetInstance<OpenStreetMapProvider>();
        public override string Name { get { return "OpenStreetMap"; } }
        /// <summary>There is no routing service here (no network access): no route.</summary>
        public MapRoute GetRoute(PointLatLng start, PointLatLng end, bool avoidHighways, bool walkingMode, int Zoom) { return null; }
    }
    public class OpenCycleMapProvider : GMapProvider
    {
        public static readonly OpenCycleMapProvider Instance = GetInstance<OpenCycleMapProvider>();
        public override string Name { get { return "OpenCycleMap"; } }
    }
    public class OpenTopoMapProvider : GMapProvider
    {
        public static readonly OpenTopoMapProvider Instance = GetInstance<OpenTopoMapProvider>();
        public override string Name { get { return "OpenTopoMap"; } }
    }
    public class OpenStreet4UMapProvider : GMapProvider
    {
        public static readonly OpenStreet4UMapProvider Instance = GetInstance<OpenStreet4UMapProvider>();
        public override string Name { get { return "OpenStreet4UMap"; } }
    }
    public class BingMapProvider : GMapProvider
    {
        public static readonly BingMapProvider Instance = GetInstance<BingMapProvider>();
        public override string Name { get { return "BingMap"; } }
    }
    public class BingSatelliteMapProvider : GMapProvider
    {
        public static readonly BingSatelliteMapProvider Instance = GetInstance<BingSatelliteMapProvider>();
        public override string Name { get { return "BingSatelliteMap"; } }
    }
    public class BingHybridMapProvider : GMapProvider
    {
        public static readonly BingHybridMapProvider Instance = GetInstance<BingHybridMapProvider>();
        public override string Name { get { return "BingHybridMap"; } }
    }
    public class GoogleMapProvider : GMapProvider
    {
        public static readonly GoogleMapProvider Instance = GetInstance<GoogleMapProvider>();
        public override string Name { get { return "GoogleMap"; } }
    }
    public class GoogleSatelliteMapProvider : GMapProvider
    {
        public static readonly GoogleSatelliteMapProvider Instance = GetInstance<GoogleSatelliteMapProvider>();
        public override string Name { get { return "GoogleSatelliteMap"; } }
    }
    public class GoogleHybridMapProvider : GMapProvider
    {
        public static readonly GoogleHybridMapProvider Instance = GetInstance<GoogleHybridMapProvider>();
        public override string Name { get { return "GoogleHybridMap"; } }
    }
    public class AustriaBaseHybridMapProvider : GMapProvider
    {
        public static readonly AustriaBaseHybridMapProvider Instance = GetInstance<AustriaBaseHybridMapProvider>();
        public override string Name { get { return "AustriaBaseHybridMap"; } }
    }
    public class SwissTopoMapProvider : GMapProvider
    {
        public static readonly SwissTopoMapProvider Instance = GetInstance<SwissTopoMapProvider>();
        public override string Name { get { return "SwissTopoMap"; } }
    }
    public class Top50DEMapProvider : GMapProvider
    {
        public static readonly Top50DEMapProvider Instance = GetInstance<Top50DEMapProvider>();
        public override string Name { get { return "Top50DEMap"; } }
    }
    public class NavLogMapProvider : GMapProvider
    {
        public static readonly NavLogMapProvider Instance = GetInstance<NavLogMapProvider>();
        public override string Name { get { return "NavLogMap"; } }
        public override string MapTag { get { return "NavLogMapDeProvider"; } }
    }
    public class BrandenburgMapProvider : GMapProvider
    {
        public static readonly BrandenburgMapProvider Instance = GetInstance<BrandenburgMapProvider>();
        public override string Name { get { return "BrandenburgMap"; } }
    }
    public class DEBasemapMapProvider : GMapProvider
    {
        public static readonly DEBasemapMapProvider Instance = GetInstance<DEBasemapMapProvider>();
        public override string Name { get { return "DEBasemapMap"; } }
    }

    public static partial class GMapProviders
    {
        public static readonly EmptyProvider EmptyProvider = EmptyProvider.Instance;
        public static readonly OpenStreetMapProvider OpenStreetMap = OpenStreetMapProvider.Instance;
        public static readonly OpenCycleMapProvider OpenCycleMap = OpenCycleMapProvider.Instance;
        public static readonly BingMapProvider BingMap = BingMapProvider.Instance;
        public static readonly GoogleMapProvider GoogleMap = GoogleMapProvider.Instance;
    }
}
