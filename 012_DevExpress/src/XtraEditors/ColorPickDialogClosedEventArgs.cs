/*
 * Holds the settings and event data for a color selection dialog. ColorPickDialogClosedEventArgs
 * carries the DialogResult the dialog closed with. ColorDialogOptions is an expandable designer
 * object whose constructor, Reset and ShouldSerialize share the same defaults: all tabs, default
 * arrows, transparency and preview on, web-safe button off, and no icon. It owns one
 * ColorDialogFormIconOptions instance, created through an overridable factory and released by
 * Dispose. FormIcon is only a pass-through to that instance's Icon.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Security.Permissions;
using System.Windows.Forms;

namespace DevExpress.XtraEditors {
    public class ColorPickDialogClosedEventArgs : EventArgs {
        DialogResult result;

        /// <summary>
        /// The result is fixed at construction and is read-only afterwards.
        /// </summary>
        public ColorPickDialogClosedEventArgs(DialogResult result) {
            this.result = result;
        }

        public DialogResult Result { get { return result; } }
    }
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class ColorDialogOptions : IDisposable {
        /// <summary>
        /// Guards Dispose so that a second call does nothing.
        /// </summary>
        bool isDisposed;
        /// <summary>
        /// Created once in the constructor and never replaced, so Assign copies into this instance
        /// instead of swapping in another object.
        /// </summary>
        ColorDialogFormIconOptions formIconOptions;
        public ColorDialogOptions() {
            ShowTabs = ShowTabs.All;
            ShowArrows = ShowArrows.Default;
            AllowTransparency = true;
            ShowPreview = true;
            ShowMakeWebSafeButton = false;
            // CreateFormIconOptions is virtual and is called from the constructor, so an override
            // runs before any derived constructor body has executed.
            formIconOptions = CreateFormIconOptions();
        }

        public void Dispose() {
            if(isDisposed) return;
            // Reset runs first and clears FormIcon through the icon options, before those options
            // are disposed.
            Reset();
            FormIconOptions.Dispose();
            isDisposed = true;
        }

        protected virtual ColorDialogFormIconOptions CreateFormIconOptions() { return new ColorDialogFormIconOptions(); }

        [
        DefaultValue(ShowTabs.All),
        Description("Gets or sets whether the RGB, HSB or both tabs (color models) are available."),
        DXCategory("Appearance")
        ]
        public virtual ShowTabs ShowTabs { get; set; }

        [
        DefaultValue(false),
        Description("Gets or sets whether the “Select Color” dialog contains the “Make Web-Safe” button."),
        DXCategory("Appearance")
        ]
        public virtual bool ShowMakeWebSafeButton { get; set; }

        [
        DefaultValue(true),
        Description("Gets or sets whether the dialog contains a preview box."),
        DXCategory("Appearance")
        ]
        public virtual bool ShowPreview { get; set; }

        [
        DefaultValue(true),
        Description("Gets or sets whether the dialog’s UI allows users to select a transparent color (set the transparency level)."),
        DXCategory("Appearance")
        ]
        public virtual bool AllowTransparency { get; set; }

        [
        DefaultValue(ShowArrows.Default),
        Description("Gets or sets whether the “Select Color” dialog contains titled arrows along the sides of color boxes."),
        DXCategory("Appearance")
        ]
        public virtual ShowArrows ShowArrows { get; set; }

        [
        Description("Provides access to the ColorPickEdit object’s settings that allow you to assign raster and vector images (instead of traditional .ico images) to the editor’s “More Colors…” dialog."),
        DXCategory("Appearance"),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        ]
        public ColorDialogFormIconOptions FormIconOptions {
            get { return formIconOptions; }
        }

        /// <summary>
        /// The designer persists the icon options only when they report a non-default state, and
        /// ResetFormIconOptions restores them.
        /// </summary>
        protected bool ShouldSerializeFormIconOptions() { return FormIconOptions.ShouldSerialize(); }
        void ResetFormIconOptions() { FormIconOptions.Reset(); }


        [
        DefaultValue(null),
        Description("Gets or sets the icon applied to the “Select Color” dialog."),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
        Browsable(false), EditorBrowsable(EditorBrowsableState.Never),
        DXCategory("Appearance")
        ]
        public virtual Icon FormIcon {
            // There is no separate field: reading or writing FormIcon goes straight to the icon
            // options' Icon. The property is hidden from the property grid and from the
            // serializer.
            get { return formIconOptions.Icon; }
            set { formIconOptions.Icon = value; }
        }

        internal bool ShouldSerialize() {
            // Returns true if any setting differs from the constructor defaults. FormIcon is
            // checked directly even though it is stored in the icon options.
            return ShowTabs != XtraEditors.ShowTabs.All ||
                   ShowArrows != XtraEditors.ShowArrows.Default ||
                   ShowMakeWebSafeButton != false ||
                   ShowPreview != true ||
                   AllowTransparency != true ||
                   FormIcon != null ||
                   FormIconOptions.ShouldSerialize();
        }
        public void Reset() {
            ShowTabs = XtraEditors.ShowTabs.All;
            ShowArrows = XtraEditors.ShowArrows.Default;
            AllowTransparency = true;
            ShowPreview = true;
            // Each value matches the default set in the constructor.
            FormIcon = null;
            ShowMakeWebSafeButton = false;
            FormIconOptions.Reset();
        }
        public virtual void Assign(ColorDialogOptions options) {
            ShowTabs = options.ShowTabs;
            ShowMakeWebSafeButton = options.ShowMakeWebSafeButton;
            ShowPreview = options.ShowPreview;
            AllowTransparency = options.AllowTransparency;
            ShowArrows = options.ShowArrows;
            // The icon options are copied before FormIcon, so the source's icon is assigned last
            // and overwrites whatever the options' Assign set.
            FormIconOptions.Assign(options.FormIconOptions);
            FormIcon = options.FormIcon;
        }
    }

    public class ColorDialogFormIconOptions : BaseFormIconOptions {
        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override Image LargeImage {
            get { return base.LargeImage; }
            // The setter ignores every assignment, so the large image always stays whatever the
            // base holds; the property is also hidden from designers and serialization.
            set { }
        }
    }
}
