// Stand-in for the DevExpress library: DevExpress.XtraLayout.Utils.LayoutMode.
namespace DevExpress.XtraLayout.Utils
{
    public enum LayoutMode { Regular, Flow, Table }
}
