// Stand-in for the DevExpress library: DevExpress.XtraBars.SubMenuAppearance.
namespace DevExpress.XtraBars
{
    /// <summary>Appearances of a sub-menu (kept, not drawn).</summary>
    public class SubMenuAppearance
    {
        public DevExpress.Utils.AppearanceObject Menu { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject SideStrip { get; } = new DevExpress.Utils.AppearanceObject();
    }
}
