// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.AccordionControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraBars.Navigation
{
    /// <summary>A list of element headers, one a line; an expanded element's content container shows below its header, a click on a header toggles it.</summary>
    public class AccordionControl : Control, ISupportInitialize
    {
        readonly HashSet<AccordionControlElement> hooked = new HashSet<AccordionControlElement>();
        int updates;
        public AccordionControl() { DoubleBuffered = true; BackColor = SystemColors.Window; }
        public List<AccordionControlElement> Elements { get; } = new List<AccordionControlElement>();
        /// <summary>
        /// Single mode is not enforced here: expanding one element leaves the others open, unlike
        /// DevExpress, which collapses them in Single mode.
        /// </summary>
        public ExpandElementMode ExpandElementMode { get; set; } = ExpandElementMode.Multiple;
        public ScrollBarMode ScrollBarMode { get; set; }
        public AccordionControlAppearances Appearance { get; } = new AccordionControlAppearances();
        public event EventHandler<ExpandStateChangedEventArgs> ExpandStateChanged;
        public void BeginUpdate() { updates++; }
        public void EndUpdate() { if (updates > 0) updates--; Arrange(); }
        int HeaderHeight => Font.Height + 8;

        void Arrange()
        {
            if (updates > 0) return;
            int y = 0;
            foreach (var el in Elements)
            {
                if (hooked.Add(el)) el.ExpandedChanged += (s, e) => { Arrange(); ExpandStateChanged?.Invoke(this, new ExpandStateChangedEventArgs((AccordionControlElement)s)); };
                el.HeaderTop = y; y += HeaderHeight;
                var c = el.ContentContainer;
                if (c == null) continue;
                if (c.Parent != this) Controls.Add(c);
                c.Visible = el.Expanded;
                if (el.Expanded) { c.SetBounds(0, y, Width, c.Height); y += c.Height; }
            }
            Invalidate();
        }
        protected override void OnLayout(LayoutEventArgs levent) { base.OnLayout(levent); Arrange(); }
        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            foreach (var el in Elements)
                if (e.Y >= el.HeaderTop && e.Y < el.HeaderTop + HeaderHeight) { el.Expanded = !el.Expanded; break; }
        }
        /// <summary>
        /// This stub draws only each header's text, with no images, appearances or scroll bar,
        /// which DevExpress draws and applies.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            foreach (var el in Elements)
                TextRenderer.DrawText(e.Graphics, el.Text, Font, new Rectangle(4, el.HeaderTop, Width - 8, HeaderHeight), ForeColor, TextFormatFlags.VerticalCenter);
        }
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { Arrange(); }
    }
}
