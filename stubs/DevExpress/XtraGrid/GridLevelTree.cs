// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridLevelTree.
namespace DevExpress.XtraGrid
{
    /// <summary>The root of the grid's detail levels.</summary>
    public class GridLevelTree : GridLevelNode { }
}
