// Stand-in for the DevExpress library: DevExpress.Utils.AppearanceObject.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.Utils
{
    public class AppearanceObject
    {
        public event EventHandler Changed;
        Font font;
        /// <summary>The font set, else the default font of controls.</summary>
        public Font Font { get { return font ?? Control.DefaultFont; } set { font = value; Changed?.Invoke(this, EventArgs.Empty); } }
        /// <summary>
        /// Copies only these seven values; the library's Assign also copies Image, Options,
        /// TextOptions and the other settings.
        /// </summary>
        public void Assign(AppearanceObject source)
        {
            if (source == null) return;
            font = source.font; ForeColor = source.ForeColor; BackColor = source.BackColor;
            BackColor2 = source.BackColor2; BorderColor = source.BorderColor;
            FontSizeDelta = source.FontSizeDelta; FontStyleDelta = source.FontStyleDelta;
            Changed?.Invoke(this, EventArgs.Empty);
        }
        public void Reset() { font = null; ForeColor = Color.Empty; BackColor = Color.Empty; BackColor2 = Color.Empty; BorderColor = Color.Empty; FontSizeDelta = 0; FontStyleDelta = FontStyle.Regular; }
        public bool ShouldSerialize() { return font != null || !ForeColor.IsEmpty || !BackColor.IsEmpty || !BackColor2.IsEmpty || !BorderColor.IsEmpty || FontSizeDelta != 0 || FontStyleDelta != FontStyle.Regular; }
        /// <summary>
        /// Setting this or the other auto-properties raises no Changed here, unlike the library,
        /// where changing a property raises it.
        /// </summary>
        public Color ForeColor { get; set; }
        /// <summary>Fills the area with the back color, when the cache draws on a Graphics.</summary>
        public void FillRectangle(object cache, Rectangle bounds)
        {
            var g = cache as Graphics;
            if (g == null || bounds.IsEmpty) return;
            // Fills one solid colour; the library also draws a gradient toward BackColor2 by
            // GradientMode.
            using (var b = new SolidBrush(BackColor.IsEmpty ? SystemColors.Window : BackColor)) g.FillRectangle(b, bounds);
        }
        public Color BackColor { get; set; }
        public Color BackColor2 { get; set; }
        public System.Drawing.Drawing2D.LinearGradientMode GradientMode { get; set; }
        public Color BorderColor { get; set; }
        public ContentAlignment ImageAlign { get; set; }
        public Image Image { get; set; }
        public int FontSizeDelta { get; set; }
        public FontStyle FontStyleDelta { get; set; }
        public AppearanceOptions Options { get; } = new AppearanceOptions();
        public TextOptions TextOptions { get; } = new TextOptions();
        /// <summary>The fore colour set, else the controls' default.</summary>
        public Color GetForeColor() { return ForeColor.IsEmpty ? SystemColors.ControlText : ForeColor; }
        public Font GetFont() { return Font; }
        /// <summary>Draws the text in the bounds with this appearance; cache is a Graphics or an object with a Graphics property.</summary>
        public void DrawString(object cache, string text, Rectangle bounds)
        {
            Graphics g = cache as Graphics ?? cache?.GetType().GetProperty("Graphics")?.GetValue(cache) as Graphics;
            if (g == null) return;
            TextFormatFlags f = TextFormatFlags.EndEllipsis;
            f |= TextOptions.HAlignment == HorzAlignment.Center ? TextFormatFlags.HorizontalCenter : TextOptions.HAlignment == HorzAlignment.Far ? TextFormatFlags.Right : TextFormatFlags.Left;
            f |= TextOptions.VAlignment == VertAlignment.Center ? TextFormatFlags.VerticalCenter : TextOptions.VAlignment == VertAlignment.Bottom ? TextFormatFlags.Bottom : TextFormatFlags.Top;
            if (TextOptions.WordWrap == WordWrap.Wrap) f |= TextFormatFlags.WordBreak;
            TextRenderer.DrawText(g, text, Font, bounds, GetForeColor(), f);
        }
    }
}
