// Stand-in for the DevExpress library: DevExpress.XtraLayout.SimpleLabelItem.
namespace DevExpress.XtraLayout
{
    /// <summary>A layout item that shows only its Text.</summary>
    public class SimpleLabelItem : BaseLayoutItem
    {
        public DevExpress.Utils.AppearanceObject AppearanceItemCaption { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
