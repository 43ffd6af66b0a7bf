// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.LayoutViewStyle.
namespace DevExpress.XtraVerticalGrid
{
    public enum LayoutViewStyle { SingleRecordView, MultiRecordView, BandsView }
}
