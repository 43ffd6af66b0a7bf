// Stand-in for the DevExpress library: DevExpress.XtraCharts.ChartControl.
using System.ComponentModel;
using System.Windows.Forms;

namespace DevExpress.XtraCharts
{
    /// <summary>A chart: keeps its series, diagram and legend (it draws nothing).</summary>
    public class ChartControl : Control, ISupportInitialize
    {
        public SeriesCollection Series { get; } = new SeriesCollection();
        public Diagram Diagram { get; set; }
        public Legend Legend { get; } = new Legend();
        public Series[] SeriesSerializable
        {
            get { return Series.ToArray(); }
            set { Series.Clear(); if (value != null) Series.AddRange(value); }
        }
        public void BeginInit() { }
        public void EndInit() { Invalidate(); }
    }
}
