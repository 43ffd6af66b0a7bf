// Stand-in for the DevExpress library: DevExpress.XtraGrid.AutoFilterCondition.
namespace DevExpress.XtraGrid
{
    public enum AutoFilterCondition { Default, Like, Equals, Contains, BeginsWith }
}
