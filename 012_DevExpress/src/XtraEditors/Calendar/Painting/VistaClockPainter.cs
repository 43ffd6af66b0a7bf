/*
 * Paints an analog clock in the calendar's right area when time editing is turned on. The layers
 * go in a fixed order: background fill, clock text (empty by default), skinned face, three hand
 * lines, and finally the skinned glass on top of the hands. Geometry such as the clock bounds and
 * hand end points comes from the right-area view info, which is cast to
 * VistaCalendarRightAreaViewInfo. This painter only chooses the colors and thicknesses.
 */
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Controls;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace DevExpress.XtraEditors.Calendar.Painting {
    using DevExpress.Skins;

    public class VistaClockPainter : CalendarRightAreaObjectPainter {
        public override void Draw(CalendarControlInfoArgs info) {
            // Only DefaultBoolean.True enables the clock. False and Default both leave the area
            // unpainted.
            if(info.ViewInfo.Calendar.CalendarTimeEditing != DevExpress.Utils.DefaultBoolean.True) return;
            DrawBackground(info);
            DrawClockText(info);
            DrawClockFace(info);
            DrawArrows(info);
            DrawClockGlass(info);
        }
        /// <summary>
        /// The cast throws if the calendar's right-area view info is of a different type.
        /// </summary>
        VistaCalendarRightAreaViewInfo RightArea(CalendarControlInfoArgs e) { return (VistaCalendarRightAreaViewInfo)e.ViewInfo.RightArea; }

        protected virtual void DrawClockFace(CalendarControlInfoArgs e) {
            var info = RightArea(e).GetClockFaceInfo();
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
        }
        protected virtual void DrawClockGlass(CalendarControlInfoArgs e) {
            var info = RightArea(e).GetClockGlassInfo();
            ObjectPainter.DrawObject(e.Cache, SkinElementPainter.Default, info);
        }
        protected virtual Color GetSecArrowColor(CalendarControlInfoArgs e) {
            var result = DevExpress.Skins.EditorsSkins.GetSkin(e.ViewInfo.Calendar.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinDateEditClockFace].Color.GetForeColor();
            // If the skin's clock-face fore color equals the calendar background, the hand would
            // vanish, so the day cell fore color is used instead. The same rule applies to all
            // three hands.
            if(result == e.ViewInfo.PaintAppearance.BackColor)
                result = e.ViewInfo.PaintStyle.DayCellAppearance.ForeColor;
            return result;
        }
        protected virtual Color GetMinArrowColor(CalendarControlInfoArgs e) {
            var result = DevExpress.Skins.EditorsSkins.GetSkin(e.ViewInfo.Calendar.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinDateEditClockFace].Color.GetForeColor();
            if(result == e.ViewInfo.PaintAppearance.BackColor)
                result = e.ViewInfo.PaintStyle.DayCellAppearance.ForeColor;
            return result;
        }
        protected virtual Color GetHourArrowColor(CalendarControlInfoArgs e) {
            var result = DevExpress.Skins.EditorsSkins.GetSkin(e.ViewInfo.Calendar.LookAndFeel.ActiveLookAndFeel)[EditorsSkins.SkinDateEditClockFace].Color.GetForeColor();
            if(result == e.ViewInfo.PaintAppearance.BackColor)
                result = e.ViewInfo.PaintStyle.DayCellAppearance.ForeColor;
            return result;
        }
        /// <summary>
        /// Thicknesses pass through ScaleInteger: 1 for the second hand and 2 for the minute and
        /// hour hands before scaling.
        /// </summary>
        protected virtual int GetSecArrowThickness(CalendarControlInfoArgs e) { return e.ViewInfo.ScaleInteger(1); }
        protected virtual int GetMinArrowThickness(CalendarControlInfoArgs e) { return e.ViewInfo.ScaleInteger(2); }
        protected virtual int GetHourArrowThickness(CalendarControlInfoArgs e) { return e.ViewInfo.ScaleInteger(2); }

        protected virtual void DrawArrows(CalendarControlInfoArgs e) {
            // The previous smoothing mode is saved here and restored after the hands are drawn, so
            // anti-aliasing does not carry over into later painting.
            var mode = e.Cache.SmoothingMode;
            e.Cache.SmoothingMode = SmoothingMode.AntiAlias;
            VistaCalendarRightAreaViewInfo ri = RightArea(e);
            // Each hand is a single line from element 0 to element 1 of its point array.
            e.Cache.DrawLine(ri.SecArrow[0], ri.SecArrow[1], GetSecArrowColor(e), GetSecArrowThickness(e));
            e.Cache.DrawLine(ri.MinArrow[0], ri.MinArrow[1], GetMinArrowColor(e), GetMinArrowThickness(e));
            e.Cache.DrawLine(ri.HourArrow[0], ri.HourArrow[1], GetHourArrowColor(e), GetHourArrowThickness(e));
            e.Cache.SmoothingMode = mode;
        }
        protected virtual void DrawBackground(CalendarControlInfoArgs e) {
            e.Cache.FillRectangle(e.ViewInfo.PaintAppearance.GetBackBrush(e.Cache), RightArea(e).ClockBounds);
        }
        /// <summary>
        /// Empty in this painter. Override it to draw text in the clock area.
        /// </summary>
        protected virtual void DrawClockText(CalendarControlInfoArgs e) {
        }
    }
}
