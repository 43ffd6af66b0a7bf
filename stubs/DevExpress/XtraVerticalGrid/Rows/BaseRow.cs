// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.BaseRow.
namespace DevExpress.XtraVerticalGrid.Rows
{
    public class BaseRow
    {
        bool visible = true;
        public BaseRow(string name) { Name = name ?? ""; Properties = new RowProperties(this); }
        public string Name { get; set; }
        public RowProperties Properties { get; }
        public bool Visible { get { return visible; } set { visible = value; Grid?.RefreshView(); } }
        internal VGridControl Grid { get; set; }
    }
}
