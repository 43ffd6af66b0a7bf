// Stand-in for the DevExpress library: DevExpress.XtraBars.Helpers.SkinHelper.
namespace DevExpress.XtraBars.Helpers
{
    /// <summary>Fills skin choosers with the skins there are to choose. The stand-in draws no skins: the popup menu offers
    /// the skins the program itself sets (WXI Compact, WXI) and a click sets the default look and feel's skin.</summary>
    public static class SkinHelper
    {
        public static void InitSkinGallery(RibbonGalleryBarItem item, bool useDefaultCustomSkins) { }
        public static void InitSkinGalleryDropDown(DevExpress.XtraBars.Ribbon.GalleryDropDown dropDown) { }
        public static void InitSkinPopupMenu(PopupMenu menu)
        {
            foreach (string name in new[] { "WXI Compact", "WXI" })
            {
                var item = new BarCheckItem { Caption = name, Checked = DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName == name };
                item.ItemClick += (s, e) => DevExpress.LookAndFeel.UserLookAndFeel.Default.SetSkinStyle(name);
                menu.ItemLinks.Add(item);
            }
        }
    }
}
