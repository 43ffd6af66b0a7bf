// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridGroupSummaryItemCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraGrid
{
    public class GridGroupSummaryItemCollection : Collection<GridSummaryItem>
    {
            public void AddRange(GridSummaryItem[] items) { foreach (var i in items) Add(i); }
    }
}
