// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.RowProperties.
namespace DevExpress.XtraVerticalGrid.Rows
{
    /// <summary>A row's field, caption (shown in its header cell), format and editor.</summary>
    public class RowProperties
    {
        readonly BaseRow row;
        string caption = "";
        public RowProperties(BaseRow row) { this.row = row; }
        public string FieldName { get; set; } = "";
        public string Caption { get { return caption; } set { caption = value ?? ""; row.Grid?.RefreshView(); } }
        public System.Type RowType { get; set; } = typeof(object);
        public DevExpress.Utils.FormatInfo DisplayFormat { get; } = new DevExpress.Utils.FormatInfo();
        public DevExpress.XtraEditors.Repository.RepositoryItem RowEdit { get; set; }
    }
}
