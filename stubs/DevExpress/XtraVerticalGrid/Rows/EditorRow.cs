// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.Rows.EditorRow.
namespace DevExpress.XtraVerticalGrid.Rows
{
    public class EditorRow : BaseRow
    {
        public EditorRow() : base("") { }
        public EditorRow(string name) : base(name) { }
    }
}
