// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.RepositoryItemDateEdit.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace DevExpress.XtraEditors.Repository
{
    public class RepositoryItemDateEdit : RepositoryItemPopupBase
    {
        /// <summary>A custom date mask ("dd.MM.yyyy") takes no more typed characters than it has.</summary>
        public RepositoryItemDateEdit() { MaskSettings.Changed = (n, v) => { if (n == "mask" && v is string m && m.Length > 1) MaxLength = m.Length; }; }
        /// <summary>
        /// Only stored here. DevExpress's date editor keeps the dates a user can choose between
        /// MinValue and MaxValue.
        /// </summary>
        public DateTime MinValue { get; set; } = DateTime.MinValue;
        public DateTime MaxValue { get; set; } = DateTime.MaxValue;
        public DateTime MinDate { get { return MinValue; } set { MinValue = value; } }
        public DateTime MaxDate { get { return MaxValue; } set { MaxValue = value; } }
        public bool ShowWeekNumbers { get; set; }
        public bool ShowToday { get; set; } = true;
        public bool ShowMonthHeaders { get; set; } = true;
        /// <summary>The calendar's views (kept; the stand-in's drop-down is a plain date picker).</summary>
        public DevExpress.XtraEditors.VistaCalendarViewStyle VistaCalendarViewStyle { get; set; }
        public DevExpress.XtraEditors.VistaCalendarInitialViewStyle VistaCalendarInitialViewStyle { get; set; }
        public DevExpress.Utils.DefaultBoolean CalendarTimeEditing { get; set; }
        public RepositoryItemTimeEdit CalendarTimeProperties { get; } = new RepositoryItemTimeEdit();
        public CalendarView CalendarView { get; set; }
        public DevExpress.Utils.AppearanceObject AppearanceDropDownHeader { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceDropDownHeaderHighlight { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceDropDownHighlight { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceWeekNumber { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.DefaultBoolean CalendarDateEditing { get; set; }
        /// <summary>A date editor.</summary>
        public override BaseEdit CreateEditor() { return new DateEdit(); }
    }
}
