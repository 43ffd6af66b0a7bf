/*
 * Shared base for the picker's small controls. Each subclass supplies its own view info and
 * painter through two factory methods, and the base holds them for BaseControl's layout and paint
 * cycle. The view info lets subclasses adjust the border and content rectangles. The painter draws
 * a faint border after the content. Clamping and rounding helpers live on the control, and view
 * infos reach them through Owner.
 */
namespace DevExpress.XtraEditors.ColorPick.Picker {
    using System.Drawing;
    using System.Windows.Forms;
    using DevExpress.Utils.Extensions;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.ViewInfo;

    internal abstract class ColorPickControlBase : BaseControl {
        ColorPickControlBaseViewInfo viewInfo;
        ColorPickControlBasePainter painter;
        public ColorPickControlBase() {
            // Both factories are virtual calls from the base constructor. They run before any
            // derived constructor body, so they must not depend on fields set there.
            viewInfo = CreateViewInfo();
            painter = CreatePainter();
            // The control cannot take focus. OptimizedDoubleBuffer reduces flicker on repaint.
            SetStyle(ControlStyles.Selectable, false);
            SetStyle(ControlStyles.OptimizedDoubleBuffer, true);
        }
        protected internal override BaseControlViewInfo ViewInfo { get { return viewInfo; } }
        protected internal override BaseControlPainter Painter { get { return painter; } }
        protected abstract ColorPickControlBaseViewInfo CreateViewInfo();
        protected abstract ColorPickControlBasePainter CreatePainter();
        /// <summary>
        /// Clamps to [minValue, maxValue]. If minValue exceeds maxValue, the second test wins and
        /// maxValue is returned.
        /// </summary>
        protected int CheckRange(int value, int minValue, int maxValue) {
            if(value < minValue)
                value = minValue;
            if(value > maxValue)
                value = maxValue;
            return value;
        }
        protected internal int Round(double value) {
            // Adds 0.5 and truncates, so 127.5 becomes 128 and 2.4 becomes 2. Negative input
            // truncates toward zero, so -0.7 becomes 0.
            return (int)(value + 0.5);
        }
    }
    internal abstract class ColorPickControlBaseViewInfo : BaseControlViewInfo {
        public ColorPickControlBaseViewInfo(ColorPickControlBase owner) : base(owner) { }
        protected override void CalcClientRect(Rectangle bounds) {
            base.CalcClientRect(bounds);
            // Runs after the base calculation, so the subclass hook replaces the border rectangle
            // that base produced.
            fBorderRect = CalcBorderRectCore(bounds);
        }
        protected override void CalcContentRect(Rectangle bounds) {
            base.CalcContentRect(bounds);
            fContentRect = CalcContentRectCore(bounds);
        }
        protected virtual Rectangle CalcBorderRectCore(Rectangle bounds) {
            return bounds;
        }
        protected virtual Rectangle CalcContentRectCore(Rectangle bounds) {
            return bounds;
        }
        protected int Round(double value) {
            return Owner.Round(value);
        }
        public new ColorPickControlBase Owner { get { return (ColorPickControlBase)base.Owner; } }
    }
    internal abstract class ColorPickControlBasePainter : BaseControlPainter {
        public ColorPickControlBasePainter() { }
        protected override void DrawBorder(ControlGraphicsInfoArgs info) {
            ColorPickControlBaseViewInfo vi = (ColorPickControlBaseViewInfo)info.ViewInfo;
            info.Cache.DrawRectangle(info.Cache.GetPen(GetBorderColor()), vi.BorderRect);
        }
        protected virtual Color GetBorderColor() {
            return Color.FromArgb(40, Color.Black);
        }
        protected void TranslateTransform(Graphics graphics, Point pointOffset) {
            graphics.TranslateTransform(pointOffset.X, pointOffset.Y);
        }
        protected override bool IsDrawBorderLast(ControlGraphicsInfoArgs info) {
            // The border is drawn after the content, so fills such as gradients never cover it.
            return true;
        }
    }
}
