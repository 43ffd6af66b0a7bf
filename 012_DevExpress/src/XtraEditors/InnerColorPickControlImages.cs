/*
 * Loads the more-colors button's palette image, in raster and SVG form, from resources embedded in
 * the assembly that holds InnerColorPickControl; both are created once, during the static class's
 * type initialization.
 */
namespace DevExpress.XtraEditors {
    using DevExpress.Utils;
    using DevExpress.Utils.Svg;
    using System.Drawing;
    using System.Reflection;
    static class InnerColorPickControlImages {
        public static Image MoreButtonRasterImage = ResourceImageHelperCore.CreateImageFromResources("DevExpress.XtraEditors.Popups.ColorPickEdit.palette.png", typeof(InnerColorPickControl).Assembly);
        public static SvgBitmap MoreButtonSvgImage = SvgBitmap.Create(ResourceImageHelperCore.CreateSvgImageFromResources("DevExpress.XtraEditors.Images.SVG.ColorPickEditPalette.svg", typeof(InnerColorPickControl).Assembly));
    }
}
