/*
 * Classic-new calendar painter that supplies its own object and header painters and turns the
 * horizontal month switch into a cross-fade. Both snapshots are drawn over the same full client
 * area, instead of sliding.
 */
using System.Drawing;
using System.Windows.Forms;

using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.DirectXPaint;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Drawing {
    public class ClassicNewCalendarPainter : CalendarPainter {
        protected override DevExpress.XtraEditors.Calendar.CalendarObjectPainterBase GetCalendarPainter() {
            return new ClassicNewCalendarObjectPainter();
        }
        public override CalendarHeaderObjectPainter HeaderPainter {
            get { return new ClassicNewCalendarHeaderObjectPainter(); }
        }
        protected override void DrawHorizontalSwitchState(CalendarControlInfoArgs e) {
            // The source covers the whole snapshot and the destination covers the whole client
            // area, so neither snapshot moves or scales during the switch.
            RectangleF sourceRect = new RectangleF(0, 0, e.ViewInfo.CalendarsClientBounds.Width, e.ViewInfo.CalendarsClientBounds.Height);   
            RectangleF destRect = new RectangleF(e.ViewInfo.CalendarsClientBounds.X, e.ViewInfo.CalendarsClientBounds.Y, e.ViewInfo.CalendarsClientBounds.Width, e.ViewInfo.CalendarsClientBounds.Height);

            float percentage = e.ViewInfo.AnimatedContentProgress;
            if(e.ViewInfo.Calendar.UseDirectXPaint) {
                DirectXProvider provider = e.ViewInfo.Calendar.GetDirectXProvider();
                // With DirectComposition the old snapshot fades out as the new one fades in: at
                // progress 0.3 the old is drawn at 0.7 and the new at 0.3. Otherwise the old is
                // drawn fully opaque under the new.
                if(e.ViewInfo.Calendar.UseDirectComposition)
                    provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.PrevStateBitmap, destRect, sourceRect, 1f - percentage);
                else
                    provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.PrevStateBitmap, destRect, sourceRect);
                provider.DirectXPaint.DrawWicBitmap(e.ViewInfo.CurrStateBitmap, destRect, sourceRect, percentage);
            } else {
                // The GDI+ path always draws the old snapshot opaque and lays the new one over it,
                // with its alpha scaled by the progress through GetOpacityMatrix.
                e.Cache.DrawImage(e.ViewInfo.PrevStateImage, destRect, sourceRect, GraphicsUnit.Pixel);
                e.Cache.DrawImage(e.ViewInfo.CurrStateImage, ToRect(destRect), sourceRect.X, sourceRect.Y, sourceRect.Width, sourceRect.Height, GetOpacityMatrix(null, percentage));
            }
        }
    }
}
