// Stand-in for the DotSpatial library: its proj4 reading and EPSG table (for the codes GalleZa uses), built as ProjNET systems.
using System;
using System.Collections.Generic;
using System.Globalization;
using ProjNet.CoordinateSystems;

namespace DotSpatial.Projections
{
    /// <summary>
    /// Understands only the projections in the switch below and four ellipsoids, throwing
    /// NotSupportedException for anything else; DotSpatial's own proj4 reader covers many more.
    /// </summary>
    internal static class Proj4Parser
    {
        const string Dhdn = "+ellps=bessel +towgs84=598.1,73.7,418.2,0.202,0.045,-2.455,6.7 +units=m +no_defs";
        const string Mgi = "+ellps=bessel +towgs84=577.326,90.129,463.919,5.137,1.474,5.297,2.4232 +units=m +no_defs";
        const string Ch1903 = "+proj=somerc +lat_0=46.95240555555556 +lon_0=7.439583333333333 +k_0=1 +ellps=bessel +towgs84=674.374,15.056,405.346,0,0,0,0 +units=m +no_defs";

        /// <summary>
        /// Only these EPSG codes are known; DotSpatial carries the whole EPSG list.
        /// </summary>
        static readonly Dictionary<int, string> Epsg = new Dictionary<int, string>
        {
            { 4326, "+proj=longlat +datum=WGS84 +no_defs" },
            { 3035, "+proj=laea +lat_0=52 +lon_0=10 +x_0=4321000 +y_0=3210000 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs" },
            { 25832, "+proj=utm +zone=32 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs" },
            { 25833, "+proj=utm +zone=33 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs" },
            { 31467, "+proj=tmerc +lat_0=0 +lon_0=9 +k=1 +x_0=3500000 +y_0=0 " + Dhdn },
            { 31468, "+proj=tmerc +lat_0=0 +lon_0=12 +k=1 +x_0=4500000 +y_0=0 " + Dhdn },
            { 31469, "+proj=tmerc +lat_0=0 +lon_0=15 +k=1 +x_0=5500000 +y_0=0 " + Dhdn },
            { 21781, Ch1903 + " +x_0=600000 +y_0=200000" },
            { 2056, Ch1903 + " +x_0=2600000 +y_0=1200000" },
            { 2398, "+proj=tmerc +lat_0=0 +lon_0=12 +k=1 +x_0=4500000 +y_0=0 +ellps=krass +towgs84=26,-121,-78,0,0,0,0 +units=m +no_defs" },
            { 2399, "+proj=tmerc +lat_0=0 +lon_0=15 +k=1 +x_0=5500000 +y_0=0 +ellps=krass +towgs84=26,-121,-78,0,0,0,0 +units=m +no_defs" },
            { 28402, "+proj=tmerc +lat_0=0 +lon_0=9 +k=1 +x_0=2500000 +y_0=0 +ellps=krass +towgs84=23.92,-141.27,-80.9,0,0.35,0.82,-0.12 +units=m +no_defs" },
            { 28403, "+proj=tmerc +lat_0=0 +lon_0=15 +k=1 +x_0=3500000 +y_0=0 +ellps=krass +towgs84=23.92,-141.27,-80.9,0,0.35,0.82,-0.12 +units=m +no_defs" },
            { 31287, "+proj=lcc +lat_0=47.5 +lon_0=13.33333333333333 +lat_1=49 +lat_2=46 +x_0=400000 +y_0=400000 " + Mgi },
            // The Ferro zones (Ferro 28°, 31°, 34°) are given by their Greenwich meridians.
            { 31251, "+proj=tmerc +lat_0=0 +lon_0=10.33333333333333 +k=1 +x_0=0 +y_0=-5000000 " + Mgi },
            { 31252, "+proj=tmerc +lat_0=0 +lon_0=13.33333333333333 +k=1 +x_0=0 +y_0=-5000000 " + Mgi },
            { 31253, "+proj=tmerc +lat_0=0 +lon_0=16.33333333333333 +k=1 +x_0=0 +y_0=-5000000 " + Mgi },
            { 31254, "+proj=tmerc +lat_0=0 +lon_0=10.33333333333333 +k=1 +x_0=0 +y_0=-5000000 " + Mgi },
            { 31255, "+proj=tmerc +lat_0=0 +lon_0=13.33333333333333 +k=1 +x_0=0 +y_0=-5000000 " + Mgi },
            { 31256, "+proj=tmerc +lat_0=0 +lon_0=16.33333333333333 +k=1 +x_0=0 +y_0=-5000000 " + Mgi },
            { 4647, "+proj=tmerc +lat_0=0 +lon_0=9 +k=0.9996 +x_0=32500000 +y_0=0 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs" },
            { 5650, "+proj=tmerc +lat_0=0 +lon_0=15 +k=0.9996 +x_0=33500000 +y_0=0 +ellps=GRS80 +towgs84=0,0,0,0,0,0,0 +units=m +no_defs" },
            { 5514, "+proj=krovak +lat_0=49.5 +lon_0=24.83333333333333 +alpha=30.28813972222222 +k=0.9999 +x_0=0 +y_0=0 +ellps=bessel +towgs84=589,76,480,0,0,0,0 +units=m +no_defs" },
        };

        internal static string EpsgDefinition(int code) => Epsg.TryGetValue(code, out var d) ? d : null;

        static readonly Dictionary<string, double[]> Ellipsoids = new Dictionary<string, double[]>
        {
            { "WGS84", new[] { 6378137, 298.257223563 } },
            { "GRS80", new[] { 6378137, 298.257222101 } },
            { "bessel", new[] { 6377397.155, 299.1528128 } },
            { "krass", new[] { 6378245, 298.3 } },
        };

        static string F(double v) => v.ToString("R", CultureInfo.InvariantCulture);

        internal static CoordinateSystem Create(string proj4)
        {
            var p = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (string tok in proj4.Split(new[] { ' ', '\t' }, StringSplitOptions.RemoveEmptyEntries))
            {
                string t = tok.TrimStart('+');
                int eq = t.IndexOf('=');
                if (eq < 0) p[t] = ""; else p[t.Substring(0, eq)] = t.Substring(eq + 1);
            }
            double D(string key, double def) => p.TryGetValue(key, out var s) && s != "" ? double.Parse(s, CultureInfo.InvariantCulture) : def;

            // Datum: ellipsoid, shift to WGS84, prime meridian.
            double a, rf;
            // Only +datum=WGS84 is recognised, unlike DotSpatial, which knows named datums;
            // another datum name without +ellps falls back to +a and +b, giving a sphere of radius
            // +a (default 6378137) when +b is absent or equal to it.
            string ellps = p.TryGetValue("ellps", out var e) ? e : (p.TryGetValue("datum", out var dt) && dt == "WGS84" ? "WGS84" : null);
            if (ellps != null)
            {
                if (!Ellipsoids.TryGetValue(ellps, out var ab)) throw new NotSupportedException("Ellipsoid " + ellps);
                a = ab[0]; rf = ab[1];
            }
            else
            {
                a = D("a", 6378137);
                double b = D("b", double.NaN);
                rf = double.IsNaN(b) || b == a ? 0 : a / (a - b);
            }
            string towgs = p.TryGetValue("towgs84", out var tw) ? tw : (ellps == "WGS84" ? "0,0,0,0,0,0,0" : null);
            // The prime meridian is always Greenwich and +pm is not read, unlike DotSpatial.
            string pm = "PRIMEM[\"Greenwich\",0]";
            string datum = "DATUM[\"D_" + (ellps ?? "sphere") + "\",SPHEROID[\"" + (ellps ?? "sphere") + "\"," + F(a) + "," + F(rf) + "]"
                + (towgs != null ? ",TOWGS84[" + towgs + "]" : "") + "]";
            string geogcs = "GEOGCS[\"GCS_" + (ellps ?? "sphere") + "\"," + datum + "," + pm + ",UNIT[\"degree\",0.0174532925199433]]";

            string proj = p.TryGetValue("proj", out var pj) ? pj : "longlat";
            string projection; var prm = new List<KeyValuePair<string, double>>();
            void Add(string n, double v) => prm.Add(new KeyValuePair<string, double>(n, v));
            switch (proj)
            {
                case "longlat":
                case "latlong":
                    return (CoordinateSystem)new CoordinateSystemFactory().CreateFromWkt(geogcs);
                case "utm":
                    projection = "Transverse_Mercator";
                    Add("latitude_of_origin", 0); Add("central_meridian", D("zone", 0) * 6 - 183); Add("scale_factor", 0.9996);
                    Add("false_easting", 500000); Add("false_northing", p.ContainsKey("south") ? 10000000 : 0);
                    break;
                case "tmerc":
                    projection = "Transverse_Mercator";
                    Add("latitude_of_origin", D("lat_0", 0)); Add("central_meridian", D("lon_0", 0)); Add("scale_factor", D("k", D("k_0", 1)));
                    Add("false_easting", D("x_0", 0)); Add("false_northing", D("y_0", 0));
                    break;
                case "merc":
                    projection = "Mercator_1SP";
                    Add("latitude_of_origin", D("lat_ts", 0)); Add("central_meridian", D("lon_0", 0)); Add("scale_factor", D("k", 1));
                    Add("false_easting", D("x_0", 0)); Add("false_northing", D("y_0", 0));
                    break;
                case "lcc":
                    projection = "Lambert_Conformal_Conic_2SP";
                    Add("latitude_of_origin", D("lat_0", 0)); Add("central_meridian", D("lon_0", 0));
                    Add("standard_parallel_1", D("lat_1", 0)); Add("standard_parallel_2", D("lat_2", D("lat_1", 0)));
                    Add("false_easting", D("x_0", 0)); Add("false_northing", D("y_0", 0));
                    break;
                case "laea":
                    projection = "lambert_azimuthal_equal_area";
                    Add("latitude_of_origin", D("lat_0", 0)); Add("central_meridian", D("lon_0", 0));
                    Add("false_easting", D("x_0", 0)); Add("false_northing", D("y_0", 0));
                    break;
                case "somerc":
                    projection = "hotine_oblique_mercator_azimuth_center";
                    Add("latitude_of_center", D("lat_0", 0)); Add("longitude_of_center", D("lon_0", 0)); Add("azimuth", 90); Add("rectified_grid_angle", 90);
                    Add("scale_factor", D("k_0", D("k", 1))); Add("false_easting", D("x_0", 0)); Add("false_northing", D("y_0", 0));
                    break;
                case "krovak":
                    projection = "Krovak";
                    Add("latitude_of_center", D("lat_0", 49.5)); Add("longitude_of_center", D("lon_0", 24.83333333333333)); Add("azimuth", D("alpha", 30.28813972222222));
                    Add("pseudo_standard_parallel_1", 78.5); Add("scale_factor", D("k", 0.9999)); Add("false_easting", D("x_0", 0)); Add("false_northing", D("y_0", 0));
                    break;
                default:
                    throw new NotSupportedException("proj4 projection " + proj);
            }
            var wkt = new System.Text.StringBuilder("PROJCS[\"" + proj + "\"," + geogcs + ",PROJECTION[\"" + projection + "\"]");
            foreach (var kv in prm) wkt.Append(",PARAMETER[\"" + kv.Key + "\"," + F(kv.Value) + "]");
            // Units are always metres and +units or +to_meter is ignored; DotSpatial honours them,
            // for example for US survey feet.
            wkt.Append(",UNIT[\"metre\",1]]");
            return (CoordinateSystem)new CoordinateSystemFactory().CreateFromWkt(wkt.ToString());
        }
    }
}
