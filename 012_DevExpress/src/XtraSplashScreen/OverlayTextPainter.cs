/*
 * Draws a single line of text on an overlay window, below the window's image. Draw does nothing
 * when the text is null or empty. Otherwise CalcRects measures the text with the current font and
 * stores its bounds, the standard drawing runs, and DrawCore paints the text there with
 * anti-aliasing. The font falls back to a shared static default when none is set, and the color
 * starts as black.
 */
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraSplashScreen {
    public class OverlayTextPainter : OverlayWindowPainterBase {
        string text;
        Font font;
        Color color;
        Rectangle bounds;
        public static readonly Font DefaultFont;
        /// <summary>
        /// The default font is built once and shared by every instance, so disposing it would
        /// affect all of them.
        /// </summary>
        static OverlayTextPainter() {
            DefaultFont = CreateDefaultFont();
        }
        public OverlayTextPainter()
            : this(string.Empty) {
        }
        public OverlayTextPainter(string text) {
            this.text = text;
            this.font = null;
            this.color = Color.Black;
            this.bounds = Rectangle.Empty;
        }

        static Font CreateDefaultFont() {
            // If creating Tahoma at 18 points throws, AppearanceObject.DefaultFont is used
            // instead.
            try {
                return new Font("Tahoma", 18.0f);
            }
            catch {
                return AppearanceObject.DefaultFont;
            }
        }
        public string Text {
            get { return text; }
            set {
                if(Text == value)
                    return;
                text = value;
                OnPropertyChanged();
            }
        }
        public Color Color {
            get { return color; }
            set {
                if(Color == value)
                    return;
                color = value;
                OnPropertyChanged();
            }
        }
        public Font Font {
            get { return font; }
            set {
                if(Font == value)
                    return;
                font = value;
                OnPropertyChanged();
            }
        }
        public Rectangle Bounds { get { return bounds; } }
        protected internal Font GetFont() {
            // A null Font means DefaultFont, so measuring and drawing always have a font.
            return Font ?? DefaultFont;
        }
        protected virtual void OnPropertyChanged() {
        }
        protected override void Draw(OverlayWindowCustomDrawContext context) {
            // With no text, the standard drawing is not run here and Handled keeps whatever value
            // it had.
            if(string.IsNullOrEmpty(Text))
                return;
            CalcRects(context.DrawArgs);
            context.DefaultDraw();
            DrawCore(context);
            context.Handled = true;
        }

        protected virtual void DrawCore(OverlayWindowCustomDrawContext context) {
            var cache = context.DrawArgs.Cache;
            var savedMode = cache.TextRenderingHint;
            // The previous hint is restored in finally, so the shared cache keeps its mode for
            // later drawing even if DrawText throws.
            cache.TextRenderingHint = TextRenderingHint.AntiAlias;
            try {
                DrawText(cache);
            } finally {
                cache.TextRenderingHint = savedMode;
            }
        }

        protected virtual void DrawText(GraphicsCache cache) {
            cache.DrawString(Text, GetFont(), cache.GetSolidBrush(Color), Bounds.Location);
        }

        protected virtual void CalcRects(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            bounds = CalcTextBounds(drawArgs);
        }

        protected virtual Rectangle CalcTextBounds(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            Size size = CalcTextSize(drawArgs);
            // The Y is one text height below the image bottom. An image bottom of 200 and a text
            // height of 30 give Y = 230, leaving a 30-pixel gap.
            return size.AlignWith(drawArgs.Bounds).WithY(drawArgs.ImageBounds.Bottom + size.Height);
        }
        protected Size CalcTextSize(OverlayLayeredWindowObjectInfoArgs drawArgs) {
            return drawArgs.Cache.CalcTextSize(Text, GetFont()).ToSize();
        }
    }
}
