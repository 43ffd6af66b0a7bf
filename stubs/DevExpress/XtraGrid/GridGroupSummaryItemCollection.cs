// Stand-in for the DevExpress library: DevExpress.XtraGrid.GridGroupSummaryItemCollection.
using System.Collections.ObjectModel;

namespace DevExpress.XtraGrid
{
    public class GridGroupSummaryItemCollection : Collection<GridSummaryItem>
    {
    }
}
