/*
 * Holds the settings for an overlay window: fading, colors, opacity, startup delay, image, custom
 * painter, skin, animation parameters and input handling. The parameterless constructor sets the
 * defaults. The parameterized constructor starts from those defaults and overrides only the
 * arguments that are supplied. A lazily created shared instance is exposed as Default.
 */
using System.Drawing;
using DevExpress.XtraEditors;

namespace DevExpress.XtraSplashScreen {
    public class OverlayWindowOptions : IOverlayWindowOptions {
        bool fadeIn;
        bool fadeOut;
        Color backColor;
        Color foreColor;
        double? opacity;
        int startupDelay;
        Image image;
        IOverlayWindowPainter customPainter;
        string skinName;
        ImageRotationParams? rotationParameters;
        LineAnimationParams? lineAnimationParameters;
        Size imageSize;
        bool? useDirectX;
        bool? disableInput;
        WaitAnimationType animationType;

        public OverlayWindowOptions() {
            // Fading follows WindowsFormsSettings.AnimationMode as read at construction. Changing
            // that setting later does not update existing options.
            fadeIn = WindowsFormsSettings.AnimationMode != AnimationMode.Disabled;
            fadeOut = WindowsFormsSettings.AnimationMode != AnimationMode.Disabled;
            backColor = Color.Empty;
            foreColor = Color.Empty;
            opacity = null;
            startupDelay = -1;
            image = null;
            customPainter = null;
            skinName = string.Empty;
            rotationParameters = null;
            imageSize = Size.Empty;
            useDirectX = null;
            disableInput = null;
            TrackOwnerBounds = null;
            animationType = WaitAnimationType.Image;
        }
        /// <summary>
        /// Every argument defaults to null, and a null argument keeps the value set by this(). For
        /// example, new OverlayWindowOptions(opacity: 0.5) changes only Opacity.
        /// </summary>
        public OverlayWindowOptions(bool? fadeIn = null, bool? fadeOut = null, Color? backColor = null, Color? foreColor = null, double? opacity = null, Image image = null, IOverlayWindowPainter customPainter = null, string skinName = null, ImageRotationParams? rotationParameters = null, int? startupDelay = null, Size? imageSize = null, WaitAnimationType? animationType = null, LineAnimationParams? lineAnimationParameters = null, bool? useDirectX = null, bool? disableInput = null, bool? trackOwnerBounds = null) : this() {
            if(fadeIn.HasValue)
                FadeIn = fadeIn.Value;
            if(fadeOut.HasValue)
                FadeOut = fadeOut.Value;
            if(backColor.HasValue)
                BackColor = backColor.Value;
            if(foreColor.HasValue)
                ForeColor = foreColor.Value;
            if(image != null)
                Image = image;
            if(customPainter != null)
                CustomPainter = customPainter;
            // This assignment goes through the Opacity setter, so an out-of-range argument is
            // clamped here too.
            if(opacity.HasValue)
                Opacity = opacity.Value;
            if(startupDelay.HasValue)
                StartupDelay = startupDelay.Value;
            if(skinName != null)
                SkinName = skinName;
            if(rotationParameters.HasValue)
                RotationParameters = rotationParameters.Value;
            if(imageSize.HasValue)
                ImageSize = imageSize.Value;
            if(animationType.HasValue)
                AnimationType = animationType.Value;
            if(lineAnimationParameters.HasValue)
                LineAnimationParameters = lineAnimationParameters;
            // These three values are nullable in the options as well, so they are copied as given,
            // including null.
            this.useDirectX = useDirectX;
            this.disableInput = disableInput;
            TrackOwnerBounds = trackOwnerBounds;
       }

        public bool FadeIn { get { return fadeIn; } set { fadeIn = value; } }
        public bool FadeOut { get { return fadeOut; } set { fadeOut = value; } }
        public Color BackColor { get { return backColor; } set { backColor = value; } }
        public Color ForeColor { get { return foreColor; } set { foreColor = value; } }
        public double? Opacity { get { return opacity; } set { 
            // Clamps the value to the range 0 to 1: 1.5 becomes 1.0 and -0.2 becomes 0.0. A null
            // value is stored unchanged.
            if(value != null) {
                if(value.Value > 1D)
                    value = 1.0;
                if(value.Value < 0D)
                    value = 0.0;
            }
            opacity = value; 
        } }
        public int StartupDelay { get { return startupDelay; } set { startupDelay = value; } }
        public Image Image { get { return image; } set { image = value; } }
        public IOverlayWindowPainter CustomPainter { get { return customPainter; } set { customPainter = value; } }
        public string SkinName { get { return skinName; } set { skinName = value; } }
        public ImageRotationParams? RotationParameters { get { return rotationParameters; } set { rotationParameters = value; } }
        public Size ImageSize { get { return imageSize; } set { imageSize = value; } }
        public WaitAnimationType AnimationType { get { return animationType; } set { animationType = value; } }
        public bool? UseDirectX { 
            get { return useDirectX; }
            set { useDirectX = value; } 
        }
        public bool? DisableInput { get { 
            return disableInput; 
        } set { 
            disableInput = value; 
        } }
        public bool? TrackOwnerBounds { get; set; }
        public LineAnimationParams? LineAnimationParameters { get { return lineAnimationParameters; } set { lineAnimationParameters = value; } }
        /// <summary>
        /// Browsable(false) and EditorBrowsable(Never) hide this property from the property grid
        /// and from code completion.
        /// </summary>
        [System.ComponentModel.DXHelpExcludeAttribute(true), System.ComponentModel.Browsable(false), System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public bool ForceUseSkinLoadingElement { get; set; }

        static OverlayWindowOptions _default;
        /// <summary>
        /// The instance is created on first access and then reused, so every caller of Default
        /// shares, and can change, the same object.
        /// </summary>
        public static OverlayWindowOptions Default {
            get {
                if(_default == null)
                    _default = CreateDefaultWindowOptions();
                return _default;
            }
        }
        static OverlayWindowOptions CreateDefaultWindowOptions() {
            return new OverlayWindowOptions();
        }
    }
}
