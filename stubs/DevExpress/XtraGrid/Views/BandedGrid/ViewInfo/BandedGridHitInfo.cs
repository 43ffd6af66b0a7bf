// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.ViewInfo.BandedGridHitInfo.

namespace DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
{
    /// <summary>A hit in a banded view: the grid hit and the band under the point.</summary>
    public class BandedGridHitInfo : DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    {
        public GridBand Band { get; set; }
    }
}
