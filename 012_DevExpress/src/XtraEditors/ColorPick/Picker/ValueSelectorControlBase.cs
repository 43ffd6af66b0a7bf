/*
 * Base for the drag-to-select strips. The control turns mouse presses and drags into value
 * updates. The view info caches a thumb position after each layout pass, and the painter draws a
 * background and then the thumb polygons over it. Subclasses supply the value mapping in both
 * directions, plus the background and thumb shapes. The factory methods are sealed, so each
 * selector's view info and painter must be selector-specific types.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils.Extensions;
    using DevExpress.XtraEditors.Drawing;

    internal abstract class ValueSelectorControlBase : ColorPickControlBase {
        bool isDragging;
        public ValueSelectorControlBase() {
            isDragging = false;
        }
        protected override void OnMouseDown(MouseEventArgs e) {
            base.OnMouseDown(e);
            // The value jumps to the press point before dragging starts, so a plain click also
            // selects. Capturing the mouse keeps move events arriving while the pointer is outside
            // the control.
            UpdateValueWithMouse(e.Location);
            Capture = true;
            isDragging = true;
        }
        protected override void OnMouseUp(MouseEventArgs e) {
            base.OnMouseUp(e);
            Capture = false;
            isDragging = false;
        }
        protected override void OnMouseMove(MouseEventArgs e) {
            base.OnMouseMove(e);
            // Moves without a prior press in this control are ignored.
            if(isDragging)
                UpdateValueWithMouse(e.Location);
        }
        protected abstract void UpdateValueWithMouse(Point point);
        protected sealed override ColorPickControlBasePainter CreatePainter() {
            return CreateSelectorControlPainter();
        }
        protected sealed override ColorPickControlBaseViewInfo CreateViewInfo() {
            return CreateSelectorControlViewInfo();
        }
        protected abstract ValueSelectorControlViewInfo CreateSelectorControlViewInfo();
        protected abstract ValueSelectorControlPainter CreateSelectorControlPainter();
    }
    internal abstract class ValueSelectorControlViewInfo : ColorPickControlBaseViewInfo {
        int thumbPosition;
        public ValueSelectorControlViewInfo(ColorPickControlBase owner) : base(owner) { thumbPosition = 0; }
        protected override void CalcRects() {
            base.CalcRects();
            // Computed after base.CalcRects, so it uses the newly calculated ContentRect. Between
            // layout passes, ThumbPosition keeps its last value.
            thumbPosition = CalcThumbPosition();
        }
        protected override Rectangle CalcContentRectCore(Rectangle bounds) {
            return bounds.WithInflate(1, 1);
        }
        protected abstract int CalcThumbPosition();
        public int ThumbPosition { get { return thumbPosition; } }
    }
    internal abstract class ValueSelectorControlPainter : ColorPickControlBasePainter {
        public ValueSelectorControlPainter() { }
        protected override void DrawContent(ControlGraphicsInfoArgs info) {
            DrawBackground(info);
            DrawThumb(info);
        }
        protected virtual void DrawThumb(ControlGraphicsInfoArgs info) {
            ValueSelectorControlViewInfo vi = (ValueSelectorControlViewInfo)info.ViewInfo;
            Brush brush = info.Cache.GetSolidBrush(Color.Black);
            Pen pen = info.Cache.GetPen(Color.FromArgb(128, Color.White));
            // Antialiasing is switched on only for the thumbs. The finally block restores the old
            // mode even if a thumb builder throws.
            System.Drawing.Drawing2D.SmoothingMode oldValue = info.Graphics.SmoothingMode;
            info.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            try {
                Point[][] thumb = CreateThumb(info);
                for(int i = 0; i < thumb.Length; i++) {
                    info.Graphics.FillPolygon(brush, thumb[i]);
                    // Each polygon gets a black fill and a half-transparent white outline.
                    info.Graphics.DrawPolygon(pen, thumb[i]);
                }
            }
            finally {
                info.Graphics.SmoothingMode = oldValue;
            }
        }
        /// <summary>
        /// Width is a triangle's base and Height its depth, for both horizontal and vertical
        /// selectors.
        /// </summary>
        protected virtual Size ThumbSize { get { return new Size(12, 7); } }
        protected abstract Point[][] CreateThumb(ControlGraphicsInfoArgs info);
        protected abstract void DrawBackground(ControlGraphicsInfoArgs info);
    }
}
