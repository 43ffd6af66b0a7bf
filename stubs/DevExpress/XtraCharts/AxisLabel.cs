// Stand-in for the DevExpress library: DevExpress.XtraCharts.AxisLabel.

namespace DevExpress.XtraCharts
{
    public class AxisLabel
    {
        public DevExpress.Drawing.DXFont DXFont { get; set; } = new DevExpress.Drawing.DXFont("Tahoma", 8.25f);
    }
}
