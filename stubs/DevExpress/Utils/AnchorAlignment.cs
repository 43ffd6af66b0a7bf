// Stand-in for the DevExpress library: DevExpress.Utils.AnchorAlignment.

namespace DevExpress.Utils
{
    public enum AnchorAlignment { Default, Left, Top, Right, Bottom }
}
