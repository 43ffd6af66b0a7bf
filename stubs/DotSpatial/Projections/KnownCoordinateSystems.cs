// Stand-in for the DotSpatial library: DotSpatial.Projections.KnownCoordinateSystems (the systems GalleZa names).
namespace DotSpatial.Projections
{
    /// <summary>
    /// Each property builds a new ProjectionInfo on every read, and only these systems exist;
    /// DotSpatial keeps far more, created once as fields.
    /// </summary>
    public static class KnownCoordinateSystems
    {
        public static class Geographic
        {
            public static class World
            {
                public static ProjectionInfo WGS1984 => ProjectionInfo.FromEpsgCode(4326);
            }
        }

        public static class Projected
        {
            public static class World
            {
                /// <summary>World Mercator on the WGS84 ellipsoid.</summary>
                public static ProjectionInfo Mercatorworld => ProjectionInfo.FromProj4String("+proj=merc +lat_ts=0 +lon_0=0 +k=1 +x_0=0 +y_0=0 +datum=WGS84 +units=m +no_defs");
                /// <summary>Web Mercator (EPSG 3857), the spherical Mercator of web maps.</summary>
                public static ProjectionInfo WebMercator => ProjectionInfo.FromEpsgCode(3857);
            }

            public static class NationalGrids
            {
                public static ProjectionInfo DHDN3DegreeGaussZone3 => ProjectionInfo.FromEpsgCode(31467);
                public static ProjectionInfo DHDN3DegreeGaussZone4 => ProjectionInfo.FromEpsgCode(31468);
                public static ProjectionInfo DHDN3DegreeGaussZone5 => ProjectionInfo.FromEpsgCode(31469);
                public static ProjectionInfo CH1903LV03 => ProjectionInfo.FromEpsgCode(21781);
                public static ProjectionInfo CH1903LV95 => ProjectionInfo.FromEpsgCode(2056);
            }
        }
    }
}
