// Stand-in for the DevExpress library: DevExpress.XtraBars.BarItemPaintStyle.
namespace DevExpress.XtraBars
{
    public enum BarItemPaintStyle { Standard, Caption, CaptionInMenu, CaptionGlyph }
}
