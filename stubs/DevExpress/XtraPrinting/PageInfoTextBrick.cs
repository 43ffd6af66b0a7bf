// Stand-in for the DevExpress library: DevExpress.XtraPrinting.PageInfoTextBrick.
namespace DevExpress.XtraPrinting
{
    public class PageInfoTextBrick : Brick
    {
    }
}
