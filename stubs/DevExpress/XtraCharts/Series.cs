// Stand-in for the DevExpress library: DevExpress.XtraCharts.Series.

namespace DevExpress.XtraCharts
{
    /// <summary>One series of a chart: its name, kind of view and points.</summary>
    public class Series
    {
        public Series() { }
        public Series(string name, ViewType viewType) { Name = name; View = viewType; }
        public string Name { get; set; } = "";
        public ViewType View { get; set; }
        public string LegendTextPattern { get; set; } = "";
        public SeriesPointCollection Points { get; } = new SeriesPointCollection();
    }
}
