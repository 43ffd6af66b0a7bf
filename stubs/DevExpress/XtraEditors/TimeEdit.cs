// Stand-in for the DevExpress library: DevExpress.XtraEditors.TimeEdit.
namespace DevExpress.XtraEditors
{
    public class TimeEdit : TextEdit
    {
        protected override DevExpress.XtraEditors.Repository.RepositoryItemTextEdit CreateProperties() { return new DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit(); }
        public new DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit Properties { get { return (DevExpress.XtraEditors.Repository.RepositoryItemTimeEdit)base.Properties; } }
        /// <summary>Shows the time of the value (the long time pattern) unless a display format is set.</summary>
        protected override string FormatEditValue(object value)
        {
            if (value is System.DateTime d && string.IsNullOrEmpty((Focused ? Properties.EditFormat : Properties.DisplayFormat).FormatString)) return d.ToString("T");
            return base.FormatEditValue(value);
        }
        /// <summary>Typed text is a time of day (in the edit format, else as h:mm[:ss]) on the date of the value before
        /// (none: the first day); empty or unreadable text is no value.</summary>
        protected override object ParseEditValue(string text)
        {
            var day = EditValue is System.DateTime old ? old.Date : System.DateTime.MinValue;
            System.DateTime d;
            System.TimeSpan t;
            string fmt = Properties.EditFormat.FormatString;
            if (!string.IsNullOrEmpty(fmt) && System.DateTime.TryParseExact(text, fmt, null, System.Globalization.DateTimeStyles.NoCurrentDateDefault, out d)) return day + d.TimeOfDay;
            if (System.TimeSpan.TryParse(text, System.Globalization.CultureInfo.InvariantCulture, out t) && t >= System.TimeSpan.Zero && t.TotalDays < 1) return day + t;
            if (System.DateTime.TryParse(text, out d)) return day + d.TimeOfDay;
            return null;
        }
        /// <summary>The edit value as a time; Now when it holds none.</summary>
        public System.DateTime Time { get { return EditValue is System.DateTime d ? d : System.DateTime.Now; } set { EditValue = value; } }
    }
}
