// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsFilter.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsFilter
    {
        public FilterMode FilterMode { get; set; }
        public bool AllowFilterEditor { get; set; } = true;
        public bool ExpandNodesOnFiltering { get; set; }
    }
}
