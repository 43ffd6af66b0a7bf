// Stand-in for the DevExpress library: DevExpress.XtraEditors.LabelControl (a label).
using System.Windows.Forms;

namespace DevExpress.XtraEditors
{
    public class LabelControl : Label
    {
        public LabelControl() { AutoSize = true; }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        /// <summary>None keeps the label's size; the other modes size it to its text.</summary>
        public LabelAutoSizeMode AutoSizeMode { get { return autoSizeMode; } set { autoSizeMode = value; AutoSize = value != LabelAutoSizeMode.None; } }
        LabelAutoSizeMode autoSizeMode;
        public ImageAlignToText ImageAlignToText { get; set; }
        public int IndentBetweenImageAndText { get; set; }
        public object StyleController { get; set; }
        public string ToolTip { get; set; }
        public DevExpress.Utils.SuperToolTip SuperTip { get; set; }
        /// <summary>The text's markup is drawn, not shown: &lt;b&gt;, &lt;i&gt;, &lt;u&gt; set the font's style, &lt;br&gt; breaks
        /// the line; other tags (size, color, href, ...) are left out and their text drawn plain.</summary>
        public bool AllowHtmlString { get { return allowHtmlString; } set { allowHtmlString = value; Invalidate(); } }
        bool allowHtmlString;
        protected override void OnPaint(PaintEventArgs e)
        {
            if (!AllowHtmlString) { base.OnPaint(e); return; }
            Runs(e.Graphics, Text, Font, Padding, Enabled ? ForeColor : System.Drawing.SystemColors.GrayText);
        }
        /// <summary>With markup: the size of the lines as they are drawn, padding included.</summary>
        public override System.Drawing.Size GetPreferredSize(System.Drawing.Size proposedSize)
        {
            return AllowHtmlString ? Runs(null, Text, Font, Padding, ForeColor) : base.GetPreferredSize(proposedSize);
        }
        /// <summary>Draws the runs of a text with markup (none when g is null) and returns the size of their lines, padding included.</summary>
        internal static System.Drawing.Size Runs(System.Drawing.Graphics g, string text, System.Drawing.Font baseFont, Padding padding, System.Drawing.Color color)
        {
            const TextFormatFlags flags = TextFormatFlags.NoPadding | TextFormatFlags.NoPrefix;
            int x = padding.Left, y = padding.Top, width = x;
            var style = baseFont.Style;
            foreach (System.Text.RegularExpressions.Match m in System.Text.RegularExpressions.Regex.Matches(text ?? "", @"<(/?)(\w+)[^>]*>|\r?\n|[^<\r\n]+|<"))
            {
                string tag = m.Groups[2].Value.ToLowerInvariant();
                var s = tag == "b" ? System.Drawing.FontStyle.Bold : tag == "i" ? System.Drawing.FontStyle.Italic : tag == "u" ? System.Drawing.FontStyle.Underline : System.Drawing.FontStyle.Regular;
                if (s != System.Drawing.FontStyle.Regular) style = m.Groups[1].Length > 0 ? style & ~s : style | s;
                else if (tag == "br" || m.Value.EndsWith("\n")) { x = padding.Left; y += baseFont.Height; }
                else if (tag == "")
                    using (var font = new System.Drawing.Font(baseFont, style))
                    {
                        string run = System.Net.WebUtility.HtmlDecode(m.Value);
                        if (g != null) TextRenderer.DrawText(g, run, font, new System.Drawing.Point(x, y), color, flags);
                        // Measured with a mark behind it, so that spaces at the run's end count.
                        x += TextRenderer.MeasureText(run + ".", font, System.Drawing.Size.Empty, flags).Width - TextRenderer.MeasureText(".", font, System.Drawing.Size.Empty, flags).Width;
                        width = System.Math.Max(width, x);
                    }
            }
            return new System.Drawing.Size(width + padding.Right, y + baseFont.Height + padding.Bottom);
        }
        public DevExpress.Utils.ImageOptions ImageOptions { get; } = new DevExpress.Utils.ImageOptions();
        public bool LineVisible { get; set; }
        /// <summary>No border draws none; every other style a single line.</summary>
        public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle
        {
            get { return borderStyle; }
            set { borderStyle = value; base.BorderStyle = value == DevExpress.XtraEditors.Controls.BorderStyles.NoBorder || value == DevExpress.XtraEditors.Controls.BorderStyles.Default ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
        }
        DevExpress.XtraEditors.Controls.BorderStyles borderStyle;
        public DevExpress.LookAndFeel.UserLookAndFeel LookAndFeel { get; } = new DevExpress.LookAndFeel.UserLookAndFeel();
        /// <summary>Raised by a click on a label whose text holds a link (&lt;href=...&gt;text&lt;/href&gt;).</summary>
        public event DevExpress.Utils.HyperlinkClickEventHandler HyperlinkClick;
        protected override void OnClick(System.EventArgs e)
        {
            base.OnClick(e);
            var m = System.Text.RegularExpressions.Regex.Match(Text ?? "", "<href=([^>]*)>(.*?)</href>");
            if (m.Success) HyperlinkClick?.Invoke(this, new DevExpress.Utils.HyperlinkClickEventArgs { Link = m.Groups[1].Value, Text = m.Groups[2].Value });
        }
    }
}
