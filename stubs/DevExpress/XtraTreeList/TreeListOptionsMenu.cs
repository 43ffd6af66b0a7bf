// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsMenu.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsMenu
    {
        public bool EnableColumnMenu { get; set; } = true;
        public bool EnableFooterMenu { get; set; } = true;
        public bool ShowAutoFilterRowItem { get; set; } = true;
        public bool EnableNodeMenu { get; set; } = true;
    }
}
