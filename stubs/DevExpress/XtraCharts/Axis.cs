// Stand-in for the DevExpress library: DevExpress.XtraCharts.Axis.

namespace DevExpress.XtraCharts
{
    public class Axis
    {
        public AxisLabel Label { get; } = new AxisLabel();
    }
}
