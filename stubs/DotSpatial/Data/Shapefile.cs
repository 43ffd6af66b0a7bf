// Stand-in for the DotSpatial library: DotSpatial.Data.Shapefile, read with NetTopologySuite.IO.Esri.Shapefile.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using DotSpatial.Projections;
using NetTopologySuite.IO.Esri.Shapefiles.Readers;

namespace DotSpatial.Data
{
    public class Shapefile : FeatureSet
    {
        public string Filename { get; private set; }

        /// <summary>Reads the shapes, the attribute table (one row per feature) and the .prj beside the file.</summary>
        public static Shapefile OpenFile(string fileName)
        {
            // Always a plain Shapefile; DotSpatial returns a point, line or polygon shapefile
            // subclass by the file's shape type.
            var shp = new Shapefile { Filename = fileName };
            var rows = new List<object[]>();
            using (ShapefileReader reader = NetTopologySuite.IO.Esri.Shapefile.OpenRead(fileName))
            {
                var names = new List<string>();
                foreach (var field in reader.Fields) names.Add(field.Name);
                var types = new Type[names.Count];
                while (reader.Read(out bool deleted, out NetTopologySuite.Features.Feature f))
                {
                    if (deleted) continue;
                    var values = new object[names.Count];
                    for (int i = 0; i < names.Count; i++)
                    {
                        values[i] = f.Attributes[names[i]];
                        if (types[i] == null && values[i] != null) types[i] = values[i].GetType();
                    }
                    rows.Add(values);
                    // A polygon or line shape of one part is one Polygon or LineString, as in DotSpatial.
                    var g = f.Geometry;
                    if ((g is NetTopologySuite.Geometries.MultiPolygon || g is NetTopologySuite.Geometries.MultiLineString) && g.NumGeometries == 1)
                        g = g.GetGeometryN(0);
                    new Feature(g, shp);
                }
                // Column types come from each field's first non-null value, and a field that is
                // null in every row becomes string; DotSpatial takes them from the dBASE field
                // definitions.
                for (int i = 0; i < names.Count; i++) shp.DataTable.Columns.Add(names[i], types[i] ?? typeof(string));
            }
            for (int r = 0; r < rows.Count; r++)
            {
                DataRow row = shp.DataTable.NewRow();
                for (int i = 0; i < rows[r].Length; i++) row[i] = rows[r][i] ?? DBNull.Value;
                shp.DataTable.Rows.Add(row);
                shp.Features[r].DataRow = row;
            }
            string prj = Path.ChangeExtension(fileName, ".prj");
            if (File.Exists(prj)) shp.Projection = ProjectionInfo.FromEsriString(File.ReadAllText(prj));
            return shp;
        }
    }
}
