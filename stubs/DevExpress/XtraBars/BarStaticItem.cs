// Stand-in for the DevExpress library: DevExpress.XtraBars.BarStaticItem.
using DevExpress.Utils;

namespace DevExpress.XtraBars
{
    public class BarStaticItem : BarItem
    {
        public BarItemAppearances ItemAppearance { get; } = new BarItemAppearances();
        public bool AllowFocus { get; set; } = true;
        public BarStaticItemSize AutoSize { get; set; } = BarStaticItemSize.Content;
        public System.Drawing.StringAlignment TextAlignment { get; set; }
        public int Width { get; set; }
        /// <summary>With AllowHtmlText: a button that draws the caption's markup as a label with markup does (tags left out,
        /// bold parts bold).</summary>
        internal override System.Windows.Forms.ToolStripItem CreateStrip()
        {
            return AllowHtmlText == DefaultBoolean.True ? new HtmlButton() : base.CreateStrip();
        }
        sealed class HtmlButton : System.Windows.Forms.ToolStripButton
        {
            /// <summary>
            /// Sizes the button to the measured markup alone, so Width and AutoSize have no effect
            /// on an HTML caption in this stub, unlike the library.
            /// </summary>
            public override System.Drawing.Size GetPreferredSize(System.Drawing.Size constrainingSize)
            {
                return DevExpress.XtraEditors.LabelControl.Runs(null, Text, Font, Padding, ForeColor);
            }
            protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
            {
                var size = GetPreferredSize(System.Drawing.Size.Empty);
                var at = new System.Windows.Forms.Padding(Padding.Left, Padding.Top + (Height - size.Height) / 2, 0, 0);
                DevExpress.XtraEditors.LabelControl.Runs(e.Graphics, Text, Font, at, Enabled ? ForeColor : System.Drawing.SystemColors.GrayText);
            }
        }
    }
}
