// Stand-in for the DevExpress library: DevExpress.Utils.ImageOptions.
using System.ComponentModel;
using System.Drawing;

namespace DevExpress.Utils
{
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class ImageOptions
    {
        public Image Image { get; set; }
        public Svg.SvgImage SvgImage { get; set; }
    }
}
