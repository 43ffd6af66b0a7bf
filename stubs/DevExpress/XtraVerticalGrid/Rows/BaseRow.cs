// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.BaseRow.
namespace DevExpress.XtraVerticalGrid.Rows
{
    /// <summary>One row of the vertical grid: a field of the record, with its caption.</summary>
    public class BaseRow
    {
        public string Name { get; set; } = "";
        public bool Visible { get; set; } = true;
        public RowProperties Properties { get; } = new RowProperties();
    }
}
