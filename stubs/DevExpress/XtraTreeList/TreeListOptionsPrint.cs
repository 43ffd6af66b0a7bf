// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsPrint.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsPrint
    {
        public bool PrintHorzLines { get; set; } = true;
        public bool PrintVertLines { get; set; } = true;
    }
}
