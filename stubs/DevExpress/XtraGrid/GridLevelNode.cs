// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridLevelNode.
namespace DevExpress.XtraGrid
{
    /// <summary>A detail level of the grid, named by its relation.</summary>
    public class GridLevelNode
    {
        public string RelationName { get; set; } = "";
        public GridLevelNodeCollection Nodes { get; } = new GridLevelNodeCollection();
    }
}
