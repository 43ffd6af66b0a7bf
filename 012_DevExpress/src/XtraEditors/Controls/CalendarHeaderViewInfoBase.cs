/*
 * Provides shared behavior for calendar headers: caption padding and sizing, year captions, and
 * empty hooks for navigation buttons and view-type changes. The base class returns no background
 * and no buttons, and both Show flags are false, so derived headers override these members to add
 * them. Padding and year formatting read their settings from the owning calendar.
 */
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.XtraEditors.Skins;
using DevExpress.LookAndFeel;
using DevExpress.Utils.Drawing;
using System.Drawing;
using System;
using DevExpress.XtraEditors.Calendar;
using DevExpress.XtraEditors.ViewInfo;

namespace DevExpress.XtraEditors.Controls {
    public class CalendarHeaderViewInfoBase : CalendarAreaViewInfoBase {
        public CalendarHeaderViewInfoBase(CalendarViewInfoBase viewInfo) : base(viewInfo) {
        }
        protected virtual int ButtonIndent { get { return 0; } }
        /// <summary>
        /// The default is 2 scaled units on the left and right and 5 on the top and bottom. The
        /// argument order is left, top, right, bottom, the same order used when the calendar's
        /// padding is copied.
        /// </summary>
        protected virtual SkinPaddingEdges DefaultCaptionPadding {
            get {
                return new SkinPaddingEdges(ViewInfo.ScaleInteger(2), ViewInfo.ScaleInteger(5), ViewInfo.ScaleInteger(2), ViewInfo.ScaleInteger(5));
            }
        }
        protected virtual SkinPaddingEdges CaptionPadding {
            get { 
                // A HeaderPadding.All of -1 selects the scaled default. Any other value copies the
                // calendar's four sides as given, with no scaling applied.
                if(Calendar.HeaderPadding.All == -1) return DefaultCaptionPadding;
                return new SkinPaddingEdges(Calendar.HeaderPadding.Left, Calendar.HeaderPadding.Top, Calendar.HeaderPadding.Right, Calendar.HeaderPadding.Bottom);
            }
        }
        protected internal virtual SkinElementInfo GetBackgroundInfo() {
            return null;
        }
        /// <summary>
        /// The size is taken by value, so the caller's variable is unchanged; the returned copy is
        /// the caption's outer size including padding.
        /// </summary>
        protected virtual Size CalcCaptionSize(Size textSize) {
            textSize.Width += CaptionPadding.Width;
            textSize.Height += CaptionPadding.Height;
            return textSize;
        }
        /// <summary>
        /// Navigation buttons are off in the base class. A header that shows them must override
        /// both the flag and the matching getters, which otherwise return null.
        /// </summary>
        protected internal virtual bool ShowMonthNavigationButtons { get { return false; } }
        protected internal virtual CalendarNavigationButtonViewInfo GetMonthDecreaseButton() { return null; }
        protected internal virtual CalendarNavigationButtonViewInfo GetMonthIncreaseButton() { return null; }
        protected internal virtual bool ShowYearNavigationButtons { get { return false; } }
        protected internal virtual CalendarNavigationButtonViewInfo GetYearDecreaseButton() { return null; }
        protected internal virtual CalendarNavigationButtonViewInfo GetYearIncreaseButton() { return null; }
        /// <summary>
        /// Empty hooks that receive the previous and the new view type; derived headers override
        /// them to react to a view change.
        /// </summary>
        protected internal virtual void OnStateChanging(DateEditCalendarViewType prevView, DateEditCalendarViewType currView) {
        }
        protected internal virtual void OnStateChanged(DateEditCalendarViewType prevView, DateEditCalendarViewType currView) {
        }
        /// <summary>
        /// Uses the four-digit year pattern with the calendar's DateFormat provider, so that
        /// culture's calendar system decides which year number is shown.
        /// </summary>
        protected string YearToString(DateTime dateTime) {
            return dateTime.ToString("yyyy", Calendar.DateFormat);
        }
        protected string YearToString(int year) {
            return YearToString(new DateTime(year, 1, 1));
        }
        /// <summary>
        /// A single year is returned when both ends match; otherwise a plain "min-max" range. This
        /// int overload writes the range numbers directly, while the DateTime overload passes both
        /// ends through the culture's year format.
        /// </summary>
        protected string YearsToString(int minYear, int maxYear) {
            if(minYear == maxYear) return YearToString(minYear);
            return string.Format("{0}-{1}", minYear, maxYear);
        }
        protected string YearsToString(DateTime minYear, DateTime maxYear) {
            if(minYear.Year == maxYear.Year) return YearToString(minYear);
            return string.Format("{0}-{1}", YearToString(minYear), YearToString(maxYear));
        }
        /// <summary>
        /// True only when the Calendars list exists and holds two or more entries.
        /// </summary>
        protected bool UseDateIntervalCaption {
            get {
                return ViewInfo.Calendars != null && ViewInfo.Calendars.Count > 1;
            }
        }
    }
}
