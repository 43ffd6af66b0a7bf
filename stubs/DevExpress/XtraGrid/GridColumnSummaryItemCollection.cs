// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridColumnSummaryItemCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraGrid
{
    public class GridColumnSummaryItemCollection : Collection<GridSummaryItem>
    {
    }
}
