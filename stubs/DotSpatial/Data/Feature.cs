// Stand-in for the DotSpatial library: DotSpatial.Data.Feature, a NetTopologySuite geometry with its attribute row.
using System.Data;
using NetTopologySuite.Geometries;

namespace DotSpatial.Data
{
    public class Feature
    {
        public Feature(Geometry geometry, FeatureSet parent)
        {
            Geometry = geometry;
            ParentFeatureSet = parent;
            parent?.Features.Add(this);
        }

        public Geometry Geometry { get; set; }
        public FeatureSet ParentFeatureSet { get; }
        /// <summary>The row of the parent's DataTable that belongs to this feature.</summary>
        public DataRow DataRow { get; set; }
    }
}
