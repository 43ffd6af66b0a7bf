// Stand-in for the DevExpress library: DevExpress.XtraCharts.SeriesCollection.
using System.Collections.Generic;

namespace DevExpress.XtraCharts
{
    public class SeriesCollection : List<Series> { }
}
