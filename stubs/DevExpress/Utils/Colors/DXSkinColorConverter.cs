// Stand-in for the DevExpress library: DevExpress.Utils.Colors.DXSkinColorConverter (a plain color converter).
using System.Drawing;

namespace DevExpress.Utils.Colors
{
    public class DXSkinColorConverter : ColorConverter { }
}
