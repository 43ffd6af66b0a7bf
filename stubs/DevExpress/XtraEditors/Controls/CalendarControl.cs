// Stand-in for the DevExpress library: DevExpress.XtraEditors.Controls.CalendarControl.
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using DevExpress.Utils;

namespace DevExpress.XtraEditors.Controls
{
    /// <summary>A month calendar: EditValue is the selected date (EditValueChanged), SelectedRanges one range a day of the
    /// selection made with the mouse.</summary>
    public class CalendarControl : MonthCalendar
    {
        public CalendarControl() { MaxSelectionCount = 31; DateChanged += (s, e) => OnSelection(); }
        void OnSelection()
        {
            SelectedRanges.Clear();
            if (SelectionMode == DevExpress.XtraEditors.Repository.CalendarSelectionMode.Multiple)
                for (var d = SelectionStart.Date; d <= SelectionEnd.Date; d = d.AddDays(1)) SelectedRanges.Add(new DateRange(d, d.AddDays(1)));
            EditValueChanged?.Invoke(this, EventArgs.Empty);
        }
        public object EditValue { get { return SelectionStart; } set { DateTime = value is DateTime d ? d : DateTime.Today; } }
        public DateTime DateTime { get { return SelectionStart; } set { var d = value < MinDate ? MinDate : value > MaxDate ? MaxDate : value; SetDate(d); } }
        public event EventHandler EditValueChanged;
        public List<DateRange> SelectedRanges { get; } = new List<DateRange>();
        public DevExpress.XtraEditors.Repository.CalendarSelectionMode SelectionMode { get; set; }
        public DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit CalendarTimeProperties { get; } = new DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit();
        public CalendarInactiveDaysVisibility InactiveDaysVisibility { get; set; }
        public bool AllowClickInactiveDays { get; set; } = true;
        /// <summary>
        /// This stub only stores DrawCellLines, HighlightTodayCell, ShowClearButton, ShowToolTips
        /// and the like and never reads them, while the library draws and behaves by them.
        /// </summary>
        public bool DrawCellLines { get; set; }
        public DefaultBoolean HighlightTodayCell { get; set; }
        public bool HighlightTodayCellWhenSelected { get; set; } = true;
        public bool ShowClearButton { get; set; }
        public bool ShowMonthHeaders { get; set; } = true;
        public DefaultBoolean ShowMonthNavigationButtons { get; set; }
        public bool ShowTodayButton { get { return ShowToday; } set { ShowToday = value; } }
        public bool ShowToolTips { get; set; }
    }
}
