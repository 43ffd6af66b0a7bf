// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsSelection.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsSelection
    {
        public bool EnableAppearanceFocusedCell { get; set; } = true;
        public bool MultiSelect { get; set; } = false;
    }
}
