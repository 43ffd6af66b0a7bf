// Stand-in for the DevExpress library: DevExpress.XtraBars.BarButtonItem.


namespace DevExpress.XtraBars
{
    public class BarButtonItem : BarItem { }
}
