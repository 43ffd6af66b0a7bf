/*
 * Paints a calendar control in a fixed order (background, border, header, footer, right area, then
 * the calendar grids), so each later part is drawn over the earlier ones. Draw brackets that
 * sequence: CacheDrawParams turns skin caching on and refreshes the calendar's
 * HasRaiseCustomDrawDayNumberCellSubscribers flag, and ClearDrawParamsCache turns caching off
 * after the last step. While the view info reports SwitchState, the grids are replaced by a
 * transition built from two snapshots of the previous and current state, drawn as DirectX bitmaps
 * or GDI+ images depending on UseDirectXPaint. Subclasses change the look by overriding the
 * painter properties, GetCalendarPainter and the switch-drawing methods.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.Utils.DirectXPaint;

namespace DevExpress.XtraEditors.Drawing {
    public class CalendarPainter : BaseControlPainter {
        /// <summary>
        /// The cast assumes every caller passes CalendarControlInfoArgs; any other
        /// ControlGraphicsInfoArgs throws InvalidCastException before anything is drawn.
        /// </summary>
        public override void Draw(ControlGraphicsInfoArgs info) {
            CalendarControlInfoArgs dinfo = (CalendarControlInfoArgs)info;
            CacheDrawParams(dinfo);
            DrawBackground(dinfo);
            DrawBorder(dinfo);
            DrawHeader(dinfo);
            DrawFooter(dinfo);
            DrawRightArea(dinfo);
            DrawCalendars(dinfo);
            ClearDrawParamsCache(dinfo);
        }

        /// <summary>
        /// Switching caching off after the last draw step limits skin caching to this one paint
        /// pass.
        /// </summary>
        private void ClearDrawParamsCache(CalendarControlInfoArgs dinfo) {
            DevExpress.Skins.CommonSkins.AllowCache = false;
            DevExpress.Skins.EditorsSkins.AllowCache = false;
        }

        /// <summary>
        /// Runs before any drawing so every later step, down to each day cell, sees the refreshed
        /// subscriber flag and can use cached skin data.
        /// </summary>
        private void CacheDrawParams(CalendarControlInfoArgs dinfo) {
            dinfo.ViewInfo.Calendar.HasRaiseCustomDrawDayNumberCellSubscribers = dinfo.ViewInfo.Calendar.GetHasRaiseCustomDrawDayNumberCellSubscribers();
            DevExpress.Skins.CommonSkins.AllowCache = true;
            DevExpress.Skins.EditorsSkins.AllowCache = true;
        }

        /// <summary>
        /// Each read returns a new VistaClockPainter; overriding this property changes what
        /// DrawRightArea paints.
        /// </summary>
        public virtual CalendarRightAreaObjectPainter RightAreaPainter { get { return new VistaClockPainter(); } }

        protected virtual void DrawRightArea(CalendarControlInfoArgs dinfo) {
            RightAreaPainter.Draw(dinfo);
        }

        /// <summary>
        /// Each read creates a fresh painter, so no painter instance is shared between paints.
        /// </summary>
        public virtual CalendarHeaderObjectPainter HeaderPainter { get { return new CalendarHeaderObjectPainter(); } }

        public virtual CalendarFooterObjectPainter FooterPainter { get { return new CalendarFooterObjectPainter(); } }
        protected virtual void DrawFooter(CalendarControlInfoArgs info) {
            if(info.ViewInfo.ShowFooter) {
                // With ShowFooter false nothing is tested; otherwise CanDraw on FooterBounds lets
                // a repaint that does not reach the footer skip it.
                if(!info.Cache.ClipInfo.CanDraw(info.ViewInfo.FooterBounds)) return;
                FooterPainter.Draw(info);
            }
        }
        protected virtual void DrawHeader(CalendarControlInfoArgs info) {
            if(info.ViewInfo.ShowHeader) {
                if(!info.Cache.ClipInfo.CanDraw(info.ViewInfo.HeaderBounds)) return;
                // The header painter gets its own CalendarHeaderInfoArgs that carries only the
                // header view info and the cache, not the control-level args.
                HeaderPainter.Draw(new CalendarHeaderInfoArgs() { Header = info.ViewInfo.Header, Cache = info.Cache });
            }
        }

        protected override void DrawBorder(ControlGraphicsInfoArgs info) {
            CalendarControlInfoArgs dinfo = (CalendarControlInfoArgs)info;
            // The border is always drawn in the Normal state around the whole control Bounds,
            // using the paint appearance.
            dinfo.ViewInfo.BorderPainter.DrawObject(new BorderObjectInfoArgs(dinfo.Cache, dinfo.ViewInfo.Bounds, dinfo.ViewInfo.PaintAppearance, ObjectState.Normal));
        }

        /// <summary>
        /// Called once per non-animated paint; the Classic and Fluent painters override it to
        /// supply their own object painter for each month grid.
        /// </summary>
        protected virtual CalendarObjectPainterBase GetCalendarPainter() {
            return new CalendarObjectPainter();
        }

        public virtual void DrawCalendarsSwitchState(CalendarControlInfoArgs e) {   
            // Clipping to CalendarsClientBounds keeps transition frames off the header, footer and
            // border; the finally block restores the previous clip even if drawing throws.
            GraphicsClipState state = e.Cache.ClipInfo.SaveAndSetClip(e.ViewInfo.CalendarsClientBounds);
            try {
                // SwitchToLeft and SwitchToRight slide horizontally. Every other switch type zooms or
                // fades in and out.
                if(e.ViewInfo.SwitchType == SwitchStateType.SwitchToLeft || e.ViewInfo.SwitchType == SwitchStateType.SwitchToRight)
                    DrawHorizontalSwitchState(e);
                else 
                    DrawSwitchInOut(e);
            }
            finally {
                e.Cache.ClipInfo.RestoreClipRelease(state);
            }          
        }
        /// <summary>
        /// Matrix33 is the alpha-scaling element of a GDI+ ColorMatrix, so opacity 0.4 multiplies
        /// every pixel's alpha by 0.4. A non-null matrix is changed in place and returned, which
        /// lets DrawTwoImages reuse one matrix; null yields an identity matrix with only the alpha
        /// scale set.
        /// </summary>
        protected System.Drawing.Imaging.ColorMatrix GetOpacityMatrix(System.Drawing.Imaging.ColorMatrix m, float opacity) {
            if(m != null) {
                m.Matrix33 = opacity;
                return m;
            }
            float[][] colorMatrixElements = {
               new float[] {1f,  0,  0,  0, 0},
               new float[] {0, 1f,  0,  0, 0},
               new float[] {0,  0, 1f,  0, 0},
               new float[] {0,  0,  0, opacity, 0},
               new float[] {0,  0,  0,  0, 1f}};
            return new System.Drawing.Imaging.ColorMatrix(colorMatrixElements);
        }

        [CLSCompliant(false)]
        protected virtual void DrawTwoBitmaps(CalendarControlInfoArgs e, RenderBitmap image1, RenderBitmap image2, Rectangle srcRect1, RectangleF destRect1, Rectangle srcRect2, RectangleF destRect2, float opacity1, float opacity2) {
            // image1 is drawn before image2, so image2 ends up on top; an opacity of exactly zero
            // skips that bitmap instead of drawing it invisibly.
            DirectXProvider provider = e.ViewInfo.Calendar.GetDirectXProvider();
            if(opacity1 != 0.0f)
                provider.DirectXPaint.DrawWicBitmap(image1, destRect1, srcRect1, opacity1);
            if(opacity2 != 0.0f)
                provider.DirectXPaint.DrawWicBitmap(image2, destRect2, srcRect2, opacity2);
        }
        /// <summary>
        /// Adding 0.5 and then casting truncates toward zero, so non-negative values round half up:
        /// 10.5 becomes 11 and 10.4 becomes 10.
        /// </summary>
        protected Rectangle ToRect(RectangleF r) {
            return new Rectangle((int)(r.X + 0.5f), (int)(r.Y + 0.5f), (int)(r.Width + 0.5f), (int)(r.Height + 0.5f));
        }
        protected void DrawImage(GraphicsCache cache, Image image, RectangleF screen, RectangleF source, System.Drawing.Imaging.ColorMatrix matrix) {
            // Upper-left, upper-right and lower-left corners of screen fix the destination; for an
            // axis-aligned rectangle the source region is simply scaled into screen.
            PointF[] destPoints = new PointF[] { new PointF(screen.X, screen.Y), new PointF(screen.Right, screen.Y), new PointF(screen.X, screen.Bottom) };
            cache.DrawImage(image, destPoints, source, matrix);
        }
        protected virtual void DrawTwoImages(CalendarControlInfoArgs e, Image image1, Image image2, Rectangle srcRect1, RectangleF destRect1, Rectangle srcRect2, RectangleF destRect2, float opacity1, float opacity2) {
            // One matrix serves both images: it is created at the first non-zero opacity, and its
            // alpha is overwritten for the second image only after the first image has been drawn.
            System.Drawing.Imaging.ColorMatrix matrix = null;
            if(opacity1 != 0.0f) {
                matrix = GetOpacityMatrix(matrix, opacity1);
                DrawImage(e.Cache, image1, destRect1, srcRect1, matrix);
            }
            if(opacity2 != 0.0f) {
                matrix = GetOpacityMatrix(matrix, opacity2);
                DrawImage(e.Cache, image2, destRect2, srcRect2, matrix);
            }
        }
        /// <summary>
        /// The DirectX bitmap's size wins when one is given; image is read only when bitmap is null
        /// and must then be non-null.
        /// </summary>
        private Size GetSize(Image image, RenderBitmap bitmap) {
            if(bitmap != null) return bitmap.Size;
            return image.Size;
        }
        protected virtual void DrawSwitchInOut(CalendarControlInfoArgs e) {
            // Both snapshots are read with the full size of the current-state snapshot as source.
            // The current state is drawn first at NextStateCurrBounds with NextOpacity, then the
            // previous state at CurrStateBounds with Opacity over it, so the outgoing view stays
            // on top.
            Rectangle srcRect = new Rectangle(Point.Empty, GetSize(e.ViewInfo.CurrStateImage, e.ViewInfo.CurrStateBitmap));
            if(e.ViewInfo.Calendar.UseDirectXPaint) {
                DrawTwoBitmaps(e, e.ViewInfo.CurrStateBitmap, e.ViewInfo.PrevStateBitmap, srcRect, e.ViewInfo.NextStateCurrBounds, srcRect, e.ViewInfo.CurrStateBounds, e.ViewInfo.NextOpacity, e.ViewInfo.Opacity);
            }
            else {
                DrawTwoImages(e, e.ViewInfo.CurrStateImage, e.ViewInfo.PrevStateImage, srcRect, e.ViewInfo.NextStateCurrBounds, srcRect, e.ViewInfo.CurrStateBounds, e.ViewInfo.NextOpacity, e.ViewInfo.Opacity);
            }
        }
        /// <summary>
        /// Same preference as GetSize, for one dimension only.
        /// </summary>
        [CLSCompliant(false)]
        protected int GetWidth(Image image, RenderBitmap bitmap) {
            if(bitmap != null) return bitmap.Size.Width;
            return image.Width;
        }
         [CLSCompliant(false)]
        protected int GetHeight(Image image, RenderBitmap bitmap) {
            if(bitmap != null) return bitmap.Size.Height;
            return image.Height;
        }
        protected virtual void DrawHorizontalSwitchState(CalendarControlInfoArgs e) {
            int width = e.ViewInfo.CalendarsClientBounds.Width;   
            bool useVirtualGrid = e.ViewInfo.Calendar.UseDirectXPaint;
            // deltaF is how far the slide has advanced in pixels: with a 200-pixel client area and
            // AnimatedContentProgress 0.25 it is 50. ScrollLength is the full width, so the
            // incoming state enters as a whole page.
            float deltaF = e.ViewInfo.AnimatedContentProgress * width;
            CalendarScrollInfo scrollInfo = new CalendarScrollInfo();
            // Every switch type except SwitchToRight moves forward.
            scrollInfo.Calculate(e.ViewInfo.CalendarsClientBounds, width, Orientation.Horizontal, deltaF, e.ViewInfo.SwitchType != SwitchStateType.SwitchToRight);
            if(useVirtualGrid) {
                DirectXProvider provider = e.ViewInfo.Calendar.GetDirectXProvider();
                // Only the DirectX path tests the outgoing slice, drawing it only when its rounded
                // screen rectangle meets the clip's maximum bounds; the incoming slice is always
                // drawn.
                if(e.Cache.ClipInfo.MaximumBounds.IntersectsWith(ToRect(scrollInfo.PrevScreenBounds))) {
                    provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.PrevStateBitmap, scrollInfo.PrevScreenBounds, scrollInfo.PrevSourceBounds);
                }
                provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.CurrStateBitmap, scrollInfo.NextScreenBounds, scrollInfo.NextSourceBounds);
            } else {
                e.Cache.DrawImage(e.ViewInfo.PrevStateImage, scrollInfo.PrevScreenBounds, scrollInfo.PrevSourceBounds, GraphicsUnit.Pixel);
                e.Cache.DrawImage(e.ViewInfo.CurrStateImage, scrollInfo.NextScreenBounds, scrollInfo.NextSourceBounds, GraphicsUnit.Pixel);
            }
        }

        protected virtual void DrawCalendars(CalendarControlInfoArgs info) {
            CalendarViewInfoBase vi = info.ViewInfo;
            // During a view switch the transition replaces normal grid drawing for this paint.
            if(vi.SwitchState) {
                DrawCalendarsSwitchState(info);
                return;
            }
            ObjectPainter painter = GetCalendarPainter();
            Rectangle bounds = info.Cache.ClipInfo.MaximumBounds;

            // With cell lines on, each calendar's bounds grow by one scaled pixel on the right and
            // bottom, so the trailing grid line counts toward the visibility test.
            int cellLineWidth = vi.Calendar.DrawCellLines ? vi.ScaleInteger(1) : 0;
            foreach(CalendarObjectViewInfo cvi in vi.Calendars) {
                Rectangle cbounds = cvi.Bounds;
                cbounds.Width += cellLineWidth;
                cbounds.Height += cellLineWidth;
                // A calendar is skipped only when it neither contains, lies within nor intersects
                // the clip's maximum bounds.
                if(!bounds.Contains(cbounds) && !cbounds.Contains(bounds) && !bounds.IntersectsWith(cbounds)) continue;
                painter.DrawObject(new CalendarControlObjectInfoArgs(info, cvi, info.Cache));
            }
        }

        protected virtual void DrawBackground(CalendarControlInfoArgs info) {
            CalendarViewInfoBase vi = info.ViewInfo;
            // When SuppressDrawBackground is set, nothing fills Bounds before the other layers are
            // drawn.
            if(vi.SuppressDrawBackground) return;
            vi.PaintAppearance.FillRectangle(info.Cache, info.ViewInfo.Bounds);
        }

        /// <summary>
        /// Splits bounds minus exclude into up to four pieces, leaving Rectangle.Empty for any
        /// piece that does not exist. The left and right strips span the full height, and the top
        /// and bottom strips span only the horizontal overlap. Example: bounds (0,0,100,100) and
        /// exclude (20,30,50,40) give (0,0,20,100), (70,0,30,100), (20,0,50,30) and (20,70,50,30).
        /// With no horizontal overlap, only the side strips are filled.
        /// </summary>
        private Rectangle[] ExcludeRectangle(Rectangle bounds, Rectangle exclude) {
            Rectangle[] rects = new Rectangle[] { 
                Rectangle.Empty,
                Rectangle.Empty,
                Rectangle.Empty,
                Rectangle.Empty
            };
            if(exclude.X > bounds.X)
                rects[0] = new Rectangle(bounds.X, bounds.Y, exclude.X - bounds.X, bounds.Height);
            if(exclude.Right < bounds.Right)
                rects[1] = new Rectangle(exclude.Right, bounds.Y, bounds.Right - exclude.Right, bounds.Height);
            int x = Math.Max(exclude.X, bounds.X);
            int right = Math.Min(exclude.Right, bounds.Right);
            int width = right - x;
            if(width <= 0) return rects;
            if(exclude.Y > bounds.Y)
                rects[2] = new Rectangle(x, bounds.Y, width, exclude.Y - bounds.Y);
            if(exclude.Bottom < bounds.Bottom)
                rects[3] = new Rectangle(x, exclude.Bottom, width, bounds.Bottom - exclude.Bottom);
            return rects;
        }
    }
}
