// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnViewOptionsSelection.
namespace DevExpress.XtraGrid.Views.Base
{
    public class ColumnViewOptionsSelection
    {
        public bool MultiSelect { get; set; }
    }
}
