// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.SearchItemPosition.
namespace DevExpress.XtraBars.Ribbon
{
    public enum SearchItemPosition { Default, RightOfCommandToolbar, Caption, PageHeader }
}
