/*
 * Defines a hyperlink-styled label, the per-state image options used by label controls, a
 * hypertext label editor and the argument object for finding list box items. HyperlinkLabelControl
 * supplies its own view info and appearance types. It clears cached link text when Text changes
 * and refreshes painting when link settings change. LabelControlImageOptions stores normal,
 * hovered, pressed and disabled images, indices and keys, and resolves them against the owner's
 * current ViewInfo.State, falling back to the normal value. Its changes reach the owner through
 * OnPropertiesChanged. HypertextLabel hit-tests the rendered text to open links on click and to
 * show a hand cursor, and ListBoxFindItemArgs reads item text and values from the list box on
 * demand by index.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevExpress.Utils;
using DevExpress.XtraEditors.ViewInfo;
using ToolboxIconsRootNamespaceClass = DevExpress.XtraEditors.ToolboxIcons.ToolboxIconsRootNS;

namespace DevExpress.XtraEditors {
    /// <summary>
    /// Label whose HasHyperlink is always true and whose HTML formatting is on by default; its
    /// AllowHtmlString is hidden from designers and serialization.
    /// </summary>
    [DXToolboxItem(DXToolboxItemKind.Free), ToolboxTabName("DX.24.1: Common Controls"), System.Drawing.ToolboxBitmap(typeof(ToolboxIconsRootNamespaceClass), "HyperlinkLabelControl.bmp")]
    public class HyperlinkLabelControl : LabelControl {
        /// <summary>
        /// Backing field for LinkBehavior; the enum's zero value is SystemDefault, which matches
        /// the DefaultValue attribute on the property.
        /// </summary>
        LinkBehavior linkBehavior;
        bool linkVisited;
        /// <summary>
        /// The returned view info type matters: OnTextChanged casts ViewInfo to
        /// HyperlinkLabelControlViewInfo, so an override returning another type would make that
        /// cast throw.
        /// </summary>
        protected override ViewInfo.BaseStyleControlViewInfo CreateViewInfo() { return new HyperlinkLabelControlViewInfo(this); }
        protected override void OnTextChanged(EventArgs e) {
            // ViewInfo can still be null while the control is being built, hence the check.
            // Setting HyperLinkText to null drops link text cached from the old Text, and this
            // happens before base.OnTextChanged runs.
            if(ViewInfo != null)
                ((HyperlinkLabelControlViewInfo)ViewInfo).HyperLinkText = null;
            base.OnTextChanged(e);
        }

		[DefaultValue(System.Windows.Forms.LinkBehavior.SystemDefault), Description("Gets or sets when links should be underlined."), DXCategory("Behavior")]
		public LinkBehavior LinkBehavior {
			get { return linkBehavior; }
			set {
				// Assigning the current value returns early, so OnPropertiesChanged is not raised
				// for no-op assignments.
				if(LinkBehavior == value) return;
				linkBehavior = value;
				OnPropertiesChanged();
			}
		}

        /// <summary>
        /// All three appearance events go to the same OnStyleChanged handler, so a plain change, a
        /// size change and a paint change each restyle the control.
        /// </summary>
        protected override DevExpress.Utils.AppearanceObject CreateAppearance() {
            HyperlinkLabelControlAppearanceObject app = new HyperlinkLabelControlAppearanceObject();
            app.Changed += new EventHandler(OnStyleChanged);
            app.SizeChanged += new EventHandler(OnStyleChanged);
            app.PaintChanged += new EventHandler(OnStyleChanged);
            return app;
        }

        protected override DevExpress.Utils.Text.StringInfo CalcStringInfoCore() {
            // Measures ViewInfo.DisplayText rather than the raw Text when a view info exists, so
            // the measured string is the one that is actually drawn.
            DevExpress.Utils.Text.StringInfo res = this.ViewInfo.CalcStringInfo((ViewInfo == null) ? Text : ViewInfo.DisplayText, false, LabelAutoSizeMode.Default, 10000, 0);
            return res;
        }

        protected override Size CalcContentSizeByTextSizeCore(LabelAutoSizeMode mode, string text) {
            // Uses the same DisplayText preference as CalcStringInfoCore, so content size and
            // string layout are based on the same text.
            return base.CalcContentSizeByTextSizeCore(mode, (ViewInfo == null) ? text : ViewInfo.DisplayText);
        }

        [Description("Provides access to appearance settings used to paint the HyperlinkLabelControl."), DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new HyperlinkLabelControlAppearanceObject Appearance { get { return base.Appearance as HyperlinkLabelControlAppearanceObject; } }
        [Description("Provides access to appearance settings used to paint the HyperlinkLabelControl when it is disabled."), DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new HyperlinkLabelControlAppearanceObject AppearanceDisabled { get { return base.AppearanceDisabled as HyperlinkLabelControlAppearanceObject; } }
        [Description("Provides access to appearance settings used to paint the HyperlinkLabelControl when it is hovered."), DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new HyperlinkLabelControlAppearanceObject AppearanceHovered { get { return base.AppearanceHovered as HyperlinkLabelControlAppearanceObject; } }
        [Description("Provides access to appearance settings used to paint the HyperlinkLabelControl when it is pressed."), DXCategory("Appearance"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public new HyperlinkLabelControlAppearanceObject AppearancePressed { get { return base.AppearancePressed as HyperlinkLabelControlAppearanceObject; } }

        [DXCategory("Appearance"), Description("This property is not supported by the HyperlinkLabelControl."), DefaultValue(true), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public override bool AllowHtmlString {
            get { return base.AllowHtmlString; }
            set { base.AllowHtmlString = value; }
        }

        protected override bool HasHyperlink {
            get { return true; }
        }

        /// <summary>
        /// Returns true, which keeps it consistent with the DefaultValue(true) declared on
        /// AllowHtmlString.
        /// </summary>
        protected override bool DefaultAllowHtmlString {
            get { return true; }
        }
		[DefaultValue(false), Description("Gets or sets whether to display links within a HyperlinkLabelControl as visited links."), DXCategory("Behavior")]
		public bool LinkVisited {
			get { return linkVisited; }
			// Changing this only affects painting, so the setter marks the paint appearance dirty
			// and calls LayoutChanged. LinkBehavior, by contrast, goes through
			// OnPropertiesChanged.
			set {
				if(LinkVisited == value) return;
				linkVisited = value;
				ViewInfo.SetPaintAppearanceDirty();
				LayoutChanged();
			}
        }
    }
    /// <summary>
    /// Image settings for a LabelControl. Each of the hovered, pressed and disabled states can set
    /// a direct image, an index or a key, and unset values fall back to the normal ImageIndex or
    /// ImageKey.
    /// </summary>
    public class LabelControlImageOptions : DevExpress.Utils.ImageOptions {
        LabelControl owner;
        Image hoveredImage, pressedImage, disabledImage;
        object images;
        int imageIndex, pressedImageIndex, hoveredImageIndex, disabledImageIndex;
        string imageKey, pressedImageKey, hoveredImageKey, disabledImageKey;
        /// <summary>
        /// MiddleCenter is the default, and ResetCore and ShouldSerializeCore use the same value.
        /// </summary>
        ContentAlignment alignment = ContentAlignment.MiddleCenter;
        public LabelControlImageOptions(LabelControl owner) {
            this.owner = owner;
            // An index of -1 means none is set for that state, and the state lookups then fall
            // back to ImageIndex.
            this.imageIndex = this.pressedImageIndex = this.hoveredImageIndex = this.disabledImageIndex = -1;
            this.imageKey = string.Empty;
            this.pressedImageKey = string.Empty;
            this.hoveredImageKey = string.Empty;
            this.disabledImageKey = string.Empty;
        }

        internal LabelControl Owner { get { return owner; } }
        [Description(""), DXCategory("Appearance"), DefaultValue((Image)null),
#pragma warning disable DX0001
        Editor("DevExpress.Utils.Design.DXImageEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor))]
#pragma warning restore DX0001
        public virtual Image HoveredImage {
            get { return hoveredImage; }
            // The direct state images go through OnImageChanged, while the indices and keys below
            // go through OnPropertyChanged.
            set { SetValue<Image>(ref hoveredImage, value, "HoveredImage", OnImageChanged); }
        }
        [Description(""), DXCategory("Appearance"), DefaultValue((Image)null),
#pragma warning disable DX0001
        Editor("DevExpress.Utils.Design.DXImageEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor))]
#pragma warning restore DX0001
        public virtual Image PressedImage {
            get { return pressedImage; }
            set { SetValue<Image>(ref pressedImage, value, "PressedImage", OnImageChanged); }
        }
        [Description(""), DXCategory("Appearance"), DefaultValue((Image)null),
#pragma warning disable DX0001
        Editor("DevExpress.Utils.Design.DXImageEditor, DevExpress.Design.v24.1, Version=24.1.9.0, Culture=neutral, PublicKeyToken=b88d1754d700e49a", typeof(System.Drawing.Design.UITypeEditor))]
#pragma warning restore DX0001
        public virtual Image DisabledImage {
            get { return disabledImage; }
            set { SetValue<Image>(ref disabledImage, value, "DisabledImage", OnImageChanged); }
        }
        [DefaultValue(null), DXCategory("Appearance"), Description(""),
        TypeConverter(typeof(DevExpress.Utils.Design.ImageCollectionImagesConverter))]
        public object Images {
            get {
                return GetImageCollection();
            }
            set {
                // Uses a reference comparison, so assigning the same collection again does not
                // notify the owner.
                if(images == value) return;
                images = value;
                OnPropertyChanged();
            }
        }
        /// <summary>
        /// Returns the stored field as it was assigned, and the Images getter reads through this
        /// method.
        /// </summary>
        protected override object GetImageCollection() { return images; }
        [DXCategory("Appearance"), DefaultValue(-1), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageIndexesEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual int ImageIndex {
            get { return imageIndex; }
            // Any negative value is stored as -1, so -5 becomes -1. This keeps the single -1 test
            // in GetImageIndex and ShouldSerializeCore valid for every negative input.
            set { SetValue<int>(ref imageIndex, value < 0 ? -1 : value, "ImageIndex", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(-1), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageIndexesEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual int HoveredImageIndex {
            get { return hoveredImageIndex; }
            set { SetValue<int>(ref hoveredImageIndex, value < 0 ? -1 : value, "HoveredImageIndex", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(-1), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageIndexesEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual int PressedImageIndex {
            get { return pressedImageIndex; }
            set { SetValue<int>(ref pressedImageIndex, value < 0 ? -1 : value, "PressedImageIndex", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(-1), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageIndexesEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual int DisabledImageIndex {
            get { return disabledImageIndex; }
            set { SetValue<int>(ref disabledImageIndex, value < 0 ? -1 : value, "DisabledImageIndex", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(""), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageKeysEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual string ImageKey {
            get { return imageKey; }
            // Keys are stored as given, without normalizing. GetImageKey and ShouldSerializeCore
            // treat null and empty strings alike as unset.
            set { SetValue<string>(ref imageKey, value, "ImageKey", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(""), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageKeysEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual string HoveredImageKey {
            get { return hoveredImageKey; }
            set { SetValue<string>(ref hoveredImageKey, value, "HoveredImageKey", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(""), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageKeysEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual string PressedImageKey {
            get { return pressedImageKey; }
            set { SetValue<string>(ref pressedImageKey, value, "PressedImageKey", OnPropertyChanged, (System.Action)null); }
        }
        [DXCategory("Appearance"), DefaultValue(""), Description(""),
        ImageList("Images"), Editor(typeof(DevExpress.Utils.Design.ImageKeysEditor), typeof(System.Drawing.Design.UITypeEditor))]
        public virtual string DisabledImageKey {
            get { return disabledImageKey; }
            set { SetValue<string>(ref disabledImageKey, value, "DisabledImageKey", OnPropertyChanged, (System.Action)null); }
        }
        /// <summary>
        /// Chooses the index for the owner's current state. For example, in the Hot state with
        /// HoveredImageIndex -1 and ImageIndex 3 it returns 3, and with HoveredImageIndex 5 it
        /// returns 5. States other than Hot, Pressed and Disabled, and the case of no owner or view
        /// info, return the normal index.
        /// </summary>
        protected override int GetImageIndex() {
            if(Owner == null || Owner.ViewInfo == null) return this.imageIndex;
            switch(Owner.ViewInfo.State) {
                case DevExpress.Utils.Drawing.ObjectState.Hot:
                    return HoveredImageIndex == -1 ? ImageIndex : HoveredImageIndex;
                case DevExpress.Utils.Drawing.ObjectState.Pressed:
                    return PressedImageIndex == -1 ? ImageIndex : PressedImageIndex;
                case DevExpress.Utils.Drawing.ObjectState.Disabled:
                    return DisabledImageIndex == -1 ? ImageIndex : DisabledImageIndex;
            }
            return ImageIndex;
        }
        /// <summary>
        /// Works like GetImageIndex but for keys: in the Pressed state an empty PressedImageKey
        /// falls back to ImageKey.
        /// </summary>
        protected override string GetImageKey() {
            if(Owner == null || Owner.ViewInfo == null) return ImageKey;
            switch(Owner.ViewInfo.State) {
                case DevExpress.Utils.Drawing.ObjectState.Hot:
                    return string.IsNullOrEmpty(HoveredImageKey) ? ImageKey : HoveredImageKey;
                case DevExpress.Utils.Drawing.ObjectState.Pressed:
                    return string.IsNullOrEmpty(PressedImageKey) ? ImageKey : PressedImageKey;
                case DevExpress.Utils.Drawing.ObjectState.Disabled:
                    return string.IsNullOrEmpty(DisabledImageKey) ? ImageKey : DisabledImageKey;
            }
            return ImageKey;
        }
        [DXCategory("Appearance"), DefaultValue(ContentAlignment.MiddleCenter), Description("")]
        public ContentAlignment Alignment {
            get { return alignment; }
            set {
                if(this.Alignment == value)
                    return;
                alignment = value;
                OnPropertyChanged();
            }
        }
        /// <summary>
        /// Returns true when a direct image exists for the given state, even if the base options
        /// have no image.
        /// </summary>
        internal bool GetHasImage(DevExpress.Utils.Drawing.ObjectState state) {
            if(GetImageBySpecificState(state) != null) return true;
            return HasImage;
        }
        /// <summary>
        /// Only Hot, Pressed and Disabled have their own images, so every other state gets null and
        /// callers fall back to the base image.
        /// </summary>
        Image GetImageBySpecificState(DevExpress.Utils.Drawing.ObjectState state) {
            switch(state) {
                case DevExpress.Utils.Drawing.ObjectState.Hot:
                    return HoveredImage;
                case DevExpress.Utils.Drawing.ObjectState.Pressed:
                    return PressedImage;
                case DevExpress.Utils.Drawing.ObjectState.Disabled:
                    return DisabledImage;
            }
            return null;
        }
        internal Image GetImageByState(DevExpress.Skins.ISkinProvider provider, DevExpress.Utils.Drawing.ObjectState state) {
            // A state-specific raster image is used only when no SVG image is set. Otherwise the
            // base image is rendered with the SVG palette for the given skin provider and state.
            if(!HasSvgImage) {
                Image im = GetImageBySpecificState(state);
                if(im != null) {
                    return im;
                }
            }
            return GetImage(DevExpress.Utils.Svg.SvgPaletteHelper.GetSvgPalette(provider, state));
        }
        internal Size GetImageSizeByState(DevExpress.Utils.Drawing.ObjectState state) {
            // Follows the same rule as GetImageByState, so the reported size matches the image
            // that will be drawn for that state.
            if(!HasSvgImage) {
                Image im = GetImageBySpecificState(state);
                if(im != null) {
                    return im.Size;
                }
            }
            return GetImageSize();
        }
        protected override void OnObjectChanged(string propertyName, bool imageSizeChanged = false) {
            base.OnObjectChanged(propertyName, imageSizeChanged);
            // After the base handling of a changed image property, the owner is notified so that
            // its layout and painting update.
            OnPropertyChanged();
        }
        void OnPropertyChanged() {
            // Does nothing while updates are locked, during disposal or without an owner, so
            // changes made then do not reach the owner from here.
            if(this.IsUpdateLocked || IsDisposing || Owner == null) return;
            Owner.OnPropertiesChanged();
        }
        protected override void ResetCore() {
            base.ResetCore();
            // Fields are assigned directly rather than through the setters, so resetting raises no
            // per-property notifications. The resulting values match the constructor defaults.
            this.hoveredImage = this.pressedImage = this.disabledImage = null;
            this.images = null;
            this.imageIndex = this.hoveredImageIndex = this.pressedImageIndex = this.disabledImageIndex = -1;
            this.imageKey = string.Empty;
            this.hoveredImageKey = string.Empty;
            this.pressedImageKey = string.Empty;
            this.disabledImageKey = string.Empty;
            this.alignment = ContentAlignment.MiddleCenter;
        }
        protected override void AssignCore(DevExpress.Utils.ImageOptions source) {
            base.AssignCore(source);
            LabelControlImageOptions src = source as LabelControlImageOptions;
            // When the source is only a base ImageOptions, only the base settings are copied and
            // the state-specific values stay as they were.
            if(src == null) return;
            // Fields are assigned directly, so no change notification fires for each copied value.
            this.hoveredImage = src.HoveredImage;
            this.pressedImage = src.PressedImage;
            this.disabledImage = src.DisabledImage;
            this.images = src.Images;
            this.imageIndex = src.ImageIndex;
            this.hoveredImageIndex = src.HoveredImageIndex;
            this.pressedImageIndex = src.PressedImageIndex;
            this.disabledImageIndex = src.DisabledImageIndex;
            this.imageKey = src.ImageKey;
            this.hoveredImageKey = src.HoveredImageKey;
            this.pressedImageKey = src.PressedImageKey;
            this.disabledImageKey = src.DisabledImageKey;
            this.alignment = src.Alignment;
        }
        protected override bool ShouldSerializeCore() {
            // Serialization is needed when any value differs from its default: a direct image, a
            // collection, an index other than -1, a non-empty key or a non-MiddleCenter alignment.
            if(base.ShouldSerializeCore() || this.HoveredImage != null || this.PressedImage != null || this.DisabledImage != null || this.Images != null) return true;
            return this.ImageIndex != -1 || this.HoveredImageIndex != -1 || this.PressedImageIndex != -1 || this.DisabledImageIndex != -1 || !string.IsNullOrEmpty(this.ImageKey) || !string.IsNullOrEmpty(this.HoveredImageKey) || !string.IsNullOrEmpty(this.PressedImageKey) || !string.IsNullOrEmpty(this.DisabledImageKey) || this.Alignment != ContentAlignment.MiddleCenter;
        }
    }
    [System.ComponentModel.ToolboxItem(false), System.Drawing.ToolboxBitmap(typeof(ToolboxIconsRootNamespaceClass), "LabelControl.bmp")]
    public class HypertextLabel : ButtonEdit {
        /// <summary>
        /// Holds the class name, which EditorTypeName returns.
        /// </summary>
        internal static readonly string EditClassName = typeof(HypertextLabel).Name;
        protected internal override bool AdvancedMode { get { return false; } }

        #region Events
        /// <summary>
        /// The browser is opened only when no OpenHyperlink handler has set Handled.
        /// </summary>
        protected virtual bool CanShowBrowser(DevExpress.Utils.OpenHyperlinkEventArgs e) { return !e.Handled; }
        protected override void OnEditorKeyDown(KeyEventArgs e) {
            base.OnEditorKeyDown(e);
            if(e.Handled) return;
            // Ctrl+C and Ctrl+Insert copy the entire Text, and only when earlier handling has not
            // already marked the key as handled.
            if(e.KeyData == (Keys.Control | Keys.C) || e.KeyData == (Keys.Control | Keys.Insert))
                DevExpress.Data.Utils.SafeClipboardWin.Instance.SetText(this.Text);
        }
        /// <summary>
        /// Left empty so the base skin-driven mode switch does not run for this editor.
        /// </summary>
        protected override void SwitchModeAccordingToSkinSettings() { }
        protected override void OnMouseClick(MouseEventArgs e) {
            base.OnMouseClick(e);
            // SingleClick selects which gesture opens a link; the double-click handler uses the
            // opposite test, so only one of the two ever opens it.
            if(Properties.SingleClick)
                TryOpenHyperlink(e);
        }
        protected override void OnMouseDoubleClick(MouseEventArgs e) {
            base.OnMouseDoubleClick(e);
            if(!Properties.SingleClick)
                TryOpenHyperlink(e);
        }
        protected override void OnMouseMove(MouseEventArgs e) {
            base.OnMouseMove(e);
            // Once the control is disposed, the cursor is no longer updated.
            if(IsDisposed) return;
            UpdateHyperlinkCursor(e);
        }
        protected virtual void TryOpenHyperlink(MouseEventArgs e) {
            if(!HasHyperlink) return;
            // Finds the link at the mouse position in the view info's string layout; a click
            // outside every link does nothing.
            DevExpress.Utils.Text.Internal.StringBlock result = ((DevExpress.Utils.Text.StringInfoBase)ViewInfo.StringInfo).GetLinkByPoint(e.Location);
            if(result == null) return;
            DevExpress.Utils.OpenHyperlinkEventArgs ea = new DevExpress.Utils.OpenHyperlinkEventArgs(result, e);
            // Handlers get the link and the mouse data before anything opens, and can set Handled
            // to cancel opening.
            Properties.RaiseOpenHyperlink(ea);
            if(!CanShowBrowser(ea)) return;
            // Starts the link with the window style taken from Properties.BrowserWindowStyle.
            DevExpress.Data.Utils.SafeProcess.Start(ea.Link, null, x => x.WindowStyle = Properties.BrowserWindowStyle);
        }
        #endregion
        #region Cursor
        protected virtual void UpdateHyperlinkCursor(MouseEventArgs e) {
            // Cursor updates are skipped while any mouse button is held.
            if(e.Button != MouseButtons.None) return;
            if(HasHyperlink && !IsDesignMode) {
                DevExpress.Utils.Text.Internal.StringBlock result = ((DevExpress.Utils.Text.StringInfoBase)ViewInfo.StringInfo).GetLinkByPoint(e.Location);
                // When the pointer leaves a link, the saved cursor is restored and cleared.
                if(result == null) {
                    if(PrevCursor != null) Cursor = PrevCursor;
                    PrevCursor = null;
                    return;
                }
                // The original cursor is saved only once, so moving between links does not
                // overwrite it with the hand cursor.
                if(PrevCursor == null) PrevCursor = Cursor;
                Cursor = DevExpress.Utils.Controls.DXCursors.GetCursor(Cursors.Hand);
            }
        }
        #endregion
        protected virtual bool HasHyperlink { get { return this.ViewInfo.HasHyperlink; } }
        protected System.Windows.Forms.Cursor PrevCursor { get; set; }
        /// <summary>
        /// The 'as' cast returns null if the base view info is not a HypertextLabelViewInfo.
        /// </summary>
        protected internal new ViewInfo.HypertextLabelViewInfo ViewInfo {
            get { return base.ViewInfo as ViewInfo.HypertextLabelViewInfo; }
        }
        [Browsable(false)]
        public override string EditorTypeName { get { return EditClassName; } }
        [DXCategory("Properties"), Description(""), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content), DevExpress.Utils.Design.SmartTagSearchNestedProperties]
        public new Repository.RepositoryItemHypertextLabel Properties {
            get { return base.Properties as Repository.RepositoryItemHypertextLabel; }
        }
    }
    /// <summary>
    /// Result of a list box item search: the list box searched, the index found and a flag saying
    /// whether a match was found.
    /// </summary>
    public class ListBoxFindItemArgs {
        int index;
        readonly BaseListBoxControl listBox;
        bool isFound;
        public ListBoxFindItemArgs(BaseListBoxControl listBox) {
            // Index starts at -1, and while it stays negative, DisplayText, DisplayItemValue and
            // ItemValue all return null.
            this.index = -1;
            this.listBox = listBox;
            this.isFound = false;
        }
        [Description("")]
        public int Index
        {
            get { return index; }
            // Only code in the same assembly can set the index, while IsFound can be set by any
            // caller.
            internal set { index = value; }
        }
        [Description("")]
        public BaseListBoxControl ListBox
        {
            get { return listBox; }
        }
        [Description("")]
        public bool IsFound
        {
            get { return isFound; }
            set { isFound = value; }
        }
        [Description("")]
        public string DisplayText
        {
            // Read from the list box on every access, so the value reflects the list's current
            // contents at that index rather than a stored copy.
            get { return index < 0 ? null : listBox.GetItemText(index); }
        }
        [Description("")]
        public object DisplayItemValue
        {
            get { return index < 0 ? null : listBox.GetDisplayItemValue(index); }
        }
        [Description("")]
        public object ItemValue
        {
            get { return index < 0 ? null : listBox.GetItemValue(index); }
        }
    }
}
