// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.ViewInfo.RibbonHitInfo.
namespace DevExpress.XtraBars.Ribbon.ViewInfo
{
    /// <summary>What a point of the ribbon hits: an item, a page group or a page (each may be null).</summary>
    public class RibbonHitInfo
    {
        public BarItem Item { get; set; }
        public RibbonPageGroup PageGroup { get; set; }
        public RibbonPage Page { get; set; }
    }
}
