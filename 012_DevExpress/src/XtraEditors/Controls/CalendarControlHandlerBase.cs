/*
 * Keeps the calendar's selected date and passes it on to the owning calendar control, and gives
 * empty virtual input hooks for derived handlers to override. The constructor seeds the date from
 * the calendar's current value. Writes through SelectedDate then go through OnSelectedDateChanged,
 * which either writes the date (time applied) back into Calendar.DateTime or raises the calendar's
 * edit-value change. A protected suppress flag blocks re-entrant writes while that push runs. A
 * separate flag together with RaiseTodayClick forwards a today-click to a CalendarControl owner.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using DevExpress.Utils.Win;
using DevExpress.XtraEditors.ViewInfo;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.Utils.Drawing.Helpers;
namespace DevExpress.XtraEditors.Controls {
    public class CalendarControlHandlerBase {
        bool shouldRaiseTodayClickEvent;
        /// <summary>
        /// This initializer is replaced in the constructor by GetCalendarDateTime.
        /// </summary>
        DateTime selectedDate = DateTime.Today;
        public CalendarControlHandlerBase(CalendarControlBase calendar) {
            this.Calendar = calendar;
            selectedDate = GetCalendarDateTime();
        }
        public virtual void PerformTodayClick() {
        }
        protected internal virtual DateTime CheckUpdateValidDate() {
            return SelectedDate;
        }
        /// <summary>
        /// Returns Today only when the calendar has no edit value and its DateTime is MinValue;
        /// with a non-null EditValue, MinValue is returned as is.
        /// </summary>
        protected virtual DateTime GetCalendarDateTime() {
            if(Calendar.EditValue == null && Calendar.DateTime == DateTime.MinValue)
                return DateTime.Today;
            return Calendar.DateTime;
        }
        public virtual CalendarControlBase Calendar { get; private set; }
        protected internal virtual bool ShouldUpdateOnDateChange { get; internal set; }
        /// <summary>
        /// Stores the date without notifying the calendar, but still honours the suppress flag.
        /// </summary>
        public void SetSelectedDateCore(DateTime dateTime) {
            if(SuppressChangeSelectedDate) return;
            selectedDate = dateTime;
        }
        public DateTime SelectedDate {
            get { return selectedDate; }
            set {
                if(SuppressChangeSelectedDate) return;
                // Assigning an equal date does not notify the calendar.
                if(SelectedDate == value) return;
                selectedDate = value;
                OnSelectedDateChanged();
            }
        }
        protected bool SuppressChangeSelectedDate { get; set; }
        /// <summary>
        /// When ReadOnly is set, the new date is still stored but is not pushed to the calendar.
        /// </summary>
        protected virtual void OnSelectedDateChanged() {
            if(Calendar.ReadOnly)
                return;
            // Writing Calendar.DateTime or raising the edit-value change can lead back into the
            // SelectedDate setter; the flag makes those writes no-ops. The finally block clears it
            // even after the early return or an exception.
            SuppressChangeSelectedDate = true;
            try {
                if(Calendar.UpdateDateTimeWhenNavigating) {
                    Calendar.DateTime = Calendar.ApplyTime(SelectedDate);
                    return;
                }
                Calendar.OnEditValueChanged(true);
            } finally {
                SuppressChangeSelectedDate = false;
            }
        }
        public virtual void OnMouseEnter(EventArgs e) {
        }
        public virtual void OnMouseLeave(EventArgs e) {
        }
        public virtual void OnMouseDown(MouseEventArgs e) {
        }
        public virtual void OnMouseUp(MouseEventArgs e) {
        }
        public virtual void OnMouseMove(MouseEventArgs e) {
        }
        public virtual void OnMouseClick(MouseEventArgs e) {
        }
       public virtual void OnMouseWheel(MouseEventArgs e) {
        }
        public virtual bool OnKeyDown(KeyEventArgs e) {
            return false;
        }
        public virtual void OnKeyUp(KeyEventArgs e) {
        }
        public virtual void OnDoubleClick(EventArgs e) {
        }
        /// <summary>
        /// The match is on the exact key value, so Shift+Left or Ctrl+Enter return true; only the
        /// bare arrow keys, Space and Enter return false.
        /// </summary>
        protected internal bool ShouldProcessDialogKey(Keys keyData) {
            switch(keyData) {
                case Keys.Left:
                case Keys.Right:
                case Keys.Up:
                case Keys.Down:
                case Keys.Space:
                case Keys.Enter:
                    return false;
            }
            return true;
        }
        protected internal virtual void UpdatePickContainer() {
        }
        protected internal virtual bool WndProc(ref Message m) {
            return false;
        }
        protected internal bool ShouldRaiseTodayClickEvent {
            get { return shouldRaiseTodayClickEvent; }
            set { shouldRaiseTodayClickEvent = value; }
        }
        protected internal void RaiseTodayClick() {
            // The flag is cleared first, whether or not the calendar is a CalendarControl that can
            // raise the event.
            ShouldRaiseTodayClickEvent = false;
            CalendarControl owner = Calendar as CalendarControl;
            if (owner != null)
                owner.RaiseTodayClick();
        }
    }
}
