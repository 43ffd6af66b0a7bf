// Stand-in for the DevExpress library: DevExpress.XtraBars.SkinDropDownButtonItem.
namespace DevExpress.XtraBars
{
    /// <summary>The skin chooser button (skins are not drawn here).</summary>
    public class SkinDropDownButtonItem : BarButtonItem
    {
    }
}
