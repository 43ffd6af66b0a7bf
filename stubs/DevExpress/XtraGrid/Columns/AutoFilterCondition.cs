// Stand-in for the DevExpress library: DevExpress.XtraGrid.Columns.AutoFilterCondition.
namespace DevExpress.XtraGrid.Columns
{
    public enum AutoFilterCondition { Default, Like, Equals, Contains, BeginsWith }
}
