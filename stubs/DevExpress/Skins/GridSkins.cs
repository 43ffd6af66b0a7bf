// Stand-in for the DevExpress library: DevExpress.Skins.GridSkins.
namespace DevExpress.Skins
{
    public static class GridSkins
    {
        public const string SkinGridRow = "GridRow";
        public const string SkinGridGroupRow = "GroupRow";
        /// <summary>The stand-in draws no skins: there is no grid skin (null).</summary>
        public static Skin GetSkin(ISkinProvider provider) { return null; }
    }
}
