// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionControl.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A list of elements, one caption a line.</summary>
    public class AccordionControl : Control, ISupportInitialize
    {
        public AccordionControl() { DoubleBuffered = true; BackColor = SystemColors.Window; }
        public List<AccordionControlElement> Elements { get; } = new List<AccordionControlElement>();
        public ExpandElementMode ExpandElementMode { get; set; } = ExpandElementMode.Multiple;
        public ScrollBarMode ScrollBarMode { get; set; }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            int y = 0, h = Font.Height + 8;
            foreach (var el in Elements)
            {
                TextRenderer.DrawText(e.Graphics, el.Text, Font, new Rectangle(4, y, Width - 8, h), ForeColor, TextFormatFlags.VerticalCenter);
                y += h;
            }
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { Invalidate(); }
    }
}
