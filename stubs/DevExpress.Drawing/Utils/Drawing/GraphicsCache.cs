// Stand-in for the DevExpress library: DevExpress.Utils.Drawing.GraphicsCache.
using System;
using System.Drawing;
using System.Windows.Forms;
namespace DevExpress.Utils.Drawing
{
    /// <summary>Draws on the graphics of a paint event.</summary>
    public class GraphicsCache : IDisposable
    {
        public GraphicsCache(PaintEventArgs e) { Graphics = e.Graphics; }
        public Graphics Graphics { get; }
        public void FillRectangle(Color color, RectangleF rect) { using (var b = new SolidBrush(color)) Graphics.FillRectangle(b, rect); }
        public void Dispose() { }
    }
}
