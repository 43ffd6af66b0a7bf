/*
 * Shows a single color as a filled rectangle. Setting Color stores it and calls
 * OnPropertiesChanged. The painter then fills the content rectangle with a solid brush of that
 * color; the view info derives that rectangle from the bounds with WithInflate(1, 1).
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    using System.Drawing;
    using DevExpress.Utils.Extensions;
    using DevExpress.XtraEditors.Drawing;

    internal class ColorPreviewControl : ColorPickControlBase {
        Color color;
        public ColorPreviewControl() {
            color = Color.Empty;
        }
        public Color Color {
            get { return color; }
            set {
                // Assigning the current color again returns early, so no redundant property-change
                // pass runs.
                if(Color == value)
                    return;
                color = value;
                OnPropertiesChanged();
            }
        }
        protected override ColorPickControlBaseViewInfo CreateViewInfo() {
            return new ColorPreviewControlViewInfo(this);
        }
        protected override ColorPickControlBasePainter CreatePainter() {
            return new ColorPreviewControlPainter();
        }
    }
    internal class ColorPreviewControlViewInfo : ColorPickControlBaseViewInfo {
        public ColorPreviewControlViewInfo(ColorPreviewControl owner) : base(owner) { }
        protected override Rectangle CalcContentRectCore(Rectangle bounds) {
            return bounds.WithInflate(1, 1);
        }
        public Color Color {
            get { return Owner.Color; }
        }
        public new ColorPreviewControl Owner { get { return (ColorPreviewControl)base.Owner; } }
    }
    internal class ColorPreviewControlPainter : ColorPickControlBasePainter {
        public ColorPreviewControlPainter() {

        }
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            ColorPreviewControlViewInfo vi = (ColorPreviewControlViewInfo)info.ViewInfo;
            // The color is read through the view info, which forwards to the owner, so the fill
            // uses the value current at paint time.
            info.Cache.FillRectangle(info.Cache.GetSolidBrush(vi.Color), vi.ContentRect);
        }
    }
}
