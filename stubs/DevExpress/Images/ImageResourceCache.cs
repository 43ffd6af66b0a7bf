// Stand-in for the DevExpress library: DevExpress.Images.ImageResourceCache.
using System.Collections.Generic;
using System.Drawing;

namespace DevExpress.Images
{
    /// <summary>The library's built-in icons by path ("images/actions/apply_16x16.png"); the stand-in holds no
    /// icon artwork, so each path gets an empty image of the size its name gives (16x16 or 32x32), cached.</summary>
    public class ImageResourceCache
    {
        public static ImageResourceCache Default { get; } = new ImageResourceCache();
        readonly Dictionary<string, Image> images = new Dictionary<string, Image>(System.StringComparer.OrdinalIgnoreCase);

        public Image GetImage(string path)
        {
            path = path ?? "";
            Image image;
            if (!images.TryGetValue(path, out image))
            {
                int size = path.Contains("32x32") ? 32 : 16;
                image = new Bitmap(size, size);
                images[path] = image;
            }
            return image;
        }
    }
}
