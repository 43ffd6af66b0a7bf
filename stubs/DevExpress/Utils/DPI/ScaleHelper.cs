// Stand-in for the DevExpress library: DevExpress.Utils.DPI.ScaleHelper.
namespace DevExpress.Utils.DPI
{
    public class ScaleHelper
    {
        public ScaleHelper(float scaleX) { ScaleX = scaleX; }
        public float ScaleX { get; }
        public int ScaleHorizontal(int value) { return (int)System.Math.Round(value * ScaleX); }
        public int ScaleVertical(int value) { return ScaleHorizontal(value); }
    }
}
