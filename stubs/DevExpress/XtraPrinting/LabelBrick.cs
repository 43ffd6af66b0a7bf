// Stand-in for the DevExpress library: DevExpress.XtraPrinting.LabelBrick.
namespace DevExpress.XtraPrinting
{
    public class LabelBrick : Brick
    {
    }
}
