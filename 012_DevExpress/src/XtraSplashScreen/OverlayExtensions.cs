/*
 * Immutable parameter structs for the two overlay animations. One holds the rotation tick count
 * and duration; the other holds the dot count, dot size and gap for the dot line. Equality
 * compares every field. LineAnimationParams can also compute its drawn size and produce a scaled
 * copy.
 */
using System;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
namespace DevExpress.XtraSplashScreen
{
    [DebuggerDisplay("ImageRotationParams(Ticks={Ticks},Duration={Duration})")]
    public readonly struct ImageRotationParams : IEquatable<ImageRotationParams>
    {
        public ImageRotationParams(int ticks, int duration) {
            Ticks = ticks;
            Duration = duration;
        }
        public int Duration { get; }
        public int Ticks { get; }
        public bool Equals(ImageRotationParams other) {
            return Ticks == other.Ticks && Duration == other.Duration;
        }
        public override bool Equals(object obj) {
            return obj is ImageRotationParams other && Equals(other);
        }
        public override int GetHashCode() {
            return 0;
        }
    }
    [DebuggerDisplay("LineAnimationParams(PointCount={PointCount}")]
    public readonly struct LineAnimationParams : IEquatable<LineAnimationParams>
    {
        public LineAnimationParams(int pointCount, int pointSize, int indent) {
            PointCount = pointCount;
            PointSize = pointSize;
            Indent = indent;
        }
        public int PointCount { get; }
        public int PointSize { get; }
        public int Indent { get; }
        public bool Equals(LineAnimationParams other) {
            return PointCount == other.PointCount &&
                   PointSize == other.PointSize &&
                   Indent == other.Indent;
        }
        public override bool Equals(object obj) {
            return obj is LineAnimationParams other && Equals(other);
        }
        public override int GetHashCode() {
            return 0;
        }
        /// <summary>
        /// Only the size and indent scale; the count stays the same. A factor of 1.5 turns size 8
        /// and indent 4 into 12 and 6.
        /// </summary>
        internal LineAnimationParams Scale(float factor) {
            return new LineAnimationParams(
                PointCount,
                MathHelper.RoundToInt(PointSize * factor),
                MathHelper.RoundToInt(Indent * factor));
        }
        internal Size GetPointSize() {
            return new Size(PointSize, PointSize);
        }
        /// <summary>
        /// Matches the layout in LineAnimationHelper.Draw, with gaps only between dots. Five dots
        /// of size 8 with indent 4 give a width of 40 + 16 = 56 and a height of 8.
        /// </summary>
        internal Size GetSize() {
            return new Size(
                 PointSize * PointCount + Indent * (PointCount - 1),
                 PointSize);
        }
    }
}
