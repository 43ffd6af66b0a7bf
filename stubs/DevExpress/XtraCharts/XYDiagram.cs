// Stand-in for the DevExpress library: DevExpress.XtraCharts.XYDiagram.

namespace DevExpress.XtraCharts
{
    /// <summary>A diagram with an X and a Y axis.</summary>
    public class XYDiagram : Diagram
    {
        public Axis AxisX { get; } = new Axis();
        public Axis AxisY { get; } = new Axis();
    }
}
