// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsLayout.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsLayout
    {
        public bool AddNewColumns { get; set; } = true;
        public bool StoreAllOptions { get; set; }
        public bool StoreAppearance { get; set; }
    }
}
