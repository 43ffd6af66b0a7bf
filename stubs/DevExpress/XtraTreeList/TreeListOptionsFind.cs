// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsFind.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsFind
    {
        public bool AllowFindPanel { get; set; }
        public bool AlwaysVisible { get; set; }
        public bool ExpandNodesOnIncrementalSearch { get; set; }
        public bool ShowClearButton { get; set; } = true;
        public bool ShowCloseButton { get; set; } = true;
        public bool ShowFindButton { get; set; } = true;
        public bool AllowIncrementalSearch { get; set; }
        public DevExpress.Data.Filtering.FilterCondition Condition { get; set; }
    }
}
