/*
 * Renders SvgImage objects to bitmaps. RenderImage marks its results with a private tag, so
 * DestroyImageIfRequired disposes only those and leaves images owned by callers alone. Either way,
 * it clears the reference.
 */
using System.Drawing;
using DevExpress.Utils.Svg;
namespace DevExpress.XtraSplashScreen.Utils {
  static class ImageUtils {
    static readonly object DestroyImageTag = new object();
    public static Image RenderImage(SvgImage svgImage, Size? imageSize = null) {
      var image = RenderImageCore(svgImage, imageSize);
      image.Tag = DestroyImageTag;
      return image;
    }
    /// <summary>
    /// No tag is set here, so images from this method are never disposed by DestroyImageIfRequired.
    /// </summary>
    public static Image RenderImageCore(SvgImage svgImage, Size? imageSize = null) {
      var svgBitmap = SvgBitmap.Create(svgImage);
      if(imageSize.HasValue) {
        return svgBitmap.Render(imageSize.Value);
      }
      else {
        return svgBitmap.Render();
      }
    }
    public static void DestroyImageIfRequired(ref Image image) {
      if(image != null && image.Tag == DestroyImageTag) {
        image.Dispose();
      }
      image = null;
    }
  }
}
