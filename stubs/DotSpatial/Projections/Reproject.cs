// Stand-in for the DotSpatial library: DotSpatial.Projections.Reproject, handed on to ProjNET.
using System;
using ProjNet.CoordinateSystems.Transformations;

namespace DotSpatial.Projections
{
    public static class Reproject
    {
        /// <summary>Transforms interleaved x,y pairs (and z) in place.</summary>
        public static void ReprojectPoints(double[] xy, double[] z, ProjectionInfo source, ProjectionInfo dest, int startIndex, int numPoints)
        {
            if (source.SameAs(dest)) return;
            // Coordinates go through ProjNET's transform, not DotSpatial's projection code, so
            // datum shifts follow the TOWGS84 values built in Proj4Parser.
            MathTransform mt = CreateTransform(source, dest);
            for (int i = startIndex; i < startIndex + numPoints; i++)
            {
                double x = xy[i * 2], y = xy[i * 2 + 1];
                double h = z != null && z.Length > i ? z[i] : 0;
                mt.Transform(ref x, ref y, ref h);
                xy[i * 2] = x;
                xy[i * 2 + 1] = y;
                if (z != null && z.Length > i) z[i] = h;
            }
        }

        internal static MathTransform CreateTransform(ProjectionInfo source, ProjectionInfo dest)
        {
            if (source?.CoordinateSystem == null || dest?.CoordinateSystem == null)
                throw new InvalidOperationException("Projection without a known coordinate system.");
            return new CoordinateTransformationFactory().CreateFromCoordinateSystems(source.CoordinateSystem, dest.CoordinateSystem).MathTransform;
        }
    }
}
