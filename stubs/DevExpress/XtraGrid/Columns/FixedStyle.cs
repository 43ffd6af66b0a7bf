// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.FixedStyle.
namespace DevExpress.XtraGrid.Columns
{
    public enum FixedStyle { None, Left, Right }
}
