/*
 * Image options that fall back to another options instance. Each getter returns this instance's
 * own value, and when that value is unset it returns the value from the defaultOptions passed to
 * the constructor. Setters write only to this instance, so the fallback is never changed through
 * it.
 */
using System.Drawing;
using DevExpress.Utils;
using DevExpress.Utils.Svg;
namespace DevExpress.XtraEditors.Repository {
        public class PictureEditImageOptions : ImageOptions {
        /// <summary>
        /// May be null, and then getters return only local values. Fallbacks can chain, since the
        /// fallback's own getters also fall back.
        /// </summary>
        protected PictureEditImageOptions defaultOptions;
        public PictureEditImageOptions(PictureEditImageOptions defaultOptions = null) {
            this.defaultOptions = defaultOptions;
        }
        protected override void OnDisposing() {
            base.OnDisposing();
            // Once the reference is cleared, later reads return only local values.
            this.defaultOptions = null;
        }
        public override Image Image {
            get {
                Image res = ImageCore;
                if(res == null && defaultOptions != null) {
                    return defaultOptions.Image;
                }
                return res;
            }
            set {
                base.Image = value;
            }
        }
        public override SvgImage SvgImage {
            get {
                var res = SvgImageCore;
                if(res == null && defaultOptions != null) {
                    return defaultOptions.SvgImage;
                }
                return res;
            }
            set {
                base.SvgImage = value;
            }
        }
        public override DxImageUri ImageUri {
            get {
                // Uses the HasImageUriCore flag rather than a null check to tell whether a local
                // URI was set.
                if(!HasImageUriCore && defaultOptions != null) {
                    return defaultOptions.ImageUri;
                }
                return base.ImageUri;
            }
            set {
                base.ImageUriCore = value;
            }
        }
        public override Size SvgImageSize {
            get {
                Size res = SvgImageSizeCore;
                // Size.Empty (0x0) counts as unset, so an explicit 0x0 size still reads the
                // fallback's size.
                if(res == Size.Empty && defaultOptions != null) {
                    return defaultOptions.SvgImageSize;
                }
                return res;
            }
            set {
                base.SvgImageSize = value;
            }
        }
    }
}
