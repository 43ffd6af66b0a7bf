/*
 * Handles calendar navigation input: the today button, two pairs of forward and backward arrows,
 * caption clicks and scrolling. Arrow clicks pass a step scaled by the number of visible
 * calendars, with signs swapped in right-to-left layouts, to NavigateNextView. The today button
 * either moves within the month view with a slide whose direction depends on whether the selected
 * month is after today's, or switches to the month view when that view is allowed.
 * CalendarControlHelper adds days, months or years, returning the date unchanged when the result
 * would leave DateTime's range.
 */
namespace DevExpress.XtraEditors.Controls {
    using System;
    using System.Windows.Forms;
    using DevExpress.Utils;
    using DevExpress.XtraEditors.ViewInfo;
    using DevExpress.XtraEditors.Drawing;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Data;
    using DevExpress.XtraEditors.Repository;
    using DevExpress.Utils.Drawing;
using DevExpress.Utils.Drawing.Animation;

    public class VistaCalendarControlHandler : CalendarControlHandler {
        public VistaCalendarControlHandler(CalendarControlBase calendar) : base(calendar){}

        /// <summary>
        /// Returns true only when dt's year and month come after today's. The same month or an
        /// earlier one gives false, and days are ignored.
        /// </summary>
        bool GetDateChangeDirection(DateTime dt, DateTime today) {
            if(dt.Year > today.Year) 
                return true;

            if(dt.Year == today.Year && dt.Month > today.Month) 
                return true;

            return false;
        }

        /// <summary>
        /// Every path raises TodayClick exactly once, including when the month view is not allowed
        /// and nothing else changes.
        /// </summary>
        protected internal virtual void OnTodayCaptionButtonClick(object sender, EventArgs e) {
            if(View == DateEditCalendarViewType.MonthInfo) {
                // Both year and month are compared, so only a selected date in today's month
                // takes this branch and skips the slide animation.
                if(SelectedDate.Month == Calendar.GetTodayDate().Month && SelectedDate.Year == Calendar.GetTodayDate().Year) {
                    SelectedDate = GetTodayButtonValue();
                    Calendar.RaiseTodayClick();
                    return;
                } else {
                    // A selected month after today's slides left; an earlier one slides right. The
                    // state-changing and state-changed calls bracket the date change.
                    bool dtdirection = GetDateChangeDirection(SelectedDate, Calendar.GetTodayDate());
                    if(dtdirection) 
                        ViewInfo.SwitchType = SwitchStateType.SwitchToLeft;
                    else
                        ViewInfo.SwitchType = SwitchStateType.SwitchToRight;
                    
                    ViewInfo.OnStateChanging(View, View, true);
                    SelectedDate = GetTodayButtonValue();
                    ViewInfo.OnStateChanged(View, View, true);
                }
            } else {
                if(Calendar.IsAllowedView(DateEditCalendarViewType.MonthInfo)) {
                    ViewInfo.OnViewChanging(View, DateEditCalendarViewType.MonthInfo, false);
                    SelectedDate = GetTodayButtonValue();
                    Calendar.SetViewCore(DateEditCalendarViewType.MonthInfo);
                    ViewInfo.OnViewChanged(View, DateEditCalendarViewType.MonthInfo, true);
                }
            }
            Calendar.RaiseTodayClick();
        }
        /// <summary>
        /// Clamps today's date and time into the calendar's MinValue to MaxValue range.
        /// </summary>
        DateTime GetTodayButtonValue() {
            var resTime = Calendar.GetTodayDateTime();
            if(resTime > Calendar.MaxValue)
                return Calendar.MaxValue;
            if(resTime < Calendar.MinValue)
                return Calendar.MinValue;
            return resTime;
        }
        /// <summary>
        /// For example, 2 rows by 3 columns give 6, so one forward click moves six units.
        /// </summary>
        protected int CalendarsCount {
            get { return ViewInfo.ActualRowCount * ViewInfo.ActualColumnCount; }
        }
        protected internal virtual void OnForwardArrowClick(object sender, EventArgs e) {
            OnArrowClick(IsRightToLeft ? -CalendarsCount : CalendarsCount, 0);
        }
        /// <summary>
        /// The second arrow pair passes its step as dir2 rather than dir.
        /// </summary>
        protected internal virtual void OnForwardArrow2Click(object sender, EventArgs e) {
            OnArrowClick(0, IsRightToLeft ? -CalendarsCount : CalendarsCount);
        }
        protected internal virtual void OnBackwardArrowClick(object sender, EventArgs e) {
            OnArrowClick(IsRightToLeft ? CalendarsCount : -CalendarsCount, 0);
        }
        protected internal virtual void OnBackwardArrow2Click(object sender, EventArgs e) {
            OnArrowClick(0, IsRightToLeft ? CalendarsCount : -CalendarsCount);
        }
        protected internal virtual void OnCaptionButtonClick(object sender, EventArgs e) {
            Calendar.CheckViewInfo();
            Calendar.IncView();
        }
        /// <summary>
        /// In the month view, dir2 goes first and dir second to UpdateDateTime. The quarter and
        /// year views use dir alone, YearsInfo uses dir times 10 and YearsGroupInfo dir times 100;
        /// for example, dir 2 in YearsInfo gives 20. Any other view returns SelectedDate unchanged.
        /// </summary>
        protected virtual DateTime GetDateTimeAfterNavigating(int dir, int dir2) {
            if(View == DateEditCalendarViewType.MonthInfo) return UpdateDateTime(dir2, dir, 0);
            if(View == DateEditCalendarViewType.QuarterInfo) return UpdateDateTime(dir, 0, 0);
            if(View == DateEditCalendarViewType.YearInfo) return UpdateDateTime(dir, 0, 0);
            if(View == DateEditCalendarViewType.YearsInfo) return UpdateDateTime(dir * 10, 0, 0);
            if(View == DateEditCalendarViewType.YearsGroupInfo) return UpdateDateTime(dir * 100, 0, 0);
            return SelectedDate;
        }
        protected virtual void OnArrowClick(int dir, int dir2) {
            NavigateNextView(dir, dir2);
        }
        /// <summary>
        /// Scrolling moves by one unit, whatever the calendar count and regardless of
        /// right-to-left.
        /// </summary>
        protected override void OnScrollLeft() {
            OnArrowClick(-1, 0);
        }
        protected override void OnScrollRight() {
            OnArrowClick(1, 0);
        }
    }

    public static class CalendarControlHelper {
        public static DateTime AddDays(DateTime dateTime, int value) {
            // Returns the date unchanged instead of letting AddDays throw when the result would
            // pass DateTime.MinValue or MaxValue. For example, MaxValue minus one day with value 2
            // comes back as given.
            if(value < 0 && dateTime < DateTime.MinValue.AddDays(-value)) return dateTime;
            if(value > 0 && dateTime > DateTime.MaxValue.AddDays(-value)) return dateTime;
            return dateTime.AddDays(value);
        }

        public static DateTime AddMonths(DateTime dateTime, int value) {
            // This is the same guard in months. The comparison is strict, so a result landing
            // exactly on the limit is still allowed.
            if(value < 0 && dateTime < DateTime.MinValue.AddMonths(-value)) return dateTime;
            if(value > 0 && dateTime > DateTime.MaxValue.AddMonths(-value)) return dateTime;
            return dateTime.AddMonths(value);
        }

        public static DateTime AddYears(DateTime dateTime, int value) {
            // This is the same guard in years. For example, a date in year 9999 with value 1 is
            // returned unchanged.
            if(value < 0 && dateTime < DateTime.MinValue.AddYears(-value)) return dateTime;
            if(value > 0 && dateTime > DateTime.MaxValue.AddYears(-value)) return dateTime;
            return dateTime.AddYears(value);
        }
    }
}
