// Stand-in for the DevExpress library: DevExpress.XtraCharts.Legend.

namespace DevExpress.XtraCharts
{
    public class Legend
    {
        public string Name { get; set; } = "";
        public DevExpress.Drawing.DXFont DXFont { get; set; } = new DevExpress.Drawing.DXFont("Tahoma", 8.25f);
    }
}
