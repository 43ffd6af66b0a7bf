// Stand-in for the DotSpatial library: DotSpatial.Data.FeatureSet (features, attribute table, projection, reprojection).
using System;
using System.Collections.Generic;
using System.Data;
using DotSpatial.Projections;
using NetTopologySuite.Geometries;
using ProjNet.CoordinateSystems.Transformations;

namespace DotSpatial.Data
{
    public class FeatureSet : IDisposable
    {
        public List<Feature> Features { get; } = new List<Feature>();
        public DataTable DataTable { get; set; } = new DataTable();
        public ProjectionInfo Projection { get; set; } = new ProjectionInfo();

        /// <summary>Lets go of the features and the attribute table; the file was closed when it was read.</summary>
        public void Dispose()
        {
            Features.Clear();
            DataTable.Dispose();
        }

        /// <summary>Moves every feature's coordinates from Projection to the target and makes it the Projection.</summary>
        public void Reproject(ProjectionInfo targetProjection)
        {
            if (!Projection.SameAs(targetProjection))
            {
                var filter = new TransformFilter(DotSpatial.Projections.Reproject.CreateTransform(Projection, targetProjection));
                foreach (Feature f in Features)
                {
                    if (f.Geometry == null) continue;
                    Geometry g = f.Geometry.Copy();
                    g.Apply(filter);
                    g.GeometryChanged();
                    f.Geometry = g;
                }
            }
            Projection = targetProjection;
        }

        private sealed class TransformFilter : ICoordinateSequenceFilter
        {
            private readonly MathTransform _mt;
            public TransformFilter(MathTransform mt) { _mt = mt; }
            public bool Done => false;
            public bool GeometryChanged => true;
            public void Filter(CoordinateSequence seq, int i)
            {
                double x = seq.GetX(i), y = seq.GetY(i);
                _mt.Transform(ref x, ref y);
                seq.SetX(i, x);
                seq.SetY(i, y);
            }
        }
    }
}
