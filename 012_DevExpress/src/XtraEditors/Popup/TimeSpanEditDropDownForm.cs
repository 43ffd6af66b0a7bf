/*
 * Drop-down form for a TimeSpanEdit. It hosts either a CustomTimeSpanDropDownControl from the
 * editor's properties or a DefaultTimeSpanDropDownControl touch calendar. Through
 * ITimeSpanDropDownControl, the hosted control decides the popup size and whether it can be
 * resized. Values enter through SetDate and leave as TimeSpan through ResultValue and
 * QueryResultValue. CustomTimeSpanDropDownControl is a base for custom drop-downs and converts
 * between its TimeSpan and the DateTime that the interface uses.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.Controls;

namespace DevExpress.XtraEditors.Popup {
    [ToolboxItem(false)]
    public class TimeSpanEditDropDownForm : TouchPopupTimeEditForm {
        public TimeSpanEditDropDownForm(PopupBaseEdit ownerEdit)
            : base(ownerEdit) {
        }
        public TimeSpanEdit TimeSpanEdit { get { return (TimeSpanEdit)OwnerEdit; } }
        protected virtual CustomTimeSpanDropDownControl CustomDropDown { get { return TimeSpanEdit.Properties.CustomDropDownControl; } }
        protected virtual ITimeSpanDropDownControl PopupControl { get { return (ITimeSpanDropDownControl)EmbeddedControl; } }
        /// <summary>
        /// When a custom control is set, it replaces the base embedded control. PopupControl casts
        /// whichever control is in use, so that control must implement ITimeSpanDropDownControl.
        /// </summary>
        protected override Control EmbeddedControl { get { return CustomDropDown ?? base.EmbeddedControl; } }
        protected internal override object QueryResultValue() {
            return ((TimeSpanEditTouchCalendarHandler)TouchCalendar.Handler).GetTimeSpanFromContainer();
        }
        protected override Size CalcBestSize() {
            return PopupControl.GetSize();
        }
        /// <summary>
        /// Returns null without the default touch calendar. It returns the old value when cancelled
        /// or when reading the container throws, and otherwise the container's TimeSpan.
        /// </summary>
        public override object ResultValue {
            get {
                var touchCalendar = TouchCalendar as DefaultTimeSpanDropDownControl;
                if(touchCalendar == null) return null;
                if(IsCancel) return OldEditValue;
                try {
                    return touchCalendar.GetTimeSpanFromContainer();
                } catch {
                    return OldEditValue;
                }
            }
        }
        /// <summary>
        /// Anything that is not a boxed TimeSpan, including null, counts as null.
        /// </summary>
        protected override bool IsNull(object value) {
            return !(value is TimeSpan);
        }
        /// <summary>
        /// A null or non-TimeSpan value is shown as TimeSpan.Zero. The calendar display and
        /// OldEditValue are updated only once the calendar is initialized.
        /// </summary>
        public override void SetDate(object val) {
            TimeSpan timeSpan = IsNull(val) ? TimeSpan.Zero : (TimeSpan)val;
            var handler = (TimeSpanEditTouchCalendarHandler)TouchCalendar.Handler;
            handler.TimeSpan = timeSpan;
            if(TouchCalendar.IsInitialized) {
                TouchCalendar.Handler.SetDate();
                OldEditValue = timeSpan;
            }
        }
        /// <summary>
        /// Assignments are ignored, and sizing is decided by the hosted control.
        /// </summary>
        public override bool AllowSizing {
            get { return PopupControl.AllowSizing; }
            set { }
        }
        /// <summary>
        /// With a custom control, no touch calendar is created, so provider creation is skipped
        /// too.
        /// </summary>
        protected override void CreateProviders() {
            if(CustomDropDown == null)
                TouchCalendar.CreateProviders();
        }
        protected override void CreateTouchCalendar() {
            if(CustomDropDown == null) TouchCalendar = new DefaultTimeSpanDropDownControl(this);
        }
        /// <summary>
        /// The custom control is taken out of Controls before base disposal, so it is not disposed
        /// along with the form's child controls.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(Controls.Contains(CustomDropDown))
                Controls.Remove(CustomDropDown);
            base.Dispose(disposing);
        }
    }

    [ToolboxItem(false)]
    public class CustomTimeSpanDropDownControl : XtraUserControl, ITimeSpanDropDownControl {
        public CustomTimeSpanDropDownControl() {
        }

        /// <summary>
        /// The default preferred size of 400 by 200 is reported through GetSize.
        /// </summary>
        protected virtual System.Drawing.Size CalcBestSize() {
            return new System.Drawing.Size(400, 200);
        }

        protected virtual TimeSpan SelectedTimeSpan { get; set; }

        protected virtual bool AllowSizing { get { return true; } }

        /// <summary>
        /// Converts by offsetting from DateTime tick zero. For example, a SelectedTimeSpan of 1:30
        /// becomes 1 January 0001 at 01:30, and setting that date gives back 1:30.
        /// </summary>
        DateTime ITimeSpanDropDownControl.SelectedDate {
            get { return (new DateTime(0)) + SelectedTimeSpan; }
            set { SelectedTimeSpan = value - (new DateTime()); }
        }

        Size ITimeSpanDropDownControl.GetSize() {
            return CalcBestSize();
        }

        bool ITimeSpanDropDownControl.AllowSizing { get { return AllowSizing; } }
    }
}
