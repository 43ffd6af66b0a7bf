// Stand-in for the DevExpress library: DevExpress.Utils.ScaleHelper (the DPI scaling a control's ScaleDPI gives).
using System.Drawing;

namespace DevExpress.Utils
{
    public class ScaleHelper
    {
        readonly int dpi;
        public ScaleHelper(int dpi) { this.dpi = dpi <= 0 ? 96 : dpi; }
        public int ScaleVertical(int value) { return value * dpi / 96; }
        public int ScaleVertical(int value, bool roundUp) { return roundUp ? (value * dpi + 95) / 96 : ScaleVertical(value); }
        public int ScaleHorizontal(int value) { return value * dpi / 96; }
        public Size ScaleSize(Size size) { return new Size(ScaleHorizontal(size.Width), ScaleVertical(size.Height)); }
    }
}
