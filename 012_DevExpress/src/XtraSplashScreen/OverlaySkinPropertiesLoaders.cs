/*
 * Renders the overlay's loading image at a requested size. It uses either a skin element or an SVG
 * embedded in the executing assembly, recolored with a palette built from the fore color. Load is
 * the public entry and forwards to LoadCore.
 */
using System.Drawing;
using DevExpress.Skins;
using System.Reflection;
using DevExpress.Utils;
using DevExpress.Utils.Svg;
using System.IO;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Design;
using DevExpress.Utils.Svg.Extensions;
using DevExpress.Utils.Extensions;

namespace DevExpress.XtraSplashScreen {
    internal abstract class OverlayLoadingImageLoaderBase {
        protected abstract Image LoadCore(Size sz);
        public Image Load(Size sz) {
            return LoadCore(sz);
        }
    }

    internal class OverlaySkinLoadingImageLoader : OverlayLoadingImageLoaderBase {
        readonly SkinElement loadingElement;
        public OverlaySkinLoadingImageLoader(SkinElement loadingElement) {
            this.loadingElement = loadingElement;
        }

        protected override Image LoadCore(Size sz) { return this.loadingElement.RenderToBitmap(sz); }
    }
    internal class OverlayResourceLoadingImageLoader : OverlayLoadingImageLoaderBase {
        readonly Color foreColor;
        public OverlayResourceLoadingImageLoader(Color foreColor) {
            this.foreColor = foreColor;
        }
        protected override Image LoadCore(Size sz) {
            // The resource stream is disposed once rendering finishes, and the rendered bitmap
            // goes to the caller.
            using(Stream str = Assembly.GetExecutingAssembly().GetManifestResourceStream("DevExpress.XtraEditors.SplashScreen.Loading.svg")) {
                return SvgBitmap.FromStream(str).Render(sz, new OverlayLoadingColorPalette(this.foreColor), DefaultBoolean.Default, DefaultBoolean.Default);
            }
        }
    }
}
