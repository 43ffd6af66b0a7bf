// Stand-in for the DevExpress library: DevExpress.XtraTab.TabPageChangedEventHandler.
namespace DevExpress.XtraTab
{
    public delegate void TabPageChangedEventHandler(object sender, TabPageChangedEventArgs e);
}
