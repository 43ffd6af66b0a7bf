// Stand-in for the DevExpress library: DevExpress.XtraBars.Navigation.TileNavDropDownOptions.
using System.Drawing;

namespace DevExpress.XtraBars.Navigation
{
    public class TileNavDropDownOptions
    {
        public Color BeakColor { get; set; }
    }
}
