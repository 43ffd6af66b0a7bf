// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridOptionsFind.
namespace DevExpress.XtraVerticalGrid
{
    public class VGridOptionsFind { public bool ShowFindButton { get; set; } = true; }
}
