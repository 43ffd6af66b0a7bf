// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridOptionsFilter.
namespace DevExpress.XtraVerticalGrid
{
    public class VGridOptionsFilter { public bool AllowFilter { get; set; } = true; }
}
