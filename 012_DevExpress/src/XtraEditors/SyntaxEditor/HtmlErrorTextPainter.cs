/*
 * Draws a wavy underline for text blocks marked as errors. A small bitmap holding one wave is
 * turned into a TextureBrush and tiled across each segment. Its size and pen width scale with the
 * horizontal DPI factor, and its color is the skin's Critical fore color.
 */
namespace DevExpress.XtraEditors.SyntaxEditor {
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using DevExpress.Utils;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Localization.Internal;

    class HtmlErrorTextPainter : TextEdit.TextEditBlockPainter {
        static HtmlErrorTextPainter _default;
        /// <summary>
        /// Created on first access.
        /// </summary>
        public static HtmlErrorTextPainter Default {
            get {
                if(_default == null) _default = new HtmlErrorTextPainter();
                return _default;
            }
        }
        TextureBrush brush;
        /// <summary>
        /// The stored brush is returned when color and factor equal the Color and Factor
        /// properties. Otherwise the old brush is disposed and a new one is built.
        /// </summary>
        TextureBrush GetBrush(Color color, float factor) {
            if(Color == color && Factor == factor) return brush;
            brush?.Dispose();
            brush = CreateBrush(color, factor);
            return brush;
        }
        /// <summary>
        /// Two Bezier curves meet at the tile's middle height and form one wave per tile. They
        /// start and end outside the bitmap, so the tile's edges line up when tiled. With factor
        /// 1.5, the size is 12, delta is 6, and the curves run from (-6,6) to (6,6) and on to
        /// (18,6).
        /// </summary>
        TextureBrush CreateBrush(Color color, float factor) {
            int size = GetBrushSize(factor);
            Bitmap map = new Bitmap(size, size);
            using(Graphics g = Graphics.FromImage(map))
            using(Pen pen = new Pen(color, factor)) {
                g.SmoothingMode = SmoothingMode.HighQuality;
                float delta = size / 2f;
                g.DrawBezier(pen, new PointF(-delta, delta), PointF.Empty, new PointF(0, size), new PointF(delta, delta));
                g.DrawBezier(pen, new PointF(delta, delta), new PointF(size, 0), new PointF(size, size), new PointF(delta * 3, delta));
            }
            TextureBrush result = new TextureBrush(map);
            map.Dispose();
            return result;
        }
        float Factor { get; set; }
        Color Color { get; set; }
        int GetBrushSize(float factor) {
            // 8 pixels at 100% scaling, 12 at 150%.
            return (int)(8 * factor);
        }
        public override bool DrawForeground(DevExpress.XtraEditors.TextEdit.Block block) {
            Color errorColor = DevExpress.Utils.Colors.DXSkinColorHelper.GetDXSkinColor(DevExpress.LookAndFeel.DXSkinColors.ForeColors.Critical, Provider.Owner.LookAndFeel);
            TextureBrush brush = GetBrush(errorColor, Cache.ScaleDPI.ScaleFactorHorz);
            int size = GetBrushSize(Cache.ScaleDPI.ScaleFactorHorz);
            foreach(var seg in block.Segments) {
                Rectangle rect = seg.Bounds;
                // The transform is reset and then shifted to the band's top, so each segment's
                // tiles line up with its own rectangle.
                brush.ResetTransform();
                // The band starts three quarters of a tile above the segment bottom. With size 8
                // and bottom 20, it covers y 14 to 22.
                int y = rect.Bottom - size * 3 / 4;
                brush.TranslateTransform(0, y);
                Rectangle brushRect = new Rectangle(rect.X, y, rect.Width, size);
                // Without a device context, drawing goes through the cache's graphics. Otherwise a
                // Graphics is built on Hdc for each segment.
                if(Hdc == System.IntPtr.Zero) Cache.FillRectangle(brush, brushRect);
                else {
                    using(Graphics g = Graphics.FromHdc(Hdc)) {
                        g.FillRectangle(brush, brushRect);
                    }
                }
            }
            return false;
        }
    }
}
