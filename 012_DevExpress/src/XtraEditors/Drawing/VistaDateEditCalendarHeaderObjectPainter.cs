/*
 * Draws the Vista-style date-edit calendar header: the today button, the caption button, and the
 * month and year arrow pairs, each through the style's NavigationButtonPainter. Each button first
 * lets XtraAnimator paint an animation frame for it, and is drawn statically only when no frame
 * was drawn or frames are suppressed. The same content is drawn while the calendar switches state.
 */
using System.Drawing.Drawing2D;
using DevExpress.Utils;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Drawing {
    public class VistaDateEditCalendarHeaderObjectPainter : CalendarHeaderObjectPainter {
        /// <summary>
        /// Today and caption buttons are drawn first, then the arrows. When the header is not a
        /// VistaCalendarHeaderViewInfo, the as-cast yields null and every enabled arrow is drawn,
        /// because no per-button flags can be read.
        /// </summary>
        protected override void DrawContent(CalendarHeaderInfoArgs info) {
            DrawTodayButton(info);
            DrawCaptionButton(info);
            VistaCalendarHeaderViewInfo header = info.ViewInfo.Header as VistaCalendarHeaderViewInfo;
            if(info.ViewInfo.Header.ShowMonthNavigationButtons) {
                if(header == null || header.ShowMonthDecreaseButton) {
                    DrawBackwardArrow(info);
                }
                if(header == null || header.ShowMonthIncreaseButton) {
                    DrawForwardArrow(info);
                }
            }
            // Year arrows are drawn only in the BaseView calendar view, and only when year
            // navigation buttons are shown.
            if(info.ViewInfo.Header.ShowYearNavigationButtons && info.ViewInfo.Calendar.View == DateEditCalendarViewType.BaseView) {
                if(header == null || header.ShowYearDecreaseButton) {
                    DrawBackwardArrow2(info);
                }
                if(header == null || header.ShowYearIncreaseButton) {
                    DrawForwardArrow2(info);
                }
            }
        }
        /// <summary>
        /// A true result from DrawFrame means the animator painted this button, so the static draw
        /// is skipped; with SuppressDrawAnimationFrame set, the animator is not consulted.
        /// </summary>
        protected virtual void DrawForwardArrow2(CalendarHeaderInfoArgs info) {
            VistaCalendarHeaderViewInfo header = (VistaCalendarHeaderViewInfo)info.Header;
            if(!header.Calendar.SuppressDrawAnimationFrame && XtraAnimator.Current.DrawFrame(info.Cache, header.Calendar, header.ForwardArrow2)) return;
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, header.ForwardArrow2));
        }
        protected virtual void DrawBackwardArrow2(CalendarHeaderInfoArgs info) {
            VistaCalendarHeaderViewInfo header = (VistaCalendarHeaderViewInfo)info.Header;
            if(!header.Calendar.SuppressDrawAnimationFrame && XtraAnimator.Current.DrawFrame(info.Cache, header.Calendar, header.BackwardArrow2)) return;
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, header.BackwardArrow2));
        }
        /// <summary>
        /// During a state switch the header draws its normal content rather than a transition.
        /// </summary>
        protected override void DrawSwitchState(CalendarHeaderInfoArgs info) { DrawContent(info); }
        protected virtual void DrawCaptionButton(CalendarHeaderInfoArgs info) {
            VistaCalendarHeaderViewInfo header = (VistaCalendarHeaderViewInfo)info.Header;
            if(!header.Calendar.SuppressDrawAnimationFrame && XtraAnimator.Current.DrawFrame(info.Cache, header.Calendar, header.CaptionButton)) return;
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, header.CaptionButton));
        }
        protected virtual void DrawTodayButton(CalendarHeaderInfoArgs info) {
            VistaCalendarHeaderViewInfo header = (VistaCalendarHeaderViewInfo)info.Header;
            // A hidden today button draws nothing, not even an animation frame.
            if(!header.ShowTodayButton) return;
            if(!header.Calendar.SuppressDrawAnimationFrame && XtraAnimator.Current.DrawFrame(info.Cache, header.Calendar, header.TodayButton)) return;
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, header.TodayButton));
        }
        protected virtual void DrawForwardArrow(CalendarHeaderInfoArgs info) {
            VistaCalendarHeaderViewInfo header = (VistaCalendarHeaderViewInfo)info.Header;
            if(!header.Calendar.SuppressDrawAnimationFrame && XtraAnimator.Current.DrawFrame(info.Cache, header.Calendar, header.ForwardArrow)) return;
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, header.ForwardArrow));
        }
        protected virtual void DrawBackwardArrow(CalendarHeaderInfoArgs info) {
            VistaCalendarHeaderViewInfo header = (VistaCalendarHeaderViewInfo)info.Header;
            if(!header.Calendar.SuppressDrawAnimationFrame && XtraAnimator.Current.DrawFrame(info.Cache, header.Calendar, header.BackwardArrow)) return;
            info.ViewInfo.PaintStyle.NavigationButtonPainter.DrawObject(new CalendarNavigationButtonInfoArgs(info.Cache, header.BackwardArrow));
        }
    }
}
