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
        /// <summary>The edit value as a time; Now when it holds none.</summary>
        public System.DateTime Time { get { return EditValue is System.DateTime d ? d : System.DateTime.Now; } set { EditValue = value; } }
    }
}
