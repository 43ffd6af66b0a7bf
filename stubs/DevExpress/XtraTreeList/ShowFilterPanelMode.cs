// Stand-in for the DevExpress library: DevExpress.XtraTreeList.ShowFilterPanelMode.
namespace DevExpress.XtraTreeList
{
    public enum ShowFilterPanelMode { Default, ShowAlways, Never }
}
