// Stand-in for the DevExpress library: DevExpress.XtraVerticalGrid.VGridAppearanceCollection.
namespace DevExpress.XtraVerticalGrid
{
    public class VGridAppearanceCollection { public DevExpress.Utils.AppearanceObject RecordValue { get; } = new DevExpress.Utils.AppearanceObject(); }
}
