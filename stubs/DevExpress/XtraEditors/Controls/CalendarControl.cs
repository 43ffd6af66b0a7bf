// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CalendarControl.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>A month calendar: a picked day becomes EditValue and the selected range; with SelectionMode Multiple,
    /// Ctrl or Shift adds the picked day to SelectedRanges (or takes it out again).</summary>
    public class CalendarControl : MonthCalendar
    {
        object editValue;
        public CalendarControl() { MaxSelectionCount = 1; }
        public DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit CalendarTimeProperties { get; } = new DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit();
        public List<DateRange> SelectedRanges { get; } = new List<DateRange>();
        public DevExpress.XtraEditors.Repository.CalendarSelectionMode SelectionMode { get; set; }
        public CalendarInactiveDaysVisibility InactiveDaysVisibility { get; set; }
        public bool AllowClickInactiveDays { get; set; } = true;
        public bool DrawCellLines { get; set; }
        public DefaultBoolean HighlightTodayCell { get; set; }
        public bool HighlightTodayCellWhenSelected { get; set; }
        public bool ShowClearButton { get; set; }
        public bool ShowMonthHeaders { get; set; } = true;
        public DefaultBoolean ShowMonthNavigationButtons { get; set; }
        public bool ShowTodayButton { get; set; } = true;
        public bool ShowToolTips { get; set; } = true;
        public DateTime DateTime { get { return editValue is DateTime d ? d : SelectionStart; } set { EditValue = value; } }
        public event EventHandler EditValueChanged;
        public object EditValue
        {
            get { return editValue; }
            set
            {
                if (Equals(editValue, value)) return;
                editValue = value;
                if (value is DateTime d && d >= MinDate && d <= MaxDate) SetDate(d);
                EditValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }
        protected override void OnDateSelected(DateRangeEventArgs e)
        {
            base.OnDateSelected(e);
            var day = e.Start.Date;
            int i = SelectedRanges.FindIndex(r => r.StartDate.Date == day);
            if (SelectionMode == DevExpress.XtraEditors.Repository.CalendarSelectionMode.Multiple && (ModifierKeys & (Keys.Control | Keys.Shift)) != 0)
            {
                if (i >= 0) SelectedRanges.RemoveAt(i); else SelectedRanges.Add(new DateRange(day, day));
            }
            else { SelectedRanges.Clear(); SelectedRanges.Add(new DateRange(day, day)); }
            EditValue = day;
        }
    }
}
