// Stand-in for the DevExpress library: DevExpress.XtraCharts.SeriesPoint.

namespace DevExpress.XtraCharts
{
    /// <summary>A point of a series: its argument and value.</summary>
    public class SeriesPoint
    {
        public SeriesPoint(object argument, params object[] values) { Argument = argument; Values = values; }
        public object Argument { get; }
        public object[] Values { get; }
    }
}
