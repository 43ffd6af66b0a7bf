// Stand-in for the DevExpress library: DevExpress.XtraPrinting.Brick.
namespace DevExpress.XtraPrinting
{
    public class Brick : BrickBase
    {
        public object Value { get; set; }
        public string Text { get; set; }
    }
}
