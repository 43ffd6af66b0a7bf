// Stand-in for the DevExpress library: DevExpress.XtraReports.UI.XRControl.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
namespace DevExpress.XtraReports.UI
{
    public class XRControl : Component
    {
        private SizeF size = new SizeF(100f, 23f);
        public XRControl() { Controls = new XRControlCollection(this); }
        public string Name { get; set; }
        public virtual string Text { get; set; }
        public object Tag { get; set; } = "";
        public bool Visible { get; set; } = true;
        public DevExpress.Utils.PointFloat LocationFloat { get; set; }
        public SizeF SizeF { get { return size; } set { size = value; } }
        public virtual float WidthF { get { return size.Width; } set { size.Width = value; } }
        public virtual float HeightF { get { return size.Height; } set { size.Height = value; } }
        public float LeftF { get { return LocationFloat.X; } set { LocationFloat = new DevExpress.Utils.PointFloat(value, LocationFloat.Y); } }
        public float TopF { get { return LocationFloat.Y; } set { LocationFloat = new DevExpress.Utils.PointFloat(LocationFloat.X, value); } }
        public float Dpi { get; set; } = 100f;
        public PointF LocationF { get { return new PointF(LeftF, TopF); } set { LocationFloat = new DevExpress.Utils.PointFloat(value.X, value.Y); } }
        public Point Location { get { return Point.Round(LocationF); } set { LocationF = value; } }
        public Size Size { get { return Size.Round(SizeF); } set { SizeF = value; } }
        public int Width { get { return (int)Math.Round(WidthF); } set { WidthF = value; } }
        public int Height { get { return (int)Math.Round(HeightF); } set { HeightF = value; } }
        public DevExpress.XtraPrinting.PaddingInfo SnapLineMargin { get; set; }
        public bool Expanded { get; set; } = true;
        public string NavigateUrl { get; set; }
        public string Target { get; set; }
        public XRControlScripts Scripts { get; } = new XRControlScripts();
        /// <summary>All controls below this one (bands, their controls, table rows and cells) of the given type.</summary>
        public IEnumerable<T> AllControls<T>() where T : XRControl
        {
            var children = new List<XRControl>(Controls);
            var report = this as XtraReportBase;
            if (report != null) children.InsertRange(0, report.Bands);
            foreach (var c in children)
            {
                if (c is T) yield return (T)c;
                foreach (var d in c.AllControls<T>()) yield return d;
            }
        }
        public DevExpress.XtraPrinting.PaddingInfo Padding { get; set; }
        public DevExpress.XtraPrinting.TextAlignment TextAlignment { get; set; } = DevExpress.XtraPrinting.TextAlignment.TopLeft;
        public StylePriority StylePriority { get; } = new StylePriority();
        public bool Multiline { get; set; }
        public bool WordWrap { get; set; } = true;
        public bool CanGrow { get; set; } = true;
        public bool CanShrink { get; set; }
        public bool KeepTogether { get; set; }
        private DevExpress.Drawing.DXFont font;
        /// <summary>The control's own font, else its parent's (the report's default: Arial 9.75 pt).</summary>
        public DevExpress.Drawing.DXFont Font
        {
            get { return font ?? (Parent != null ? Parent.Font : new DevExpress.Drawing.DXFont("Arial", 9.75f)); }
            set { font = value; }
        }
        public Color ForeColor { get; set; } = Color.Black;
        public Color BackColor { get; set; } = Color.Transparent;
        public Color BorderColor { get; set; } = Color.Black;
        public DevExpress.XtraPrinting.BorderSide Borders { get; set; }
        public float BorderWidth { get; set; } = 1f;
        public DevExpress.XtraPrinting.BorderDashStyle BorderDashStyle { get; set; }
        public string TextFormatString { get; set; }
        public string NullValueText { get; set; }
        public string StyleName { get; set; }
        public string EvenStyleName { get; set; }
        public string OddStyleName { get; set; }
        public VerticalAnchorStyles AnchorVertical { get; set; }
        public ProcessDuplicatesMode ProcessDuplicatesMode { get; set; }
        public ExpressionBindingCollection ExpressionBindings { get; } = new ExpressionBindingCollection();
        public XRBindingCollection DataBindings { get; } = new XRBindingCollection();
        public XRControlCollection Controls { get; }
        public XRControl Parent { get; internal set; }
        public XtraReport RootReport { get { XRControl c = this; while (c.Parent != null) c = c.Parent; return c as XtraReport; } }
        public XtraReportBase Report { get { XRControl c = Parent; while (c != null && !(c is XtraReportBase)) c = c.Parent; return c as XtraReportBase ?? this as XtraReportBase; } }
        public Band Band { get { XRControl c = this; while (c != null && !(c is Band)) c = c.Parent; return c as Band; } }
        public event EventHandler<CancelEventArgs> BeforePrint;
        public event EventHandler AfterPrint;
        /// <summary>Raised while the document is created, after the bindings are filled.</summary>
        protected internal virtual void OnBeforePrint(CancelEventArgs e) { BeforePrint?.Invoke(this, e); }
        protected internal virtual void OnAfterPrint(EventArgs e) { AfterPrint?.Invoke(this, e); }
        public XRControl FindControl(string name, bool ignoreCase)
        {
            foreach (XRControl c in Controls)
            {
                if (string.Equals(c.Name, name, ignoreCase ? StringComparison.OrdinalIgnoreCase : StringComparison.Ordinal)) return c;
                var f = c.FindControl(name, ignoreCase);
                if (f != null) return f;
            }
            return null;
        }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
