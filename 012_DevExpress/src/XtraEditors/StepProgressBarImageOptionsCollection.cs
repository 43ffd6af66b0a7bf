/*
 * Holds two image option sets for step progress bar items, one for the Active state and one for
 * every other state, and serves their images and sizes at a stored DPI scale factor. Each read
 * wraps the options in SafeForcedImageOptionsDpiChange for the duration of the call. The factor
 * comes from DpiProvider.Default unless SetDpiScaleFactor replaces it. Combine merges another
 * collection's settings into this one, one state at a time.
 */
using System.ComponentModel;
using System.Drawing;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Design;
using DevExpress.Utils.Drawing;
using DevExpress.Utils.Svg;
using DevExpress.XtraEditors.Helpers;

namespace DevExpress.XtraEditors {
    public class StepProgressBarImageOptionsCollection : BaseImageListImageOptionsCollection {
        readonly StepProgressBarImageListImageOptions activeStateImageOptions;
        readonly StepProgressBarImageListImageOptions inactiveStateImageOptions;
        /// <summary>
        /// Starts at the default provider's factor; after SetDpiScaleFactor, every later image and
        /// size read uses the new value.
        /// </summary>
        float dpiScaleFactor = DpiProvider.Default.DpiScaleFactor;

        /// <summary>
        /// CreateImageOptionsInstance below returns StepProgressBarImageListImageOptions, the type
        /// these fields are cast to with as.
        /// </summary>
        public StepProgressBarImageOptionsCollection(IImageListOwner owner) : base(owner) {
            this.activeStateImageOptions = CreateImageOptions("activeStateImageOptions") as StepProgressBarImageListImageOptions;
            this.inactiveStateImageOptions = CreateImageOptions("inactiveStateImageOptions") as StepProgressBarImageListImageOptions;
        }

        protected override ImageListImageOptions CreateImageOptionsInstance(string name) {
            return new StepProgressBarImageListImageOptions(Owner);
        }

        internal void Combine(StepProgressBarImageOptionsCollection sourceImages) {
            CombineImageOptions(ActiveStateImageOptions, sourceImages.ActiveStateImageOptions);
            CombineImageOptions(InactiveStateImageOptions, sourceImages.InactiveStateImageOptions);
        }
        internal void SetDpiScaleFactor(float scaleFactor) {
            this.dpiScaleFactor = scaleFactor;
        }
        /// <summary>
        /// Copies the source's SvgImageSize first and assigns the whole source only if it has an
        /// image. If that leaves an empty size where the target had one, the old size is restored:
        /// a 16x16 target merged with an image-less, sizeless source stays 16x16.
        /// </summary>
        void CombineImageOptions(ImageListImageOptions options, ImageListImageOptions sourceOptions) {
            options.BeginUpdate();
            try {
                Size oldSize = options.SvgImageSize;
                options.SvgImageSize = sourceOptions.SvgImageSize;
                if(sourceOptions.HasImage) options.Assign(sourceOptions);
                if(options.SvgImageSize.IsEmpty && !oldSize.IsEmpty)
                    options.SvgImageSize = oldSize;
            }
            finally { 
                // Runs in finally so the BeginUpdate block is closed even if Assign throws.
                options.CancelUpdate();
            }
        }
        /// <summary>
        /// Uses the skin's palette for the Normal object state, whatever the item state is.
        /// </summary>
        internal Image GetImage(StepProgressBarItemState state, ISkinProvider skinProvider) {
            return GetImage(state, SvgPaletteHelper.GetSvgPalette(skinProvider, ObjectState.Normal));
        }
        internal Image GetImage(StepProgressBarItemState state, ISvgPaletteProvider palette) {
            StepProgressBarImageListImageOptions options = GetOptionsByState(state);            
            using(SafeForcedImageOptionsDpiChange.Create(options, dpiScaleFactor)) {
                return options.GetImage(palette);
            }
        }
        internal Image GetContentImage(StepProgressBarItemState state, ISvgPaletteProvider palette, bool autoCorrect) {
            StepProgressBarImageListImageOptions options = GetOptionsByState(state);
            using(SafeForcedImageOptionsDpiChange.Create(options, dpiScaleFactor)) {
                return options.GetContentImage(palette, autoCorrect);
            }
        }
        /// <summary>
        /// Both option sets are forced to the same scale at once, so their sizes are measured alike
        /// before GetMaxSize combines them.
        /// </summary>
        internal Size GetMaxImageSize() {
            using(SafeForcedImageOptionsDpiChange.Create(ActiveStateImageOptions, dpiScaleFactor)) {
                using(SafeForcedImageOptionsDpiChange.Create(InactiveStateImageOptions, dpiScaleFactor)) {
                    return StepProgressBarLayoutHelper.GetMaxSize(
                        ActiveStateImageOptions.GetImageSize(), 
                        InactiveStateImageOptions.GetImageSize());
                }
            }
        }
        internal Size GetMaxImageContentSize(bool autoCorrect) {
            using(SafeForcedImageOptionsDpiChange.Create(ActiveStateImageOptions, dpiScaleFactor)) {
                using(SafeForcedImageOptionsDpiChange.Create(InactiveStateImageOptions, dpiScaleFactor)) {
                    return StepProgressBarLayoutHelper.GetMaxSize(
                        ActiveStateImageOptions.GetImageContentSize(autoCorrect), 
                        InactiveStateImageOptions.GetImageContentSize(autoCorrect));
                }
            }
        }
        /// <summary>
        /// Only Active maps to the active set; every other state value uses the inactive set.
        /// </summary>
        StepProgressBarImageListImageOptions GetOptionsByState(StepProgressBarItemState state) {
            switch(state) {
                case StepProgressBarItemState.Active : return ActiveStateImageOptions;
                default: return InactiveStateImageOptions;
            }
        }

        protected override bool AllowDisableSvgImageSizeProperty {
            get { return false; }
        }

        /// <summary>
        /// Content visibility makes the designer serialize the options' properties inside this
        /// object rather than a reference to it.
        /// </summary>
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Content) ]
        public StepProgressBarImageListImageOptions ActiveStateImageOptions {
            get { return activeStateImageOptions; }
        }

        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Content) ]
        public StepProgressBarImageListImageOptions InactiveStateImageOptions {
            get { return inactiveStateImageOptions; }
        }
        /// <summary>
        /// The active set serves as the default options.
        /// </summary>
        protected override ImageListImageOptions DefaultOptions {
            get { return ActiveStateImageOptions; }
        }
    }
}
