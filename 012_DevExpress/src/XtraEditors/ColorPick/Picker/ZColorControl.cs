/*
 * A vertical slider that picks a value from 0 to 360 along the height of its content, drawn over a
 * multi-stop gradient. Setting ZValue clamps it, raises ZValueChanged and calls
 * OnPropertiesChanged. The view info maps ZValue to a y thumb position. The painter draws the
 * gradient and then two triangles, on the left and right edges, pointing inward at that row. Mouse
 * drags map y back to ZValue on the same scale, so the top is 0 and the bottom is 360.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    using System;
    using System.Drawing;
    using System.Drawing.Drawing2D;
    using DevExpress.XtraEditors.Drawing;

    internal class ZColorControl : ValueSelectorControlBase {
        int zValue;
        public ZColorControl() {
            // Starts at the top of the strip. The field is set directly, so no ZValueChanged is
            // raised.
            zValue = 0;
        }
        public int ZValue {
            get { return zValue; }
            set {
                // The value is clamped before the comparison, so 400 becomes 360. Both 0 and 360
                // are accepted and sit at opposite ends of the strip.
                value = CheckRange(value, 0, 360);
                if(ZValue == value)
                    return;
                zValue = value;
                OnZValueChanged();
            }
        }
        public event EventHandler ZValueChanged;
        protected virtual void OnZValueChanged() {
            if(ZValueChanged != null)
                ZValueChanged(this, EventArgs.Empty);
            OnPropertiesChanged();
        }
        protected override void UpdateValueWithMouse(Point point) {
            // y is clamped to 0..Height first, so dragging above or below the strip pins ZValue at
            // 0 or 360. With Height 200, y = 50 gives 360*50/200 = 90.
            ZValue = Round(360.0 * CheckRange(point.Y, 0, ViewInfo.ContentRect.Height) / ViewInfo.ContentRect.Height);
        }
        protected override ValueSelectorControlPainter CreateSelectorControlPainter() {
            return new ZColorControlPainter();
        }
        protected override ValueSelectorControlViewInfo CreateSelectorControlViewInfo() {
            return new ZColorControlViewInfo(this);
        }
        internal new ZColorControlViewInfo ViewInfo { get { return (ZColorControlViewInfo)base.ViewInfo; } }
    }
    internal class ZColorControlViewInfo : ValueSelectorControlViewInfo {
        public ZColorControlViewInfo(ZColorControl owner) : base(owner) { }
        protected override int CalcThumbPosition() {
            // This is the inverse mapping. With Height 200, ZValue 90 gives 200*90/360 = 50, and
            // the result is used directly as the thumbs' y coordinate.
            return Round(ContentRect.Height * Owner.ZValue / 360.0);
        }
        internal new ZColorControl Owner { get { return (ZColorControl)base.Owner; } }
    }
    internal class ZColorControlPainter : ValueSelectorControlPainter {
        public ZColorControlPainter() { }
        protected override void DrawBackground(ControlGraphicsInfoArgs info) {
            ZColorControlViewInfo vi = (ZColorControlViewInfo)info.ViewInfo;
            using(Brush brush = CreateBackgroundBrush(info))
                info.Cache.FillRectangle(brush, vi.ContentRect);
        }
        protected virtual Brush CreateBackgroundBrush(ControlGraphicsInfoArgs info) {
            ZColorControlViewInfo vi = (ZColorControlViewInfo)info.ViewInfo;
            // Angle 90 makes the gradient run top to bottom. The two end colors passed here are
            // replaced by the InterpolationColors blend set below.
            LinearGradientBrush brush = new LinearGradientBrush(vi.ContentRect, Color.Red, Color.Black, 90, false);
            // Seven stops spaced at sixths of the height. The first and last colors are equal, so
            // both ends of the 0..360 range show the same color.
            float[] positions = new float[] { 0f, 1f / 6, 2 / 6f, .5f, 2f / 3f, (5f / 6), 1f };
            Color[] colors = new Color[] {
                System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(0))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(255)))), ((int)(((byte)(0))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(0))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(255)))), ((int)(((byte)(255))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(255))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(255))))),
                System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))))
            };
            brush.InterpolationColors = new ColorBlend() { Positions = positions, Colors = colors };
            return brush;
        }
        protected override Point[][] CreateThumb(ControlGraphicsInfoArgs info) {
            return new Point[][] { CreateLeftThumb(info), CreateRightThumb(info) };
        }
        protected virtual Point[] CreateLeftThumb(ControlGraphicsInfoArgs info) {
            ZColorControlViewInfo vi = (ZColorControlViewInfo)info.ViewInfo;
            // Left triangle: its base of ThumbSize.Width lies on the content's left edge, and its
            // tip points right by ThumbSize.Height.
            int x = vi.ContentRect.Left;
            return new Point[] {
                new Point(x + ThumbSize.Height,vi.ThumbPosition),
                new Point(x,vi.ThumbPosition - ThumbSize.Width / 2),
                new Point(x,vi.ThumbPosition + ThumbSize.Width / 2)
           };
        }
        protected virtual Point[] CreateRightThumb(ControlGraphicsInfoArgs info) {
            ZColorControlViewInfo vi = (ZColorControlViewInfo)info.ViewInfo;
            // Right is exclusive, so 1 is subtracted to put the mirrored triangle's base on the
            // last pixel column.
            int x = vi.ContentRect.Right - 1;
            return new Point[] {
                new Point(x - ThumbSize.Height,vi.ThumbPosition),
                new Point(x,vi.ThumbPosition - ThumbSize.Width / 2),
                new Point(x,vi.ThumbPosition + ThumbSize.Width / 2)
            };
        }
    }
}
