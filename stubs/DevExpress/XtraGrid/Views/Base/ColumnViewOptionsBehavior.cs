// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior.
namespace DevExpress.XtraGrid.Views.Base
{
    public class ColumnViewOptionsBehavior
    {
        public bool Editable { get; set; } = true;
    }
}
