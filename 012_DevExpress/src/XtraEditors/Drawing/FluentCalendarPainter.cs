/*
 * Fluent calendar painter that supplies Fluent object and header painters. It replaces the
 * horizontal page slide with a vertical scroll whose length is one row height rather than the
 * whole client area.
 */
using System.Drawing;
using System.Windows.Forms;

using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.DirectXPaint;

namespace DevExpress.XtraEditors.Drawing {
    public class FluentCalendarPainter : CalendarPainter {
        protected override DevExpress.XtraEditors.Calendar.CalendarObjectPainterBase GetCalendarPainter() {
            return new FluentCalendarObjectPainter();
        }
        public override CalendarHeaderObjectPainter HeaderPainter {
            get { return new FluentCalendarHeaderObjectPainter(); }
        }

        protected override void DrawHorizontalSwitchState(CalendarControlInfoArgs e) {
            // width holds the row height: with a 40-pixel row and progress 0.25 the offset is 10
            // pixels. Passing it as ScrollLength makes CalendarScrollInfo take only a one-row
            // strip of the incoming snapshot, so the grid shifts by a single row.
            int width = e.ViewInfo.GetRowHeight();
            bool useVirtualGrid = e.ViewInfo.Calendar.UseDirectXPaint;
            float deltaF = e.ViewInfo.AnimatedContentProgress * width;
            CalendarScrollInfo scrollInfo = new CalendarScrollInfo();
            // Forward moves the old rows up and brings the new row in at the bottom; SwitchToRight
            // moves them down, with the new row at the top.
            scrollInfo.Calculate(e.ViewInfo.CalendarsClientBounds, width, Orientation.Vertical, deltaF, e.ViewInfo.SwitchType != SwitchStateType.SwitchToRight);
            if(useVirtualGrid) {
                DirectXProvider provider = e.ViewInfo.Calendar.GetDirectXProvider();
                if(e.Cache.ClipInfo.MaximumBounds.IntersectsWith(ToRect(scrollInfo.PrevScreenBounds))) {
                    provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.PrevStateBitmap, scrollInfo.PrevScreenBounds, scrollInfo.PrevSourceBounds);
                }
                provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.CurrStateBitmap, scrollInfo.NextScreenBounds, scrollInfo.NextSourceBounds);
            } else {
                e.Cache.DrawImage(e.ViewInfo.PrevStateImage, scrollInfo.PrevScreenBounds, scrollInfo.PrevSourceBounds, GraphicsUnit.Pixel);
                e.Cache.DrawImage(e.ViewInfo.CurrStateImage, scrollInfo.NextScreenBounds, scrollInfo.NextSourceBounds, GraphicsUnit.Pixel);
            }
        }
    }
}
