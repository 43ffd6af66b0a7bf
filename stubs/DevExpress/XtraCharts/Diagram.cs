// Stand-in for the DevExpress library: DevExpress.XtraCharts.Diagram.

namespace DevExpress.XtraCharts
{
    public abstract class Diagram { }
}
