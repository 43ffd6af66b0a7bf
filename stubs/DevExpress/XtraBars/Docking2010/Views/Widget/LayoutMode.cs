// Stand-in for the DevExpress library: DevExpress.XtraBars.Docking2010.Views.Widget.LayoutMode.
namespace DevExpress.XtraBars.Docking2010.Views.Widget
{
    public enum LayoutMode { StackLayout, TableLayout, FlowLayout, FreeLayout }
}
