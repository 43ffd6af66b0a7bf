// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer.
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    /// <summary>The panel that hosts a widget document's control (or, maximized, its MaximizedControl) below a header: the
    /// document's caption, its visible custom header buttons (their captions; a click raises the document's
    /// CustomButtonClick) and the buttons its properties allow, maximize (restore while maximized) and close.</summary>
    public class WidgetContainer : Panel
    {
        const int HeaderHeight = 22, ButtonWidth = 20;

        public WidgetContainer() { Padding = new Padding(1, HeaderHeight, 1, 1); DoubleBuffered = true; }
        public Document Document { get; set; }
        /// <summary>The document manager whose view placed the container.</summary>
        public DocumentManager Manager { get; set; }
        /// <summary>Whether the container shows the document maximized (its header then offers restore).</summary>
        internal bool ShowsMaximized { get; set; }

        WidgetView View { get { return Manager?.View as WidgetView; } }
        bool Allowed(System.Func<DocumentProperties, DefaultBoolean> flag)
        {
            var own = Document == null ? DefaultBoolean.Default : flag(Document.Properties);
            if (own == DefaultBoolean.Default && View != null) own = flag(View.DocumentProperties);
            return own != DefaultBoolean.False;
        }
        bool CanClose { get { return Document != null && !ShowsMaximized && Allowed(p => p.AllowClose); } }
        bool CanMaximize { get { return Document != null && Allowed(p => p.AllowMaximize); } }
        /// <summary>The header's width as far as the user sees it: a window larger than the area holding it (an MDI child
        /// larger than its parent's) is cut off there, and the header's buttons stay in the part seen.</summary>
        int HeaderWidth
        {
            get
            {
                if (!IsHandleCreated) return Width;
                var own = RectangleToScreen(ClientRectangle);
                var seen = own;
                for (var p = Parent; p != null; p = p.Parent) seen.Intersect(p.RectangleToScreen(p.ClientRectangle));
                // Cut off, the holding area scrolls: its vertical scroll bar stands at the edge seen.
                return seen.Width > ButtonWidth * 4 && seen.Right < own.Right ? seen.Right - own.Left - SystemInformation.VerticalScrollBarWidth : Width;
            }
        }
        Rectangle CloseButton { get { return new Rectangle(HeaderWidth - 1 - ButtonWidth, 1, ButtonWidth, HeaderHeight - 2); } }
        Rectangle MaximizeButton { get { return new Rectangle(HeaderWidth - 1 - ButtonWidth * (CanClose ? 2 : 1), 1, ButtonWidth, HeaderHeight - 2); } }
        /// <summary>The visible custom header buttons, right to left before the standard ones, each as wide as its caption.</summary>
        System.Collections.Generic.List<System.Tuple<IButton, Rectangle>> CustomButtons()
        {
            var buttons = new System.Collections.Generic.List<System.Tuple<IButton, Rectangle>>();
            if (Document == null) return buttons;
            int right = HeaderWidth - 1 - ButtonWidth * ((CanClose ? 1 : 0) + (CanMaximize ? 1 : 0));
            for (int i = Document.CustomHeaderButtons.Count - 1; i >= 0; i--)
            {
                if (!(Document.CustomHeaderButtons[i] is IButton b) || !b.Properties.Visible) continue;
                int width = TextRenderer.MeasureText(b.Properties.Caption ?? "", Font).Width + 8;
                right -= width;
                buttons.Add(System.Tuple.Create(b, new Rectangle(right, 1, width, HeaderHeight - 2)));
            }
            return buttons;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            var g = e.Graphics;
            var header = new Rectangle(0, 0, Width, HeaderHeight);
            var back = Document?.AppearanceCaption.BackColor ?? Color.Empty;
            using (var b = new SolidBrush(back.IsEmpty ? SystemColors.ControlLight : back)) g.FillRectangle(b, header);
            g.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height - 1);
            var custom = CustomButtons();
            var text = new Rectangle(6, 0, (custom.Count > 0 ? custom[custom.Count - 1].Item2.Left : HeaderWidth - ButtonWidth * 2) - 12, HeaderHeight);
            TextRenderer.DrawText(g, Document?.Caption ?? "", Font, text, ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.EndEllipsis);
            using (var underline = new Font(Font, FontStyle.Underline))
                foreach (var b in custom)
                    TextRenderer.DrawText(g, b.Item1.Properties.Caption, underline, b.Item2, b.Item1.Properties.Enabled ? ForeColor : SystemColors.GrayText,
                        TextFormatFlags.VerticalCenter | TextFormatFlags.HorizontalCenter);
            if (CanClose)
            {
                var r = Rectangle.Inflate(CloseButton, -6, -5);
                g.DrawLine(SystemPens.ControlText, r.Left, r.Top, r.Right, r.Bottom);
                g.DrawLine(SystemPens.ControlText, r.Left, r.Bottom, r.Right, r.Top);
            }
            if (CanMaximize)
            {
                var r = Rectangle.Inflate(MaximizeButton, -5, -4);
                if (!ShowsMaximized) { g.DrawRectangle(SystemPens.ControlText, r); g.DrawLine(SystemPens.ControlText, r.Left, r.Top + 1, r.Right, r.Top + 1); }
                else
                {
                    g.DrawRectangle(SystemPens.ControlText, r.Left + 3, r.Top, r.Width - 3, r.Height - 3);
                    g.FillRectangle(SystemBrushes.ControlLight, r.Left, r.Top + 3, r.Width - 3, r.Height - 3);
                    g.DrawRectangle(SystemPens.ControlText, r.Left, r.Top + 3, r.Width - 3, r.Height - 3);
                }
            }
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            if (e.Button != MouseButtons.Left || Document == null) return;
            if (CanMaximize && MaximizeButton.Contains(e.Location))
            {
                if (ShowsMaximized) Document.RaiseRestored(); else Document.RaiseMaximized();
            }
            else if (CanClose && CloseButton.Contains(e.Location)) View?.Close(Document);
            else foreach (var b in CustomButtons()) if (b.Item2.Contains(e.Location) && b.Item1.Properties.Enabled) Document.RaiseCustomButtonClick(b.Item1);
        }

        protected override void OnEnter(System.EventArgs e)
        {
            base.OnEnter(e);
            if (View != null) View.ActiveDocument = Document;
        }

        protected override void OnResize(System.EventArgs e) { base.OnResize(e); Invalidate(); }
    }
}
