/*
 * Holds one content block of a step progress bar item: a caption, a description, image options for
 * the active and inactive states, and appearance settings. Every change to text or images passes
 * through the virtual OnPropertiesChanged to the owning item. Appearance changes go straight to
 * the item. The view info is created lazily on first access and then reused, and Dispose detaches
 * both change handlers before disposing the image options and appearance.
 */
namespace DevExpress.XtraEditors {
    using System;
    using System.ComponentModel;
    using DevExpress.Utils;
    using DevExpress.Utils.Controls;
    using DevExpress.Utils.Drawing;
    using DevExpress.Utils.Serializing;
    using DevExpress.XtraEditors.ViewInfo;
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class StepProgressBarItemContentBlock : IDisposable {
        readonly StepProgressBarItem item;
        string caption;
        string description;
        readonly StepProgressBarImageOptionsCollection imageOptions;
        readonly StepProgressBarContentBlockAppearance appearance;
        StepProgressBarItemContentBlockViewInfo viewInfo;
        /// <summary>
        /// The virtual CreateImageOptions and CreateAppearance overrides run here, before any
        /// derived constructor body, and their Changed events are wired immediately. A null item is
        /// tolerated by the null-conditional notifications.
        /// </summary>
        public StepProgressBarItemContentBlock(StepProgressBarItem item) {
            this.item = item;
            this.caption = string.Empty;
            this.description = string.Empty;
            this.imageOptions = CreateImageOptions();
            this.imageOptions.Changed += OnImageOptionsChanged;
            this.appearance = CreateAppearance();
            this.appearance.Changed += OnAppearanceChanged;
        }
        #region Content
        [
        DefaultValue(""), XtraSerializableProperty(),
        DXCategory("Appearance"),
        LocalizableAttribute(true),
        Description("Gets or sets the content block caption.")
        ]
        public string Caption {
            get { return caption; }
            set {
                // Assigning an equal string returns early, so no notification reaches the item.
                // Null and "" are not equal here, so switching between them still notifies.
                if(Caption == value)
                    return;
                caption = value;
                OnPropertiesChanged();
            }
        }
        [
        DefaultValue(""), XtraSerializableProperty(),
        DXCategory("Appearance"),
        LocalizableAttribute(true),
        Description("Gets or sets the content block description.")
        ]
        public string Description {
            get { return description; }
            set {
                // Same rule as Caption: only a real change forwards OnPropertiesChanged to the
                // item.
                if(Description == value)
                    return;
                description = value;
                OnPropertiesChanged();
            }
        }
        [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        DXCategory("Appearance"),
        LocalizableAttribute(true),
        Description("Allows you to assign a vector or raster image that this content block shows when a parent item is Active.")
        ]
        public ImageListImageOptions ActiveStateImageOptions {
            // Read-only view into the shared image options collection. The designer serializes its
            // contents rather than replacing the object.
            get { return ImageOptions.ActiveStateImageOptions; }
        }
        [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        DXCategory("Appearance"),
        LocalizableAttribute(true),
        Description("Allows you to assign a vector or raster image that this content block shows when a parent item is Inactive.")
        ]
        public ImageListImageOptions InactiveStateImageOptions {
            get { return ImageOptions.InactiveStateImageOptions; }
        }
        #endregion
        #region Images
        internal StepProgressBarImageOptionsCollection ImageOptions { get { return imageOptions; } }
        protected virtual StepProgressBarImageOptionsCollection CreateImageOptions() {
            return new StepProgressBarImageOptionsCollection(Item);
        }
        /// <summary>
        /// Routes image changes through the virtual OnPropertiesChanged, so derived blocks can
        /// react to them.
        /// </summary>
        void OnImageOptionsChanged(object sender, EventArgs e) {
            OnPropertiesChanged();
        }
        #endregion
        #region Appearance
        [
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
        DXCategory("Appearance"),
        Description("Provides access to content block appearance settings. See the StepProgressBar class description for information on how to set up item appearance settings at different levels.")
        ]
        public StepProgressBarContentBlockAppearance Appearance {
            get { return appearance; }
        }
        protected virtual StepProgressBarContentBlockAppearance CreateAppearance() {
            return new StepProgressBarContentBlockAppearance();
        }
        /// <summary>
        /// Appearance changes call the item directly and bypass the virtual OnPropertiesChanged, so
        /// overrides of that method do not see them.
        /// </summary>
        void OnAppearanceChanged(object sender, EventArgs e) {
            Item?.OnPropertiesChanged();
        }
        #endregion
        protected internal virtual void OnPropertiesChanged() {
            Item?.OnPropertiesChanged();
        }
        /// <summary>
        /// Built by CreateViewInfo on first access and cached, so every later caller shares the
        /// same instance.
        /// </summary>
        protected internal StepProgressBarItemContentBlockViewInfo ViewInfo {
            get {
                if(viewInfo == null)
                    viewInfo = CreateViewInfo();
                return viewInfo;
            }
        }
        protected virtual StepProgressBarItemContentBlockViewInfo CreateViewInfo() {
            return new StepProgressBarItemContentBlockViewInfo(this);
        }
        public void Dispose() {
            Dispose(true);
        }
        public override string ToString() {
            return OptionsHelper.GetObjectText(this);
        }
        /// <summary>
        /// Handlers are removed before disposal so that a Changed event raised during disposal does
        /// not reach the item.
        /// </summary>
        protected virtual void Dispose(bool disposing) {
            if (disposing) {
                if (imageOptions != null) {
                    imageOptions.Changed -= OnImageOptionsChanged;
                    imageOptions.Dispose();
                }
                Appearance.Changed -= OnAppearanceChanged;
                Appearance.Dispose();
            }
        }
        /// <summary>
        /// True only when caption and description are both null or empty and the image options
        /// report no image. For example, an empty caption with the description "Done" is not empty.
        /// </summary>
        [Browsable(false)]
        public bool IsEmpty {
            get { return string.IsNullOrEmpty(Caption) && string.IsNullOrEmpty(Description) && !ImageOptions.HasImage(); }
        }
        internal StepProgressBarItem Item { get { return item; } }
    }
}
