/*
 * Image options for a single tab page. The image collection is resolved through the owning page's
 * Images. Changes are reported back to the page, and two page-specific settings, glyph skinning
 * and padding, take part in Assign, Reset and serialization. Disposing releases the owner. After
 * that, no collection is returned and no notifications are sent.
 */
using DevExpress.Utils;
using DevExpress.Utils.DPI;
using System.ComponentModel;

namespace DevExpress.XtraTab {
    public class XtraTabPageImageOptions : ImageCollectionImageOptions {
        XtraTabPage owner;
        /// <summary>
        /// Starts at DefaultBoolean.Default, which ShouldSerializeCore treats as the unchanged
        /// value.
        /// </summary>
        DefaultBoolean allowGlyphSkinningCore;
        System.Windows.Forms.Padding paddingCore;
        public XtraTabPageImageOptions(XtraTabPage owner) {
            this.owner = owner;
            this.allowGlyphSkinningCore = DefaultBoolean.Default;
        }
        /// <summary>
        /// Clearing the owner here is what disables every later notification and the image
        /// collection lookup.
        /// </summary>
        protected override void OnDisposing() {
            base.OnDisposing();
            this.owner = null;
        }
        protected override object GetImageCollection() {
            if(owner == null) return null;
            return owner.Images;
        }
        /// <summary>
        /// Each property change reported by the base is also forwarded to the owning page, if there
        /// still is one.
        /// </summary>
        protected override void OnObjectChanged(string propertyName, bool imageSizeChanged = false) {
            base.OnObjectChanged(propertyName, imageSizeChanged);
            if(this.owner != null)
                this.owner.OnImageOptionsChanged();
        }
        /// <summary>
        /// Passed as the change callback when either custom property is set through SetValue.
        /// </summary>
        protected virtual void NotifyPageChanged() {
            if(owner != null) owner.OnPageChanged();
        }
        [DefaultValue(DefaultBoolean.Default)]
        [Category("Behavior")]
        [Description("")]
        public DefaultBoolean AllowGlyphSkinning {
            get { return allowGlyphSkinningCore; }
            set {
                SetValue<DefaultBoolean>(ref allowGlyphSkinningCore, value, nameof(AllowGlyphSkinning), NotifyPageChanged);
            }
        }
        [Category("Appearance"), Description("")]
        public System.Windows.Forms.Padding Padding {
            get { return paddingCore; }
            set { SetValue(ref paddingCore, value, nameof(Padding), NotifyPageChanged); }
        }
        /// <summary>
        /// Follows the WinForms designer naming pattern for Padding: Empty is treated as the
        /// default and is not serialized.
        /// </summary>
        bool ShouldSerializePadding() {
            return Padding != System.Windows.Forms.Padding.Empty;
        }
        void ResetPadding() {
            Padding = System.Windows.Forms.Padding.Empty;
        }
        /// <summary>
        /// Copies the backing fields directly rather than through the setters, so no page
        /// notification is raised for these two values. A source of another ImageOptions type
        /// leaves them as they were.
        /// </summary>
        protected override void AssignCore(ImageOptions source) {
            base.AssignCore(source);
            if(source is XtraTabPageImageOptions) {
                XtraTabPageImageOptions o = source as XtraTabPageImageOptions;
                allowGlyphSkinningCore = o.AllowGlyphSkinning;
                paddingCore = o.Padding;
            }
        }
        /// <summary>
        /// Resets the fields directly, again without calling NotifyPageChanged.
        /// </summary>
        protected override void ResetCore() {
            base.ResetCore();
            allowGlyphSkinningCore = DefaultBoolean.Default;
            paddingCore = System.Windows.Forms.Padding.Empty;
        }
        /// <summary>
        /// Serialization is needed when the base requires it or when either custom setting differs
        /// from its default.
        /// </summary>
        protected override bool ShouldSerializeCore() {
            return base.ShouldSerializeCore() ||
                AllowGlyphSkinning != DefaultBoolean.Default || 
                ShouldSerializePadding();
        }
        /// <summary>
        /// Overwrites the field with the scaled current value, without notifying the page. Each
        /// call scales whatever padding is stored at that moment.
        /// </summary>
        public void ScalePadding(ScaleHelper scaleHelper) {
            paddingCore = scaleHelper.ScalePadding(paddingCore);
        }
    }
}
