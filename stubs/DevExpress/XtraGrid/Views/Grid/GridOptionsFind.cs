// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Grid.GridOptionsFind.
namespace DevExpress.XtraGrid.Views.Grid
{
    public class GridOptionsFind
    {
        public bool AlwaysVisible { get; set; }
        public DevExpress.XtraEditors.FindMode FindMode { get; set; } = DevExpress.XtraEditors.FindMode.Default;
    }
}
