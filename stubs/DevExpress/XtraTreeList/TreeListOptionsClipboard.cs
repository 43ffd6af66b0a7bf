// Stand-in for the DevExpress library: DevExpress.XtraTreeList.TreeListOptionsClipboard.
namespace DevExpress.XtraTreeList
{
    public class TreeListOptionsClipboard
    {
        public DevExpress.Utils.DefaultBoolean AllowCopy { get; set; }
    }
}
