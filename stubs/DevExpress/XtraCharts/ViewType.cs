// Stand-in for the DevExpress library: DevExpress.XtraCharts.ViewType.

namespace DevExpress.XtraCharts
{
    public enum ViewType { Bar = 0, Line = 7, Area = 13, Pie = 19 }
}
