/*
 * Adds three appearance settings (image alignment, an animation switch and glyph skinning) to
 * image options and ties them into the base class's copy, reset and serialization hooks. Property
 * setters go through SetValue, while AssignCore, ResetCore and the two internal update methods
 * write the fields directly. The update methods swap in a new raster or SVG image inside a
 * BeginUpdate/CancelUpdate pair.
 */
using System.Drawing;
using DevExpress.Utils;
using System.ComponentModel;
using DevExpress.Utils.Filtering;
using DevExpress.Utils.Extensions;
using DevExpress.Utils.Svg;
using DevExpress.UserSkins;
using DevExpress.Utils.Text;
using DevExpress.Data.Filtering;
using DevExpress.Utils.Internal;
using DevExpress.Utils.Filtering.Internal;
using DevExpress.Utils.Gesture;
namespace DevExpress.XtraEditors.Repository {
    public class ContextImageOptions : ImageOptions {
        /// <summary>
        /// These defaults (Near, Default, Default) are repeated in the DefaultValue attributes,
        /// ResetCore and ShouldSerializeCore; all four places must change together.
        /// </summary>
        private ContextImageAlignment alignmentCore = ContextImageAlignment.Near;
        DefaultBoolean allowChangeAnimationCore = DefaultBoolean.Default;
        DefaultBoolean allowGlyphSkinningCore = DefaultBoolean.Default;
        [DefaultValue(ContextImageAlignment.Near), Description(""), Category("Appearance")]
        public ContextImageAlignment Alignment {
            get { return alignmentCore; }
            set { SetValue(ref alignmentCore, value, "Alignment"); }
        }

        [DefaultValue(DefaultBoolean.Default), Description(""), Category("Appearance")]
        public DefaultBoolean AllowChangeAnimation {
            get { return allowChangeAnimationCore; }
            set { SetValue(ref allowChangeAnimationCore, value, "AllowChangeAnimation"); }
        }
        [DefaultValue(DefaultBoolean.Default), Description(""), Category("Appearance")]
        public virtual DefaultBoolean AllowGlyphSkinning {
            get { return allowGlyphSkinningCore; }
            set { SetValue(ref allowGlyphSkinningCore, value, "AllowGlyphSkinning"); }
        }
        protected override void AssignCore(ImageOptions source) {
            base.AssignCore(source);
            // A plain ImageOptions source copies only the base settings and leaves these three
            // fields unchanged.
            if (source is ContextImageOptions) {
                ContextImageOptions assign = source as ContextImageOptions;
                alignmentCore = assign.Alignment;
                allowChangeAnimationCore = assign.AllowChangeAnimation;
                allowGlyphSkinningCore = assign.AllowGlyphSkinning;
            }
        }
        protected override void ResetCore() {
            base.ResetCore();
            alignmentCore = ContextImageAlignment.Near;
            allowChangeAnimationCore = DefaultBoolean.Default;
            allowGlyphSkinningCore = DefaultBoolean.Default;
        }
        /// <summary>
        /// True if the base has changes or any of the three fields differs from its default; for
        /// example, Alignment set away from Near alone makes this true.
        /// </summary>
        protected override bool ShouldSerializeCore() {
            return base.ShouldSerializeCore() ||
                Alignment != ContextImageAlignment.Near ||
                AllowChangeAnimation != DefaultBoolean.Default ||
                AllowGlyphSkinning != DefaultBoolean.Default;
        }
        internal void UpdateAutoFilterImage(Image image, ContextImageAlignment alignment = ContextImageAlignment.Near) {
            BeginUpdate();
            // Calls base.ResetCore rather than this override, so AllowChangeAnimation and
            // AllowGlyphSkinning keep their values while the base image settings are cleared.
            base.ResetCore();
            ImageCore = image;
            alignmentCore = alignment;
            CancelUpdate();
        }
        internal void UpdateAutoFilterSvgImage(SvgImage svgImage, Size svgImageSize, ContextImageAlignment alignment = ContextImageAlignment.Near) {
            BeginUpdate();
            // As in UpdateAutoFilterImage, only base state is reset before the SVG image, its size
            // and the alignment are set.
            base.ResetCore();
            SvgImageCore = svgImage;
            SvgImageSize = svgImageSize;
            alignmentCore = alignment;
            CancelUpdate();
        }
    }
}
