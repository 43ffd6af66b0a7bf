/*
 * Builds and caches shadow bitmaps for step progress bar elements, keyed by color, size and blur
 * radius, and creates each bitmap only on its first request. Subclasses supply the outline: the
 * indicator helper adds an ellipse and the connector helper a rectangle, both anchored at the
 * origin and filling the requested size. The key class compares all three values, so repeated
 * requests with equal settings get the same bitmap instance. Dispose releases every cached bitmap
 * and drops the dictionary, and a later request starts a new cache.
 */
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
namespace DevExpress.XtraEditors.ViewInfo {
    public abstract class StepProgressBarElementShadowsHelper : IDisposable {
        Dictionary<StepProgressBarElementShadowInfo, ShadowBitmap> elementShadows;
        /// <summary>
        /// Created lazily, so a helper that never draws a shadow allocates nothing, and a request
        /// after Dispose nulls the field gets a fresh dictionary.
        /// </summary>
        Dictionary<StepProgressBarElementShadowInfo, ShadowBitmap> ElementShadows {
            get {
                if (elementShadows == null)
                    elementShadows = new Dictionary<StepProgressBarElementShadowInfo, ShadowBitmap>();
                return elementShadows;
            }
        }
        /// <summary>
        /// Returns the cached bitmap for an equal key, or else builds one through InitPath and
        /// stores it. For example, two calls with (Black, 20x20, 4) return the same object, while
        /// blur 5 adds a second entry. Returned bitmaps stay owned by the helper and are disposed
        /// by Dispose, so callers must not dispose them.
        /// </summary>
        public ShadowBitmap GetElementShadow(Color color, Size size, int blurRadius) {
            StepProgressBarElementShadowInfo key = new StepProgressBarElementShadowInfo(color, size, blurRadius);
            ShadowBitmap shadow = null;
            if (ElementShadows.TryGetValue(key, out shadow)) return shadow;
            shadow = CreateElementShadow(color, size, blurRadius);
            ElementShadows.Add(key, shadow);
            return shadow;
        }
        /// <summary>
        /// Receives an empty path and must add a shape that fills a rectangle of the given size at
        /// the origin.
        /// </summary>
        protected abstract void InitPath(GraphicsPath path, Size size);
        ShadowBitmap CreateElementShadow(Color color, Size size, int blurRadius) {
            GraphicsPath path = new GraphicsPath();
            InitPath(path, size);
            return new ShadowBitmap(path, color, Point.Empty, blurRadius, 0, false);
        }
        public void Dispose() {
            if (elementShadows != null) {
                foreach (ShadowBitmap bmp in elementShadows.Values)
                    bmp?.Dispose();
                elementShadows.Clear();
                elementShadows = null;
            }
        }
    }
    public class StepProgressBarIndicatorShadowsHelper : StepProgressBarElementShadowsHelper {
        protected override void InitPath(GraphicsPath path, Size size) {
            path.AddEllipse(new Rectangle(Point.Empty, size));
        }
    }
    public class StepProgressBarConnectorShadowsHelper : StepProgressBarElementShadowsHelper {
        protected override void InitPath(GraphicsPath path, Size size) {
            path.AddRectangle(new Rectangle(Point.Empty, size));
        }
    }
    /// <summary>
    /// Value key for the shadow cache: Equals and GetHashCode both use color, size and blur radius,
    /// so dictionary lookups match by value rather than by instance.
    /// </summary>
    public class StepProgressBarElementShadowInfo : IEquatable<StepProgressBarElementShadowInfo> {
        Color color;
        Size size;
        int blurRadius;
        public StepProgressBarElementShadowInfo(Color color, Size size, int blurRadius) {
            this.color = color;
            this.size = size;
            this.blurRadius = blurRadius;
        }
        public Color Color { get { return color; } }
        public Size Size { get { return size; } }
        public int BlurRadius { get { return blurRadius; } }
        public bool Equals(StepProgressBarElementShadowInfo shadowInfo) {
            return shadowInfo.Size == size && shadowInfo.Color == color && shadowInfo.BlurRadius == blurRadius;
        }
        public override bool Equals(object obj) {
            return obj is StepProgressBarElementShadowInfo && Equals((StepProgressBarElementShadowInfo)obj);
        }
        public override int GetHashCode() {
            return HashCodeHelper.CalculateGeneric(color, size, blurRadius);
        }
        public override string ToString() {
            return "{Size=" + Size.ToString() + "; Color=" + Color.ToString() + "; BlurRadius=" + BlurRadius.ToString() + "}";
        }
    }
}
