/*
 * Stores four on/off flags, one each for the link, pressed, visited and disabled colours of a
 * hyperlink label, on top of the base label appearance options. Each setter reports a real change
 * through OnChanged, passing the option-name constant, the old value and the new value.
 * GetOptionValue maps those same constants back to the flags so that lookups by name reach them.
 * Reset, comparison and copying each handle the base options first and then the four flags.
 */
using System.ComponentModel;
using DevExpress.Utils;
using DevExpress.Utils.Controls;
using DevExpress.Utils.Serializing;
using DevExpress.XtraEditors.TextEditController;

namespace DevExpress.XtraEditors {
    public class HyperlinkLabelControlAppearanceOptions : LabelControlAppearanceOptions {
        /// <summary>
        /// All four flags start false, matching the DefaultValue(false) attributes on their
        /// properties.
        /// </summary>
        bool useLinkColor, usePressedColor, useVisitedColor, useDisabledColor;
        /// <summary>
        /// Restores the base options, then clears all four flags, which brings each property back
        /// to its declared default.
        /// </summary>
        protected override void ResetOptions() {
            base.ResetOptions();
            useLinkColor = false;
            usePressedColor = false;
            useVisitedColor = false;
            useDisabledColor = false;
        }
        /// <summary>
        /// Two option sets are equal only when the base options match, the other object is also
        /// this type, and all four flags agree. A plain LabelControlAppearanceOptions therefore
        /// never equals an instance of this class.
        /// </summary>
        public override bool IsEqual(AppearanceOptions options) {
            bool res = base.IsEqual(options);
            HyperlinkLabelControlAppearanceOptions opts = options as HyperlinkLabelControlAppearanceOptions;
            if(!res || opts == null) return false;
            return useLinkColor == opts.useLinkColor && usePressedColor == opts.usePressedColor &&
                   useDisabledColor == opts.useDisabledColor && useVisitedColor == opts.useVisitedColor;
        }

        /// <summary>
        /// Lookup by option name. Names not matched here fall through to the base class, so the
        /// base options stay reachable by name.
        /// </summary>
        protected override bool GetOptionValue(string name) {
            if(IsEqual(name, HyperlinkLabelControlAppearanceObject.optLinkColor)) return UseLinkColor;
            if(IsEqual(name, HyperlinkLabelControlAppearanceObject.optPressedColor)) return UsePressedColor;
            if(IsEqual(name, HyperlinkLabelControlAppearanceObject.optVisitedColor)) return UseVisitedColor;
            if(IsEqual(name, HyperlinkLabelControlAppearanceObject.optDisabledColor)) return UseDisabledColor;
            return base.GetOptionValue(name);
        }

        [DefaultValue(false), XtraSerializableProperty(), DXDisplayName(typeof(Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseLinkColor"), TypeConverter(typeof(Utils.Design.BooleanTypeConverter))]
        [Description("Gets or sets whether to use the HyperlinkLabelControlAppearanceObject.LinkColor property value.")]
        public virtual bool UseLinkColor {
            get { return useLinkColor; }
            set {
                // Setting the current value again returns early, so OnChanged fires only on a real
                // change, for example false to true.
                if(UseLinkColor == value) return;
                bool prev = UseLinkColor;
                useLinkColor = value;
                OnChanged(HyperlinkLabelControlAppearanceObject.optLinkColor, prev, UseLinkColor);
            }
        }

        [DefaultValue(false), XtraSerializableProperty(), DXDisplayName(typeof(Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UsePressedColor"), TypeConverter(typeof(Utils.Design.BooleanTypeConverter))]
        [Description("Gets or sets whether to use the HyperlinkLabelControlAppearanceObject.PressedColor property value.")]
        public virtual bool UsePressedColor {
            get { return usePressedColor; }
            set {
                // Same early return as UseLinkColor: no notification when the value is unchanged.
                if(UsePressedColor == value) return;
                bool prev = UsePressedColor;
                usePressedColor = value;
                OnChanged(HyperlinkLabelControlAppearanceObject.optPressedColor, prev, UsePressedColor);
            }
        }

        [DefaultValue(false), XtraSerializableProperty(), DXDisplayName(typeof(Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseVisitedColor"), TypeConverter(typeof(Utils.Design.BooleanTypeConverter))]
        [Description("Gets or sets whether to use the HyperlinkLabelControlAppearanceObject.VisitedColor property value.")]
        public virtual bool UseVisitedColor {
            get { return useVisitedColor; }
            set {
                // Unchanged assignments are ignored, so repeated sets raise no change
                // notification.
                if(UseVisitedColor == value) return;
                bool prev = UseVisitedColor;
                useVisitedColor = value;
                OnChanged(HyperlinkLabelControlAppearanceObject.optVisitedColor, prev, UseVisitedColor);
            }
        }

        [DefaultValue(false), XtraSerializableProperty(), DXDisplayName(typeof(Utils.ResFinder), "PropertyNamesRes", "DevExpress.XtraEditors.LabelControlAppearanceOptions.UseDisabledColor"), TypeConverter(typeof(Utils.Design.BooleanTypeConverter))]
        [Description("Gets or sets whether to use the HyperlinkLabelControlAppearanceObject.DisabledColor property value.")]
        public virtual bool UseDisabledColor {
            get { return useDisabledColor; }
            set {
                // Unchanged assignments are ignored, so repeated sets raise no change
                // notification.
                if(UseDisabledColor == value) return;
                bool prev = UseDisabledColor;
                useDisabledColor = value;
                OnChanged(HyperlinkLabelControlAppearanceObject.optDisabledColor, prev, UseDisabledColor);
            }
        }

        /// <summary>
        /// Copies the base options first. The four flags are copied only when the source is also
        /// this type; any other source leaves them as they were.
        /// </summary>
        public override void Assign(DevExpress.Utils.Controls.BaseOptions options) {
            base.Assign(options);
            HyperlinkLabelControlAppearanceOptions opts = options as HyperlinkLabelControlAppearanceOptions;
            if(opts != null) {
                // Writes the backing fields directly rather than through the setters, so these
                // four copies do not call OnChanged themselves.
                this.useLinkColor = opts.UseLinkColor;
                this.usePressedColor = opts.UsePressedColor;
                this.useVisitedColor = opts.UseVisitedColor;
                this.useDisabledColor = opts.UseDisabledColor;
            }
        }
    }
}
