// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.RowProperties.
namespace DevExpress.XtraVerticalGrid.Rows
{
    public class RowProperties
    {
        internal System.Action Changed;
        private string caption = "";
        public string FieldName { get; set; } = "";
        public string Caption { get { return caption; } set { caption = value ?? ""; Changed?.Invoke(); } }
    }
}
