// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridOptionsSelectionAndFocus.
namespace DevExpress.XtraVerticalGrid
{
    public class VGridOptionsSelectionAndFocus { public bool EnableAppearanceFocusedRow { get; set; } = true; }
}
