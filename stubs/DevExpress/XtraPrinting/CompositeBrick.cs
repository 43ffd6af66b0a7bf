// Stand-in for the DevExpress library: DevExpress.XtraPrinting.CompositeBrick.
namespace DevExpress.XtraPrinting
{
    public class CompositeBrick : Brick
    {
        public System.Collections.Generic.List<BrickBase> InnerBricks { get; } = new System.Collections.Generic.List<BrickBase>();
    }
}
