/*
 * A horizontal slider that picks an alpha value from 0 to 255 for a given color. Setting Alpha
 * clamps and stores it, raises AlphaChanged and calls OnPropertiesChanged. The view info turns
 * Alpha into a thumb x offset across ContentRect. The painter draws a checkerboard, lays a
 * transparent-to-opaque gradient of Color over it, and then draws top and bottom triangle thumbs.
 * Dragging maps the mouse x back to Alpha with the same width, so the value and the thumb stay
 * proportional.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    using System;
    using System.Drawing;
    using DevExpress.XtraEditors.Drawing;

    internal class AlphaColorControl : ValueSelectorControlBase {
        int alpha;
        Color color;
        public AlphaColorControl() {
            // Starts fully opaque. The field is set directly, so AlphaChanged is not raised for
            // this initial value.
            alpha = 255;
        }
        public int Alpha {
            get { return alpha; }
            set {
                // Out-of-range input is clamped rather than rejected: 300 becomes 255 and -5
                // becomes 0. The equality check runs on the clamped value, so repeated
                // out-of-range sets raise nothing.
                value = CheckRange(value, 0, 255);
                if(Alpha == value)
                    return;
                alpha = value;
                OnAlphaChanged();
            }
        }
        public event EventHandler AlphaChanged;
        public Color Color {
            get { return color; }
            set {
                // Supplies the gradient's color. Changing it triggers the property-change pass but
                // leaves Alpha alone and raises no AlphaChanged.
                if(Color == value)
                    return;
                color = value;
                OnPropertiesChanged();
            }
        }
        void OnAlphaChanged() {
            if(AlphaChanged != null)
                AlphaChanged(this, EventArgs.Empty);
            OnPropertiesChanged();
        }
        protected override void UpdateValueWithMouse(Point point) {
            // x is clamped to 0..Width before scaling, so dragging past either edge pins Alpha at
            // 0 or 255. With Width 200, x = 100 gives 255*100/200 = 127.5, which rounds to 128.
            Alpha = Round(255.0 * CheckRange(point.X, 0, ViewInfo.ContentRect.Width) / ViewInfo.ContentRect.Width);
        }
        protected override ValueSelectorControlPainter CreateSelectorControlPainter() {
            return new AlphaColorControlPainter();
        }
        protected override ValueSelectorControlViewInfo CreateSelectorControlViewInfo() {
            return new AlphaColorControlViewInfo(this);
        }
        internal new AlphaColorControlViewInfo ViewInfo { get { return (AlphaColorControlViewInfo)base.ViewInfo; } }
    }
    internal class AlphaColorControlViewInfo : ValueSelectorControlViewInfo {
        public AlphaColorControlViewInfo(AlphaColorControl owner) : base(owner) { }
        protected override int CalcThumbPosition() {
            // This is the inverse of the mouse mapping. With Width 200, Alpha 128 gives
            // 200*128/255 ≈ 100.4, which rounds to 100 pixels from the content's left edge.
            return Round(ContentRect.Width * Owner.Alpha / 255.0);
        }
        public Color Color {
            get { return Owner.Color; }
        }
        public new AlphaColorControl Owner { get { return (AlphaColorControl)base.Owner; } }
    }
    internal class AlphaColorControlPainter : ValueSelectorControlPainter {
        public AlphaColorControlPainter() { }
        protected override void DrawBackground(ControlGraphicsInfoArgs info) {
            AlphaColorControlViewInfo vi = (AlphaColorControlViewInfo)info.ViewInfo;
            // The checkerboard is painted first, so the pattern shows through the low-alpha end of
            // the gradient painted over it.
            using(Brush brush = CreateBackgroundBrush())
                info.Cache.FillRectangle(brush, vi.ContentRect);
            using(Brush brush = CreateGradientBrush(info))
                info.Cache.FillRectangle(brush, vi.ContentRect);
        }
        protected override Point[][] CreateThumb(ControlGraphicsInfoArgs info) {
            return new Point[][] { CreateTopThumb(info), CreateBottomThumb(info) };
        }
        protected virtual Point[] CreateTopThumb(ControlGraphicsInfoArgs info) {
            AlphaColorControlViewInfo vi = (AlphaColorControlViewInfo)info.ViewInfo;
            int x = vi.ThumbPosition;
            Rectangle contentRect = vi.ContentRect;
            // A downward triangle: its base is ThumbSize.Width wide on the content's top edge, and
            // its tip lies ThumbSize.Height below, at the thumb x.
            return new Point[] {
                new Point(x,contentRect.Top + ThumbSize.Height),
                new Point(x - ThumbSize.Width / 2,contentRect.Top),
                new Point(x + ThumbSize.Width / 2,contentRect.Top)
            };
        }
        protected virtual Point[] CreateBottomThumb(ControlGraphicsInfoArgs info) {
            AlphaColorControlViewInfo vi = (AlphaColorControlViewInfo)info.ViewInfo;
            int x = vi.ThumbPosition;
            // Bottom is exclusive, so 1 is subtracted to put the upward triangle's base on the
            // last pixel row.
            int y = vi.ContentRect.Bottom - 1;
            return new Point[] {
                new Point(x,y - ThumbSize.Height),
                new Point(x - ThumbSize.Width / 2,y),
                new Point(x + ThumbSize.Width / 2,y)
            };
        }
        protected virtual Brush CreateBackgroundBrush() {
            return new System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.LargeCheckerBoard, Color.LightGray, Color.White);
        }
        protected virtual Brush CreateGradientBrush(ControlGraphicsInfoArgs info) {
            AlphaColorControlViewInfo vi = (AlphaColorControlViewInfo)info.ViewInfo;
            // The supplied color's own alpha is replaced with 255. The gradient therefore runs
            // from fully transparent at the left (angle 0) to the opaque color at the right,
            // whatever the current Alpha is.
            Color color = Color.FromArgb(255, vi.Color);
            return new System.Drawing.Drawing2D.LinearGradientBrush(vi.ContentRect, Color.FromArgb(0, color), color, 0, false);
        }
    }
}
