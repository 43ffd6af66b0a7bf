// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnViewOptionsFind.
namespace DevExpress.XtraGrid.Views.Base
{
    public class ColumnViewOptionsFind
    {
        public bool AlwaysVisible { get; set; }
        public bool ShowCloseButton { get; set; } = true;
    }
}
