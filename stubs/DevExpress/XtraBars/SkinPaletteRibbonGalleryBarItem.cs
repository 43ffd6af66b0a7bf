// Stand-in for the DevExpress library: DevExpress.XtraBars.SkinPaletteRibbonGalleryBarItem.
namespace DevExpress.XtraBars
{
    /// <summary>The gallery of the skin's colour palettes; its items are the designer's (skins are not drawn here).</summary>
    public class SkinPaletteRibbonGalleryBarItem : RibbonGalleryBarItem
    {
    }
}
