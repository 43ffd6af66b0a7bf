/*
 * Holds the indicator settings for step progress bar items: the diameter, the draw modes for the
 * active and inactive states, the image-trimming flag and the per-state images. Each setter
 * ignores a value equal to the current one; otherwise it calls OnPropertiesChanged. Changes raised
 * by the image options collection are forwarded the same way through OnImageOptionsChanged.
 * Combine treats 0 and Default as "not set" and lays only the set values of another instance over
 * this one. Dispose detaches from the image collection and releases it.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.ComponentModel;
    using DevExpress.Utils;
    using DevExpress.Utils.Design;
    using DevExpress.XtraEditors.Registrator;
    using DevExpress.Utils.Extensions;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Serializing;
    using DevExpress.Utils.Design.SvgPalettes;
    using DevExpress.Utils.Translation;
    using DevExpress.Utils.Gesture;

    public class StepProgressBarIndicatorOptions : StepProgressBarOptionsBase {
        /// <summary>
        /// Indicator diameter. 0 is the default value, and Combine treats it as unset.
        /// </summary>
        int width;
        StepProgressBarImageOptionsCollection imageOptions;
        IndicatorDrawMode activeStateDrawMode;
        IndicatorDrawMode inactiveStateDrawMode;
        DefaultBoolean autoFitImage;

        /// <summary>
        /// The image collection is created with the same Owner. It is subscribed at once, so every
        /// image change reaches OnPropertiesChanged.
        /// </summary>
        internal StepProgressBarIndicatorOptions(IStepProgressBarItemOptionsOwner owner, bool isNeedCallChanged) : base(owner, isNeedCallChanged) {
            this.width = 0;
            this.imageOptions = CreateIndicatorImageOptions();
            this.imageOptions.Changed += OnImageOptionsChanged;
            this.activeStateDrawMode = IndicatorDrawMode.Default;
            this.inactiveStateDrawMode = IndicatorDrawMode.Default;
            this.autoFitImage = DefaultBoolean.Default;
        }

        [DefaultValue(0), DXCategory(CategoryName.Layout), Description("Gets or sets the item indicator diameter."), Localizable(true)]
        public int Width {
            get { return width; }
            set {
                // Comparing first keeps a reassignment of the same diameter from raising a change
                // notification.
                if(Width == value)
                    return;
                width = value;
                OnPropertiesChanged();
            }
        }
        [DefaultValue(IndicatorDrawMode.Default), DXCategory(CategoryName.Appearance), Description("Gets or sets the indicator draw mode. This mode is in effect when the item is in the Active state."), Localizable(true)]
        public IndicatorDrawMode ActiveStateDrawMode {
            get { return activeStateDrawMode; }
            set {
                if(ActiveStateDrawMode == value)
                    return;
                activeStateDrawMode = value;
                OnPropertiesChanged();
            }
        }

        [DefaultValue(IndicatorDrawMode.Default), DXCategory(CategoryName.Appearance), Description("Gets or sets the indicator draw mode. This mode is in effect when the item is in the Inactive state."), Localizable(true)]
        public IndicatorDrawMode InactiveStateDrawMode {
            get { return inactiveStateDrawMode; }
            set {
                if(InactiveStateDrawMode == value)
                    return;
                inactiveStateDrawMode = value;
                OnPropertiesChanged();
            }
        }

        /// <summary>
        /// Hidden from the designer and from serialization. AutoCropImage exposes the same field
        /// under the visible name.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DefaultValue(DefaultBoolean.Default), DXCategory(CategoryName.Appearance), Description("Gets or sets whether transparent pixels around the indicator’s image are trimmed.")]
        public DefaultBoolean AutoFitImage {
            get { return autoFitImage; }
            set {
                if(AutoFitImage == value)
                    return;
                autoFitImage = value;
                OnPropertiesChanged();
            }
        }

        /// <summary>
        /// Forwards both get and set to AutoFitImage. The two names therefore share one value and
        /// one change path.
        /// </summary>
        [DefaultValue(DefaultBoolean.Default), DXCategory(CategoryName.Appearance), Description("")]
        public DefaultBoolean AutoCropImage {
            get { return AutoFitImage; }
            set { AutoFitImage = value; }
        }

        /// <summary>
        /// Copies only source values that differ from their defaults. For example, a source Width
        /// of 0 leaves this Width unchanged, while a source Width of 24 sets it to 24 and raises a
        /// change. The images are combined before the scalar properties.
        /// </summary>
        internal void Combine(StepProgressBarIndicatorOptions source) {
            ImageOptions.Combine(source.ImageOptions);
            if(source.Width != 0) Width = source.Width;
            if(source.ActiveStateDrawMode != IndicatorDrawMode.Default) ActiveStateDrawMode = source.ActiveStateDrawMode;
            if(source.InactiveStateDrawMode != IndicatorDrawMode.Default) InactiveStateDrawMode = source.InactiveStateDrawMode;
            if(source.AutoFitImage != DefaultBoolean.Default) AutoFitImage = source.AutoFitImage;
        }
        /// <summary>
        /// Both per-state image properties read from the single ImageOptions collection and keep no
        /// storage of their own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory(CategoryName.Appearance), Description("Gets or sets the indicator image. This image is displayed only when the item is in the Active state."), Localizable(true)]
        public ImageListImageOptions ActiveStateImageOptions {
            get { return ImageOptions.ActiveStateImageOptions; }
        }
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content), DXCategory(CategoryName.Appearance), Description("Gets or sets the indicator image. This image is displayed only when the item is inactive."), Localizable(true)]
        public ImageListImageOptions InactiveStateImageOptions {
            get { return ImageOptions.InactiveStateImageOptions; }
        }
        internal StepProgressBarImageOptionsCollection ImageOptions {
            get { return imageOptions; }
        }
        StepProgressBarImageOptionsCollection CreateIndicatorImageOptions() {
            return new StepProgressBarImageOptionsCollection(Owner);
        }

        /// <summary>
        /// Turns any change in the image collection into a change of these options.
        /// </summary>
        void OnImageOptionsChanged(object sender, EventArgs e) {
            OnPropertiesChanged();
        }
        /// <summary>
        /// The handler is detached before the collection is released. After disposal ImageOptions
        /// is null, so the members that read it need an undisposed instance.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(disposing) {
                if(imageOptions != null) {
                    imageOptions.Changed -= OnImageOptionsChanged;
                    imageOptions.Dispose();
                }
                imageOptions = null;
            }
            base.Dispose(disposing);
        }
        /// <summary>
        /// Forwarded to the image collection. This class keeps no scale factor of its own.
        /// </summary>
        internal void SetDpiScaleFactor(float scaleFactor) { 
            ImageOptions.SetDpiScaleFactor(scaleFactor);
        }
    }
}
