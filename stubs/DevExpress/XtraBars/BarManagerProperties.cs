// Stand-in for the DevExpress library: DevExpress.XtraBars.BarManagerProperties.
using System.ComponentModel;

namespace DevExpress.XtraBars
{
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class BarManagerProperties
    {
        public bool AllowLinkLighting { get; set; } = true;
    }
}
