// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Page.
namespace DevExpress.XtraPrinting
{
    public class Page
    {
        public System.Collections.Generic.List<BrickBase> InnerBricks { get; } = new System.Collections.Generic.List<BrickBase>();
    }
}
