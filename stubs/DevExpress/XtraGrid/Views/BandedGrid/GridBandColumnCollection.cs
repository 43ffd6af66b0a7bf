// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.GridBandColumnCollection.
using System.Collections.Generic;
using System.Linq;

namespace DevExpress.XtraGrid.Views.BandedGrid
{
    /// <summary>The columns of one band.</summary>
    public class GridBandColumnCollection : List<BandedGridColumn>
    {
        public int VisibleColumnCount { get { return this.Count(c => c.Visible); } }
    }
}
