// Stand-in for the DevExpress library: DevExpress.XtraLayout.OptionsTableLayoutItem.
namespace DevExpress.XtraLayout
{
    /// <summary>The cell of an item in a group's table layout.</summary>
    public class OptionsTableLayoutItem
    {
        public int ColumnIndex { get; set; }
        public int RowIndex { get; set; }
        public int ColumnSpan { get; set; } = 1;
        public int RowSpan { get; set; } = 1;
    }
}
