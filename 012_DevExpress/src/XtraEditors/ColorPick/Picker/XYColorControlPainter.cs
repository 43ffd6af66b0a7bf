/*
 * Paints the XY color field and its crosshair cursor. The background is two gradients laid over
 * ContentRect: white to ZColor from left to right, then transparent to black from top to bottom,
 * so the top right shows ZColor itself. The cursor path is built once per painter and then drawn
 * at the view info's ThumbPosition by shifting the graphics origin.
 */
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.Drawing;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraEditors.ColorPick.Picker {
	class XYColorControlPainter : ColorPickControlBasePainter {
		GraphicsPath cursorPath;
		public XYColorControlPainter()
			: base() {
			cursorPath = BuildCursorPath();
		}
		protected override void DrawContent(ControlGraphicsInfoArgs info) {
			// The cursor is drawn after the background so it stays on top.
			DrawBackground(info);
			DrawCursor(info);
		}
		protected virtual void DrawBackground(ControlGraphicsInfoArgs info) {
			XYColorControlViewInfo vi = (XYColorControlViewInfo)info.ViewInfo;
			Brush hBrush = null;
			Brush vBrush = null;
			try {
				hBrush = CreateHBackgroundBrush(vi);
				vBrush = CreateVBackgroundBrush(vi);
				// Order matters: the vertical brush is semi-transparent and darkens the horizontal
				// fill that is already painted.
				info.Cache.FillRectangle(hBrush, vi.ContentRect);
				info.Cache.FillRectangle(vBrush, vi.ContentRect);
			} finally {
				if(hBrush != null) hBrush.Dispose();
				if(vBrush != null) vBrush.Dispose();
			}
		}
		protected virtual void DrawCursor(ControlGraphicsInfoArgs info) {
			XYColorControlViewInfo vi = (XYColorControlViewInfo)info.ViewInfo;
			TranslateTransform(info.Graphics, vi.ThumbPosition);
			SmoothingMode oldMode = info.Graphics.SmoothingMode;
			info.Graphics.SmoothingMode = SmoothingMode.AntiAlias;
			try {
				// The wide white stroke under a thin black one keeps the cursor visible on both
				// light and dark areas.
				info.Graphics.DrawPath(info.Cache.GetPen(Color.White, 3), cursorPath);
				info.Graphics.DrawPath(info.Cache.GetPen(Color.Black), cursorPath);
			} finally {
				// The origin is shifted back in the finally block so later drawing is not offset,
				// even if drawing the path throws.
				TranslateTransform(info.Graphics, vi.ThumbPosition.Invert());
				info.Graphics.SmoothingMode = oldMode;
			}
		}
		protected virtual Brush CreateHBackgroundBrush(XYColorControlViewInfo viewInfo) {
			// The Red and Black passed to the constructor are replaced by InterpolationColors.
			// Angle 0 runs the blend from the left edge to the right edge.
			LinearGradientBrush brush = new LinearGradientBrush(viewInfo.ContentRect, Color.Red, Color.Black, 0, false);
			float[] pos = new float[] { 0.0f, 1.0f };
			Color[] colors = new Color[] { Color.FromArgb(255, 255, 255), viewInfo.Owner.ZColor };
			brush.InterpolationColors = new ColorBlend() { Positions = pos, Colors = colors };
			return brush;
		}
		protected virtual Brush CreateVBackgroundBrush(XYColorControlViewInfo viewInfo) {
			// Angle 90 runs the blend from top to bottom, so the top is left untouched and the
			// bottom is black, which matches YValue 100 at the top.
			LinearGradientBrush brush = new LinearGradientBrush(viewInfo.ContentRect, Color.Red, Color.Black, 90, false);
			float[] pos = new float[] { 0.0f, 1.0f };
			Color[] colors = new Color[] { Color.Transparent, Color.Black };
			brush.InterpolationColors = new ColorBlend() { Positions = pos, Colors = colors };
			return brush;
		}
		/// <summary>
		/// Builds four arms around the origin, each running from 2 to 10 px out, which leaves the
		/// center open. CloseFigure starts a new figure so the arms are not joined by connecting
		/// lines.
		/// </summary>
		protected virtual GraphicsPath BuildCursorPath() {
			GraphicsPath path = new GraphicsPath();
			int lineSize = CursorLineSize;
			int gapSize = CursorGapSize;
			path.AddLine(-gapSize, 0, -lineSize, 0);
			path.CloseFigure();
			path.AddLine(gapSize, 0, lineSize, 0);
			path.CloseFigure();
			path.AddLine(0, -gapSize, 0, -lineSize);
			path.CloseFigure();
			path.AddLine(0, gapSize, 0, lineSize);
			return path;
		}
		protected virtual int CursorLineSize { get { return 10; } }
		protected virtual int CursorGapSize { get { return 2; } }
	}
}
