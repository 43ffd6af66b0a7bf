// Stand-in for the DotSpatial library: DotSpatial.Projections.ProjectionInfo, a coordinate system handed on to ProjNET.
using System;
using System.Text.RegularExpressions;
using ProjNet.CoordinateSystems;

namespace DotSpatial.Projections
{
    public class ProjectionInfo
    {
        /// <summary>The coordinate system's name (from a .prj file: its first quoted name).</summary>
        public string Name { get; set; }
        public int? AuthorityCode { get; set; }
        internal string Proj4 { get; private set; }
        internal CoordinateSystem CoordinateSystem { get; private set; }

        public static ProjectionInfo FromEpsgCode(int epsgCode)
        {
            if (epsgCode == 3857)
                return new ProjectionInfo { Proj4 = "EPSG:3857", CoordinateSystem = ProjectedCoordinateSystem.WebMercator, Name = ProjectedCoordinateSystem.WebMercator.Name, AuthorityCode = 3857 };
            string def = Proj4Parser.EpsgDefinition(epsgCode);
            if (def == null)
                throw new ArgumentOutOfRangeException(nameof(epsgCode), epsgCode, "EPSG code not known.");
            ProjectionInfo p = FromProj4String(def);
            p.AuthorityCode = epsgCode;
            return p;
        }

        public static ProjectionInfo FromProj4String(string proj4String)
        {
            var cs = Proj4Parser.Create(proj4String);
            return new ProjectionInfo { Proj4 = proj4String.Trim(), CoordinateSystem = cs, Name = cs.Name };
        }

        /// <summary>Reads an Esri .prj text. Name is its first quoted name; ProjNET parses what it can.</summary>
        public static ProjectionInfo FromEsriString(string esriString)
        {
            var p = new ProjectionInfo();
            Match m = Regex.Match(esriString ?? "", "^\\s*\\w+\\[\\s*\"([^\"]*)\"");
            if (m.Success) p.Name = m.Groups[1].Value;
            // A .prj that ProjNET cannot parse leaves CoordinateSystem null, so reprojecting it
            // later throws; DotSpatial reads the Esri text with its own parser.
            try { p.CoordinateSystem = (CoordinateSystem)new CoordinateSystemFactory().CreateFromWkt(esriString); }
            catch (Exception) { p.CoordinateSystem = null; }
            return p;
        }

        internal bool SameAs(ProjectionInfo other)
        {
            return other != null && ((Proj4 != null && Proj4 == other.Proj4) || ReferenceEquals(CoordinateSystem, other.CoordinateSystem));
        }
    }
}
