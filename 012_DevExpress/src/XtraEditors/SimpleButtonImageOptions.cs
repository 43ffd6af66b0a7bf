/*
 * Holds a simple button's image settings: where the image sits, how it aligns to the text, the
 * image list, the indent and glyph skinning. Each setter routes through SetValue with the property
 * name. AssignCore, ResetCore and ShouldSerializeCore all use the same defaults as the constructor
 * and field initializers, so copying, resetting and serialization stay consistent. The skin
 * product and element name, Bars and SkinButton by default, are exposed to the skin system through
 * ISkinElementDataProvider.
 */
using System.ComponentModel;
using System.Drawing.Design;
using DevExpress.Skins;
using DevExpress.Utils;
namespace DevExpress.XtraEditors {
    public class SimpleButtonImageOptions : ImageCollectionImageOptions, ISkinElementDataProvider {
        ImageLocation locationCore;
        ImageAlignToText imageToTextAlignmentCore;
        object imageListCore;
        protected internal SkinProductId ProductId {
            get;
            set;
        }
        protected internal string ElementName {
            get;
            set;
        }
        /// <summary>
        /// -1 is the default indent; ResetCore restores it and ShouldSerializeCore treats it as
        /// unchanged.
        /// </summary>
        int imageToTextIndentCore = -1;
        DefaultBoolean allowGlyphSkinningCore = DefaultBoolean.Default;
        public SimpleButtonImageOptions() {
            this.locationCore = DefaultLocation;
            this.ProductId = SkinProductId.Bars;
            this.ElementName = CommonSkins.SkinButton;
        }
        /// <summary>
        /// Virtual so subclasses can pick another default; the constructor, ResetCore and
        /// ShouldSerializeCore all read it, so a Location equal to it is not serialized.
        /// </summary>
        protected virtual ImageLocation DefaultLocation { get { return ImageLocation.Default; } }
        [
        DefaultValue(ImageLocation.Default), Description("")
        ]
        public virtual ImageLocation Location {
            get { return locationCore; }
            set {
                SetValue(ref this.locationCore, value, "Location");
            }
        }
        [
        DefaultValue(ImageAlignToText.None), Description("")
]
        public virtual ImageAlignToText ImageToTextAlignment {
            get { return imageToTextAlignmentCore; }
            set {
                SetValue(ref imageToTextAlignmentCore, value, "ImageToTextAlignment");
            }
        }
        [
        DefaultValue(null), Description("")
]
        public virtual object ImageList {
            get { return imageListCore; }
            set {
                SetValue(ref imageListCore, value, "ImageList");
            }
        }
        /// <summary>
        /// Supplies the image list to the base class, which resolves ImageIndex against it.
        /// </summary>
        protected override object GetImageCollection() {
            return imageListCore;
        }
        [
        Description(""),
        ]
        public override int ImageIndex {
            get {
                return base.ImageIndex;
            }
            set {
                base.ImageIndex = value;
            }
        }
        [
        DefaultValue(-1), Description("")
]
        public int ImageToTextIndent {
            get { return imageToTextIndentCore; }
            set {
                SetValue(ref imageToTextIndentCore, value, "ImageToTextIndent");
            }
        }
        [
        DefaultValue(DefaultBoolean.Default), Description("Gets or sets whether the current SimpleButton icon should be painted with the button’s fore color.")
]
        public DefaultBoolean AllowGlyphSkinning {
            get { return allowGlyphSkinningCore; }
            set {
                SetValue(ref allowGlyphSkinningCore, value, "AllowGlyphSkinning");
            }
        }
        /// <summary>
        /// Writes the backing fields directly instead of calling SetValue. The extra fields are
        /// copied only when the source is a SimpleButtonImageOptions; for any other source, just
        /// the base settings are taken.
        /// </summary>
        protected override void AssignCore(ImageOptions source) {
            base.AssignCore(source);
            if(source is SimpleButtonImageOptions) {
                SimpleButtonImageOptions so = source as SimpleButtonImageOptions;
                allowGlyphSkinningCore = so.AllowGlyphSkinning;
                imageToTextIndentCore = so.ImageToTextIndent;
                imageListCore = so.ImageList;
                imageToTextAlignmentCore = so.ImageToTextAlignment;
                locationCore = so.Location;
            }
        }
        /// <summary>
        /// Restores the same values as the constructor and field initializers; ProductId and
        /// ElementName are left unchanged.
        /// </summary>
        protected override void ResetCore() {
            base.ResetCore();
            this.locationCore = DefaultLocation;
            imageToTextAlignmentCore = ImageAlignToText.None;
            this.allowGlyphSkinningCore = DefaultBoolean.Default;
            this.imageListCore = null;
            this.imageToTextIndentCore = -1;
        }
        /// <summary>
        /// Example: with only ImageToTextIndent set to 5, the indent check alone makes this true.
        /// ImageList is not part of this check.
        /// </summary>
        protected override bool ShouldSerializeCore() {
            return base.ShouldSerializeCore() || Location != DefaultLocation
                || ImageToTextAlignment != ImageAlignToText.None
                || AllowGlyphSkinning != DefaultBoolean.Default
                || ImageToTextIndent != -1;
        }
        /// <summary>
        /// Explicit implementations expose the protected internal properties to the skin system.
        /// </summary>
        DevExpress.Skins.SkinProductId ISkinElementDataProvider.ProductId {
            get { return ProductId; }
        }
        string ISkinElementDataProvider.ElementName {
            get { return ElementName; }
        }
    }
}
