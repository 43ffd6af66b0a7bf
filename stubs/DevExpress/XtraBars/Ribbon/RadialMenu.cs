// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RadialMenu.
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.XtraBars.Ribbon
{
    public class RadialMenu : Component
    {
        /// <summary>The image shown in the centre of every radial menu that sets none.</summary>
        public static Image DefaultGlyph { get; set; }
    }
}
