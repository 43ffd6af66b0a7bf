// Stand-in for the DevExpress library: DevExpress.XtraPrinting.BrickBase.
namespace DevExpress.XtraPrinting
{
    public class BrickBase
    {
    }
}
