/*
 * Builds the overlay's skin-based look from one skin element: the loading image, the back and fore
 * colors, the opacity and the rotation timing. Fixed defaults fill in any value the skin leaves
 * out. The owning window creates it with its loading element, default text color, current bounds,
 * options and DirectX choice, then calls Load each time its cache is filled. GetImage either
 * renders the skin element or renders an embedded SVG tinted with the fore color. The image size
 * comes from the options or from the bounds.
 */
using System;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Drawing;

namespace DevExpress.XtraSplashScreen {
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    public class DefaultOverlaySkinPropertiesLoader : IOverlaySkinPropertiesLoader {
        readonly SkinElement loadingElement;
        readonly Color defaultForeColor;
        readonly Rectangle bounds;
        readonly IOverlayWindowOptions options;
        readonly bool useDirectX;

        public DefaultOverlaySkinPropertiesLoader(SkinElement loadingElement, Color defaultForeColor, Rectangle bounds, IOverlayWindowOptions options, bool useDirectX) {
            this.bounds = bounds;
            this.options = options;
            this.useDirectX = useDirectX;
            this.loadingElement = loadingElement;
            this.defaultForeColor = defaultForeColor;
        }

        /// <summary>
        /// Each part is read on its own, and the image is rendered here, so disposing the returned
        /// object releases that image.
        /// </summary>
        OverlaySkinProperties IOverlaySkinPropertiesLoader.Load() {
            Image image = GetImage();
            Color backColor = GetBackColor();
            Color foreColor = GetForeColor();
            int opacity = GetOpacity();
            ImageRotationParams rp = GetRotationParams();
            return new OverlaySkinProperties(image, backColor, foreColor, opacity, rp);
        }
        Image GetImage() {
            OverlayLoadingImageLoaderBase loader = CreateDefaultImageLoader();
            Size imageSize = options.ImageSize;
            // An empty ImageSize in the options means the size is taken from the window bounds
            // through CalculateDefaultImageSize.
            if(imageSize.IsEmpty)
                return loader.Load(CalculateDefaultImageSize());
            return loader.Load(imageSize);
        }

        Color GetBackColor() {
            return loadingElement.Properties.GetColor(CommonSkins.OptOverlayBackColor, Color.Gray);
        }
        /// <summary>
        /// A skin fore color wins, and an empty one falls back to the color the window passed in.
        /// </summary>
        Color GetForeColor() {
            Color fc = loadingElement.Properties.GetColor(CommonSkins.OptOverlayForeColor, Color.Empty);
            if (!fc.IsEmpty)
                return fc;
            return defaultForeColor;
        }
        int GetOpacity() {
            return loadingElement.Properties.GetInteger(CommonSkins.OptOverlayAlpha, DefaultOpacity);
        }

        ImageRotationParams GetRotationParams() {
            // A null duration from the skin element falls back to DefaultRotationDuration, while
            // the tick count always comes from DefaultRotationTickCount.
            int? duration = loadingElement.GetRotationDuration();
            return new ImageRotationParams(DefaultRotationTickCount, duration ?? DefaultRotationDuration);
        }

        protected virtual int DefaultOpacity => 0x4d;
        protected virtual int DefaultRotationDuration => 1800;
        protected virtual int DefaultRotationTickCount => 24;



        OverlayLoadingImageLoaderBase CreateDefaultImageLoader() {
            // The skin element is rendered when it supports SVG or the options force it; otherwise
            // the embedded image is tinted with the resolved fore color.
            if(loadingElement.SupportsSvg() || options.ForceUseSkinLoadingElement) {
                return new OverlaySkinLoadingImageLoader(loadingElement);
            }
            else {
                return new OverlayResourceLoadingImageLoader(GetForeColor());
            }
        }
        /// <summary>
        /// Takes a tenth of the larger side, then makes it even under DirectX and odd otherwise.
        /// For 800x600 bounds, max(80, 60) = 80, which stays 80 with DirectX and becomes 81
        /// without.
        /// </summary>
        Size CalculateDefaultImageSize() {
            int imageSize = Math.Max(bounds.Width / 10, bounds.Height / 10);
            if(useDirectX) {
                if((imageSize & 1) == 1)
                    imageSize++;
            }
            else {
                if((imageSize & 1) == 0)
                    imageSize++;
            }
            return new Size(imageSize, imageSize);
        }
    }
}
