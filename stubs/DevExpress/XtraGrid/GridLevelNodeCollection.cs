// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridLevelNodeCollection.
namespace DevExpress.XtraGrid
{
    public class GridLevelNodeCollection : System.Collections.Generic.List<GridLevelNode> { }
}
