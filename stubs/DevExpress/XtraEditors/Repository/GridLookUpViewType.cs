// Stand-in for the DevExpress library: DevExpress.XtraEditors.Repository.GridLookUpViewType.
namespace DevExpress.XtraEditors.Repository
{
    public enum GridLookUpViewType { Default, GridView, BandedView, AdvBandedView, CardView, LayoutView, TileView }
}
