/*
 * Paints the frame of a design-time editor form. Besides the base caption text, it lays out and
 * draws a second, contextual title after that text, and it draws extra frame lines at the bottom
 * panel's top when the default skin is used. Version, license image and divider drawing are turned
 * off. A caption button collection puts a style selector dropdown button first when the form asks
 * for it; that button opens a popup menu below itself and is drawn with a skin background, a combo
 * arrow and a scaled SVG icon. A static wrapper finds a design-assembly helper by reflection and
 * calls it through delegates, doing nothing when the helper is absent.
 */
namespace DevExpress.Utils.Design {
    using System;
    using DevExpress.Skins;
    using System.Drawing;
    using DevExpress.Skins.XtraForm;
    using DevExpress.Utils.Menu;
    using DevExpress.Utils.Drawing;
    using DevExpress.XtraEditors;
    using DevExpress.LookAndFeel;
    using System.Drawing.Drawing2D;
    using DevExpress.Utils.Gesture;
    using DevExpress.Utils.Svg;
    using System.Linq;
    using DevExpress.Utils.Serializing;
    using DevExpress.Utils.Localization.Internal;

    public class DesignTimeEditorFormBorderPainter : XtraDesignFormPainter {
        /// <summary>
        /// Each thread gets its own collection, loaded from resources on first use in
        /// LicenseSvgImages and then shared by the painters on that thread.
        /// </summary>
        [ThreadStatic]
        static SvgImageCollection licenseSvgImages;
        /// <summary>
        /// Cached caption appearance, cleared when window activity or the default appearance
        /// changes so the next use rebuilds it.
        /// </summary>
        AppearanceDefault defaultTextAppearance;

        public DesignTimeEditorFormBorderPainter(System.Windows.Forms.Control owner, ISkinProvider skinProvider) : base(owner, skinProvider) { }
        protected override FormCaptionButtonCollection CreateFormCaptionButtonCollection() {
            return new DesignTimeEditorFormCaptionButtonCollection(this);
        }
        /// <summary>
        /// Null when the owner is not a DesignTimeEditorForm; the members below read it without a
        /// check, so they need such an owner.
        /// </summary>
        public DesignTimeEditorForm DesignerForm { get { return Owner as DesignTimeEditorForm; } }
        public FormCaptionButtonCollection CaptionButtons { get { return Buttons; } }
        public string ContextualTitle { get { return GetContextualTitle(); } }

        public bool UseDefaultSkin {
            get { return DesignerForm.UseDefaultSkin; }
        }

        public Rectangle ContextualTitleBounds { get; set; }
        protected virtual string GetContextualTitle() {
            return DesignerForm.ContextualTitle;
        }
#pragma warning disable DX0024
        protected internal void UpdateCaptionButtons() {
            // Rebuilding the buttons goes through the custom collection, which re-inserts the
            // style selector button whenever the form shows it.
            Buttons.CreateButtons(GetVisibleButtons());
        }
        public SvgImageCollection LicenseSvgImages {
            get {
                if(licenseSvgImages == null) {
                    licenseSvgImages = SvgImageCollection.FromResources("DevExpress.Utils.Resources", typeof(XtraDesignForm).Assembly);
                }
                return licenseSvgImages;
            }
        }
        private ISvgPaletteProvider GetSvgPalette() {
            return SvgPaletteHelper.GetSvgPalette(Provider, ObjectState.Normal);
        }

        protected override Image GetLicenseImage(string licenseStatus) {
            // Takes the first resource image whose name starts with the status text; First throws
            // when none matches. Rendering at half the DPI factor means the image is drawn at half
            // size at a factor of 1 and at full size at a factor of 2.
            var bitmap = LicenseSvgImages.ImageInfos.First(x => x.Name.StartsWith(licenseStatus)).Bitmap;
            float scaleFactor = DpiProvider.Default.DpiScaleFactor / 2.0f;
            return bitmap.Render(GetSvgPalette(), scaleFactor);
        }
        protected override void DrawBorders(GraphicsCache cache, bool doubleBuffer) {
            base.DrawBorders(cache, doubleBuffer);
            // The extra lines below are drawn only under the default skin.
            if(!UseDefaultSkin) return;
            Rectangle bounds1 = DesignerForm.pnlBottom.Bounds;
            // The height is the caption bottom plus the bottom panel's top in the client area; one
            // short horizontal segment is drawn across the left frame and one across the right
            // frame at that height.
            int borderY = CaptionBounds.Bottom + bounds1.Top;
            DrawBorder(cache, new Point(FrameLeft.X, borderY), new Point(FrameLeft.Right, borderY));
            DrawBorder(cache, new Point(FrameRight.X, borderY), new Point(FrameRight.Right, borderY));
        }

        protected virtual void DrawBorder(GraphicsCache cache, Point p1, Point p2) {
            cache.Graphics.DrawLine(cache.GetPen(GetBorderColor()), p1, p2);
        }

        protected virtual Color GetBorderColor() {
            ISkinProvider provider = Provider;
            // The common skin's side panel border color is used, with the grid skin's border color
            // passed as the default value.
            return CommonSkins.GetSkin(provider).Properties.GetColor(CommonSkins.SkinSidePanelBorderColor, GridSkins.GetSkin(provider)[GridSkins.SkinBorder].Border.All);
        }

        protected override void DrawText(GraphicsCache cache) {
            base.DrawText(cache);
            // The contextual title is drawn after the base text, inside the ContextualTitleBounds
            // computed by the layout methods below; an empty title draws nothing.
            if(string.IsNullOrEmpty(ContextualTitle)) return;
            // The appearance is disposed right after drawing, so every call to
            // GetContextualTextAppearance is used for a single draw.
            using(AppearanceObject appearance = GetContextualTextAppearance()) {
                cache.DrawString(ContextualTitle, appearance.GetFont(), appearance.GetForeBrush(cache), ContextualTitleBounds, appearance.GetStringFormat());
            }
        }

        protected override AppearanceObject GetTextAppearance() {
            // Without a contextual title the base appearance is used unchanged.
            if(string.IsNullOrEmpty(ContextualTitle))
                return base.GetTextAppearance();
            if(defaultTextAppearance == null) {
                defaultTextAppearance = GetDefaultAppearanceCore(false);
            }
            // Wrapping the cached appearance in a FrozenAppearance with ellipsis trimming lets the
            // main caption end in an ellipsis when CalcCaptionTextBlockElements gives it less
            // width than it needs.
            FrozenAppearance app = new FrozenAppearance(defaultTextAppearance);
            app.TextOptions.Trimming = Trimming.EllipsisCharacter;
            return app;
        }

        protected override void OnWindowActiveChanged() {
            // Clearing before the base call makes the next GetTextAppearance rebuild the
            // appearance for the current active state.
            this.defaultTextAppearance = null;
            base.OnWindowActiveChanged();
        }
        public override void ResetDefaultAppearance() {
            this.defaultTextAppearance = null;
            base.ResetDefaultAppearance();
        }

        protected virtual AppearanceObject GetContextualTextAppearance() {
            return base.GetTextAppearance();
        }

        /// <summary>
        /// Returns the distance from the window's top-left corner to the client area in screen
        /// coordinates; the dropdown button subtracts it to place its popup in client coordinates.
        /// </summary>
        public Point GetClientRectOffset() {
            Point controlLocation = DesignerForm.Location;
            Point controlClientRectLocation = DesignerForm.PointToScreen(DesignerForm.ClientRectangle.Location);
            return new Point(controlClientRectLocation.X - controlLocation.X, controlClientRectLocation.Y - controlLocation.Y);
        }

        protected override Size CalcCaptionSize(GraphicsCache cache, AppearanceObject appearance) {
            // The caption height becomes the larger of the base height and the title's text
            // height, for example 24 for a base of 24 and a title of 18. ContextualTitleBounds
            // keeps the title's width here and gets its position later.
            Size size = base.CalcCaptionSize(cache, appearance);
            Size sizeText;
            int height;
            using(AppearanceObject appearance1 = GetContextualTextAppearance()) {
                sizeText = CalcTextSize(ContextualTitle, cache, appearance1);
            }
            height = Math.Max(size.Height, sizeText.Height);
            ContextualTitleBounds = new Rectangle(Point.Empty, new Size(sizeText.Width, height));
            return new Size(size.Width, height);
        }
        protected override void CalcCaptionTextRectangle(Rectangle restBounds, Size textSize) {
            // Both texts and a 5-pixel gap are centred in the caption as one block, which is then
            // moved right if needed so it never starts inside the left margin.
            Size elementsSize = new Size(textSize.Width + 5 + ContextualTitleBounds.Width, textSize.Height);
            Rectangle rect = PlacementHelper.Arrange(elementsSize, CaptionBounds, ContentAlignment.MiddleCenter);
            rect.X = Math.Max(Margins.Left, rect.X);
            CalcCaptionTextBlockElements(rect, textSize, restBounds);
        }

        protected virtual void CalcCaptionTextBlockElements(Rectangle textBlockBounds, Size textSize, Rectangle restBounds) {
            // The main text gets up to its full width, and the rest minus a 5-pixel gap goes to
            // the title, capped at its measured width. For a rest width of 300 and a block at x
            // 100, 200 pixels are available: a 150-pixel text keeps 150, leaving 50, then 45 after
            // the gap, so a 60-pixel title is cut to 45.
            int availableTextSize = Math.Max(0, restBounds.Width - textBlockBounds.X);
            int restSize = Math.Min(availableTextSize, textSize.Width);
            availableTextSize -= restSize;
            base.TextBounds = new Rectangle(textBlockBounds.Location, new Size(restSize, textSize.Height));
            availableTextSize = Math.Max(0, availableTextSize - 5);
            ContextualTitleBounds = new Rectangle(TextBounds.Right + 5, TextBounds.Y, Math.Min(availableTextSize, ContextualTitleBounds.Width), ContextualTitleBounds.Height);
        }
        /// <summary>
        /// These empty overrides stop the version, license image and divider from being drawn on
        /// this frame.
        /// </summary>
        protected override void DrawAssemblyVersion(GraphicsCache cache) {
        }
        protected override void DrawLicenseImage(GraphicsCache cache) {
        }
        protected override void DrawDivider(GraphicsCache cache) {
        }
#pragma warning restore DX0024
    }
    /// <summary>
    /// Delegates are bound once in the static constructor, and each stays null when the design
    /// assembly, the helper type or the public method is not found; the Invoke methods then do
    /// nothing.
    /// </summary>
    public static class DesignerActionListHelperWrapper {
        static Action<string, System.ComponentModel.Design.IDesigner> InvokeDesignerActionMethod;
        static Action<DesignTimeEditorForm, System.ComponentModel.Design.IDesigner> InvokeDesignerEditorMethod;

        static DesignerActionListHelperWrapper() {
            var helperType = GetHelperType();
            InvokeDesignerActionMethod = GetInvokeDesignerActionMethod(helperType);
            InvokeDesignerEditorMethod = GetInvokeDesignerEditorFormMethod(helperType);
        }
        public static void InvokeDesignerEditorForm(DesignTimeEditorForm editor, System.ComponentModel.Design.IDesigner designer) {
#pragma warning disable DX0024
            InvokeDesignerEditorMethod?.Invoke(editor, designer);
#pragma warning restore DX0024
        }
        public static void InvokeDesignerAction(string name, System.ComponentModel.Design.IDesigner designer) {
#pragma warning disable DX0024
            InvokeDesignerActionMethod?.Invoke(name, designer);
#pragma warning restore DX0024
        }
        static Action<string, System.ComponentModel.Design.IDesigner> GetInvokeDesignerActionMethod(Type helperType) {
            if(helperType == null) return null;
            var method = helperType.GetMethod("InvokeActionMethod");
            if(method == null) return null;
            return (Action<string, System.ComponentModel.Design.IDesigner>)Delegate.CreateDelegate(typeof(Action<string, System.ComponentModel.Design.IDesigner>), method);
        }
        static Action<DesignTimeEditorForm, System.ComponentModel.Design.IDesigner> GetInvokeDesignerEditorFormMethod(Type helperType) {
            if(helperType == null) return null;
            var method = helperType.GetMethod("InvokeDesignerEditorForm");
            if(method == null) return null;
            return (Action<DesignTimeEditorForm, System.ComponentModel.Design.IDesigner>)Delegate.CreateDelegate(typeof(Action<DesignTimeEditorForm, System.ComponentModel.Design.IDesigner>), method);
        }
        static Type GetHelperType() {
            var assembly = DevExpress.Data.Utils.DXAssemblies.Design;
            if(assembly == null) return null;
            // The helper type is looked up by its full name in the design assembly.
            return DevExpress.Data.Internal.SafeTypeResolver.GetKnownType(assembly, "DevExpress.Utils.Design.DesignerActionListHelper", false, null);
        }
    }
    public class DesignTimeEditorFormCaptionButtonCollection : FormCaptionButtonCollection {
        FormCaptionDropdownButton dropdownButton;
        public DesignTimeEditorFormCaptionButtonCollection(DesignTimeEditorFormBorderPainter painter) : base(painter) {
            // A single button instance is created here, and CreateButtons inserts that same
            // instance each time the buttons are rebuilt.
            this.dropdownButton = CreateDropDownButton();
        }

        protected virtual FormCaptionDropdownButton CreateDropDownButton() {
            return new FormCaptionDropdownButton(Form);
        }

        public DesignTimeEditorForm Form {
            get {
                // Null when the owning painter is of a different type.
                if(!(Owner is DesignTimeEditorFormBorderPainter)) return null;
                return (Owner as DesignTimeEditorFormBorderPainter).DesignerForm;
            }
        }

        public override void CreateButtons(FormCaptionButtonKind visibleButtons) {
            base.CreateButtons(visibleButtons);
            // Inserting at index 0 places the style selector ahead of the standard buttons in the
            // collection.
            if(Form.ShowStyleSelectorButton) {
                Insert(0, dropdownButton);
            }
        }
    }
    public class FormCaptionDropdownButton : FormCaptionButton {
        /// <summary>
        /// Set by ShowPopup and cleared when the popup closes; while it is set, State reports
        /// Pressed so the button stays drawn as pressed.
        /// </summary>
        bool PopupShowed;

        public FormCaptionDropdownButton(DesignTimeEditorForm owner) : base(FormCaptionButtonKind.StyleLibrarySelector) {
            Owner = owner;
            // The painter takes the owner form's look and feel as its skin provider.
            Painter = new FormCaptionDropdownButtonPainter(owner.LookAndFeel);
            Popup = new DXPopupMenu(null);
            Popup.CloseUp += Popup_CloseUp;
        }

        private void Popup_CloseUp(object sender, EventArgs e) {
            PopupShowed = false;
        }

        public FormCaptionDropdownButtonPainter Painter { get; private set; }

        protected internal DesignTimeEditorForm Owner { get; private set; }
        public DXPopupMenu Popup { get; private set; }
        SvgImage svgImageCore;
        public SvgImage SvgImage {
            get { 
                if(svgImageCore == null) {
                    // The icon is read once by name from the form's resources and then cached.
                    var resources = new System.ComponentModel.ComponentResourceManager(typeof(DesignTimeEditorForm));
                    svgImageCore = (SvgImage)resources.GetObject("styleSelectorIcon");
                }
                return svgImageCore;
            }
        }
        Size defaultSvgImageSize = new Size(16, 16);
        public Size SvgImageSize {
            get {
                // The 16×16 base size is scaled by the DPI factor, for example to 24×24 at a
                // factor of 1.5.
                SizeF scale = new SizeF(DpiProvider.Default.DpiScaleFactor, DpiProvider.Default.DpiScaleFactor);
                return ScaleUtils.ScaleSize(defaultSvgImageSize, scale);
            }
        }
        public override ObjectPainter GetActualPainter(ObjectPainter basePainter) {
            return Painter;
        }
        public override ObjectState State {
            get { return PopupShowed ? ObjectState.Pressed : base.State; }
            set {
                base.State = value;
            }
        }
        public void ShowPopup() {
            Point offset = Owner.GetClientRectOffset();
            // Bounds are in window coordinates, so subtracting the client offset gives the client
            // point at the button's bottom-left corner, and the menu opens just below the button.
            Point p = new Point(Bounds.X - offset.X, Bounds.Bottom - offset.Y);
            ShowPopup(p);
            PopupShowed = true;
        }

        public void ShowPopup(Point location) {
            MenuManagerHelper.ShowMenu(Popup, Owner.LookAndFeel, MenuManagerHelper.GetMenuManager(Owner.LookAndFeel, Owner), Owner, location);
        }
        public void HidePopup() {
            Popup.HidePopup();
        }
    }

    public class FormCaptionDropdownButtonPainter : FormCaptionButtonSkinPainter {
        const int ImageToArrowSpacing = 5;
        public FormCaptionDropdownButtonPainter(ISkinProvider provider)
            : base(provider) {
        }
        public override Rectangle CalcObjectMinBounds(ObjectInfoArgs e) {
            var info = e as FormCaptionDropdownButton;
            SkinElement element = EditorsSkins.GetSkin(Provider)[EditorsSkins.SkinComboButton];
            Size arrowGlyphSize = element.Glyph.GetImageBounds(0).Size;
            // The gap is rounded to the nearest pixel: at a factor of 1.5, 7.5 becomes 8.
            int spacing = (int)(ImageToArrowSpacing * DpiProvider.Default.DpiScaleFactor + 0.5f);
            Size size = Size.Empty;

            Size svgSize = info.SvgImageSize;
            // The width is the icon plus the arrow plus the gap; the height comes from the client
            // rectangle of the base minimum bounds, and both are then expanded back to full button
            // bounds.
            size.Width = svgSize.Width + arrowGlyphSize.Width + spacing;

            size.Height = SkinElementPainter.Default.GetObjectClientRectangle(UpdateInfo(e), base.CalcObjectMinBounds(e)).Height;
            return CalcBoundsByClientRectangle(e, new Rectangle(Point.Empty, size));
        }

        public override void DrawObject(ObjectInfoArgs e) {
            var info = e as FormCaptionDropdownButton;
            // The background is drawn first so the arrow and the icon are painted over it.
            DrawBackground(info);
            DrawArrow(info);
            DrawImage(info);
        }
        protected virtual void DrawBackground(FormCaptionDropdownButton info) {
            // The background comes from the skin's maximize button element, drawn by a painter
            // that leaves out the element's glyph.
            SkinElement element = FormSkins.GetSkin(Provider)[FormSkins.SkinFormButtonMaximize];
            var skinInfo = new SkinElementInfo(element, info.Bounds);
            skinInfo.State = info.State;
            skinInfo.ImageIndex = -1;
            ObjectPainter.DrawObject(info.Cache, SkinElementWithoutGlyphPainter.Default, skinInfo);
        }
        private void DrawArrow(FormCaptionDropdownButton info) {
            Size clientSize = GetObjectClientRectangle(info).Size;
            Rectangle rect = PlacementHelper.Arrange(clientSize, info.Bounds, ContentAlignment.MiddleCenter);
            SkinElement element = EditorsSkins.GetSkin(Provider)[EditorsSkins.SkinComboButton];
            Size size = element.Glyph.GetImageBounds(0).Size;
            // The arrow sits at the right end of the centred client area and the icon at its left
            // end, so the gap from CalcObjectMinBounds separates them.
            Rectangle glyphRect = PlacementHelper.Arrange(size, rect, ContentAlignment.MiddleRight);
            var glyphInfo = new SkinElementInfo(element, glyphRect);
            glyphInfo.ImageIndex = -1;
            // Glyph 2 is used while the button is pressed, glyph 0 otherwise.
            glyphInfo.GlyphIndex = info.State == ObjectState.Pressed ? 2 : 0;
            ObjectPainter.DrawObject(info.Cache, SkinElementPainter.Default, glyphInfo);
        }
        protected virtual void DrawImage(FormCaptionDropdownButton info) {
            if(info.SvgImage == null) return;
            Size clientSize = GetObjectClientRectangle(info).Size;
            Rectangle rect = PlacementHelper.Arrange(clientSize, info.Bounds, ContentAlignment.MiddleCenter);
            Rectangle glyphRect = PlacementHelper.Arrange(info.SvgImageSize, rect, ContentAlignment.MiddleLeft);
            ISvgPaletteProvider palette = GetSvgImagePalette(info.State);
            // The icon is rendered at the target size with the palette for the current state and
            // disposed after drawing.
            using(Image image = info.SvgImage.Render(glyphRect.Size, palette)) {
                info.Graphics.DrawImage(image, glyphRect);
            }
        }
        ISvgPaletteProvider GetSvgImagePalette(ObjectState state) {
            ISvgPaletteProvider palette = SvgPaletteHelper.GetSvgPalette(Provider, state);
            return palette;
        }
    }
}
