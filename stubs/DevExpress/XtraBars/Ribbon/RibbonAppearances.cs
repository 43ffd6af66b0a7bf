// Stand-in for the DevExpress library: DevExpress.XtraBars.Ribbon.RibbonAppearances.
namespace DevExpress.XtraBars.Ribbon
{
    public class RibbonAppearances
    {
        public DevExpress.Utils.AppearanceObject FormCaption { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject Item { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject ItemDisabled { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject ItemHovered { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject ItemPressed { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject PageHeader { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject PageCategory { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject PageGroupCaption { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
