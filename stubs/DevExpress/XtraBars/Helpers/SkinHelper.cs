// Stand-in for the DevExpress library: DevExpress.XtraBars.Helpers.SkinHelper.
namespace DevExpress.XtraBars.Helpers
{
    /// <summary>Fills skin choosers with the skins there are to choose; the stand-in draws no skins, so they stay empty.</summary>
    public static class SkinHelper
    {
        public static void InitSkinGallery(RibbonGalleryBarItem item, bool useDefaultCustomSkins) { }
        public static void InitSkinGalleryDropDown(DevExpress.XtraBars.Ribbon.GalleryDropDown dropDown) { }
        public static void InitSkinPopupMenu(PopupMenu menu) { }
    }
}
