// Stand-in for the DevExpress library: DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView.
namespace DevExpress.XtraGrid.Views.BandedGrid
{
    public class AdvBandedGridView : BandedGridView
    {
        public AdvBandedGridView() { }
        public AdvBandedGridView(GridControl grid) : base(grid) { }
    }
}
