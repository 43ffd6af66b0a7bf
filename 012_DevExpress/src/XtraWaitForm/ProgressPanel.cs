#if DX_STANDIN
// DX_STANDIN: the vendor's animated wait indicator is not had; the panel shows its caption and description.
namespace DevExpress.XtraWaitForm {
    public class ProgressPanel : System.Windows.Forms.Panel {
        string caption = "", description = "";
        public string Caption { get { return caption; } set { caption = value ?? ""; Invalidate(); } }
        public string Description { get { return description; } set { description = value ?? ""; Invalidate(); } }
        public DevExpress.Utils.AppearanceObject Appearance { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceCaption { get; } = new DevExpress.Utils.AppearanceObject();
        public DevExpress.Utils.AppearanceObject AppearanceDescription { get; } = new DevExpress.Utils.AppearanceObject();
        public new DevExpress.XtraEditors.Controls.BorderStyles BorderStyle { get; set; }
        /// <summary>The kind of wait animation (kept; the panel draws no animation).</summary>
        public DevExpress.Utils.Animation.WaitingAnimatorType WaitAnimationType { get; set; } = DevExpress.Utils.Animation.WaitingAnimatorType.Dots;
        public DevExpress.Utils.Animation.LineAnimationElementType LineAnimationElementType { get; set; }
        public int RingAnimationDiameter { get; set; } = 30;
        protected override void OnPaint(System.Windows.Forms.PaintEventArgs e) {
            base.OnPaint(e);
            System.Windows.Forms.TextRenderer.DrawText(e.Graphics, caption + System.Environment.NewLine + description, Font, ClientRectangle, ForeColor, System.Windows.Forms.TextFormatFlags.VerticalCenter | System.Windows.Forms.TextFormatFlags.WordBreak);
        }
    }
}
#else
using DevExpress.Accessibility;
using DevExpress.Data;
using DevExpress.Data.Utils;
using DevExpress.LookAndFeel;
using DevExpress.LookAndFeel.Helpers;
using DevExpress.Skins;
using DevExpress.Utils;
using DevExpress.Utils.Animation;
using DevExpress.Utils.Design;
using DevExpress.XtraEditors;
using DevExpress.XtraEditors.ToolboxIcons;
using DevExpress.XtraEditors.Controls;
using DevExpress.XtraEditors.Drawing;
using DevExpress.XtraEditors.Registrator;
using DevExpress.XtraEditors.Repository;
using DevExpress.XtraEditors.ViewInfo;
using System;

using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Design;
using DevExpress.Utils.Drawing;
using DevExpress.XtraEditors.ButtonPanel;
namespace DevExpress.XtraWaitForm {
    [
    DXToolboxItem(DXToolboxItemKind.Free),
    ToolboxTabName(AssemblyInfo.DXTabCommon),
    Description("A control that allows you to indicate the progress of any operation."),
    ToolboxBitmap(typeof(ToolboxIconsRootNS), "ProgressPanel.bmp"),
    Designer("DevExpress.XtraEditors.Design.ProgressPanelDesigner, " + AssemblyInfo.SRAssemblyEditorsDesign, typeof(System.ComponentModel.Design.IDesigner))
    ]
    public class ProgressPanel : BaseStyleControl, DevExpress.LookAndFeel.ITransparentBackgroundManager, ISupportLookAndFeel {
        public static readonly string DefaultCaption = Localizer.Active.GetLocalizedString(StringId.ProgressPanelDefaultCaption);
        public static readonly string DefaultDescription = Localizer.Active.GetLocalizedString(StringId.ProgressPanelDefaultDescription);
        DotWaitingIndicatorProperties dotWaitingIndicatorProperties;
        LineWaitingIndicatorProperties lineWaitingIndicatorProperties;
        RingWaitingIndicatorProperties ringWaitingIndicatorProperties;
        BarWaitingIndicatorProperties barWaitingIndicatorProperties;
        string caption;
        string description;
        AppearanceDefault defaultAppearanceCaptionCore;
        AppearanceDefault defaultAppearanceDescriptionCore;
        internal LoadingAnimationHelper AnimationHelper;
        Font captionDefaultFontCore, descriptionDefaultFontCore;
        WaitingAnimatorType waitingAnimatorTypeCore;        
        bool autoHeight, autoWidth; 
        AppearanceObject appearanceCaptionCore, appearanceDescriptionCore;
        int animationDelay;

        /// <summary>
        /// The appearance objects are created before InitProperties, because InitProperties copies
        /// them into the dot properties. The animation helper is created afterwards, and the
        /// appearance Changed handlers are wired last, because those handlers call the helper.
        /// </summary>
        public ProgressPanel() { 
            this.appearanceCaptionCore = CreateAppearanceCaption();
            this.appearanceDescriptionCore = CreateAppearanceDescription();
            this.caption = null;
            this.description = null;
            // Double buffering avoids flicker while the animation repaints. The transparent back
            // colour requires the SupportsTransparentBackColor style to be set first, or WinForms
            // rejects Color.Transparent.
            DoubleBuffered = true;
            SetAutoSizeMode(AutoSizeMode.GrowAndShrink);
            this.SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            this.BackColor = Color.Transparent;
            this.waitingAnimatorTypeCore = WaitingAnimatorType.Dots;
            InitProperties();
            this.LookAndFeel.StyleChanged += new EventHandler(LookAndFeel_StyleChanged);
            this.AnimationHelper = new LoadingAnimationHelper(this);
            AppearanceCaption.Changed += OnAppearanceCaptionChanged;
            AppearanceDescription.Changed += OnAppearanceDescriptionChanged;
            Appearance.Changed += OnAppearanceChanged;
        }

        /// <summary>
        /// The dot properties are the root object. Line, ring and bar properties are linked to it,
        /// by EnsureParentProperties or through the constructor, so shared settings such as speed,
        /// element count, caption and appearance are stored once on the dot object. This is why
        /// most public setters below write to dotWaitingIndicatorProperties whatever
        /// WaitAnimationType is.
        /// </summary>
        protected void InitProperties() {
            dotWaitingIndicatorProperties = new DotWaitingIndicatorProperties();
            // Copies the panel's current appearances into the dot properties. Later changes reach
            // them only through the Changed handlers wired in the constructor, so those handlers
            // must stay subscribed for the indicator to follow the panel.
            dotWaitingIndicatorProperties.AppearanceCaption.Assign(AppearanceCaption);
            dotWaitingIndicatorProperties.AppearanceDescription.Assign(AppearanceDescription);
            dotWaitingIndicatorProperties.Appearance.Assign(Appearance);
            dotWaitingIndicatorProperties.AllowBackground = false;
            dotWaitingIndicatorProperties.Caption = DefaultCaption;
            dotWaitingIndicatorProperties.Description = DefaultDescription;
            dotWaitingIndicatorProperties.Changed += OnWaitingIndicatorPropertiesChanged;
            lineWaitingIndicatorProperties = new LineWaitingIndicatorProperties();
            lineWaitingIndicatorProperties.EnsureParentProperties(dotWaitingIndicatorProperties);
            lineWaitingIndicatorProperties.Changed += OnWaitingIndicatorPropertiesChanged;
            ringWaitingIndicatorProperties = new RingWaitingIndicatorProperties();
            ringWaitingIndicatorProperties.EnsureParentProperties(dotWaitingIndicatorProperties);
            ringWaitingIndicatorProperties.Changed += OnWaitingIndicatorPropertiesChanged;
            barWaitingIndicatorProperties = new BarWaitingIndicatorProperties(dotWaitingIndicatorProperties);
            barWaitingIndicatorProperties.Changed += OnWaitingIndicatorPropertiesChanged;
        }

        /// <summary>
        /// The base appearance uses AssignInternal, unlike caption and description. The animator is
        /// rebuilt because the indicator's drawing depends on the base appearance colours.
        /// </summary>
        void OnAppearanceChanged(object sender, EventArgs e) {
            dotWaitingIndicatorProperties.Appearance.AssignInternal(Appearance);
            AnimationHelper.SetAnimator();
        }

        /// <summary>
        /// The ViewInfo is null until the base control creates it, so the style update is skipped
        /// during early construction.
        /// </summary>
        void OnAppearanceDescriptionChanged(object sender, EventArgs e) {
            if (ViewInfo != null) ViewInfo.UpdateStyle();
            dotWaitingIndicatorProperties.AppearanceDescription.Assign(AppearanceDescription);
        }

        void OnAppearanceCaptionChanged(object sender, EventArgs e) {
            if (ViewInfo != null) ViewInfo.UpdateStyle();
            dotWaitingIndicatorProperties.AppearanceCaption.Assign(AppearanceCaption);
        }

        /// <summary>
        /// Only properties that change the animation's geometry or timing rebuild the animator;
        /// colours, offsets and text just repaint. A property name missing from this list will show
        /// on screen but keep the old animation until something else rebuilds it.
        /// </summary>
        void OnWaitingIndicatorPropertiesChanged(object sender, EventArgs e) {
            PropertyChangedEventArgs args = e as PropertyChangedEventArgs;
            bool rebuildAnimator = false;
            if(args != null) {
                rebuildAnimator = args.PropertyName == "AnimationElementCount"
                    || args.PropertyName == "FrameCount"
                        || args.PropertyName == "RingAnimationDiameter"
                            || args.PropertyName == "FrameInterval"
                                || args.PropertyName == "AnimationSpeed"
                                    || args.PropertyName == "AnimationElementImage"
                                        || args.PropertyName == "AnimationAcceleration";
            }
            if(rebuildAnimator)
                AnimationHelper.SetAnimator();
            Invalidate();
            // Caption and Description changes skip the synchronous Update, so rapid text updates
            // during a long operation only queue a repaint instead of forcing a paint on each set.
            // Every other change paints at once.
            if(args != null && (args.PropertyName == "Caption" || args.PropertyName == "Description"))
                return;
            Update();
        }

        /// <summary>
        /// Created lazily and cached. Reset clears the cache, so the next read rebuilds it after a
        /// skin or DPI change. Colours stay empty so the skin supplies them.
        /// </summary>
        internal AppearanceDefault DefaultAppearanceCaption {
            get {
                if(this.defaultAppearanceCaptionCore == null)
                    this.defaultAppearanceCaptionCore = new AppearanceDefault(Color.Empty, Color.Empty, CaptionDefaultFont);
                return this.defaultAppearanceCaptionCore;
            }
        }

        internal AppearanceDefault DefaultAppearanceDescription {
            get {
                if(this.defaultAppearanceDescriptionCore == null)
                    this.defaultAppearanceDescriptionCore = new AppearanceDefault(Color.Empty, Color.Empty, DescriptionDefaultFont);
                return this.defaultAppearanceDescriptionCore;
            }
        }
        protected virtual AppearanceObject CreateAppearanceCaption() {
            return CreateAppearanceCore();
        }
        protected virtual AppearanceObject CreateAppearanceDescription() {
            return CreateAppearanceCore();
        }
        AppearanceObject CreateAppearanceCore() {
            return base.CreateAppearance();
        }
        protected override BaseControlPainter CreatePainter() {
            return new ProgressPanelPainter();
        }
        protected override BaseStyleControlViewInfo CreateViewInfo() {
            return new ProgressPanelViewInfo(this);
        }
        protected override Size DefaultSize {
            get {
                return new Size(246, 66);
            }
        }
        /// <summary>
        /// Lazily created and owned by this panel. Dispose releases it, so the font must not be
        /// handed out for others to keep.
        /// </summary>
        protected virtual Font CaptionDefaultFont {
            get {
                if(captionDefaultFontCore == null) {
                    captionDefaultFontCore = CreateCaptionDefaultFont();
                }
                return captionDefaultFontCore;
            }
        }
        protected virtual Font DescriptionDefaultFont {
            get {
                if(descriptionDefaultFontCore == null) {
                    descriptionDefaultFontCore = CreateDescriptionDefaultFont();
                }
                return descriptionDefaultFontCore;
            }
        }
        [DefaultValue(WaitingAnimatorType.Dots), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the wait animation’s type.")]
        public WaitingAnimatorType WaitAnimationType {
            get {
                return this.waitingAnimatorTypeCore;
            }
            // Switching the type rebuilds the animator before the property change is raised, so
            // the repaint already draws the new indicator.
            set {
                if(WaitAnimationType != value) {
                    this.waitingAnimatorTypeCore = value;
                    AnimationHelper.SetAnimator();
                    OnPropertiesChanged();
                }
            }
        }
        /// <summary>
        /// Returns the type-specific properties for Lines, Ring and Bar. For Dots it returns null,
        /// so callers must use GetDotWaitingindicatorProperties for the dot case.
        /// </summary>
        internal IWaitingIndicatorProperties WaitingIndicatorProperties {
            get {
                if(WaitAnimationType == WaitingAnimatorType.Lines)
                    return lineWaitingIndicatorProperties;
                if(WaitAnimationType == WaitingAnimatorType.Ring)
                    return ringWaitingIndicatorProperties;
                if(WaitAnimationType == WaitingAnimatorType.Bar)
                    return barWaitingIndicatorProperties;
                return null;
            }
        }
        internal DotWaitingIndicatorProperties GetDotWaitingindicatorProperties() { return dotWaitingIndicatorProperties; }
        [DefaultValue(7f), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the acceleration for the wait indicator visual elements.")]
        public float AnimationAcceleration {
            get {
                return dotWaitingIndicatorProperties.AnimationAcceleration;
            }
            set {
                if(AnimationAcceleration != value) {
                    dotWaitingIndicatorProperties.AnimationAcceleration = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(5.5f), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the speed for the wait indicator visual elements.")]
        public float AnimationSpeed {
            get {
                return dotWaitingIndicatorProperties.AnimationSpeed;
            }
            set {
                if(AnimationSpeed != value) {
                    dotWaitingIndicatorProperties.AnimationSpeed = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(38000), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the number of animation frames.")]
        public int FrameCount {
            get {
                return dotWaitingIndicatorProperties.FrameCount;
            }
            set {
                if(FrameCount != value) {
                    dotWaitingIndicatorProperties.FrameCount = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(1000), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the time between animation frames, in special units.")]
        public int FrameInterval {
            get {
                return dotWaitingIndicatorProperties.FrameInterval;
            }
            set {
                if(FrameInterval != value) {
                    dotWaitingIndicatorProperties.FrameInterval = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(40), DXCategory(CategoryName.Behavior),
        Description("Gets of sets the diameter, in pixels, of the circle wait indicator.")]
        public int RingAnimationDiameter {
            get {
                return ringWaitingIndicatorProperties.RingAnimationDiameter;
            }
            set {
                if(RingAnimationDiameter != value) {
                    ringWaitingIndicatorProperties.RingAnimationDiameter = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(null), DXCategory(CategoryName.Behavior),
        Description("Gets or sets a custom image for the wait indicator visual elements."),]
        public Image AnimationElementImage {
            get {
                return dotWaitingIndicatorProperties.AnimationElementImage;
            }
            set {
                if(AnimationElementImage != value) {
                    dotWaitingIndicatorProperties.AnimationElementImage = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(10), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the height, in pixels, of elements composing the line wait indicator.")]
        public int LineAnimationElementHeight {
            get {
                return lineWaitingIndicatorProperties.LineAnimationElementHeight;
            }
            set {
                if(LineAnimationElementHeight != value) {
                    lineWaitingIndicatorProperties.LineAnimationElementHeight = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(LineAnimationElementType.RoundedRectangle), DXCategory(CategoryName.Behavior),
        Description("Gets or sets the shape of elements comprising the line wait indicator.")]
        public LineAnimationElementType LineAnimationElementType {
            get {
                return lineWaitingIndicatorProperties.LineAnimationElementType;
            }
            set {
                // Unlike the other line settings, the element shape changes the animator itself,
                // so it is rebuilt here directly rather than relying on the property-name list in
                // OnWaitingIndicatorPropertiesChanged.
                if(LineAnimationElementType != value) {
                    lineWaitingIndicatorProperties.LineAnimationElementType = value;
                    AnimationHelper.SetAnimator();
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(null), DXCategory(CategoryName.DisplayOptions), Localizable(true),
        Description("Gets or sets the control’s caption."),
        DevExpress.Utils.Design.SmartTagProperty("Caption", "", DevExpress.Utils.Design.SmartTagActionType.RefreshAfterExecute)]
        public string Caption {
            get { return caption; }
            set {
                if(Caption == value) return;
                caption = value;
                // The dot properties get the ViewInfo's caption rather than the raw value once a
                // ViewInfo exists, so a null caption can resolve to the displayed text. Before the
                // ViewInfo exists the raw value, possibly null, is stored.
                dotWaitingIndicatorProperties.Caption = ViewInfo != null ? ViewInfo.Caption : value;
                CheckBestFit();
            }
        }
        [Description("Gets or sets whether the bar wait indicator moves with a uniform velocity or with acceleration."), DXCategory(CategoryName.DisplayOptions),
        DefaultValue(MotionType.Uniform)]
        public MotionType BarAnimationMotionType {
            get { return barWaitingIndicatorProperties.MotionType; }
            set {
                if(BarAnimationMotionType == value) return;
                barWaitingIndicatorProperties.MotionType = value;
                OnPropertiesChanged();
            }
        }
        [Description("Gets or sets the thickness, in pixels, of the bar wait indicator."), DXCategory(CategoryName.DisplayOptions),
        DefaultValue(2)]
        public int BarAnimationElementThickness {
            get { return barWaitingIndicatorProperties.Thickness; }
            set {
                if(BarAnimationElementThickness == value) return;
                barWaitingIndicatorProperties.Thickness = value;
                OnPropertiesChanged();
            }
        }
        [Description("Gets or sets the length, in pixels, of the bar wait indicator."), DXCategory(CategoryName.DisplayOptions),
        DefaultValue(80)]
        public int BarAnimationElementLength {
            get { return barWaitingIndicatorProperties.Length; }
            set {
                if(BarAnimationElementLength == value) return;
                barWaitingIndicatorProperties.Length = value;
                OnPropertiesChanged();
            }
        }
        /// <summary>
        /// Padding is part of the best size, so an auto-sized panel is refitted when it changes.
        /// </summary>
        protected override void OnPaddingChanged(EventArgs e) {
            base.OnPaddingChanged(e);
            CheckBestFit();
        }
        [DefaultValue(null), DXCategory(CategoryName.DisplayOptions), Localizable(true),
        Description("Gets or sets the control’s description."),
        DevExpress.Utils.Design.SmartTagProperty("Description", "", DevExpress.Utils.Design.SmartTagActionType.RefreshAfterExecute)]
        public string Description {
            get { return description; }
            set {
                if(Description == value) return;
                description = value;
                // Mirrors Caption: the ViewInfo's description is passed on when available,
                // otherwise the raw value.
                dotWaitingIndicatorProperties.Description = ViewInfo != null ? ViewInfo.Description : value;
                CheckBestFit();
            }
        }
        [DescriptionAttribute("Gets or sets whether the control’s ProgressPanel.Caption is visible."),
        DXCategory(CategoryName.DisplayOptions), DefaultValue(true), DevExpress.Utils.Design.SmartTagProperty("Show Caption", "", DevExpress.Utils.Design.SmartTagActionType.RefreshAfterExecute)]
        public bool ShowCaption {
            get { return dotWaitingIndicatorProperties.ShowCaption; }
            set {
                if(ShowCaption == value) return;
                dotWaitingIndicatorProperties.ShowCaption = value;
                OnPropertiesChanged();
            }
        }
        [DescriptionAttribute("Gets or sets whether the control’s ProgressPanel.Description is visible."),
        DXCategory(CategoryName.DisplayOptions), DefaultValue(true), DevExpress.Utils.Design.SmartTagProperty("Show Description", "", DevExpress.Utils.Design.SmartTagActionType.RefreshAfterExecute)]
        public bool ShowDescription {
            get { return dotWaitingIndicatorProperties.ShowDescription; }
            set {
                if(ShowDescription == value) return;
                dotWaitingIndicatorProperties.ShowDescription = value;
                OnPropertiesChanged();
            }
        }
#pragma warning disable 0618
        [DescriptionAttribute("Gets or sets the horizontal distance between the image and text (caption plus description).")]
        [DXCategoryAttribute("Display Options"), DefaultValue(8)]
        [Obsolete("The TextHorzOffset property is now obsolete. Use the AnimationToTextDistance property instead."), Browsable(false),
        EditorBrowsableAttribute(EditorBrowsableState.Never),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public int TextHorzOffset {
            get { return dotWaitingIndicatorProperties.ImageToTextDistance; }
            set {
                // Negative values are rejected before the equality check, so even setting the
                // current value to a negative number throws.
                if(value < 0) throw new ArgumentException("TextHorzOffset");
                if(TextHorzOffset == value) return;
                dotWaitingIndicatorProperties.ImageToTextDistance = value;
                OnPropertiesChanged();
            }
        }
#pragma warning restore 0618
        [DXCategory(CategoryName.Behavior), DefaultValue(5),
        Description("Gets or sets the number of wait indicator visual elements.")]
        public int AnimationElementCount {
            get {
                return dotWaitingIndicatorProperties.AnimationElementCount;
            }
            set {
                if(AnimationElementCount != value) {
                    dotWaitingIndicatorProperties.AnimationElementCount = value;
                    OnPropertiesChanged();
                }
            }
        }
        /// <summary>
        /// Shares its storage with the obsolete TextHorzOffset. Setting either one changes both,
        /// but only this one is serialized, and it has no negative check.
        /// </summary>
        [DefaultValue(8), DXCategory(CategoryName.DisplayOptions),
        Description("Gets or sets the amount of space, in pixels, between the wait indicator and text.")]
        public int AnimationToTextDistance {
            get {
                return dotWaitingIndicatorProperties.ImageToTextDistance;
            }
            set {
                if(AnimationToTextDistance != value) {
                    dotWaitingIndicatorProperties.ImageToTextDistance = value;
                    OnPropertiesChanged();
                }
            }
        }
        [DefaultValue(0), DXCategory(CategoryName.DisplayOptions),
        Description("Gets or sets the horizontal distance between the control’s left edge and the image")]
        public int ImageHorzOffset {
            get { return dotWaitingIndicatorProperties.ImageOffset; }
            set {
                // Negative offsets throw ArgumentException; zero puts the indicator at the left
                // edge.
                if(value < 0) throw new ArgumentException("ImageOffset");
                if(ImageHorzOffset == value) return;
                dotWaitingIndicatorProperties.ImageOffset = value;
                OnPropertiesChanged();
            }
        }
        [DefaultValue(0), DXCategory(CategoryName.DisplayOptions),
        Description("Gets or sets the vertical distance between the ProgressPanel.Caption and ProgressPanel.Description.")]
        public int CaptionToDescriptionDistance {
            get { return dotWaitingIndicatorProperties.CaptionToDescriptionDistance; }
            set {
                // Zero places the description directly under the caption; negative values throw.
                if(value < 0) throw new ArgumentException("CaptionToDescriptionDistance");
                if(CaptionToDescriptionDistance == value) return;
                dotWaitingIndicatorProperties.CaptionToDescriptionDistance = value;
                OnPropertiesChanged();
            }
        }
        [DefaultValue(false), DXCategory(CategoryName.Layout),
        Description("Gets or sets whether the panel’s height is calculated automatically based on the currently applied skin.")]
        public bool AutoHeight {
            // AutoSize forces both AutoHeight and AutoWidth to report true, whatever the stored
            // flags say. Clearing AutoHeight has no visible effect while AutoSize is on.
            get { return autoHeight || AutoSize; }
            set {
                if(AutoHeight == value) return;
                autoHeight = value;
                CheckBestFit();
            }
        }
        [DefaultValue(false), DXCategory(CategoryName.Layout),
        Description("Gets or sets whether the panel’s width is automatically adjusted to fit all the text.")]
        public bool AutoWidth {
            // AutoSize overrides this flag in the same way as AutoHeight.
            get { return autoWidth || AutoSize; }
            set {
                if(AutoWidth == value) return;
                autoWidth = value;
                CheckBestFit();
            }
        }
        protected internal void DoBestFit() {
            CheckBestFit();
        }
        /// <summary>
        /// Always reassigns Size, even when neither auto flag is set. In that case GetWidth and
        /// GetHeight return ViewInfo.OriginalSize, which restores the size the user last gave.
        /// ViewInfo must therefore exist before this runs.
        /// </summary>
        protected virtual  void CheckBestFit() {
            Size = new Size(GetWidth(), GetHeight());
            OnPropertiesChanged();
        }
        /// <summary>
        /// GetWidth and GetHeight are also called from SetBoundsCore, so an override must not set
        /// Size itself, or it would recurse.
        /// </summary>
        protected virtual int GetWidth() {
            if(AutoWidth) return GetBestSize().Width;
            return ViewInfo.OriginalSize.Width;
        }
        protected virtual int GetHeight() {
            if(AutoHeight) return GetBestSize().Height;
            return ViewInfo.OriginalSize.Height;
        }
        /// <summary>
        /// Without a custom indicator, sizing falls back to the ViewInfo's own preferred-size
        /// calculation.
        /// </summary>
        protected virtual Size GetBestSize() {
            // A custom indicator measures itself. The extra 4 by 4 is scaled by DPI and added with
            // the padding. At 192 DPI with Padding 3 on every side, a measured 100x40 becomes 100
            // + 6 + 8 = 114 wide and 40 + 6 + 8 = 54 high.
            if (AnimationHelper.CustomIndicatorInfo != null) {
                // Passing 0 lets the indicator choose its own width while AutoWidth is on.
                // Otherwise the stored original width limits it, so text wraps inside the fixed
                // width.
                var ret = AnimationHelper.CustomIndicatorInfo.GetBestSize(ScaleDPI, AutoWidth ? 0 : ViewInfo.OriginalSize.Width);
                var extraWH = ScaleDPI.ScaleSize(new Size(4, 4));
                ret.Width += Padding.Horizontal + extraWH.Width;
                ret.Height += Padding.Vertical + extraWH.Height;
                return ret;
            }
            return ViewInfo.CalcPreferredSize();
        }

        [EditorBrowsable(EditorBrowsableState.Never)]
        public override Size CalcBestSize() {
            return base.CalcBestSize();
        }

        /// <summary>
        /// With AutoSize on, the proposed size is ignored and the content's best size is returned.
        /// This keeps layout containers consistent with the GrowAndShrink mode set in the
        /// constructor.
        /// </summary>
        public override Size GetPreferredSize(Size proposedSize) {
            if(this.AutoSize)
                return GetBestSize();
            return base.GetPreferredSize(proposedSize);
        }

        [Browsable(false), EditorBrowsable(EditorBrowsableState.Never), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public new ProgressPanelViewInfo ViewInfo { get { return (ProgressPanelViewInfo)base.ViewInfo; } }
        /// <summary>
        /// Returns Size.Empty when the animation helper holds no image.
        /// </summary>
        [Description("Gets the size of the control’s image."), Browsable(false)]
        public Size ImageSize {
            get {
                if(AnimationHelper.Image != null)
                    return AnimationHelper.Image.Size;
                return Size.Empty;
            }
        }
        /// <summary>
        /// Serialized only when the appearance differs from its defaults. Reset clears the user's
        /// changes in place instead of replacing the object, so the Changed subscription survives.
        /// </summary>
        bool ShouldSerializeAppearanceCaption() { return (AppearanceCaption != null) && AppearanceCaption.ShouldSerialize(); }
        void ResetAppearanceCaption() { AppearanceCaption.Reset(); }
        [DXCategory(CategoryName.Appearance), Description("Contains appearance settings used to customize the appearance  of the control’s ProgressPanel.Caption."),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public AppearanceObject AppearanceCaption {
            get {
                return this.appearanceCaptionCore;
            }
            set {
                this.appearanceCaptionCore = value;
            }
        }
        bool ShouldSerializeAppearanceDescription() { return (AppearanceDescription != null) && AppearanceDescription.ShouldSerialize(); }
        void ResetAppearanceDescription() { AppearanceDescription.Reset(); }
        [DXCategory(CategoryName.Appearance), Description("Contains appearance settings used to customize the appearance of the control’s ProgressPanel.Description."),
        DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public AppearanceObject AppearanceDescription {
            get {
                return this.appearanceDescriptionCore;
            }
            set {
                this.appearanceDescriptionCore = value;
            }
        }
        [DefaultValue(BorderStyles.NoBorder), Description("Gets or sets the control’s border style.")]
        public override BorderStyles BorderStyle {
            // A panel left at NoBorder takes a non-NoBorder border from its StyleController. An
            // explicit border on the panel always wins.
            get {
                if(BaseBorderStyle == BorderStyles.NoBorder && StyleController != null && StyleController.BorderStyle != DevExpress.XtraEditors.Controls.BorderStyles.NoBorder)
                    return StyleController.BorderStyle;
                return base.BaseBorderStyle;
            }
            set {
                base.BorderStyle = value;
            }
        }
        [DXCategory(CategoryName.Behavior), DefaultValue(ContentAlignment.MiddleLeft),
        Description("Gets or sets the alignment of the caption, description and wait indicator relative to the panel.")]
        public ContentAlignment ContentAlignment {
            get { return dotWaitingIndicatorProperties.ContentAlignment; }
            set {
                if(ContentAlignment == value) return;
                dotWaitingIndicatorProperties.ContentAlignment = value;
                OnPropertiesChanged();
            }
        }
        protected override void OnSizeChanged(EventArgs e) {
            base.OnSizeChanged(e);
            // Records every size change as the original size. Non-auto dimensions are rebuilt from
            // it in GetWidth and GetHeight, so a size set by the user survives when auto sizing is
            // switched off.
            ViewInfo.UpdateOriginalSize(Size);
        }
        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) {
            // Auto sizing applies only when a caller sets width and height together, as a full
            // bounds change does. A width-only or height-only change passes through unchanged, so
            // a layout engine can still set one dimension by hand while AutoWidth or AutoHeight is
            // on.
            if(((int)specified & (int)(BoundsSpecified.Width | BoundsSpecified.Height)) == (int)(BoundsSpecified.Width | BoundsSpecified.Height)) {
                if(AutoWidth) width = GetWidth();
                if(AutoHeight) height = GetHeight();
            }
            base.SetBoundsCore(x, y, width, height, specified);
        }
        protected virtual void AdjustSize() {
            CheckBestFit();
        }
        /// <summary>
        /// A skin or style change runs the same full reset as a DPI change.
        /// </summary>
        internal void LookAndFeel_StyleChanged(object sender, System.EventArgs e) {
            Reset();
        }
        /// <summary>
        /// Order matters. The cached default appearances are cleared first so they are rebuilt with
        /// the new skin or DPI. The style is then updated before the animator is rebuilt, and only
        /// after that are the size and repaint recalculated, because they depend on the new
        /// animator.
        /// </summary>
        void Reset() {
            this.defaultAppearanceCaptionCore = null;
            this.defaultAppearanceDescriptionCore = null;
            if(ViewInfo != null) ViewInfo.UpdateStyle();
            AnimationHelper.Reset();
            AnimationHelper.SetAnimator();
            AdjustSize();
            Invalidate();
        }
        /// <summary>
        /// The base DPI handling runs first, so the reset measures fonts and the indicator at the
        /// new DPI.
        /// </summary>
        protected override void DoDpiChange(int deviceDpiOld, int deviceDpiNew) {
            base.DoDpiChange(deviceDpiOld, deviceDpiNew);
            Reset();
        }
        /// <summary>
        /// Auto sizing needs measurements that are only reliable once a handle exists, so the
        /// ViewInfo is refreshed and the size fitted here. Panels without auto sizing keep their
        /// designer size.
        /// </summary>
        protected override void OnHandleCreated(EventArgs e) {
            base.OnHandleCreated(e);
            if(AutoHeight || AutoWidth) {
                UpdateViewInfo(null);
                CheckBestFit();
            }
        }
        protected virtual Font CreateDescriptionDefaultFont() {
            return CreateDefaultFont(AppearanceObject.DefaultFont.Size);
        }
        /// <summary>
        /// The caption font is the default appearance font size plus 3.75 points. With an 8.25
        /// point default this gives a 12 point caption.
        /// </summary>
        protected virtual Font CreateCaptionDefaultFont() {
            return CreateDefaultFont(AppearanceObject.DefaultFont.Size + 3.75f);
        }
        Font CreateDefaultFont(float fontSz) {
            return new Font("Microsoft Sans Serif", fontSz);
        }
        Color DevExpress.LookAndFeel.ITransparentBackgroundManager.GetForeColor(object childObject) {
            return GetForeColorCore();
        }
        Color DevExpress.LookAndFeel.ITransparentBackgroundManager.GetForeColor(Control childControl) {
            return GetForeColorCore();
        }
        Color GetForeColorCore() {
            return LookAndFeelHelper.GetTransparentForeColor(LookAndFeel, this);
        }
        /// <summary>
        /// Handlers are removed before the appearances are destroyed, so a Changed event raised
        /// during destruction cannot reach a half-disposed panel. AnimationHelper is disposed and
        /// nulled first because several handlers call into it.
        /// </summary>
        protected override void Dispose(bool disposing) {
            if(disposing) {
                LookAndFeel.StyleChanged -= new EventHandler(LookAndFeel_StyleChanged);
                if(AnimationHelper != null)
                    AnimationHelper.Dispose();
                AnimationHelper = null;
                if(barWaitingIndicatorProperties != null)
                    barWaitingIndicatorProperties.Changed -= OnWaitingIndicatorPropertiesChanged;
                if(dotWaitingIndicatorProperties != null)
                    dotWaitingIndicatorProperties.Changed -= OnWaitingIndicatorPropertiesChanged;
                if(lineWaitingIndicatorProperties != null)
                    lineWaitingIndicatorProperties.Changed -= OnWaitingIndicatorPropertiesChanged;
                if(ringWaitingIndicatorProperties != null)
                    ringWaitingIndicatorProperties.Changed -= OnWaitingIndicatorPropertiesChanged;
                if(Appearance != null) Appearance.Changed -= OnAppearanceChanged;
                if(AppearanceCaption != null) {
                    AppearanceCaption.Changed -= OnAppearanceCaptionChanged;
                    DestroyAppearance(AppearanceCaption);
                }
                // Nulling the appearances after destroying them means
                // ShouldSerializeAppearanceCaption and the Changed checks above see null rather
                // than a destroyed object.
                AppearanceCaption = null;
                if(AppearanceDescription != null) {
                    AppearanceDescription.Changed -= OnAppearanceDescriptionChanged;
                    DestroyAppearance(AppearanceDescription);
                }
                AppearanceDescription = null;
                // DisposeHelper takes the fields by ref, so the cached default fonts are disposed
                // and left null, and a later getter call would create new ones.
                DevExpress.Utils.DisposeHelper.Dispose(ref captionDefaultFontCore);
                DevExpress.Utils.DisposeHelper.Dispose(ref descriptionDefaultFontCore);
            }
            base.Dispose(disposing);
        }
        protected internal int AnimationDelay {
            get { return animationDelay; }
            set { animationDelay = value; }
        }
        /// <summary>
        /// The Appearance grid entry and the caption and description entries get different filters,
        /// so the property grid shows only the appearance settings that apply to each.
        /// </summary>
        protected override PropertyDescriptorCollection FilterDescriptorCollectionCore(ITypeDescriptorContext context, PropertyDescriptorCollection properties) {
            if(context != null && context.PropertyDescriptor != null) {
                if(context.PropertyDescriptor.Name == "Appearance")
                    return AppearanceObjectPropertiesFilterHelper.FilterDescriptorCollection(properties, (AppearanceObjectPropertiesFilterType)1530);
                if(context.PropertyDescriptor.Name == "AppearanceCaption" || context.PropertyDescriptor.Name == "AppearanceDescription")
                    return AppearanceObjectPropertiesFilterHelper.FilterDescriptorCollection(properties, (AppearanceObjectPropertiesFilterType)391);
            }
            return base.FilterDescriptorCollectionCore(context, properties);
        }
        protected override BaseAccessible CreateAccessibleInstance() {
            return new ProgressPanelAccessibleObject(this);
        }
    }
}
#endif
