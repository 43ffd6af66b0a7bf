/*
 * Supplies indicator images for step progress bar items, optionally trimmed to their content
 * bounds. Each trimmed copy is cached per source image, so it is built only once. The cached
 * copies are disposed together with these options.
 */
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Extensions;
using DevExpress.XtraEditors.Helpers;
using System.Collections.Generic;
using System.Drawing;
namespace DevExpress.XtraEditors {
    public class StepProgressBarImageListImageOptions : ImageListImageOptions {
        /// <summary>
        /// Maps each source image from GetImage to its trimmed copy. It stays null until
        /// ContentImagesCache is first read.
        /// </summary>
        Dictionary<Image, Image> contentImagesCache;
        public StepProgressBarImageListImageOptions(IImageListOwner owner) : base(owner) {
        }
        Dictionary<Image, Image> ContentImagesCache {
            get {
                if(contentImagesCache == null)
                    contentImagesCache = new Dictionary<Image, Image>();
                return contentImagesCache;
            }
        }

        /// <summary>
        /// Returns the untrimmed image when there is none or when autoCorrect is false. Otherwise
        /// it returns the cached crop or builds a new one. The cache key is the source image only,
        /// so the palette does not take part in the lookup.
        /// </summary>
        internal Image GetContentImage(ISvgPaletteProvider palette, bool autoCorrect) {
            Image image = GetImage(palette);
            if(image == null || !autoCorrect) return image;
            Image contentImage;
            if(ContentImagesCache.TryGetValue(image, out contentImage)) return contentImage;
            // The temporary bitmap is disposed after cloning. The clone stays alive because the
            // cache holds it until disposal.
            using(Bitmap btm = new Bitmap(image))
                contentImage = btm.Clone(GetImageContentBounds(btm), btm.PixelFormat);
            ContentImagesCache.Add(image, contentImage);
            return contentImage;
        }
        internal Rectangle GetImageContentBounds(Bitmap btm) {
            return new Rectangle(Point.Empty, btm.Size).ApplyPadding(StepProgressBarLayoutHelper.GetImageContentPadding(btm));
        }
        internal Size GetImageContentSize(bool autoCorrect) {
            Image image = GetContentImage(null, autoCorrect);
            if(image != null) return image.Size;
            return Size.Empty;
        }
        /// <summary>
        /// Reads the field directly rather than the lazy property, so callers must first check it
        /// is non-null, as OnDisposing does.
        /// </summary>
        void ClearContentImagesCache() {
            foreach(var item in contentImagesCache.Values)
                item.Dispose();
            contentImagesCache.Clear();
        }
        protected override void OnDisposing() {
            if(contentImagesCache != null)
                ClearContentImagesCache();
            base.OnDisposing();
        }
    }
}
