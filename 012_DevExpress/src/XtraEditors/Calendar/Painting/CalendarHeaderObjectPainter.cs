/*
 * Paints the calendar header: the month caption, the year caption when enabled, then the month and
 * year navigation buttons. Draw routes to DrawSwitchState while the view info reports a switch
 * state and to DrawContent otherwise. The base switch-state path draws the same content, so
 * subclasses can override it to differ. Each navigation button shows an animator frame when one is
 * available, and otherwise the paint style's navigation button painter draws it.
 */
using DevExpress.XtraEditors.Controls;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraEditors.Calendar.Painting {
    public class CalendarHeaderObjectPainter {
        public virtual void Draw(CalendarHeaderInfoArgs info) {
            if(info.ViewInfo.SwitchState) {
                DrawSwitchState(info);
                return;
            }
            DrawContent(info);
        }
        protected virtual void DrawCaptions(CalendarHeaderInfoArgs info) {
            CalendarHeaderViewInfo header = (CalendarHeaderViewInfo)info.Header;
            // The month caption is always drawn. The year caption is drawn only when
            // ShowYearCaption is set, and each caption uses its own appearance and content bounds.
            header.MonthCaptionAppearance.DrawString(info.Cache, header.MonthCaption, header.MonthCaptionContentBounds);
            if(header.ShowYearCaption)
                header.YearCaptionAppearance.DrawString(info.Cache, header.YearCaption, header.YearCaptionContentBounds);
        }
        protected virtual void DrawContent(CalendarHeaderInfoArgs info) {
            // Captions are drawn first, so buttons painted afterward sit on top of them where they
            // overlap.
            DrawCaptions(info);
            CalendarHeaderViewInfo header = (CalendarHeaderViewInfo)info.Header;
            // Each group needs both the header-wide flag and the per-button flag. For example,
            // with ShowMonthNavigationButtons false, neither month button is drawn, whatever its
            // own flag says.
            if(info.Header.ShowMonthNavigationButtons) {
                if(header.ShowMonthIncreaseButton)
                    DrawNavigationButton(info, header.MonthIncreaseButton);
                if(header.ShowMonthDecreaseButton)
                    DrawNavigationButton(info, header.MonthDecreaseButton);
            }
            if(info.Header.ShowYearNavigationButtons) {
                if(header.ShowYearDecreaseButton)
                    DrawNavigationButton(info, header.YearDecreaseButton);
                if(header.ShowYearIncreaseButton)
                    DrawNavigationButton(info, header.YearIncreaseButton);
            }
        }
        protected virtual void DrawSwitchState(CalendarHeaderInfoArgs info) {
            DrawContent(info);
        }
        protected virtual void DrawNavigationButton(CalendarHeaderInfoArgs info, CalendarNavigationButtonViewInfo button) {
            // Frame lookup is skipped when the calendar suppresses animation frames, which forces
            // the static painter.
            if(!button.CalendarInfo.Calendar.SuppressDrawAnimationFrame) {
                var frame = DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.Get(info.ViewInfo.Calendar, button) as DevExpress.Utils.Drawing.Animation.BitmapBaseAnimationInfo;
                if(frame != null && DevExpress.Utils.Drawing.Animation.XtraAnimator.Current.DrawFrame(info.Cache, frame))
                    return;
            }
            // A new args object pairs the current cache with the button view info on every draw.
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, button));
        }
    }
}
