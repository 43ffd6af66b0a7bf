/*
 * Paints a track bar with Windows XP visual styles by overriding the TrackBarObjectPainter drawing
 * hooks. The track is drawn by XPTrackBarPainter, whose theme part depends on orientation. The
 * thumb is drawn by a lazily created XPTrackBarThumbPainter, whose part and state come from the
 * view info and the object state. Tick lines and labels use a color read from the theme.
 */
using DevExpress.Utils.Drawing;
using DevExpress.Utils.WXPaint;
using DevExpress.XtraEditors.Repository;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Drawing {
    public class XPTrackBarPainter : XPObjectPainter {
        public XPTrackBarPainter(Orientation orientation) {
            DrawArgs = new WXPPainterArgs("trackbar", (orientation == Orientation.Vertical) ? 2 : 1, 0);
        }
    }
    public class XPTrackLinePainter : XPObjectPainter {
        public XPTrackLinePainter(Orientation orientation) {
            DrawArgs = new WXPPainterArgs("trackbar", (orientation == Orientation.Vertical) ? 10 : 9, 0);
        }
    }
    public class XPTrackBarThumbPainter : XPObjectPainter {
        public XPTrackBarThumbPainter() {
            DrawArgs = new WXPPainterArgs("trackbar", 0, 0);
        }
        /// <summary>
        /// Picks the thumb part from orientation and tick style, and expects a
        /// TrackBarObjectInfoArgs. For example, horizontal with TopLeft ticks gives 5, and vertical
        /// with any style other than Both or TopLeft gives 8.
        /// </summary>
        protected override void UpdateDrawArgs(ObjectInfoArgs e) {
            base.UpdateDrawArgs(e);
            var info = e as TrackBarObjectInfoArgs;
            if (info.ViewInfo.Orientation == Orientation.Horizontal) {
                if (info.ViewInfo.TickStyle == TickStyle.Both)
                    DrawArgs.PartId = 3;
                else
                    DrawArgs.PartId = (info.ViewInfo.TickStyle == TickStyle.TopLeft) ? 5 : 4;
            }
            else {
                if (info.ViewInfo.TickStyle == TickStyle.Both)
                    DrawArgs.PartId = 6;
                else
                    DrawArgs.PartId = (info.ViewInfo.TickStyle == TickStyle.TopLeft) ? 7 : 8;
            }
        }
        /// <summary>
        /// Order matters here. Disabled is matched exactly first, and Pressed is tested before Hot,
        /// so a state with both bits returns 3. Selected matches only when no other flag is set.
        /// </summary>
        protected override int CalcThemeStateId(ObjectInfoArgs e) {
            if (e.State == ObjectState.Disabled) return 5;
            if ((e.State & ObjectState.Pressed) != 0) return 3;
            if ((e.State & ObjectState.Hot) != 0) return 2;
            if (e.State == ObjectState.Selected) return 4;
            return 1;
        }
    }
    public class WindowsXPTrackBarObjectPainter: TrackBarObjectPainter {
        XPTrackBarThumbPainter xpainter;
        /// <summary>
        /// Created on first access and then reused for every thumb draw.
        /// </summary>
        protected XPTrackBarThumbPainter XPainter {
            get {
                if(xpainter == null) {
                    xpainter = new XPTrackBarThumbPainter();
                }
                return xpainter;
            }
        }
        /// <summary>
        /// Temporarily replaces e.Bounds with the thumb content bounds grown by one pixel, so a
        /// 10x20 area becomes 11x21. The original bounds are restored afterwards for later drawing
        /// that uses e.
        /// </summary>
        public override void DrawThumb(TrackBarObjectInfoArgs e) {
            Rectangle r = e.Bounds;
            Rectangle rect = e.ViewInfo.ThumbContentBounds;
            rect.Width++;
            rect.Height++;
            e.Bounds = rect;
            ObjectPainter.DrawObject(e.Cache, XPainter, e);
            e.Bounds = r;
        }
        /// <summary>
        /// A fresh painter is built on each call, always in the Normal state.
        /// </summary>
        protected override void DrawTrackLineCore(TrackBarObjectInfoArgs e, Rectangle bounds) {
            (new XPTrackBarPainter(e.ViewInfo.Orientation)).DrawObject(new ObjectInfoArgs(e.Cache, bounds, ObjectState.Normal));
        }
        protected override void DrawLine(TrackBarObjectInfoArgs e, Point p1, Point p2) {
            Color skin = WXPPainter.Default.GetThemeColor(new WXPPainterArgs("trackbar", 9, 0), 204);
            e.Paint.DrawLine(e.Graphics, e.Cache.GetPen(skin), p1, p2);
        }
        /// <summary>
        /// A custom label ForeColor takes precedence; otherwise the theme color used by DrawLine
        /// applies. A new brush is returned on every call.
        /// </summary>
        protected override Brush GetLabelsBrush(TrackBarObjectInfoArgs e) {
            RepositoryItemTrackBar trackBar = e.ViewInfo.Item;
            if (!trackBar.LabelAppearance.ForeColor.IsEmpty)
                return new SolidBrush(trackBar.LabelAppearance.ForeColor);
            return new SolidBrush(WXPPainter.Default.GetThemeColor(new WXPPainterArgs("trackbar", 9, 0), 204));
        }
    }
}
