// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonOptionsSearchMenu.
namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonOptionsSearchMenu
    {
        public SearchItemPosition SearchItemPosition { get; set; }
    }
}
