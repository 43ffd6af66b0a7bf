// Stand-in for the DevExpress library: DevExpress.XtraTreeList.Columns.TreeListOptionsColumnFilter.
namespace DevExpress.XtraTreeList.Columns
{
    public class TreeListOptionsColumnFilter
    {
        public bool AllowFilter { get; set; } = true;
        public bool AllowAutoFilter { get; set; } = true;
    }
}
