/*
 * Adapts the touch calendar time picker into a time-span drop-down. It reaches the owning editor
 * and its settings through the popup form, installs a time-span handler, and exposes selection,
 * sizing and the picked span through ITimeSpanDropDownControl. Both the selected date and the span
 * value are read from the handler, so the handler made in CreateHandler must remain the time-span
 * kind.
 */
using System;
using System.Drawing;


namespace DevExpress.XtraEditors.Popup {
    public class DefaultTimeSpanDropDownControl : TimeEditTouchCalendar, ITimeSpanDropDownControl {
        public DefaultTimeSpanDropDownControl(TouchPopupTimeEditForm form) : base(form) { }
        public new TimeSpanEditDropDownForm Form {
            get {
                return ((TimeSpanEditDropDownForm)(base.Form));
            }
        }
        public DevExpress.XtraEditors.Repository.RepositoryItemTimeSpanEdit Properties {
            get {
                return TimeSpanEdit.Properties;
            }
        }
        protected internal TimeSpanEdit TimeSpanEdit {
            get {
                if (Form == null) return null;
                return Form.TimeSpanEdit;
            }
        }
        protected override DevExpress.XtraEditors.Popups.TouchCalendarHandler CreateHandler() {
            TimeSpanEditTouchCalendarHandler res = new TimeSpanEditTouchCalendarHandler(this);
            return res;
        }
        protected internal TimeSpan GetTimeSpanFromContainer() {
            // The cast holds because CreateHandler returns a TimeSpanEditTouchCalendarHandler;
            // making it return another handler type would make this throw.
            return ((TimeSpanEditTouchCalendarHandler)Handler).GetTimeSpanFromContainer();
        }
        DateTime ITimeSpanDropDownControl.SelectedDate {
            get {
                return Handler.SelectedDate;
            }
            set {
                Handler.SelectedDate = value;
            }
        }
        Size ITimeSpanDropDownControl.GetSize() {
            return CalcBestSize();
        }


        bool ITimeSpanDropDownControl.AllowSizing {
            get { return false; }
        }
    }
}
