// Stand-in for the DevExpress library: DevExpress.XtraCharts.SeriesPointCollection.
using System.Collections.Generic;

namespace DevExpress.XtraCharts
{
    public class SeriesPointCollection : List<SeriesPoint> { }
}
