// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.
namespace DevExpress.XtraGrid.Views.Base
{
    public enum ShowFilterPanelMode { Default, ShowAlways, Never }
}
