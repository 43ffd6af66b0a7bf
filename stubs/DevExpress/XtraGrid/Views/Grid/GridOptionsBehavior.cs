// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsBehavior.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsBehavior
    {
        public bool Editable { get; set; } = true;
        public bool ReadOnly { get; set; }
        public bool AllowIncrementalSearch { get; set; }
    }
}
